''' <summary>
''' The dot-matrix receipt layout designer that Tanim's "Matbu tasarım" opens. Its callers use
''' nothing of it but the form; no issue brings the designer itself yet.
''' </summary>
Public Class FIS_DIZ
    Inherits System.Windows.Forms.Form
End Class
