' eyazdll4's customer display on the second screen: the program puts its messages into str() and
' counts them in stryazsay (genel.ekran2_gonder); the form shows them. "E|sira|id|barkod|kod|adi|
' mik|fiyat|kdvtut|isktut|tutar" adds a sale line, "S|n" removes line n, "T|" starts a new sale;
' the payment messages (TE, TN, TK, TI, TAH, HI ...) are shown below the lines as they come.
Partial Public Module eyazdll4
    Public Class Gosterge
        Inherits Form

        Public str(999) As String
        Public stryazsay As Integer
        Private ReadOnly Satirlar As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
            .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
        Private ReadOnly Toplam As New Label With {.Dock = DockStyle.Bottom, .Height = 40, .TextAlign = ContentAlignment.MiddleRight,
            .Font = New Font("Arial", 18, FontStyle.Bold)}
        Private ReadOnly Odeme As New Label With {.Dock = DockStyle.Bottom, .Height = 30, .Font = New Font("Arial", 12)}
        Private WithEvents Saat As New Timer With {.Interval = 200, .Enabled = True}

        Public Sub New()
            Text = "TelneVik"
            Size = New Size(800, 600)
            For Each K As String In {"Ürün", "Miktar", "Fiyat", "Tutar"}
                Satirlar.Columns.Add(K, K)
            Next
            Controls.AddRange({Satirlar, Odeme, Toplam})
        End Sub

        ' Takes the new messages; the counter starts again once all are shown.
        Private Sub Saat_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Saat.Tick
            For I As Integer = 0 To stryazsay - 1
                Dim P() As String = If(str(I), "").Split("|"c)
                Select Case P(0)
                    Case "E"
                        If P.Length > 10 Then Satirlar.Rows.Add(P(5), P(6), P(7), P(10))
                    Case "S"
                        Dim N As Integer = Val(P(1))
                        If N >= 0 And N < Satirlar.Rows.Count Then Satirlar.Rows.RemoveAt(N)
                    Case "T"
                        Satirlar.Rows.Clear() : Odeme.Text = ""
                    Case Else
                        Odeme.Text = String.Join("  ", P.Skip(1).Select(Function(S) Trim(S)).Where(Function(S) S <> ""))
                End Select
            Next
            stryazsay = 0
            Toplam.Text = Satirlar.Rows.Cast(Of DataGridViewRow).Sum(Function(R) Val(V_SIL(CStr(R.Cells(3).Value)))).ToString("N2")
        End Sub

        ' The program keeps one display (MG) and shows it again at the next sale: closing hides it.
        Private Sub Gosterge_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
            If e.CloseReason = CloseReason.UserClosing Then e.Cancel = True : Hide()
        End Sub
    End Class
End Module
