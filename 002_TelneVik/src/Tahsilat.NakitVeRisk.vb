' Handles the cash and risk side of the Tahsilat collection form: choosing the currency, customer
' and bank installment through dialogs, adding cash lines by banknote or by the remaining balance,
' removing lines, and checking a customer's risk limit. Cash lines are kept in ListBox1 as
' fixed-width text built by NakitEkle, and ListBox1_Click reads the same column positions back
' when a line is removed. Each add or remove is sent as a pipe-delimited "TN|" message to
' ekran2_gonder when FormTur is "TAHSIL", and then hesapla is called. Label16.Tag holds the chosen
' currency ID and Label38.Tag holds the customer ID. SUBECARI and Efatura are set when a customer
' is chosen and drive the rules for the receipt and invoice radio buttons.
Imports eyaz.eyazdll4
Partial Public Class Tahsilat
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label38 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents Label48 As Label
    Friend WithEvents Label58 As Label
    Friend WithEvents Label59 As Label
    Friend WithEvents LannolixPanel1 As eyaz.eyazPanel

    ''' <summary>
    ''' Only the value "TAHSIL" lets the handlers here call ekran2_gonder; with any other value,
    ''' lines change only locally.
    ''' </summary>
    Public FormTur As String = "TAHSIL"

    Public PUAN As Boolean = False
    Public PPUAN As Double = 0
    Public PYTL As Double = 0
    Public KPUAN As Double = 0
    Public PUANYER As Long = 0
    Public Tekrar As Boolean = False
    Public IlkYukle As Boolean = True
    ''' <summary>
    ''' Holds the account ID linked to the local branch (SUBE_LOCAL). It stays 0 until a customer is
    ''' chosen in Label38_DoubleClick, and the receipt and invoice handlers compare Label38.Tag
    ''' against it.
    ''' </summary>
    Public SUBECARI As Long = 0

    Private Sub Label58_Click(sender As Object, e As EventArgs) Handles Label58.Click
        Dim KART As New Kartlar
        KART.KTUR = "BANKATAKSIT"
        ' The installment list is filtered by the bank whose ID sits in Label46.Tag. A K_ID of 0
        ' leaves the previous choice unchanged.
        KART.Banka_ID = Val(Label46.Tag)
        KART.ShowDialog()
        If KART.K_ID <> 0 Then
            Label58.Tag = KART.K_ID
            Label58.Text = KART.K_AD
        End If
        KART.Dispose()
    End Sub

    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged
        ' The exclusion works one way only: checking CheckBox3 clears CheckBox5, and CheckBox5's
        ' handler does nothing in return.
        If CheckBox3.Checked = True Then
            CheckBox5.Checked = False
        End If
    End Sub

    Private Sub Label16_Click(sender As Object, e As EventArgs) Handles Label16.Click
        Dim KART As New Kartlar
        KART.KTUR = "DOVIZ"
        KART.ShowDialog()
        ' Unlike the installment pickers, ID 0 is accepted here and is treated as the local
        ' currency, so it gets the TL background.
        If KART.K_ID >= 0 Then
            Label16.Tag = KART.K_ID
            ' NakitEkle later cuts the last four characters "[F9]" off this text to get the column
            ' label, so the suffix must keep that length.
            Label16.Text = KART.K_AD & " Tahsilatı [F9]"

            If KART.K_ID = KUR_EURO_ID Then LannolixPanel1.BackgroundImage = My.Resources.EU_Tahsil : LannolixPanel1.Refresh()
            If KART.K_ID = KUR_DOLAR_ID Then LannolixPanel1.BackgroundImage = My.Resources.US_Tahsil : LannolixPanel1.Refresh()
            If KART.K_ID = 0 Then LannolixPanel1.BackgroundImage = My.Resources.TL_Tahsil : LannolixPanel1.Refresh()

        End If
        KART.Dispose()
    End Sub

    Private Sub Tsayi1_xLANNOLIX_KeyDown(sender As Object, e As KeyEventArgs) Handles Tsayi1.xEYAZ_KeyDown
        ' Minus keys are blocked first, so Enter in Tsayi1 fills the field from the remaining
        ' balance as a non-negative amount.
        ParaKeyDown(sender, e)
        If e.KeyCode = Keys.Enter Then
            Label8_Click(sender, e)
        End If
    End Sub

    Private Sub ListBox1_Click(sender As Object, e As EventArgs) Handles ListBox1.Click
        If ListBox1.Items.Count <> 0 And ListBox1.SelectedIndex > -1 Then
            Dim sl As String = ""
            ' The confirmation shows the amount column (characters 12–21) and the label column
            ' (0–11) in the layout written by NakitEkle.
            If MKUTU(ListBox1.Items(ListBox1.SelectedIndex).ToString.Substring(12, 10).Trim & " " & ListBox1.Items(ListBox1.SelectedIndex).ToString.Substring(0, 12).Trim & vbCrLf & "Kaydını Silmek İstiyormusunuz?", "HE", "Uyarı") = XL_Evet Then
                ' The message is rebuilt from fixed character offsets of the stored line, so any
                ' change to the widths in NakitEkle must be made here too. The two-character tail
                ' is the end of the currency ID column.
                sl = "TN|" & ListBox1.SelectedItem.Substring(ListBox1.SelectedItem.Length - 2, 2) & "|"
                sl = sl & ListBox1.SelectedItem.Substring(15, 8) & "|"
                sl = sl & ListBox1.SelectedItem.Substring(22, 10) & "|"
                ' The converted-amount column is sent with a leading minus sign, so the removal
                ' message carries the negated value of the line that was added.
                sl = sl & "-" & Trim(ListBox1.SelectedItem.Substring(32, 9)) & "|"
                sl = sl & ListBox1.SelectedItem.Substring(ListBox1.SelectedItem.Length - 2, 2) & "|"
                ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
                If FormTur = "TAHSIL" Then ekran2_gonder(sl)
                hesapla()
            End If
        End If
    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click
        Tsayi1.TextBox1.Focus()
        If Val(V_SIL(L_Kalan.Text)) > 0 Then
            ' Converts the remaining local-currency balance into the selected currency, rounded to
            ' 2 places. For example, a remaining 350 at a rate of 35 fills in 10. Nothing happens
            ' when nothing remains.
            Tsayi1.TextBox1.Text = kurus(Val(V_SIL(L_Kalan.Text)) / doviz_kuru(Val(Label16.Tag), TTAR.TARIH), 2)
            hesapla()
            Label4_Click(sender, e)
        End If
    End Sub

    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles EyazPanel11.Click, Label15.Click
        ' The form is only hidden, so its controls and fields keep their values for the next time
        ' it is shown. Tag "0" is left for whoever reads it, and "TI|" is sent to ekran2_gonder.
        Me.Tag = "0"
        Me.Visible = False
        If FormTur = "TAHSIL" Then ekran2_gonder("TI|")
    End Sub

    ''' <summary>
    ''' Returns False when the customer's risk limit would be exceeded and the sale must not go on.
    ''' A risk mode (a_risk) of 0, or any value other than 1 or 2, always passes. Mode 1 asks the
    ''' user, and mode 2 refuses.
    ''' </summary>
    Private Function Risk_Limit_Kontrol(ByVal FaturaTutar As Double) As Boolean
        Dim RSK As Double = 0
        Dim RSKLMT As Double = 0
        Dim BAKIYE As Double = 0
        Dim BAKIYETUR As String = ""
        Dim PORTFOYTOPLAM As Double = 0

        Dim sec As String
        Dim D_TBL As New DataTable
        RSK = Val(VT_BILGI(KUL.tfrm & "cari", "a_id", "a_risk", Val(Label38.Tag)))
        If RSK = 0 Then Return True
        RSKLMT = Val(VT_BILGI(KUL.tfrm & "cari", "a_id", "a_risklim", Val(Label38.Tag)))
        BAKIYE = Val(VT_BILGI(KUL.tfrm & "cari", "a_id", "a_bakiye", Val(Label38.Tag)))
        BAKIYETUR = Trim(VT_BILGI(KUL.tfrm & "cari", "a_id", "a_bakiyetur", Val(Label38.Tag)))
        ' Open bordro detail amounts of types ÇG and SG with status "Portföyde" are subtracted
        ' from the limit, unless parameter 057 turns this off.
        If Parametre(-1, "057") = XL_Hayir Then
            sec = "SELECT  SUM(Det.a_tutar) AS TOPLAM"
            sec = sec & " FROM "
            sec = sec & " " & KUL.tfrm & "bordro AS Mas INNER JOIN"
            sec = sec & " " & KUL.tfrm & "bordrodetay AS Det ON Mas.a_tur = Det.a_tur AND Mas.a_id = Det.a_masterid"
            sec = sec & " WHERE (Mas.a_tur = N'" & "ÇG" & "' OR Mas.a_tur = N'" & "SG" & "') AND (Mas.a_cariid = " & Val(Label38.Tag) & ") AND (Det.a_durum = N'" & "Portföyde" & "')"
            D_TBL = SQL_TABLO(sec, "T", False, False, False)
            PORTFOYTOPLAM = NULD(D_TBL, 0, "TOPLAM")
        Else
            PORTFOYTOPLAM = 0
        End If
        ' Balance type "B" or blank adds the balance to the amount. For example, with a limit of
        ' 10000, a portfolio of 2000, a balance of 7000 and an amount of 1500, 8500 >= 8000, so
        ' the check trips.
        If BAKIYETUR = "B" Or BAKIYETUR = "" Then
            If (BAKIYE + FaturaTutar) >= (RSKLMT - PORTFOYTOPLAM) Then
                If RSK = 1 Then
                    If SORU("Bilgi", "Müşteri Risk Limitini Aşıyor İşleme Devamedilsin mi ?", "HE") = XL_Hayir Then Return False
                End If
                If RSK = 2 Then
                    SORU("Bilgi", "Müşteri Risk Limitini Aşıyor İşleme Durduruluyor !", "T")
                    Return False
                End If
            End If
        End If
        ' Balance type "A" subtracts the balance instead. With the same figures, 1500 - 7000 =
        ' -5500, which is below 8000, so the check passes. In this branch mode 2 refuses without a
        ' message.
        If BAKIYETUR = "A" Then
            If (FaturaTutar - BAKIYE) >= (RSKLMT - PORTFOYTOPLAM) Then
                If RSK = 1 Then If SORU("Bilgi", "Müşteri Risk Limitini Aşıyor İşleme Devamedilsin mi ?", "HE") = XL_Hayir Then Return False
                If RSK = 2 Then Return False
            End If
        End If
        Return True
    End Function

    Private Sub CheckBox5_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox5.CheckedChanged

    End Sub
    Public Sub New()

        ' Bu çağrı tasarımcı için gereklidir.

        InitializeComponent()

        ' InitializeComponent çağrısından sonra dönüşüm yapın.
    End Sub
    Private Sub ParaKeyDown(sender As Object, e As KeyEventArgs) Handles Tsayi4.xEYAZ_KeyDown, Tsayi6.xEYAZ_KeyDown, Tsayi8.xEYAZ_KeyDown, Tsayi9.xEYAZ_KeyDown
        ' Both the main-keyboard and numpad minus keys are swallowed so the amount fields cannot
        ' be given a negative sign.
        If e.KeyCode = Keys.OemMinus Or e.KeyCode = Keys.Subtract Then
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub pcbLira5_Click(sender As Object, e As EventArgs) Handles pcbLira5.Click
        NakitEkle(5)
    End Sub

    Private Sub pcbLira10_Click(sender As Object, e As EventArgs) Handles pcbLira10.Click
        NakitEkle(10)
    End Sub

    Private Sub pcbLira20_Click(sender As Object, e As EventArgs) Handles pcbLira20.Click
        NakitEkle(20)
    End Sub

    Private Sub pcbLira50_Click(sender As Object, e As EventArgs) Handles pcbLira50.Click
        NakitEkle(50)
    End Sub

    Private Sub pcbLira100_Click(sender As Object, e As EventArgs) Handles pcbLira100.Click
        NakitEkle(100)
    End Sub

    Private Sub pcbLira200_Click(sender As Object, e As EventArgs) Handles pcbLira200.Click
        NakitEkle(200)
    End Sub

    Private Sub btnPcbVazgec_Click(sender As Object, e As EventArgs) Handles btnPcbVazgec.Click
        FlyoutPanel1.HidePopup()
    End Sub

    ''' <summary>
    ''' Adds one cash line for a banknote value in the selected currency. The same four values are
    ''' written once as fixed-width list text (label 12, amount 10, rate 10, converted 9, currency
    ''' ID 20) and once as a pipe-delimited message. For example, 20 at a rate of 35 records a
    ''' converted value of 700.
    ''' </summary>
    Private Sub NakitEkle(tutar As Double)
        Dim metin As String
        Dim tlKarsiligi As Double = 0
        Dim Msj As String = ""
        metin = Yasla(Label16.Text.Substring(0, Label16.Text.Length - 4), 12, "SOL")
        metin = metin & Yasla(Format(tutar, "##,###.#0"), 10, "SAG")

        metin = metin & Yasla(doviz_kuru(Val(Label16.Tag), TTAR.TARIH), 10, "SAG")
        ' The converted column is only 9 characters wide, narrower than the amount and rate
        ' columns. ListBox1_Click reads it back at offset 32 with length 9.
        metin = metin & Yasla(Format(tutar * doviz_kuru(Val(Label16.Tag), TTAR.TARIH), "##,###.#0"), 9, "SAG")

        metin = metin & Yasla(Label16.Tag, 20, "SAG")

        Msj = "TN|" & Label16.Tag.ToString & "|"
        Msj = Msj & Yasla(Format(tutar, "##,###.#0"), 10, "SAG") & "|"
        Msj = Msj & Yasla(doviz_kuru(Val(Label16.Tag), TTAR.TARIH), 10, "SAG") & "|"
        Msj = Msj & Yasla(Format(tutar * doviz_kuru(Val(Label16.Tag), TTAR.TARIH), "##,###.#0"), 9, "SAG") & "|"
        Msj = Msj & Yasla(Label16.Tag, 20, "SAG") & "|"
        If FormTur = "TAHSIL" Then ekran2_gonder(Msj)

        ListBox1.Items.add(metin)
        hesapla()
    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles EyazPanel5.Click, Label6.Click
        ' The banknote panel opens at a fixed size and position; btnPcbVazgec_Click closes it
        ' again.
        FlyoutPanel1.Size = New Point(429, 399)
        FlyoutPanel1.Location = New Point(298, 81)
        FlyoutPanel1.ShowPopup()
    End Sub

    Private Sub Tahsilat_Click(sender As Object, e As EventArgs) Handles Me.Click
        ' Clicking the form background hides the on-screen keyboard that TextBox2 shows on
        ' mouse-up.
        Klavyenumpadsiz1.Visible = False
    End Sub


    Private Sub TextBox2_xLANNOLIX_MouseUp(sender As Object, e As MouseEventArgs) Handles TextBox2.xEYAZ_MouseUp
        Klavyenumpadsiz1.Visible = True
    End Sub

    Private Sub Label59_Click_1(sender As Object, e As EventArgs) Handles Label59.Click
        Dim KART As New Kartlar
        KART.KTUR = "BANKATAKSIT"
        ' Same picker as Label58_Click, but for the bank held in Label27.Tag.
        KART.Banka_ID = Val(Label27.Tag)
        KART.ShowDialog()
        If KART.K_ID <> 0 Then
            Label59.Tag = KART.K_ID
            Label59.Text = KART.K_AD
        End If
        KART.Dispose()
    End Sub

    Private Sub RB_Fis_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Fis.CheckedChanged
        ' Efatura is set from the customer's a_efatkontrol column in Label38_DoubleClick, and only
        ' when the company has e-invoicing enabled.
        If RB_Fis.Checked = True And Efatura = True Then
            ' Setting Checked here raises the RB_Fatura handler, which applies its own
            ' branch-account rule. For the branch's own account after loading it is not set, or the
            ' two handlers would keep switching each other.
            RB_Fis.Checked = False
            MKUTU("E-Fatura kullancılarına Satış Fişi kesilemez.", "T", "UYARI")
            If IlkYukle = True Or Val(Label38.Tag) <> SUBECARI Then RB_Fatura.Checked = True
        End If
    End Sub

    Private Sub RB_Fatura_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Fatura.CheckedChanged
        ' While IlkYukle is True, the rule that blocks invoices for the branch account is not
        ' applied.
        If IlkYukle = True Then Exit Sub
        If RB_Fatura.Checked = True And Val(Label38.Tag) = SUBECARI Then
            RB_Fatura.Checked = False
            MKUTU("Şube carisine fatura kesilemez.", "T", "UYARI")
            RB_Fis.Checked = True
        End If
    End Sub

    Private Sub Label38_DoubleClick(sender As Object, e As EventArgs) Handles Label38.DoubleClick, Cari_Sec.Click
        Dim sec As String = ""
        Dim efk As Integer = 0
        Dim D_TBL As DataTable
        Dim SUBETBL As DataTable


        ' Every later step needs a chosen customer. Cancelling, which leaves a Tag of 0, keeps the
        ' previous customer, but Efatura is still recomputed below for whatever Label38.Tag holds.
        Dim CARI As New musteri : CARI.ShowDialog()
        If Val(CARI.Label1.Tag) <> 0 Then
            Label38.Text = CARI.Label1.Text
            Label38.Tag = CARI.Label1.Tag
            PUAN_BUL(Val(Label38.Tag))


            sec = "SELECT " & KUL.tfrm & "cari.a_id, " & KUL.tfrm & "cari.a_hgrp, " & KUL.tfrm & "carihg.a_adi, " & KUL.tfrm & "carihg.a_oran,"
            sec = sec & " " & KUL.tfrm & "cari.a_bakiye , " & KUL.tfrm & "cari.a_bakiyetur"
            sec = sec & " FROM "
            sec = sec & " " & KUL.tfrm & "cari LEFT OUTER JOIN"
            sec = sec & " " & KUL.tfrm & "carihg ON " & KUL.tfrm & "cari.a_hgrp = " & KUL.tfrm & "carihg.a_adi"
            sec = sec & " WHERE(" & KUL.tfrm & "cari.a_id = " & Val(Label38.Tag) & ")"
            D_TBL = SQL_TABLO(sec, "T", False, False, False)
            ' If the customer's group (a_hgrp matched to carihg.a_adi) has a rate, Tsayi7 is
            ' filled with that percentage of the total. For example, a total of 1200 at a rate of
            ' 5 gives 60.
            If NULD(D_TBL, 0, "a_oran") > 0 Then
                Tsayi7.TextBox1.Text = Val(V_SIL(L_Tutar.Text)) / 100 * NULD(D_TBL, 0, "a_oran")
                hesapla()
            End If

            sec = ""
            sec = "SELECT a_cari_id"
            sec = sec & " FROM " & KUL.tfrm & "sube"
            sec = sec & " WHERE a_id=" & SUBE_LOCAL
            SUBETBL = SQL_TABLO(sec, "T", False, False, False)
            ' SUBECARI is refreshed on every selection so the receipt and invoice handlers compare
            ' against the current branch's account.
            SUBECARI = NULN(SUBETBL, 0, "a_cari_id")
            ' Customer ID 1 and the branch's own account cannot use CheckBox3, Label48 or Tsayi10.
            If Val(Label38.Tag) = 1 Or Val(Label38.Tag) = NULN(SUBETBL, 0, "a_cari_id") Then
                CheckBox3.Enabled = False
                Label48.Enabled = False
                Tsayi10.Enabled = False
            Else
                CheckBox3.Enabled = True
                Label48.Enabled = True
                Tsayi10.Enabled = True
            End If

            Lbl_CariBakiye.Text = Format(NULD(D_TBL, 0, "a_bakiye"), "##,###.#0") & " (" & NULA(D_TBL, 0, "a_bakiyetur") & ")"
        End If


        ' This runs outside the selection check, so Efatura always reflects the customer currently
        ' in Label38.Tag.
        If KUL.FIRMA_EFatura <> 0 Then
            efk = Val(VT_BILGI(KUL.tfrm & "cari", "a_id", "a_efatkontrol", Label38.Tag))
            If efk <> 0 Then
                Efatura = True
            Else
                Efatura = False
            End If
        Else
            Efatura = False
        End If

        CARI.Dispose()
        Exit Sub
    End Sub

    Private Sub Tsayi10_xLANNOLIX_LostFocus(sender As Object, e As EventArgs) Handles Tsayi10.xEYAZ_LostFocus
        ' Leaving Tsayi10 triggers a recalculation so the totals include whatever was typed there.
        hesapla()
    End Sub
End Class
