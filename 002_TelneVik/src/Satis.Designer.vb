Partial Class Satis
    Inherits System.Windows.Forms.Form

    ' Controls and the flag Satis's code and Tahsilat (GELEN.SW) use that no file declared.
    Friend WithEvents P_Aski As System.Windows.Forms.PictureBox
    Friend WithEvents P_Biptal As System.Windows.Forms.PictureBox
    Friend WithEvents P_Uiptal As System.Windows.Forms.PictureBox
    Friend WithEvents P_Exit As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Public SW As Boolean = False
End Class
