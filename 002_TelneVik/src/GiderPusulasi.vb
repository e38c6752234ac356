''' <summary>
''' The expense voucher details a return on the fiscal register asks for (Tahsilat, refunds).
''' Tahsilat reads the boxes below and the form's Tag ("0": cancelled). No issue brings the
''' screen's layout yet.
''' </summary>
Public Class GiderPusulasi
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtAdres As New eyaz.Tmetin
    Friend WithEvents txtAdSoyad As New eyaz.Tmetin
    Friend WithEvents txtFSeri As New eyaz.Tmetin
    Friend WithEvents txtFSira As New eyaz.Tmetin
    Friend WithEvents txtUnvan As New eyaz.Tmetin
    Friend WithEvents txtStopaj As New eyaz.Tsayi
End Class
