''' <summary>
''' The caller-ID listener window (callid.TEL_YAKALA) that Ana shows when PORT.INI exists and on
''' its Caller ID item. Its callers use nothing of it but the form; no issue brings the listener.
''' </summary>
Public Class Dinleyici
    Inherits System.Windows.Forms.Form
End Class
