''' <summary>
''' The expense voucher details a return on the fiscal register asks for (Tahsilat, refunds).
''' Tahsilat reads the boxes below and the form's Tag: "Tamam" leaves "1", "Vazgeç" or closing the
''' window leaves "0" (cancelled).
''' </summary>
Public Class GiderPusulasi
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtAdres As New eyaz.Tmetin
    Friend WithEvents txtAdSoyad As New eyaz.Tmetin
    Friend WithEvents txtFSeri As New eyaz.Tmetin
    Friend WithEvents txtFSira As New eyaz.Tmetin
    Friend WithEvents txtUnvan As New eyaz.Tmetin
    Friend WithEvents txtStopaj As New eyaz.Tsayi
    Friend WithEvents Button1 As New Button With {.Text = "Tamam", .Size = New Size(120, 36), .Location = New Point(200, 250)}
    Friend WithEvents Button2 As New Button With {.Text = "Vazgeç", .Size = New Size(120, 36), .Location = New Point(330, 250)}

    Public Sub New()
        Text = "Gider Pusulası"
        Tag = "0"
        StartPosition = FormStartPosition.CenterParent
        FormBorderStyle = FormBorderStyle.FixedDialog
        ClientSize = New Size(470, 300)
        Font = New Font("Tahoma", 9.75!)
        Dim Y As Integer = 12
        For Each K As Control() In {New Control() {New Label With {.Text = "Adı Soyadı"}, txtAdSoyad}, New Control() {New Label With {.Text = "Adres"}, txtAdres},
                New Control() {New Label With {.Text = "Ünvan"}, txtUnvan}, New Control() {New Label With {.Text = "Fatura Seri"}, txtFSeri},
                New Control() {New Label With {.Text = "Fatura Sıra"}, txtFSira}, New Control() {New Label With {.Text = "Stopaj"}, txtStopaj}}
            K(0).SetBounds(12, Y + 3, 110, 22)
            K(1).SetBounds(130, Y, 320, 26)
            Controls.AddRange(K)
            Y += 38
        Next
        txtStopaj.TextBox1.Text = "0"
        Controls.AddRange(New Control() {Button1, Button2})
        AcceptButton = Button1
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click, Button2.Click
        Me.Tag = If(sender Is Button1, "1", "0")
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Tamam and Vazgeç end the dialog by hiding it; see Modal_Gizle (Kartlar.ModalGizleme.vb).
    ''' </summary>
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        If Not Modal_Gizle(Me, value) Then MyBase.SetVisibleCore(value)
    End Sub
End Class
