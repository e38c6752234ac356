''' <summary>
''' The on-screen button keyboard that Ana (login), Tanim, TAKSIT and TAKSIT_ODE host. Each key
''' sends its keystroke with SendKeys to the control that has the focus; the keys themselves never
''' take the focus, so the text box being typed into keeps it.
''' </summary>
Public Class ButKlv
    Inherits System.Windows.Forms.UserControl

    Private Shared ReadOnly Tuslar(,) As String = {{"7", "8", "9", "{BACKSPACE}"}, {"4", "5", "6", "-"}, {"1", "2", "3", "{+}"}, {"0", ".", ",", "{ENTER}"}}

    Public Sub New()
        Me.Size = New System.Drawing.Size(315, 310)
        For S As Integer = 0 To 3
            For K As Integer = 0 To 3
                Dim Tus As New DevExpress.XtraEditors.SimpleButton
                Tus.AllowFocus = False
                Tus.Tag = Tuslar(S, K)
                Tus.Text = Tuslar(S, K).Replace("{BACKSPACE}", "Sil").Replace("{ENTER}", "Giriş").Replace("{+}", "+")
                Tus.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
                Tus.Location = New System.Drawing.Point(K * 78 + 2, S * 77 + 2)
                Tus.Size = New System.Drawing.Size(74, 73)
                AddHandler Tus.Click, AddressOf Tus_Click
                Me.Controls.Add(Tus)
            Next
        Next
    End Sub

    Private Sub Tus_Click(ByVal sender As Object, ByVal e As EventArgs)
        SendKeys.Send(sender.Tag)
    End Sub
End Class
