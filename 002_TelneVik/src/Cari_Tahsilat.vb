''' <summary>
''' The customer collection / payment screen (Ana's Tahsilat and Ödeme menu items). Only what Ana
''' sets is here: TUR, "Tahsil" or "Tediye". No issue brings the screen itself yet.
''' </summary>
Public Class Cari_Tahsilat
    Inherits System.Windows.Forms.Form

    Public TUR As String = ""
End Class
