''' <summary>
''' The customer picker. Its callers read the picked customer from Label1: Text the name, Tag the
''' customer id (0 or empty: none picked). No issue brings the picker's list yet, so nothing is
''' picked.
''' </summary>
Public Class musteri
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As New System.Windows.Forms.Label With {.Text = "", .Tag = 0}
End Class
