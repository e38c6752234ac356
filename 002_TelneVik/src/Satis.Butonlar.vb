' Handles the checkout form's bottom buttons: cancelling the whole receipt or one line, parking
' the sale, exiting, selling on account through two routes, and saving the sale as a quotation.
' Each handler reads the sale lines from XGrid1 and the chosen account id from Label6.Tag. The two
' cancels log what they remove into jet_kaylog before the grid changes. When IkinciEkran is set,
' most handlers also send a short message through ekran2_gonder. After a completed TAKSIT dialog,
' Fis_Sayisi supplies the day's receipt count shown in Label19.
Imports eyaz.eyazdll4
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Text
Imports System.Threading

Partial Public Class Satis
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label3 As Label

    ''' <summary>
    ''' When True, Belge_İptal and Button6_Click reset ComboBox2 to value 0 once their work is done.
    ''' </summary>
    Dim SPerZorunlu As Boolean

    ''' <summary>
    ''' Cikis writes this value to panel.ini only when it is 0 or 1; any other value leaves the file
    ''' untouched.
    ''' </summary>
    Public Pnl As Integer

    ''' <summary>
    ''' Logs every grid line before clearing. Row 0 is inserted alone as a master row. Rows 1 to n-1
    ''' then go in as one INSERT ... SELECT ... UNION ALL statement that carries the master's id in
    ''' a_master_id. A one-line receipt writes only the master row, and an empty grid writes
    ''' nothing.
    ''' </summary>
    Private Sub Belge_İptal() Handles P_Biptal.Click, Label29.Click
        Dim STR As String
        Dim TBL As New DataTable
        Dim ID As Integer
        Dim Sat As Integer = 0
        If XGrid1.Rows.Count <> 0 Then
            STR = ""
            STR = "INSERT INTO jet_kaylog"
            STR = STR + "(a_userid, a_stok_id, a_miktar, a_fiyat)"
            STR = STR + " VALUES ("
            STR = STR + " " + KUL.KOD.ToString + ","
            STR = STR + " " + NULN(XGrid1, 0, "a_id").ToString + ","
            STR = STR + " " + NULD(XGrid1, 0, "a_mik").ToString + ","
            STR = STR + " " + NULD(XGrid1, 0, "a_fiyat").ToString + ""
            STR = STR + ")"
            ' SCOPE_IDENTITY runs in the same batch as the insert, so DEGER is the id of this
            ' master row and becomes a_master_id for the detail rows.
            STR = STR + " SELECT SCOPE_IDENTITY() AS DEGER "
            TBL = SQL_TABLO_2005(B_SQL, STR, "T", False, False, False, False)
            ID = NULN(TBL, 0, "DEGER")

            STR = "INSERT INTO jet_kaylog"
            STR = STR + "(a_userid, a_stok_id, a_miktar, a_fiyat,a_master_id)"
            ' Starts at 1 because row 0 is already stored as the master. Sat records that at least
            ' one detail SELECT was appended.
            For i = 1 To XGrid1.Rows.Count - 1
                STR = STR + " SELECT "
                STR = STR + " " + KUL.KOD.ToString + " as a_userid,"
                STR = STR + " " + NULN(XGrid1, i, "a_id").ToString + " as a_stok_id,"
                STR = STR + " " + NULD(XGrid1, i, "a_mik").ToString + " as miktar,"
                STR = STR + " " + NULD(XGrid1, i, "a_fiyat").ToString + " as a_fiyat,"
                STR = STR + " " + ID.ToString + " as a_master_id"
                STR = STR + " UNION ALL"
                Sat = 1
            Next
            If Sat = 1 Then
                ' Each detail row ends with " UNION ALL", which is exactly 10 characters. Cutting
                ' 10 characters removes only the last one, so with two detail rows the statement
                ' ends "SELECT … UNION ALL SELECT …".
                STR = STR.Substring(0, STR.Length - 10)
                SQL_KOS(STR)
            End If
        End If

        ' The second screen is told before temizle clears this form.
        If IkinciEkran = True Then
            STR = "T|"
            ekran2_gonder(STR)
        End If
        temizle()
        If SPerZorunlu = True Then
            ' Any failure to set ComboBox2 to 0 is swallowed, and the cancel still counts as done.
            Try
                ComboBox2.SelectedValue = 0
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Logs only the selected row, with no master id, then notifies the second screen, then deletes
    ''' the row. Any exception skips the remaining steps silently. TOPLAM and the focus move sit
    ''' outside the Try, so the total is recomputed either way.
    ''' </summary>
    Private Sub UrunIptal() Handles P_Uiptal.Click, Label30.Click

        Try
            Dim STR As String
            STR = ""
            STR = "INSERT INTO jet_kaylog"
            STR = STR + "(a_userid, a_stok_id, a_miktar, a_fiyat)"
            STR = STR + " VALUES ("
            STR = STR + " " + KUL.KOD.ToString + ","
            STR = STR + " " + NULN(XGrid1, XGrid1.X_Secili_Satir, "a_id").ToString + ","
            STR = STR + " " + NULD(XGrid1, XGrid1.X_Secili_Satir, "a_mik").ToString + ","
            STR = STR + " " + NULD(XGrid1, XGrid1.X_Secili_Satir, "a_fiyat").ToString + ""
            STR = STR + ")"

            SQL_KOS(STR)

            If IkinciEkran = True Then
                Dim USTR As String
                USTR = ""
                ' The index is taken before the deletion, so the second screen receives the
                ' position the row had while it still existed.
                USTR = "S|" + XGrid1.X_Secili_Satir.ToString
                ekran2_gonder(USTR)
            End If
            ' Deletion comes last because the log and the second-screen message both read the
            ' selected row first.
            XGrid1.GridView1.DeleteRow(XGrid1.X_Secili_Satir)
        Catch ex As Exception
        End Try
        TOPLAM()
        TextBox2.Focus()
    End Sub

    ''' <summary>
    ''' Parks the sale by minimising this form with its grid intact and opening a new, empty Satis
    ''' for the next customer.
    ''' </summary>
    Private Sub Askiya_Al() Handles P_Aski.Click, Label28.Click
        Me.WindowState = FormWindowState.Minimized
        Dim YENI As New Satis
        YENI.Show()
    End Sub

    Private Sub Cikis() Handles P_Exit.Click
        If Pnl = "0" Then
            ' The relative path writes panel.ini into the current working directory.
            IO.File.WriteAllText("panel.ini", "0", System.Text.Encoding.Default)
        End If
        If Pnl = "1" Then
            IO.File.WriteAllText("panel.ini", "1", System.Text.Encoding.Default)
        End If
        If IkinciEkran = True Then
            Dim USTR As String
            USTR = "T|"
            ekran2_gonder(USTR)
        End If
        ' Dispose runs after the second-screen message, so that message is sent while the form
        ' still exists.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Counts stkcmas rows for today's date (converted by TTAR.TR2UK) at the local branch with
    ''' a_kesin=1 and a_tur=10. The query runs on L_SQL rather than the default connection used
    ''' elsewhere in this file.
    ''' </summary>
    Private Function Fis_Sayisi() As Long
        Dim STR As String = ""
        Dim TBL As New DataTable

        STR = ""
        STR = "SELECT COUNT(1) AS Adet"
        STR = STR + " FROM " + KUL.tper + "stkcmas"
        STR = STR + " WHERE(a_tarih = N'" + TTAR.TR2UK(TTAR.TARIH) + "')"
        STR = STR + " AND a_sube_id=" + SUBE_LOCAL.ToString
        STR = STR + " AND a_kesin=1 AND a_tur=10"
        TBL = SQL_TABLO(L_SQL, STR)
        Return NULN(TBL, 0, "Adet")
    End Function

    ''' <summary>
    ''' Opens Info_1 keyed "F5" with an empty phone number and presses its Button6 straight after
    ''' Show, so the form starts that action at once.
    ''' </summary>
    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        Dim BT As New Info_1
        BT.Tus_Kod = "F5"
        BT.WindowState = FormWindowState.Normal
        BT.StartPosition = FormStartPosition.CenterScreen
        BT.TELEFON.Text = ""
        BT.Show()
        BT.Button6.PerformClick()
        BT.Refresh()
    End Sub

    ''' <summary>
    ''' Collects a stock's alternative barcodes with their multipliers. These come from the unit-1
    ''' and unit-2 barcode fields of stok when they are non-empty, then from each stoklot row. The
    ''' a_id column holds the multiplier. For example, a unit-1 barcode with multiplier 12 and no
    ''' lots returns two rows: that barcode with 12, then the main barcode with 1.
    ''' </summary>
    Private Function EKBARKODARA(ByVal StokID As Long) As DataTable
        Dim STR As String
        Dim TBL As New DataTable
        Dim TBLB As New DataTable

        Dim EK As New DataTable
        EK.Columns.Add("a_adi", GetType(String))
        EK.Columns.Add("a_id", GetType(Double))

        STR = ""
        STR = "SELECT a_1brmbar,a_1brmcar,a_2brmbar,a_2brmcar"
        STR = STR + " FROM " + KUL.tfrm + "stok"
        STR = STR + " WHERE a_id=" + StokID.ToString
        TBLB = SQL_TABLO(STR)

        If TBLB.Rows.Count <> 0 Then
            If NULA(TBLB, 0, "a_1brmbar") <> "" Then
                EK.Rows.Add(NULA(TBLB, 0, "a_1brmbar"), NULD(TBLB, 0, "a_1brmcar"))
            End If
            If NULA(TBLB, 0, "a_2brmbar") <> "" Then
                EK.Rows.Add(NULA(TBLB, 0, "a_2brmbar"), NULD(TBLB, 0, "a_2brmcar"))
            End If
        End If

        STR = ""
        STR = STR + "SELECT a_lotadi, a_bcarp"
        STR = STR + " FROM " + KUL.tfrm + "stoklot"
        STR = STR + " WHERE a_sid=" + StokID.ToString
        TBL = SQL_TABLO(STR)
        For I = 0 To TBL.Rows.Count - 1
            EK.Rows.Add(NULA(TBL, I, "a_lotadi"), NULD(TBL, I, "a_bcarp"))
        Next
        ' The main barcode is appended only when some alternative exists, so a stock without
        ' alternatives returns an empty table.
        If EK.Rows.Count > 0 Then
            STR = ""
            STR = "SELECT a_barkod"
            STR = STR + " FROM " + KUL.tfrm + "stok"
            STR = STR + " WHERE a_id=" + StokID.ToString
            TBLB = SQL_TABLO(STR)
            EK.Rows.Add(NULA(TBLB, 0, "a_barkod"), 1)
        End If
        Return EK
    End Function

    Private Sub SimpleButton8_Click(sender As Object, e As EventArgs) Handles SimpleButton8.Click
        Dim S As Integer = 0
        Dim SFISNO As Long = 0
        Dim TBL As New DataTable
        Dim STR As String

        ' A missing till id falls back to LKASA1, and the value stays on KUL for later sales.
        If KUL.ID_KASA = 0 Then
            KUL.ID_KASA = LKASA1
        End If
        ' Rejects no selection (Val gives 0) and also account id 1.
        If Val(Label6.Tag) <= 1 Then
            MKUTU("Lütfen Geçerli Bir Cari Hesap Seçiniz!!!", "T", "Uyarı")
            Exit Sub
        End If

        STR = ""
        STR = "SELECT a_cari_id"
        STR = STR + " FROM " + KUL.tfrm + "sube"
        STR = STR + " WHERE a_id=" + SUBE_LOCAL.ToString
        TBL = SQL_TABLO(STR)
        ' The branch's own account, from sube.a_cari_id, cannot be used for this sale and gets the
        ' same warning.
        If NULD(TBL, 0, "a_cari_id") = Val(Label6.Tag) Then
            MKUTU("Lütfen Geçerli Bir Cari Hesap Seçiniz!!!", "T", "Uyarı")
            Exit Sub
        End If

        If PRM_STOKSEVIYE = True Then
            Dim TBL_ As New DataTable
            Dim STR_ As String = ""
            ' Only whether the local depot's a_kalan is above zero is checked, not the quantity
            ' sold. Selling 5 with 1 left passes, while 0 or a negative value stops the whole sale
            ' at the first such line.
            For S = 0 To XGrid1.Rows.Count - 1
                STR = "SELECT a_ambid, a_id, a_giren, a_cikan, a_kalan"
                STR = STR + " FROM " + KUL.tfrm + "stokdeg"
                STR = STR + " WHERE (a_ambid = " + DEPO_LOCAL.ToString + ") AND (a_id = " + NULN(XGrid1, S, "a_id").ToString + ")"
                TBL_ = SQL_TABLO(STR)
                If NULD(TBL_, 0, "a_kalan") <= 0 Then
                    STR_ = ""
                    STR_ = Sozlukde_Bul("Ürün ", L_LISAN) + ": " + NULA(XGrid1, S, "a_adi") + vbCrLf
                    STR_ += " Kalan Miktar  : " + NULA(TBL_, 0, "a_kalan") + vbCrLf
                    STR_ += " Stoklarda olmayan ürün satılamaz. !!!!" + vbCrLf
                    eyaz.eyazdll4.MKUTU(STR_, "T", eyaz.eyazdll4.Sozlukde_Bul("Bilgi", eyaz.eyazdll4.L_LISAN))
                    Exit Sub
                End If
            Next
        End If

        Dim TAK As New TAKSIT

        TAK.EV_TARIH = TTAR.TARIH
        TAK.TbTarih1.TextBox1.Text = TTAR.TARIH

        ' SFISNO is never changed here, so TAKSIT always receives 0 as the document number.
        TAK.K_ID.Text = SFISNO
        TAK.K_ID.Tag = CLng(SFISNO)

        TAK.FTUR.Text = "Perakende Satış Faturası"
        TAK.FTUR.Tag = 10
        TAK.Label3.Text = VT_BILGI(KUL.tfrm + "cari", "a_id", "a_kod", Val(Label6.Tag))
        TAK.Label3.Tag = Label6.Tag

        TAK.Label5.Text = Label6.Text
        TAK.L_BORC_TOPLAMI.Text = Label5.Text
        TAK.BELGENO = ""
        TAK.TbTarih2.TextBox1.Text = TTAR.TARIH
        TAK.LBL_SUBEID.Text = KUL.ID_SUBE.ToString
        ' Hands this form to the dialog before it opens modally.
        TAK.GELEN = Me
        TAK.ShowDialog()
        ' Only a successful dialog clears the sale and refreshes the receipt count; a cancelled
        ' one leaves everything on screen.
        If TAK.Sonuc = True Then
            temizle()
            Label19.Text = Fis_Sayisi()

        End If
    End Sub

    ''' <summary>
    ''' Account sale path. The checks run in this order: demo limit, open shift, chosen account,
    ''' risk limit, blocked account (cari_islkon), stock levels. Only when all pass does it send
    ''' "TE|" and call F8_Hesap_Al.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Label7.Click, Panel2.Click, Pic_HspH.Click, Pic_HspH.Enter
        Dim Stbl As New DataTable
        Dim TBL As New DataTable
        Dim STR As String = ""
        Dim Risk_Durum As Long = 0
        Dim Risk_Limit As Double = 0
        Dim Risk_Bakiye As Double = 0
        Dim Bakiye_Durum As String = ""
        Dim Bordro_Toplam As Double = 0
        Dim TBL_ As New DataTable

        ' Shows Pic_HspH for a 20 ms pause on the UI thread, then hides it again.
        Pic_HspH.Visible = True
        Thread.Sleep(20)
        Pic_HspH.Visible = False

        If demo("SATIS") = True Then
            SORU("Demo Çalışma", "Demo çalışıyorsunuz 20 den fazla kayıt işlenemez.", "T")
            Exit Sub
        End If

        ' The shift is checked only while VARDIYA_DURUM is -1; any other value skips
        ' VardiyaKontrol.
        If VARDIYA_DURUM = -1 Then
            If VardiyaKontrol() = False Then
                MKUTU("Vardiya Açılmadan işlem Yapılamaz", "T", "Uyarı")
                Exit Sub
            End If
        End If
        If Val(Label6.Tag) = 0 Then
            MKUTU("Cari Hesap Seçiniz", "T", "Uyarı")
            Exit Sub
        End If

        ' The blocked-account lookup runs here but is acted on only after the risk check, so a
        ' blocked account can still see risk prompts first.
        STR = ""
        STR = "SELECT a_id, a_key, a_cari_id, a_max_id, a_kesin " + vbCrLf
        STR += "FROM " + KUL.tfrm + "cari_islkon " + vbCrLf
        STR += "WHERE a_cari_id = " + Val(Label6.Tag).ToString
        TBL_ = SQL_TABLO(STR)

        ' Risk fields are looked up by the account name in Label6.Text, not by id. Risk_Durum 0
        ' skips the check, 1 asks whether to continue, and 2 refuses.
        Risk_Durum = Val(VT_BILGI(KUL.tfrm + "cari", "a_adi", "a_risk", Label6.Text))
        If Risk_Durum <> 0 Then
            Risk_Limit = Val(VT_BILGI(KUL.tfrm + "cari", "a_adi", "a_risklim", Label6.Text))
            Risk_Bakiye = Val(VT_BILGI(KUL.tfrm + "cari", "a_adi", "a_bakiye", Label6.Text))
            Bakiye_Durum = Trim(VT_BILGI(KUL.tfrm + "cari", "a_adi", "a_bakiyetur", Label6.Text))

            ' When parameter 057 is No, the portfolio total of ÇG and SG bordro lines in
            ' "Portföyde" status is subtracted from the limit.
            If Parametre(-1, "057") = XL_Hayir Then
                STR = "SELECT  SUM(Det.a_tutar) AS TOPLAM"
                STR += " FROM "
                STR += " " & KUL.tfrm & "bordro AS Mas INNER JOIN"
                STR += " " & KUL.tfrm & "bordrodetay AS Det ON Mas.a_tur = Det.a_tur AND Mas.a_id = Det.a_masterid"
                STR += " WHERE (Mas.a_tur = N'ÇG' OR Mas.a_tur = N'SG') AND (Mas.a_cariid = " & Val(Label6.Tag).ToString & ") AND (Det.a_durum = N'Portföyde')"
                TBL = SQL_TABLO(STR)
                Bordro_Toplam = NULD(TBL, 0, "TOPLAM")
            Else
                Bordro_Toplam = 0
            End If

            ' For balance type B or empty, the sale adds to the balance. With a balance of 800, a
            ' sale of 300, a limit of 1000 and no bordro, 1100 >= 1000 trips the check. Reaching
            ' the limit exactly also counts.
            If Bakiye_Durum = "B" Or Bakiye_Durum = "" Then
                If (Risk_Bakiye + Val(V_SIL(Label5.Text))) >= (Risk_Limit - Bordro_Toplam) Then
                    If Risk_Durum = 1 Then
                        If SORU("Bilgi", "Müşteri Risk Limitini Aşıyor İşleme Devamedilsin mi ?", "HE") = XL_Hayir Then
                            Exit Sub
                        End If
                    End If
                    If Risk_Durum = 2 Then
                        SORU("Bilgi", "Müşteri Risk Limitini aşıyor. İşlem yapılamaz!", "T")
                        Exit Sub
                    End If
                End If
            End If
            If Bakiye_Durum = "A" Then
                ' For balance type A, the balance is subtracted from the sale. With a balance of
                ' 800 and a sale of 300, -500 stays below a limit of 1000, so the sale passes.
                If (Val(V_SIL(Label5.Text)) - Risk_Bakiye) >= (Risk_Limit - Bordro_Toplam) Then
                    If Risk_Durum = 1 Then
                        If SORU("Bilgi", "Müşteri Risk Limitini aşıyor İşleme Devamedilsin mi ?", "HE") = XL_Hayir Then
                            Exit Sub
                        End If
                    End If
                    If Risk_Durum = 2 Then
                        SORU("Bilgi", "Müşteri Risk Limitini Aşıyor İşlem yapılamaz! ", "T")
                        Exit Sub
                    End If
                End If
            End If
        End If

        If TBL_.Rows.Count > 0 Then
            MKUTU(Label6.Text + " Cari Kartına satış yapılamaz.", "T", "Uyarı")
            Exit Sub
        End If

        ' Same stock rule as SimpleButton8: any line with a_kalan of zero or less stops the sale.
        If PRM_STOKSEVIYE = True Then
            For I = 0 To XGrid1.Rows.Count - 1
                STR = "SELECT a_ambid, a_id, a_giren, a_cikan, a_kalan"
                STR = STR + " FROM " + KUL.tfrm + "stokdeg"
                STR = STR + " WHERE (a_ambid = " + DEPO_LOCAL.ToString + ") AND (a_id = " + NULN(XGrid1, I, "a_id").ToString + ")"
                Stbl = SQL_TABLO(STR)
                If NULD(Stbl, 0, "a_kalan") <= 0 Then
                    STR = ""
                    STR = Sozlukde_Bul("Ürün ", L_LISAN) + ": " + NULA(XGrid1, I, "a_adi") + vbCrLf
                    STR = STR + " Kalan Miktar  : " + NULA(Stbl, 0, "a_kalan") + vbCrLf
                    STR = STR + " Stoklarda olmayan ürün satılamaz. !!!!" + vbCrLf
                    eyaz.eyazdll4.MKUTU(STR, "T", eyaz.eyazdll4.Sozlukde_Bul("Bilgi", eyaz.eyazdll4.L_LISAN))
                    Exit Sub
                End If
            Next
        End If
        ' Unlike the other handlers, this message is sent without checking IkinciEkran.
        ekran2_gonder("TE|")

        F8_Hesap_Al()
        If SPerZorunlu = True Then
            Try
                ComboBox2.SelectedValue = 0
            Catch ex As Exception

            End Try
        End If
    End Sub


    ' Hovering over a bottom label gives it Ana's menu colour and shows its picture, as Ana.TeraziBarkoduVeMenu.vb
    ' does for its menu.
    Private Sub Alt_Etiket_MouseHover(sender As Object, e As EventArgs) Handles Label28.Enter, Label28.MouseHover, Label29.Enter, Label29.MouseHover, Label30.Enter, Label30.MouseHover
        sender.ForeColor = Drawing.ColorTranslator.FromHtml("#bf5bb8")
        Etiket_Resmi(sender).Visible = True
    End Sub
    Private Sub Alt_Etiket_MouseLeave(sender As Object, e As EventArgs) Handles Label28.Leave, Label28.MouseLeave, Label29.Leave, Label29.MouseLeave, Label30.Leave, Label30.MouseLeave
        sender.ForeColor = Drawing.ColorTranslator.FromHtml("#8d8d8d")
        Etiket_Resmi(sender).Visible = False
    End Sub
    ''' <summary>
    ''' Pairs each bottom label with the picture whose Click shares its handler: Label28 with
    ''' P_Aski, Label29 with P_Biptal, and any other sender with P_Uiptal.
    ''' </summary>
    Private Function Etiket_Resmi(ByVal Etiket As Object) As PictureBox
        Return If(Etiket Is Label28, P_Aski, If(Etiket Is Label29, P_Biptal, P_Uiptal))
    End Function

    ''' <summary>
    ''' The sale on screen as a quotation: a type 15 document ("Gönderilen Proforma") with the
    ''' sale's lines, written through X_Fatura and not approved, so no stock or balance moves. It is
    ''' printed as the checkout prints its documents, and the sale stays on screen.
    ''' </summary>
    Private Sub btn_TeklifYaz_Click(sender As Object, e As EventArgs) Handles btn_TeklifYaz.Click
        If XGrid1.Rows.Count = 0 Then Exit Sub
        Dim Teklif As New eyaz.X_Fatura
        With Teklif.Fatura_Baslik
            .Fatura_Turu = 15
            ' Val gives 0 here when no account is chosen; this handler does no account check of
            ' its own.
            .Cari_Id = Val(Label6.Tag)
            .Depo_Id = DEPO_LOCAL
            .Sube_Id = SUBE_LOCAL
            .Vardiya_Id = genel.VARDIYAID
            .Tarihi = TTAR.TARIH
            .Vade_Tarihi = TTAR.TARIH
            .CUser = Val(KUL.KOD)
        End With
        For I = 0 To XGrid1.Rows.Count - 1
            ' The grid price fills both the line unit price and Fatura_Fiyat, and only the first
            ' discount rate is carried over.
            Teklif.Fatura_Satir_Ekle(New eyaz.X_Fatura.Veri_Detay With {.Stok_Id = NULN(XGrid1, I, "a_id"), .Satir_Aciklamasi = NULA(XGrid1, I, "a_adi"),
                .Satir_Islem_Birimi = NULA(XGrid1, I, "a_birim"), .Satir_Islem_Birim_Miktari = NULD(XGrid1, I, "a_mik"),
                .Satir_Islem_Birim_Fiyati = NULD(XGrid1, I, "a_fiyat"), .Fatura_Fiyat = NULD(XGrid1, I, "a_fiyat"),
                .Satir_Kdv_Orani = NULD(XGrid1, I, "a_kdvoran"), .Satir_Iskonto_1_Oran = NULD(XGrid1, I, "a_iskoran")})
        Next
        ' An id of 0 means Fatura_Ekle wrote nothing, and Hata_text explains why.
        Dim Id As Long = Teklif.Fatura_Ekle
        If Id = 0 Then
            MKUTU(Teklif.Hata_text, "T", "Uyarı")
            Exit Sub
        End If
        ' The two printer settings are independent, so with both on the quotation prints twice,
        ' once per printer type.
        If PRM_YAZICIDOT Then genel.Fatura_Bas("Dot", 15, Id, PRM_KALEMBIR, False, "FIS")
        If PRM_YAZICIINK Then genel.Fatura_Bas("Grafik", 15, Id, PRM_KALEMBIR, False, "FIS")
        MKUTU("Teklif kaydedildi : " & Id, "T", "Bilgi")
        TextBox2.Focus()
    End Sub
End Class
