' eyazdll4's customer display on the second screen: the program puts its messages into str() and
' counts them in stryazsay (genel.ekran2_gonder); the form shows them. "E|sira|id|barkod|kod|adi|
' mik|fiyat|kdvtut|isktut|tutar" adds a sale line, "S|n" removes line n, "T|" starts a new sale;
' below the lines stand the checkout's payments: cash lines (TN, the TL amount 4th, negative when a
' line is removed), the two cards (TK), points (TP), open account (TAH) and discount (HI); TE (the
' checkout opens) and TI (it is cancelled) start them again.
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
        Private ReadOnly Odenen As New Dictionary(Of String, Double)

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
                        Satirlar.Rows.Clear() : Odenen.Clear()
                    Case "TE", "TI"
                        Odenen.Clear()
                    Case "TN"
                        If P.Length > 4 Then Odenen("Nakit") = If(Odenen.ContainsKey("Nakit"), Odenen("Nakit"), 0) + Val(V_SIL(P(4)))
                    Case "TK"
                        Odenen("Kart") = Val(V_SIL(P(1))) + If(P.Length > 2, Val(V_SIL(P(2))), 0)
                    Case "TP", "TAH", "HI"
                        If P.Length > 1 Then Odenen(If(P(0) = "TP", "Puan", If(P(0) = "TAH", "Veresiye", "İndirim"))) = Val(V_SIL(P(1)))
                End Select
            Next
            stryazsay = 0
            Odeme.Text = String.Join("   ", Odenen.Where(Function(K) K.Value <> 0).Select(Function(K) K.Key & " " & K.Value.ToString("N2")))
            Toplam.Text = Satirlar.Rows.Cast(Of DataGridViewRow).Sum(Function(R) Val(V_SIL(CStr(R.Cells(3).Value)))).ToString("N2")
        End Sub

        ' The program keeps one display (MG) and shows it again at the next sale: closing hides it.
        Private Sub Gosterge_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
            If e.CloseReason = CloseReason.UserClosing Then e.Cancel = True : Hide()
        End Sub
    End Class
End Module
