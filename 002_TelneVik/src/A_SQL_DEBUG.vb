''' <summary>
''' The SQL debug window of Ana's logo double-click. Its callers use nothing of it but the form.
''' </summary>
Public Class A_SQL_DEBUG
    Inherits System.Windows.Forms.Form
End Class
