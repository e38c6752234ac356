''' <summary>
''' Holds one Dinleyici instance in TEL_YAKALA, shared across the application.
''' </summary>
Module callid
    Public TEL_YAKALA As New Dinleyici
End Module
