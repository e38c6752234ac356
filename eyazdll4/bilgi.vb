' eyazdll4's information window (eyaz.bilgi): a plain form; the program only creates and shows it
' (Ana.x_Lisan_Cevrimi reads its name and caption).
Public Class bilgi
    Inherits Form

    Public Sub New()
        Name = "bilgi"
        Text = "Bilgi"
    End Sub
End Class
