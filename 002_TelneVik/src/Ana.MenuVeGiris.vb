Imports System.Threading
Imports System.IO

Imports System.Drawing.Printing
Imports System.Linq
Imports ObnoVio
Imports YazarKasa
Imports System.Runtime.InteropServices
Imports eyaz
Partial Public Class Ana
    Inherits System.Windows.Forms.Form

#Region "Tanımlamalar"
    ''' <summary>
    ''' Sets the busy cursor and highlights the sales entry before opening Satis. When VARDIYA_DURUM
    ''' is -1, a sale needs VardiyaKontrol to pass. On failure, Return leaves the label highlighted,
    ''' Pic_HS shown and the busy cursor set, because the restore lines at the end are skipped.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click, Pic_HS.Click
        eyazdll4.FARE(Me, 1)
        Label6.ForeColor = Color.FromArgb(191, 91, 184)
        Pic_HS.Visible = True
        If VARDIYA_DURUM = -1 Then
            If VardiyaKontrol() = False Then
                MKUTU("Vardiya Açılmadan işlem Yapılamaz", "T", "Uyarı")
                Return
            End If
            Dim SF As New Satis
            SF.Show()
        Else
            Dim SF As New Satis
            SF.Show()
        End If

        ' MG is shown only when a second screen exists. It is placed at the top-left corner of the
        ' second entry of Screen.AllScreens, so with one screen it stays hidden.
        If IkinciEkran Then
            Dim Screenlerim() As Screen

            Screenlerim = Screen.AllScreens()
            If Screenlerim.Length > 1 Then
                MG.StartPosition = FormStartPosition.Manual
                MG.Location = Screenlerim(1).Bounds.Location + New Point(0, 0)
                MG.Show()
            End If
        End If
        Label6.ForeColor = Color.FromArgb(141, 141, 141)
        Thread.Sleep(100)
        Pic_HS.Visible = False
        eyazdll4.FARE(Me, 0)

    End Sub

    ''' <summary>
    ''' Tanim opens with no shift check, unlike the sales, collection and payment entries.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click, Pic_Tan.Click
        Label10.ForeColor = Color.FromArgb(191, 91, 184)
        Pic_Tan.Visible = True
        Dim frm As New Tanim
        frm.Show()
        Thread.Sleep(100)
        Pic_Tan.Visible = False
        Label10.ForeColor = Color.FromArgb(141, 141, 141)
    End Sub
    ''' <summary>
    ''' In shift mode (VARDIYA_DURUM = -1) the reports entry opens RaporVardiya instead of Raporlar,
    ''' and no VardiyaKontrol check is made.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click, Pic_Rap.Click
        Label9.ForeColor = Color.FromArgb(191, 91, 184)
        Pic_Rap.Visible = True
        If VARDIYA_DURUM = -1 Then
            Dim VRD As New RaporVardiya
            VRD.Show()
        Else
            Dim Raporlar As New Raporlar
            Raporlar.Show()
        End If
        Label9.ForeColor = Color.FromArgb(141, 141, 141)
        Thread.Sleep(100)
        Pic_Rap.Visible = False
    End Sub


    ''' <summary>
    ''' Logs the user in and then sets up the session in this order: user fields in KUL, branch
    ''' list, company name, table check, language file, title, permissions, caller-ID window,
    ''' languages, and the register link last. Both text boxes are passed through Filte_injection
    ''' first, and the cleaned text is written back to them.
    ''' </summary>
    Private Sub programaGiris()
        Dim sql As String = ""
        Dim myda, dt As New DataTable
        Dim a As Integer = 0
        Dim dtpr, dtsube, dtfirma As New DataTable
        TextBox1.Text = eyazdll4.Filte_injection(TextBox1.Text)
        TextBox2.Text = eyazdll4.Filte_injection(TextBox2.Text)

        B_DURUM = "OFFLINE"
        If TextBox1.Text = "" Or TextBox2.Text = "" Then
            MKUTU(Sozlukde_Bul("Kullanıcı Kod & Şifresi Boş Bırakılamaz.", L_LISAN), "T", Sozlukde_Bul("Uyarı", L_LISAN))
            TextBox1.Focus()
            Exit Sub
        End If

        sql = "Select a_id, a_kod, a_adi, a_sifre, a_perid "
        sql &= " From tbl_user "
        sql &= " Where a_kod = N'" & TextBox1.Text.Replace("'", "''") & "'"
        myda = eyazdll4.SQL_TABLO(B_SQL, sql, "T", False, False, False)
        ' Only the password of the first returned row is compared with TextBox2.
        If NULA(myda, 0, "a_sifre") = TextBox2.Text Then
            KUL.KOD = NULN(myda, 0, "a_id")
            KUL.ADI = NULA(myda, 0, "a_adi")
            KUL.PERSONEL_ID = NULN(myda, 0, "a_perid")
            KUL.PERSONEL_ADI = eyazdll4.VT_BILGI(KUL.tfrm_L & "personel", "a_id", "a_adi", NULN(myda, 0, "a_perid"))
            sql = ""
            sql = "SELECT   Sube.a_id, Sube.a_adi"
            sql &= " FROM " & KUL.tfrm_L & "sube_kul AS SubeKul INNER JOIN"
            sql &= " " & KUL.tfrm_L & "sube AS Sube ON SubeKul.a_subeid = Sube.a_id"
            sql &= " WHERE SubeKul.a_userid=" & KUL.KOD
            sql &= " ORDER BY a_id"
            myda = eyazdll4.SQL_TABLO(B_SQL, sql, "T", False, False, False)
            ' The list starts with "0" so it is never empty. For branches 3 and 5 it becomes
            ' "0,3,5".
            KUL.YETSUBE = "0"
            For a = 0 To myda.Rows.Count - 1
                KUL.YETSUBE &= "," & NULA(myda, a, "a_id")
            Next

            sql = ""
            sql = "SELECT a_id, a_kod, a_adi"
            sql &= " FROM tbl_firma "
            ' The company id is the number formed by characters five to seven of KUL.tper_L, so
            ' "012" there gives 12. Substring throws if tper_L is shorter than seven characters.
            sql &= " WHERE (a_id = " & Val(KUL.tper_L.Substring(4, 3)) & ")"
            myda = eyazdll4.SQL_TABLO(B_SQL, sql, "T", False, False, False)
            KUL.FIRAD = NULA(myda, 0, "a_adi")

        Else
            MKUTU(Sozlukde_Bul("Hatalı Kullanıcı Kod & Şifresi", L_LISAN), "T", Sozlukde_Bul("Uyarı", L_LISAN))
            TextBox1.Focus()
            Exit Sub
        End If
        ButKlv1.Visible = False
        TabloKontrol()
        ' def.lng is deleted and then rewritten with the text of ComboBox3 in UTF-8. A failure at
        ' either step is ignored, and login goes on.
        Try
            FileSystem.Kill("def.lng")
        Catch ex As Exception
        End Try

        Try
            Dim deg As String = ""
            deg = ComboBox3.Text
            System.IO.File.WriteAllText("def.lng", deg, System.Text.Encoding.UTF8)
        Catch ex As Exception
        End Try

        Me.Text = MyIf(SERI_KASA, "ONLINE", "OFFLINE") & " | " & Me.Text & " | " & SQL_DB_Bilgi()
        If FiyatUyari = -1 Then Timer1.Enabled = True
        Panel1.Enabled = True

        ' User id 1 skips the permission lookup and always gets BRMFIYDEG = 1, and its menu labels
        ' keep their current Enabled state.
        If Val(KUL.KOD) <> 1 Then
            sql = ""
            sql = "SELECT a_userid, a_hsat, a_aktar, a_rapor, a_tanim, a_indir, a_topdeg, a_acfat,a_tahsilat,a_odeme ,a_brmfiy"
            sql &= " FROM jet_yetki_user "
            sql &= " WHERE a_userid = " & Val(KUL.KOD) & ""
            dt = SQL_TABLO(sql, "T", False, False, False)
            ' A nonzero row count counts as True. With no row in jet_yetki_user, the labels and
            ' BRMFIYDEG are left unchanged.
            If dt.Rows.Count Then
                ' Each permission column enables its menu label when nonzero and disables it when
                ' zero.
                If NULN(dt, 0, "a_hsat") Then Label6.Enabled = True Else Label6.Enabled = False
                If NULN(dt, 0, "a_rapor") Then Label9.Enabled = True Else Label9.Enabled = False
                If NULN(dt, 0, "a_tanim") Then Label10.Enabled = True Else Label10.Enabled = False
                If NULN(dt, 0, "a_odeme") Then Label8.Enabled = True Else Label8.Enabled = False
                If NULN(dt, 0, "a_tahsilat") Then Label7.Enabled = True Else Label7.Enabled = False
                If NULN(dt, 0, "a_brmfiy") Then KUL.BRMFIYDEG = 1 Else KUL.BRMFIYDEG = 0
            End If
        Else
            KUL.BRMFIYDEG = 1
        End If

        ' The caller-ID window opens at the top-left of the screen only if PORT.INI exists, and an
        ' error while showing it is ignored.
        If VAR_MI("PORT.INI") Then
            Try
                TEL_YAKALA.Location = New Point(0, 0)
                TEL_YAKALA.Show()
            Catch ex As Exception
            End Try
        End If

        TEMEL_DILLER()

        Lbl_KulAd.Text = eyazdll4.Sozlukde_Bul("Kullanıcı Adı", L_LISAN) & " :" & KUL.ADI
        Panel2.Visible = False
        Panel3.Enabled = True
        ' The register link runs last, after the panels have been switched to the logged-in state.
        Sybeno_Baglan()
    End Sub

    ''' <summary>
    ''' Connects to a SYBENO register and makes each department's tax index match the rate stored in
    ''' tbl_KdvKisim. Failed echoes are logged to flog.txt in the startup folder. Nothing happens
    ''' unless SERI_KASA is set and PRM_KDVBAR starts with SYBENO.
    ''' </summary>
    Private Sub Sybeno_Baglan()
        Dim hata As SybenoDonusKodu
        eyazdll4.FARE(Me, 1)
        Try
            Dim file As String = System.Windows.Forms.Application.StartupPath & "\flog.txt"
            ' File number 1 stays open for appending until the Finally closes it, on every path
            ' through the Try.
            FileOpen(1, file, OpenMode.Append)
            If SERI_KASA = True And PRM_KDVBAR.StartsWith("SYBENO") Then

                hata = YazarKasa.Genel.sybenoKasa.CihazaEcho
                ' Three echoes in all; a register that still doesn't answer fails to connect below.
                Dim deneme As Integer = 1
                Do While hata <> 0 And deneme < 3
                    ' Each failed echo writes one line: the HataKontrol result in hexadecimal,
                    ' then the raw code in decimal.
                    Dim hataStr = System.Convert.ToString(SybenoGenel.HataKontrol(hata), 16) + " : " + System.Convert.ToInt32(hata).ToString()
                    PrintLine(1, hataStr)

                    hata = YazarKasa.Genel.sybenoKasa.CihazaEcho
                    deneme += 1
                Loop

                hata = YazarKasa.Genel.sybenoKasa.CihazaBaglan
                ' Returning here still runs the Finally that closes flog.txt. It leaves the sub
                ' before FARE(Me, 0), so the busy cursor stays set.
                If hata <> 0 Then Return

                Dim kdv As New List(Of ST_TAX_RATE)
                Dim dept As New List(Of ST_DEPARTMENT)
                hata = YazarKasa.Genel.sybenoKasa.KdvOranlariniGetir(kdv)

                hata = YazarKasa.Genel.sybenoKasa.KisimBilgileriniGetir(dept)

                Dim SQL As String = "SELECT a_id,a_key,a_kod,a_adi,a_cuser,a_cdate,a_muser,a_mdate,a_oran FROM tbl_KdvKisim  "
                Dim DRP As New DataTable
                DRP = SQL_TABLO(SQL, "T", False, False, False)
                Dim index As Integer
                Dim guncelle As Boolean = False
                ' Row i of tbl_KdvKisim is paired with department i from the register. The
                ' register must therefore report at least as many departments as the table has
                ' rows, or dept(i) throws.
                For i As Integer = 0 To DRP.Rows.Count - 1
                    Dim DrOran As Double = NULN(DRP, i, "a_oran")
                    Dim ilk As ST_TAX_RATE = kdv(dept(i).u8TaxIndex)
                    ' The register's rate is divided by 100 before it is compared, so a taxRate of
                    ' 1800 compares as 18.
                    Dim ii As Integer = CType(ilk.taxRate.ToString, Integer) / 100
                    If DrOran <> ii Then
                        ' A rate the register lacks leaves the department's index as it was.
                        index = dept(i).u8TaxIndex
                        Dim x As Integer = 0
                        ' Searches the register's rate list for the table's rate. The position of
                        ' the first match becomes the new index, so with rates 0, 100, 800 and
                        ' 1800 and a table rate of 8, the index becomes 2.
                        For Each t As ST_TAX_RATE In kdv
                            Dim deg As Integer = System.Convert.ToInt32(t.taxRate) / 100
                            If deg = NULN(DRP, i, "a_oran") Then
                                index = x
                                Exit For
                            End If
                            x += 1
                        Next
                        dept(i).u8TaxIndex = index
                        guncelle = True
                    End If
                Next
                ' Departments are sent back only when at least one index changed.
                If guncelle = True Then
                    hata = YazarKasa.Genel.sybenoKasa.KisimKodlariGonder(dept)
                    ' A register that refuses the tax change gets a message that a Z report is
                    ' needed and that the program must be restarted. The SQL thread is then
                    ' aborted if it is running, and Ana is disposed.
                    If hata = SybenoDonusKodu.ING_RC_KDV_SET_YAPILAMAZ Then
                        MessageBox.Show("HATA: Z Raporu Alınmalı!.. " & vbCrLf & "Z Raporu aldıktan sonra programı yeniden başatın")

                        Try
                            If SQL_TH.IsAlive Then
                                SQL_TH.Abort()
                            End If
                        Catch ex As Exception

                        End Try


                        Me.Dispose()
                    ElseIf hata <> 0 Then

                        MessageBox.Show("HATA: " & hata)

                        Try
                            If SQL_TH.IsAlive Then
                                SQL_TH.Abort()
                            End If
                        Catch ex As Exception

                        End Try

                        Me.Dispose()
                    End If

                End If
            End If

        Catch ex As Exception

        Finally
            FileClose(1)
        End Try
        eyazdll4.FARE(Me, 0)
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Escape shows an "ESC" message box. Enter is marked handled so the key is not processed
        ' further, and focus moves to the password box.
        If e.KeyChar = ChrW(Keys.Escape) Then MKUTU("ESC", "T", "OK")

        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            TextBox2.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub TextBox2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox2.KeyPress

        ' Enter in the password box starts the login.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            programaGiris()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Opens Cari_Tahsilat for collections (TUR "Tahsil"). The payment entry below opens the same
    ''' form with "Tediye", and both follow the same shift check as sales.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click, Pic_Tah.Click
        Label7.ForeColor = Color.FromArgb(191, 91, 184)
        Pic_Tah.Visible = True
        If VARDIYA_DURUM = -1 Then
            If VardiyaKontrol() = False Then
                MKUTU("Vardiya Açılmadan işlem Yapılamaz", "T", "Uyarı")
                Return
            End If
            Dim frm2 As New Cari_Tahsilat
            frm2.TUR = "Tahsil"
            frm2.Show()
        Else
            Dim frm2 As New Cari_Tahsilat
            frm2.TUR = "Tahsil"
            frm2.Show()
        End If
        Thread.Sleep(100)
        Pic_Tah.Visible = False
        Label7.ForeColor = Color.FromArgb(141, 141, 141)
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click, Pic_Ode.Click
        Label8.ForeColor = Color.FromArgb(191, 91, 184)
        Pic_Ode.Visible = True
        If VARDIYA_DURUM = -1 Then
            If VardiyaKontrol() = False Then
                MKUTU("Vardiya Açılmadan işlem Yapılamaz", "T", "Uyarı")
                Return
            End If
            Dim frm2 As New Cari_Tahsilat
            frm2.TUR = "Tediye"
            frm2.Show()
        Else
            Dim frm2 As New Cari_Tahsilat
            frm2.TUR = "Tediye"
            frm2.Show()
        End If
        Label8.ForeColor = Color.FromArgb(141, 141, 141)
        Thread.Sleep(100)
        Pic_Ode.Visible = False

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click, Pic_Cid.Click
        Label11.ForeColor = Color.FromArgb(191, 91, 184)
        Pic_Cid.Visible = True
        ' With TEL_YAKALA set to Nothing, the click only flashes the highlight.
        If TEL_YAKALA Is Nothing Then
        Else
            TEL_YAKALA.Visible = True
        End If
        Thread.Sleep(100)
        Pic_Cid.Visible = False
        Label11.ForeColor = Color.FromArgb(141, 141, 141)
    End Sub
    ''' <summary>
    ''' Reads serial settings for the register from kdvbarkod.ini when that file exists, and its
    ''' presence alone sets SERI_KASA to True. The settings are picked by substring match anywhere
    ''' on a line, so a later matching line overrides an earlier one.
    ''' </summary>
    Public Sub KDV_BARKOD()
        Dim dosya_icerik() As String
        Dim satir As String
        Dim BelleKat As String = ""
        Dim Cnst, lus, islm As Integer
        Dim UBOY As Integer = 0
        Dim UZN As Integer = 0

        If VAR_MI("kdvbarkod.ini") Then
            SERI_KASA = True

            dosya_icerik = System.IO.File.ReadAllLines("kdvbarkod.ini", System.Text.Encoding.Default)
            UZN = dosya_icerik.Count - 1
            lus = 0
            For Cnst = lus To UZN
                satir = dosya_icerik(Cnst)
                If InStr(satir, "Port") > 0 Then
                    ' The value is everything after the first "=", trimmed, so "Port = COM3" gives
                    ' "COM3".
                    If InStr(satir, "=") > 0 Then SERI_PORT = Trim(Mid(satir, InStr(satir, "=") + 1, Len(satir)))
                End If
                If InStr(satir, "Hız") > 0 Then
                    ' Val turns the text after "=" into a number. "Hız=9600" gives 9600, and a
                    ' non-numeric value gives 0.
                    If InStr(satir, "=") > 0 Then SERI_HIZ = Val(Trim(Mid(satir, InStr(satir, "=") + 1, Len(satir))))
                End If
                If InStr(satir, "Sure") > 0 Then
                    If InStr(satir, "=") > 0 Then SERI_SURE = Val(Trim(Mid(satir, InStr(satir, "=") + 1, Len(satir))))
                End If

            Next
        End If
    End Sub
#End Region
End Class
