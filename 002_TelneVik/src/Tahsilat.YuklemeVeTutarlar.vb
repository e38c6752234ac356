' Sets up and drives a payment-collection screen. The load routine reads the points settings, the
' user's rights, the bank accounts, the customer's group discount and balance, and the branch and
' e-invoice settings, then configures the amount inputs and the document-type choice. Later
' handlers fill one amount input (Tsayi1 cash, Tsayi4 and Tsayi9 cards, Tsayi6 points, Tsayi8)
' from the remainder and then call Hesapla. The formatted totals in L_Tutar, L_Odenen and L_Kalan
' are the shared state, and they are always read back through V_SIL and Val. Label43 holds the
' points balance from PUAN_BUL, and the Tag values of Label27 and Label46 hold the chosen bank
' ids.
Imports System.Data.OleDb
Imports eyaz.eyazdll4
Partial Public Class Tahsilat
    Inherits Form

    ''' <summary>
    ''' Later steps override earlier ones. The document type is set first by the return mode, then
    ''' by OndegerFatura, then by the return mode again, and last by the e-invoice check at the end,
    ''' so that final check wins.
    ''' </summary>
    Private Sub Tahsilat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sorgu$ = ""
        Dim TBL_FATURA As New DataTable
        Dim TBL_psis As New DataTable
        Dim TBL_bakiye As New DataTable
        Dim TBL_SUBE As New DataTable

        Label17.Visible = False
        ' Return (IADE) mode shows the Tsayi10 input, hides the invoice panel, relabels the
        ' payment captions and forces the invoice option.
        If FormTur = "IADE" Then
            Label48.Visible = True
            Label49.Visible = True
            Tsayi10.Visible = True
            PNL_Fatura.Visible = False
            Label16.Text = " TL Ödeme      [F9]"
            Label27.Text = "Kredi Kartı Ödeme 1  [F10]"
            Label46.Text = "Kredi Kartı Ödeme 1  [F10]"
            Label17.Visible = True
            RB_Fatura.Checked = True
        End If
        '--Teslim Bilgileri
        Label52.Tag = VT_BILGI("tbl_userfrm", "a_userid", "a_perid", KUL.KOD)
        Label52.Text = VT_BILGI(KUL.tfrm & "personel", "a_id", "a_adi", Label52.Tag)

        ' SUBECARI is read here once, and it is read again from the branch table only in the else
        ' branch further down.
        SUBECARI = Val(VT_BILGI(KUL.tfrm & "sube", "a_id", "a_cari_id", SUBE_LOCAL))

        Dim fntMyFont = New Font("Tahoma", 15.75, FontStyle.Bold)
        Dim clrMyBack As Color = Color.WhiteSmoke
        Tsayi1.TextBox1.Font = fntMyFont
        Tsayi4.TextBox1.Font = fntMyFont
        Tsayi6.TextBox1.Font = fntMyFont
        Tsayi7.TextBox1.Font = fntMyFont
        Tsayi8.TextBox1.Font = fntMyFont
        Tsayi9.TextBox1.Font = fntMyFont
        Tsayi10.TextBox1.Font = fntMyFont
        Tsayi11.TextBox1.Font = fntMyFont
        Tsayi1.Yukle("Tsayi1", Color.Black, clrMyBack, Color.Black, clrMyBack, 50, "0", Me)
        Tsayi4.Yukle("Tsayi4", Color.Black, clrMyBack, Color.Black, clrMyBack, 50, "0", Me)
        Tsayi6.Yukle("Tsayi6", Color.Black, clrMyBack, Color.Black, clrMyBack, 50, "0", Me)
        Tsayi7.Yukle("Tsayi7", Color.Black, clrMyBack, Color.Black, clrMyBack, 50, "0", Me)
        Tsayi8.Yukle("Tsayi8", Color.Black, clrMyBack, Color.Black, clrMyBack, 50, "0", Me)
        Tsayi9.Yukle("Tsayi9", Color.Black, clrMyBack, Color.Black, clrMyBack, 50, "0", Me)
        Tsayi10.Yukle("Tsayi10", Color.Black, clrMyBack, Color.Black, clrMyBack, 50, "0", Me)
        Tsayi11.Yukle("Tsayi11", Color.Black, clrMyBack, Color.Black, clrMyBack, 50, "0", Me)
        Tsayi1.TextBox1.BorderStyle = BorderStyle.None
        Tsayi4.TextBox1.BorderStyle = BorderStyle.None
        Tsayi6.TextBox1.BorderStyle = BorderStyle.None
        Tsayi7.TextBox1.BorderStyle = BorderStyle.None
        Tsayi8.TextBox1.BorderStyle = BorderStyle.None

        Tsayi9.TextBox1.BorderStyle = BorderStyle.None
        Tsayi10.TextBox1.BorderStyle = BorderStyle.None
        Tsayi11.TextBox1.BorderStyle = BorderStyle.None

        TextBox2.Yukle("TextBox2", Color.Black, clrMyBack, Color.Black, clrMyBack, 255, "", Me)
        TextBox2.Metin.BorderStyle = BorderStyle.None

        ' The Tag keeps the total text exactly as it stood when the form loaded.
        L_Tutar.Tag = L_Tutar.Text
        ' The remainder is the total minus the amount paid. For example, 150.00 - 40.00 gives 110,
        ' which the format turns into "110.00". A zero remainder formats as ".00", which Val still
        ' reads as 0.
        L_Kalan.Text = Val(V_SIL(L_Tutar.Text)) - Val(V_SIL(L_Odenen.Text))
        L_Kalan.Text = Format(Val(V_SIL(L_Kalan.Text)), "##,###.#0")
        ' A default of 10 selects the invoice option and 70 selects the receipt option; any other
        ' value leaves the choice unchanged.
        If OndegerFatura = 10 Then RB_Fatura.Checked = True
        If OndegerFatura = 70 Then RB_Fis.Checked = True
        If FormTur = "IADE" Then RB_Fatura.Checked = True
        sorgu = ""
        sorgu = "SELECT a_durum, a_puan, a_ytl, a_puanyer"
        sorgu = sorgu & " FROM " & KUL.tfrm & "psis"
        ' Points are on only when the first settings row has a_durum equal to the constant checked
        ' here; then the point and currency rates are kept. With no row, points are off. An
        ' exception leaves PUAN as it was.
        TBL_psis = SQL_TABLO(sorgu, "T", False, False, False)
        Try
            If TBL_psis.Rows.Count > 0 Then
                If NULD(TBL_psis, 0, "a_durum") = 5478520 Then
                    PUAN = True
                    PPUAN = NULD(TBL_psis, 0, "a_puan")
                    PYTL = NULD(TBL_psis, 0, "a_ytl")
                Else
                    PUAN = False
                End If
            Else
                PUAN = False
            End If
        Catch ex As Exception
        End Try
        ' The customer's points balance, which the points payment (Label34, Tsayi6) spends from.
        PUAN_BUL(Val(Label38.Tag))

        ' In offline mode, pressing Enter moves through the inputs in the order 4, 9, 7, 8, 11, 1,
        ' and YUK_GIT walks the same order backwards. Tsayi1 gets only a backward target here.
        If B_DURUM = "OFFLINE" Then
            Label1.Text = "OFFLINE"
            Label1.ForeColor = Color.Red
            Tsayi1.YUK_GIT = Tsayi11

            Tsayi4.ENT_GIT = Tsayi9
            Tsayi4.YUK_GIT = Tsayi1

            Tsayi9.ENT_GIT = Tsayi7
            Tsayi9.YUK_GIT = Tsayi4

            Tsayi7.ENT_GIT = Tsayi8
            Tsayi7.YUK_GIT = Tsayi9

            Tsayi8.ENT_GIT = Tsayi11
            Tsayi8.YUK_GIT = Tsayi7

            Tsayi11.ENT_GIT = Tsayi1
            Tsayi11.YUK_GIT = Tsayi8

        End If
        CheckBox1.Checked = PRM_ONAYDAFATURA
        CheckBox3.Visible = PRM_ACIKHESAP
        Dot_Bas.Checked = PRM_YAZICIDOT
        Laz_Bas.Checked = PRM_YAZICIINK
        CheckBox2.Checked = PRM_KALEMBIR

        ' The currency id that Label4_Click passes to doviz_kuru.
        Label16.Tag = 0
        ' User code 1 skips the rights query, and so does any user with no row in jet_yetki_user.
        ' In both cases these controls keep their designer state.
        If Val(KUL.KOD) <> 1 Then
            sorgu = ""
            sorgu = "SELECT a_userid, a_hsat, a_aktar, a_rapor, a_tanim, a_indir, a_topdeg, a_acfat, a_bankasec "
            sorgu = sorgu & " FROM jet_yetki_user "
            sorgu = sorgu & " WHERE a_userid = " & Val(KUL.KOD) & ""
            TBL_FATURA = SQL_TABLO(sorgu, "T", False, False, False)
            If TBL_FATURA.Rows.Count = 0 Then
            Else
                ' The a_bankasec right decides whether the two bank pickers can be clicked.
                If NULN(TBL_FATURA, 0, "a_bankasec") Then
                    Label27.Enabled = True
                    Label46.Enabled = True
                Else
                    Label27.Enabled = False
                    Label46.Enabled = False
                End If

                ' Either the a_indir right or the a_topdeg right unlocks the discount panel and
                ' the inputs Tsayi7, Tsayi8 and Tsayi11.
                If NULN(TBL_FATURA, 0, "a_indir") Or NULN(TBL_FATURA, 0, "a_topdeg") Then
                    EyazPanel8.Enabled = True
                    Label31.Enabled = True
                    Label29.Enabled = True
                    Label56.Enabled = True
                    Label35.Enabled = True
                    Label36.Enabled = True
                    Label53.Enabled = True
                    Label57.Enabled = True
                    Tsayi7.Enabled = True
                    Tsayi8.Enabled = True
                    Tsayi11.Enabled = True
                Else
                    EyazPanel8.Enabled = False
                    Label31.Enabled = False
                    Label29.Enabled = False
                    Label56.Enabled = False
                    Label35.Enabled = False
                    Label36.Enabled = False
                    Label53.Enabled = False
                    Label57.Enabled = False
                    Tsayi7.Enabled = False
                    Tsayi8.Enabled = False
                    Tsayi11.Enabled = False
                End If

                If NULN(TBL_FATURA, 0, "a_acfat") Then
                    CheckBox3.Enabled = True
                    CheckBox3.BringToFront()
                Else
                    CheckBox3.Enabled = False
                End If
            End If
        End If

        ' Each bank label shows a name and keeps its id in Tag. Label9 and Label12 do nothing
        ' while that id is 0.
        Label27.Text = VT_BILGI(KUL.tfrm & "banka", "a_id", "a_adi", LBANKA1)
        Label27.Tag = LBANKA1
        Label46.Text = VT_BILGI(KUL.tfrm & "banka", "a_id", "a_adi", LBANKA2)
        Label46.Tag = LBANKA2

        ' The value "Satır Sayısı" means one copy per row of GELEN.XGrid1. A positive number is
        ' used as it is, and anything else gives 1. For example, "3" gives 3, while "0" or text
        ' gives 1.
        If PRM_DOT_bs = "Satır Sayısı" Then
            Dot_BS.TextBox1.Text = GELEN.XGrid1.Rows.Count
        Else
            If Val(PRM_DOT_bs) > 0 Then
                Dot_BS.TextBox1.Text = Val(PRM_DOT_bs)
            Else
                Dot_BS.TextBox1.Text = 1
            End If
        End If
        If PRM_LAZ_bs = "Satır Sayısı" Then
            Laz_BS.TextBox1.Text = GELEN.XGrid1.Rows.Count
        Else
            If Val(PRM_LAZ_bs) > 0 Then
                Laz_BS.TextBox1.Text = Val(PRM_LAZ_bs)
            Else
                Laz_BS.TextBox1.Text = 1
            End If
        End If
        ' The customer's group is joined by its name to get the group rate. The balance and
        ' balance type come from the same single row.
        sorgu = "SELECT " & KUL.tfrm & "cari.a_id, " & KUL.tfrm & "cari.a_hgrp, " & KUL.tfrm & "carihg.a_adi, " & KUL.tfrm & "carihg.a_oran,"
        sorgu = sorgu & " " & KUL.tfrm & "cari.a_bakiye , " & KUL.tfrm & "cari.a_bakiyetur"
        sorgu = sorgu & " FROM "
        sorgu = sorgu & " " & KUL.tfrm & "cari LEFT OUTER JOIN"
        sorgu = sorgu & " " & KUL.tfrm & "carihg ON " & KUL.tfrm & "cari.a_hgrp = " & KUL.tfrm & "carihg.a_adi"
        sorgu = sorgu & " WHERE(" & KUL.tfrm & "cari.a_id = " & Val(Label38.Tag) & ")"
        TBL_bakiye = SQL_TABLO(sorgu, "T", False, False, False)
        ' A positive group rate prefills Tsayi7 as a percentage of the total before the remainder
        ' is recomputed. For example, a total of 250 at rate 8 gives 250 / 100 * 8 = 20.
        If NULD(TBL_bakiye, 0, "a_oran") > 0 Then
            Tsayi7.TextBox1.Text = Val(V_SIL(L_Tutar.Text)) / 100 * NULD(TBL_bakiye, 0, "a_oran")
            Hesapla()
        End If

        ' Shows the balance followed by its type in parentheses, for example "1,200.50 (B)".
        Lbl_CariBakiye.Text = Format(NULD(TBL_bakiye, 0, "a_bakiye"), "##,###.#0") & " (" & NULA(TBL_bakiye, 0, "a_bakiyetur") & ")"

        Lisan_Yukle("TelneVik", Me)

        If SERI_KASA Then CheckBox5.Checked = True

        ' The on-screen keyboard is placed over the form here, but it is shown only while TextBox2
        ' has focus.
        Klavyenumpadsiz1.Location = New Point(0, 190)
        Klavyenumpadsiz1.Size = New Size(1000, 328)
        Klavyenumpadsiz1.BringToFront()
        ' With a serial register or an SYBENO device and CheckBox5 ticked, the open-account and
        ' Tsayi10 inputs are disabled, whatever the user's rights set above.
        If (SERI_KASA Or PRM_KDVBAR.StartsWith("SYBENO")) And CheckBox5.Checked Then
            Label1.Text = "ONLINE"
            Label1.ForeColor = Color.Green
            CheckBox3.Enabled = False
            Label48.Enabled = False
            Tsayi10.Enabled = False
        Else

            ' Otherwise the branch's own account id is read again. When the customer is account 1
            ' or that branch account, open-account sales and Tsayi10 are turned off.
            sorgu = ""
            sorgu = "SELECT a_cari_id"
            sorgu = sorgu & " FROM " & KUL.tfrm & "sube"
            sorgu = sorgu & " WHERE a_id=" & SUBE_LOCAL
            TBL_SUBE = SQL_TABLO(sorgu, "T", False, False, False)
            SUBECARI = NULN(TBL_SUBE, 0, "a_cari_id")
            If Val(Label38.Tag) = 1 Or Val(Label38.Tag) = NULN(TBL_SUBE, 0, "a_cari_id") Then
                CheckBox3.Enabled = False
                Label48.Enabled = False
                Tsayi10.Enabled = False
            End If
        End If

        Me.WindowState = FormWindowState.Normal

        ' When the firm uses e-invoicing, the customer's a_efatkontrol flag picks the invoice
        ' option (flag set) or the receipt option (flag clear). This overrides every earlier
        ' choice, including return mode.
        Dim eFat As Integer = 0
        If KUL.FIRMA_EFatura = 0 Then
            GENEL.Efatura = False
        Else
            eFat = Val(VT_BILGI(KUL.tfrm & "cari", "a_id", "a_efatkontrol", Label38.Tag))

            If eFat Then
                GENEL.Efatura = True
                RB_Fatura.Checked = True
            Else
                GENEL.Efatura = False
                RB_Fis.Checked = True
            End If
        End If
        ' Cleared only as the last step, after every control above has been set.
        IlkYukle = False
    End Sub
    ''' <summary>
    ''' The points balance is the sum of a_kpuan in type-1 rows minus the sum of a_hpuan in type-2
    ''' rows and the sum of a_kpuan in type-3 rows. For example, 500 - (120 + 80) = 300. The result
    ''' is written unformatted to Label43, which Label34_Click compares against.
    ''' </summary>
    Sub PUAN_BUL(ByVal CID As Long)
        Dim sorgu$ = ""
        Dim Yatan As Double = 0
        Dim Siparis As Double = 0
        Dim Cikan As Double = 0

        Dim TBL_PUAN As New DataTable
        sorgu = ""
        sorgu = sorgu & " SELECT SUM(a_kpuan) AS kpuan"
        sorgu = sorgu & " FROM " & KUL.tfrm & "puancari"
        sorgu = sorgu & " WHERE (a_cid = " & CID & ") AND (a_tip = 1)"
        TBL_PUAN = SQL_TABLO(sorgu, "T", False, False, False)
        If TBL_PUAN.Rows.Count > 0 Then
            Yatan = NULD(TBL_PUAN, 0, "kpuan")
        Else
            Yatan = 0
        End If
        sorgu = ""
        sorgu = sorgu & " SELECT SUM(a_hpuan) AS hpuan"
        sorgu = sorgu & " FROM " & KUL.tfrm & "puancari"
        sorgu = sorgu & " WHERE (a_cid = " & CID & ") AND (a_tip = 2)"
        TBL_PUAN = SQL_TABLO(sorgu, "T", False, False, False)
        If TBL_PUAN.Rows.Count > 0 Then
            Siparis = NULD(TBL_PUAN, 0, "hpuan")
        Else
            Siparis = 0
        End If
        sorgu = ""
        sorgu = sorgu & " SELECT SUM(a_kpuan) AS kpuan"
        sorgu = sorgu & " FROM " & KUL.tfrm & "puancari"
        sorgu = sorgu & " WHERE (a_cid = " & CID & ") AND (a_tip = 3)"
        TBL_PUAN = SQL_TABLO(sorgu, "T", False, False, False)
        If TBL_PUAN.Rows.Count > 0 Then
            Cikan = NULD(TBL_PUAN, 0, "kpuan")
        Else
            Cikan = 0
        End If

        Label43.Text = Yatan - (Siparis + Cikan)
    End Sub


    ''' <summary>
    ''' Adds a cash line to ListBox1. The caption without its last four characters takes 12
    ''' left-aligned columns, followed by the amount (10), the rate (10), the amount times the rate
    ''' (9) and the currency id (20), all right-aligned. A zero amount is ignored.
    ''' </summary>
    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click

        Dim Odenen As Double = 0
        Dim Kur As String = ""

        If Tsayi1.D_Deger = 0 Then Exit Sub
        Dim sat As String = ""

        sat = Yasla(Label16.Text.Substring(0, Label16.Text.Length - 4), 12, "SOL")
        sat = sat & Yasla(Format(Tsayi1.D_Deger, "##,###.#0"), 10, "SAG")
        sat = sat & Yasla(doviz_kuru(Val(Label16.Tag), TTAR.TARIH), 10, "SAG")
        sat = sat & Yasla(Format(Tsayi1.D_Deger * doviz_kuru(Val(Label16.Tag), TTAR.TARIH), "##,###.#0"), 9, "SAG")
        sat = sat & Yasla(Label16.Tag, 20, "SAG")

        ' In collection (TAHSIL) mode, the same fields go to ekran2_gonder as a "TN|"-prefixed
        ' line separated by pipes.
        If FormTur = "TAHSIL" Then
            Kur = ""
            Kur = "TN|" & Label16.Tag.ToString & "|"
            Kur = Kur & Yasla(Format(Tsayi1.D_Deger, "##,###.#0"), 10, "SAG") & "|"
            Kur = Kur & Yasla(doviz_kuru(Val(Label16.Tag), TTAR.TARIH), 10, "SAG") & "|"
            Kur = Kur & Yasla(Format(Tsayi1.D_Deger * doviz_kuru(Val(Label16.Tag), TTAR.TARIH), "##,###.#0"), 9, "SAG") & "|"
            Kur = Kur & Yasla(Label16.Tag, 20, "SAG") & "|"

            ekran2_gonder(Kur)
        End If

        ListBox1.Items.Add(sat)
        ' Clears the cash input after the line is recorded, so the same amount cannot be added
        ' twice from one entry.
        Tsayi1.TextBox1.Text = 0
        Hesapla()
    End Sub

    Private Sub Tsayi1_xEYAZ_LostFocus(sender As Object, e As EventArgs) Handles Tsayi1.xEYAZ_LostFocus
        Hesapla()
    End Sub

    Private Sub Tsayi2_xEYAZ_LostFocus(sender As Object, e As EventArgs)
        Hesapla()
    End Sub

    Private Sub Tsayi3_xEYAZ_LostFocus(sender As Object, e As EventArgs)
        Hesapla()
    End Sub

    ''' <summary>
    ''' A card amount may not exceed the remainder once something has been paid, or the total while
    ''' nothing has been paid. Either check applies only while the remainder is positive. For
    ''' example, with a total of 200 and 50 paid, entering 180 is rejected and reset to 0.
    ''' </summary>
    Private Sub Tsayi4_xEYAZ_LostFocus(sender As Object, e As EventArgs) Handles Tsayi4.xEYAZ_LostFocus
        If Val(L_Odenen.Text) <> 0 Then
            If Tsayi4.D_Deger > Val(V_SIL(L_Kalan.Text)) And Val(V_SIL(L_Kalan.Text)) > 0 Then
                MKUTU("Kalan Ödeme Tutarından Büyük Kredi Kartı İşlemi Giremezsiniz", "T", "Uyarı")
                Tsayi4.TextBox1.Text = 0
                Hesapla()
                Exit Sub
            End If
        Else
            If Tsayi4.D_Deger > Val(V_SIL(L_Tutar.Text)) And Val(V_SIL(L_Kalan.Text)) > 0 Then
                MKUTU("Fatura Tutarından Büyük Kredi Kartı İşlemi Giremezsiniz", "T", "Uyarı")
                Tsayi4.TextBox1.Text = 0
                Exit Sub
            End If
        End If
        ' In collection mode, both card amounts are sent as "TK|card1|card2".
        If FormTur = "TAHSIL" Then
            Dim Kur As String = ""
            Kur = "TK|" & Tsayi4.TextBox1.Text & "|" & Tsayi9.TextBox1.Text

            ekran2_gonder(Kur)
        End If
        Hesapla()
    End Sub

    Private Sub Tsayi5_xEYAZ_LostFocus(sender As Object, e As EventArgs)
        Hesapla()
    End Sub

    Private Sub Tsayi6_xEYAZ_LostFocus(sender As Object, e As EventArgs)
        Hesapla()
    End Sub

    Private Sub Tsayi7_xEYAZ_LostFocus(sender As Object, e As EventArgs) Handles Tsayi7.xEYAZ_LostFocus
        Hesapla()
    End Sub

    Private Sub Tsayi8_xEYAZ_LostFocus(sender As Object, e As EventArgs) Handles Tsayi8.xEYAZ_LostFocus
        Hesapla()
    End Sub
    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click
        ' Needs a chosen first bank. It fills card 1 with the whole remainder only while something
        ' is still owed.
        If Val(Label27.Tag) = 0 Then Exit Sub
        If Val(V_SIL(L_Kalan.Text)) > 0 Then
            Tsayi4.TextBox1.Focus()
            Tsayi4.TextBox1.Text = L_Kalan.Text
            Hesapla()
        End If
    End Sub


    Private Sub Label33_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' The points payment takes the smaller of the remainder and the points balance. For example,
    ''' with a remainder of 90 and 300 points it takes 90; with a remainder of 400 it takes 300.
    ''' </summary>
    Private Sub Label34_Click(sender As Object, e As EventArgs) Handles Label34.Click
        If Val(V_SIL(L_Kalan.Text)) > 0 Then
            Tsayi6.TextBox1.Focus()
            If (Val(V_SIL(L_Kalan.Text)) < Val(V_SIL(Label43.Text))) Then
                Tsayi6.TextBox1.Text = L_Kalan.Text
            Else
                Tsayi6.TextBox1.Text = Label43.Text
            End If
            Hesapla()
        End If
    End Sub

    Private Sub Label36_Click(sender As Object, e As EventArgs) Handles Label36.Click
        If Val(V_SIL(L_Kalan.Text)) > 0 Then
            Tsayi8.TextBox1.Focus()
            ' Copies the paid-amount text, not the remainder, into Tsayi8.
            Tsayi8.TextBox1.Text = L_Odenen.Text
            Hesapla()
        End If
    End Sub

    ''' <summary>
    ''' GroupBox1 is visible exactly when CheckBox1 is checked, in both branches.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True And Efatura = True Then
            GroupBox1.Visible = True
            CheckBox1.Checked = True
        Else
            GroupBox1.Visible = CheckBox1.Checked
        End If
    End Sub

    Private Sub TextBox2_GotFocus(sender As Object, e As EventArgs) Handles TextBox2.xEYAZ_GotFocus

        Klavyenumpadsiz1.Visible = True
    End Sub

    Private Sub TextBox2_LostFocus(sender As Object, e As EventArgs) Handles TextBox2.xEYAZ_LostFocus

        Klavyenumpadsiz1.Visible = False
    End Sub

    Private Sub Label27_Click(sender As Object, e As EventArgs) Handles Label27.Click
        ' The card picker opens in bank mode. A K_ID of 0 means nothing was picked, so the current
        ' bank stays. The picker is disposed only after its result has been read.
        Dim frm As New Kartlar
        frm.KTUR = "BANKA"
        frm.ShowDialog()
        If frm.K_ID <> 0 Then
            Label27.Tag = frm.K_ID
            Label27.Text = frm.K_AD
        End If
        frm.Dispose()

    End Sub

    Private Sub Label46_Click(sender As Object, e As EventArgs) Handles Label46.Click
        ' Same as the first bank picker, but it sets the second bank used by Tsayi9.
        Dim frm As New Kartlar
        frm.KTUR = "BANKA"
        frm.ShowDialog()
        If frm.K_ID <> 0 Then
            Label46.Tag = frm.K_ID
            Label46.Text = frm.K_AD
        End If
        frm.Dispose()

    End Sub

    Private Sub Label12_Click(sender As Object, e As EventArgs) Handles Label12.Click
        ' Needs a chosen second bank. Focus moves to card 2 even when nothing remains, but the
        ' field is filled with the remainder only while it is positive.
        If Val(Label46.Tag) = 0 Then Exit Sub
        Tsayi9.TextBox1.Focus()
        If Val(V_SIL(L_Kalan.Text)) > 0 Then
            Tsayi9.TextBox1.Text = L_Kalan.Text
            Hesapla()
        End If
    End Sub

End Class
