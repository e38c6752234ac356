' Looks up, creates and edits a cari record by phone number or by id, lists that record's stkhmas
' rows in DGV1, and opens a Satis form for it. Bul and Bul_Kod fill the edit fields from the cari
' table joined to tbl_ULKE and bind the stkhmas rows to DGV1. Clicking a DGV1 row loads that row's
' stkhdet lines into DGV2. K_ID is the shared mode flag: its text tells Button1 whether to UPDATE
' or INSERT, and its Tag carries the record id used by saving, Button2 and Button3. Info_1_Load
' must build the grids and the tbl_ULKE list before any lookup runs, because a TELEFON value set
' by the caller triggers Bul there.
Imports eyaz.eyazdll4

Public Class Info_1
    ''' <summary>
    ''' Chooses how Button6 makes a fresh code. "F5" calls BARKOD_URET and "F7" calls Kod_URET with
    ''' the current code as prefix; any other value leaves KODU as it is.
    ''' </summary>
    Public Tus_Kod As String = "F5"
    ''' <summary>
    ''' ORs an extra bit into the extended window style on top of the base parameters. Windows reads
    ''' these only when the window handle is created, so the style applies from creation on.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams

            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property
    ''' <summary>
    ''' Finds a cari row whose a_ftel, a_fistel1, a_fistel2, a_fgsm or a_fgsm2 contains Tel anywhere
    ''' (LIKE '%Tel%'), and fills the form from it. Single quotes in Tel are doubled so they stay
    ''' inside the literal. An empty Tel makes every pattern '%%', which matches every non-null
    ''' value, so some first row is loaded.
    ''' </summary>
    Public Sub Bul(Tel As String)
        Dim Sorgu As String = ""
        Dim dt0 As New DataTable
        Dim dt1 As New DataTable
        Dim dt2 As New DataTable
        Dim dt3 As New DataTable
        Sorgu = ""
        Sorgu = "SELECT Cari.a_id, Cari.a_ftel, Cari.a_fistel1, Cari.a_fistel2, Cari.a_fgsm, Cari.a_fgsm2, Cari.a_kod, Cari.a_adi, Cari.a_fadres1, Cari.a_fadres2, "
        Sorgu &= " Cari.a_fadres3, Cari.a_ack, Cari.a_hgrp ,  Ulke.a_adi AS a_ulke, Cari.a_fsehir, Cari.a_vn, Cari.a_vd, Cari.a_puancarp"
        Sorgu &= " FROM " & KUL.tfrm & "cari as Cari INNER JOIN"
        Sorgu &= " tbl_ULKE AS Ulke ON Cari.a_fulke = Ulke.a_id"
        Sorgu &= " WHERE     "
        Sorgu &= " (Cari.a_ftel" & "    LIKE N'%" & Tel.Replace("'", "''") & "%') OR"
        Sorgu &= " (Cari.a_fistel1" & " LIKE N'%" & Tel.Replace("'", "''") & "%') OR"
        Sorgu &= " (Cari.a_fistel2" & " LIKE N'%" & Tel.Replace("'", "''") & "%') OR"
        Sorgu &= " (Cari.a_fgsm" & "    LIKE N'%" & Tel.Replace("'", "''") & "%') OR"
        Sorgu &= " (Cari.a_fgsm2" & "   LIKE N'%" & Tel.Replace("'", "''") & "%')"

        dt0 = SQL_TABLO(Sorgu, "CARI", False, False, False)
        ' No match gives new-record mode with Tel kept in TEL1 and a generated code. Button1_Click
        ' and Button3_Click compare K_ID.Text with these exact literal strings, so they must not
        ' change.
        If dt0.Rows.Count = 0 Then
            TEL1.Text = Tel
            TEL2.Text = ""
            TEL3.Text = ""
            GSM1.Text = ""
            GSM2.Text = ""
            TextBox1.Text = ""
            TextBox2.Text = ""
            TextBox3.Text = ""
            KODU.Text = eyaz.eyazdll4.BARKOD_URET()
            ADI.Text = ""
            ADRES1.Text = ""
            ADRES2.Text = ""
            ADRES3.Text = ""
            ACK.Text = ""
            K_ID.Text = "YENİ KAYIT"
            K_ID.ForeColor = Color.Red
            K_ID.Tag = "0"
            TextBox21.Text = ""
            TNsayi1.TextBox1.Text = "1"
        Else
            ' Only row 0 is used. When several rows match, whichever the database returns first
            ' wins, since the query has no ORDER BY.
            TEL1.Text = NULA(dt0, 0, "a_ftel")
            TEL2.Text = NULA(dt0, 0, "a_fistel1")
            TEL3.Text = NULA(dt0, 0, "a_fistel2")
            GSM1.Text = NULA(dt0, 0, "a_fgsm")
            GSM2.Text = NULA(dt0, 0, "a_fgsm2")
            KODU.Text = NULA(dt0, 0, "a_kod")
            ADI.Text = NULA(dt0, 0, "a_adi")
            ADRES1.Text = NULA(dt0, 0, "a_fadres1")
            ADRES2.Text = NULA(dt0, 0, "a_fadres2")
            ADRES3.Text = NULA(dt0, 0, "a_fadres3")
            TextBox1.Text = NULA(dt0, 0, "a_vd")
            TextBox2.Text = NULA(dt0, 0, "a_vn")
            TextBox21.Text = NULA(dt0, 0, "a_hgrp")
            ' The tbl_ULKE name is set before the city text. Setting ComboBox11.Text selects the
            ' matching item, and its SelectedIndexChanged handler rebinds ComboBox1. Only then is
            ' a_fsehir written; in the reverse order the rebind would replace it.
            ComboBox11.Text = NULA(dt0, 0, "a_ulke") : ComboBox1.Text = NULA(dt0, 0, "a_fsehir")
            ACK.Text = NULA(dt0, 0, "a_ack")
            TNsayi1.TextBox1.Text = NULD(dt0, 0, "a_puancarp")
            K_ID.Text = "ESKİ KAYIT"
            K_ID.ForeColor = Color.Green
            ' Button1_Click reads this Tag back through Val for the UPDATE's WHERE clause, and
            ' Button3_Click hands it to the Satis form.
            K_ID.Tag = NULN(dt0, 0, "a_id")

            Sorgu = ""
            Sorgu = "SELECT a_tckimlik"
            Sorgu &= " FROM " & KUL.tfrm & "kimlik"
            ' Fetches the kimlik row with a_tur 2 and the same a_id. When none exists, TextBox3 is
            ' cleared rather than left showing an earlier record's value.
            Sorgu &= " WHERE a_tur =2 AND a_id=" & NULN(dt0, 0, "a_id")
            dt3 = eyaz.eyazdll4.SQL_TABLO(Sorgu, "mas", False, False, False)
            If dt3.Rows.Count > 0 Then
                TextBox3.Text = NULA(dt3, 0, "a_tckimlik")
            Else
                TextBox3.Text = ""
            End If
            Sorgu = ""
            Sorgu = "SELECT a_id, a_kod, a_tarih, a_tuttop"
            Sorgu &= " FROM " & KUL.tper & "stkhmas"
            ' Binds the stkhmas rows with a_tur 10 for this record, newest a_tarih first. Their
            ' a_id fills DGV1's zero-width Id column, which the row-click handler reads to fetch
            ' the lines.
            Sorgu &= " WHERE (a_tur = 10) AND (a_cari_id = " & NULN(dt0, 0, "a_id") & ")"
            Sorgu &= " ORDER BY a_tarih DESC"
            dt1 = eyaz.eyazdll4.SQL_TABLO(Sorgu, "mas", False, False, False)

            DGV1.DataSource = dt1

        End If

    End Sub
    ''' <summary>
    ''' Does the same fill as Bul but by exact a_id, and also writes TELEFON. Kod is concatenated as
    ''' a number. On no match it also rebinds DGV1.
    ''' </summary>
    Public Sub Bul_Kod(Kod As Long)
        Dim Sorgu As String = ""
        Dim dt0 As New DataTable
        Dim dt1 As New DataTable
        Dim dt2 As New DataTable
        Dim dt3 As New DataTable
        Sorgu = ""
        Sorgu = "SELECT Cari.a_id, Cari.a_ftel, Cari.a_fistel1, Cari.a_fistel2, Cari.a_fgsm, Cari.a_fgsm2, Cari.a_kod, Cari.a_adi, Cari.a_fadres1, Cari.a_fadres2, "
        Sorgu &= " Cari.a_fadres3, Cari.a_ack, Cari.a_hgrp ,  Ulke.a_adi AS a_ulke, Cari.a_fsehir, Cari.a_vn, Cari.a_vd, Cari.a_puancarp"
        Sorgu &= " FROM " & KUL.tfrm & "cari as Cari INNER JOIN"
        Sorgu &= " tbl_ULKE AS Ulke ON Cari.a_fulke = Ulke.a_id"
        Sorgu &= " WHERE     "

        Sorgu &= " (Cari.a_id" & "  = " & Kod & ")"
        dt0 = SQL_TABLO(Sorgu, "CARI", False, False, False)
        If dt0.Rows.Count = 0 Then
            TEL1.Text = ""
            TEL2.Text = ""
            TEL3.Text = ""
            GSM1.Text = ""
            GSM2.Text = ""
            KODU.Text = eyaz.eyazdll4.BARKOD_URET()
            ADI.Text = ""
            ADRES1.Text = ""
            ADRES2.Text = ""
            ADRES3.Text = ""
            ACK.Text = ""
            K_ID.Text = "YENİ KAYIT"
            K_ID.ForeColor = Color.Red
            K_ID.Tag = "0"
            TextBox21.Text = ""
            TextBox1.Text = ""
            TextBox2.Text = ""
            TextBox3.Text = ""
            TNsayi1.TextBox1.Text = "1"
            Sorgu = ""
            Sorgu = "SELECT a_id, a_kod, a_tarih, a_tuttop"
            Sorgu &= " FROM " & KUL.tper & "stkhmas"
            ' Querying with a_cari_id -1 gives DGV1 a table with the same four columns. The grid
            ' keeps its layout and shows no rows unless one carries that id.
            Sorgu &= " WHERE (a_tur = 10) AND (a_cari_id = " & -1 & ")"
            Sorgu &= " ORDER BY a_tarih DESC"
            dt1 = eyaz.eyazdll4.SQL_TABLO(Sorgu, "mas", False, False, False)
            DGV1.DataSource = dt1
        Else
            ' TELEFON, the field Button4 searches with, is set to this record's a_ftel.
            TELEFON.Text = NULA(dt0, 0, "a_ftel")
            TEL1.Text = NULA(dt0, 0, "a_ftel")
            TEL2.Text = NULA(dt0, 0, "a_fistel1")
            TEL3.Text = NULA(dt0, 0, "a_fistel2")
            GSM1.Text = NULA(dt0, 0, "a_fgsm")
            GSM2.Text = NULA(dt0, 0, "a_fgsm2")
            KODU.Text = NULA(dt0, 0, "a_kod")
            ADI.Text = NULA(dt0, 0, "a_adi")
            ADRES1.Text = NULA(dt0, 0, "a_fadres1")
            ADRES2.Text = NULA(dt0, 0, "a_fadres2")
            ADRES3.Text = NULA(dt0, 0, "a_fadres3")
            TextBox21.Text = NULA(dt0, 0, "a_hgrp")
            ComboBox11.Text = NULA(dt0, 0, "a_ulke") : ComboBox1.Text = NULA(dt0, 0, "a_fsehir")
            TextBox1.Text = NULA(dt0, 0, "a_vd")
            TextBox2.Text = NULA(dt0, 0, "a_vn")
            ACK.Text = NULA(dt0, 0, "a_ack")
            TNsayi1.TextBox1.Text = NULD(dt0, 0, "a_puancarp")
            K_ID.Text = "ESKİ KAYIT"
            K_ID.ForeColor = Color.Green
            K_ID.Tag = NULN(dt0, 0, "a_id")

            Sorgu = ""
            Sorgu = "SELECT a_tckimlik"
            Sorgu &= " FROM " & KUL.tfrm & "kimlik"
            Sorgu &= " WHERE a_tur =2 AND a_id=" & NULN(dt0, 0, "a_id")
            dt3 = eyaz.eyazdll4.SQL_TABLO(Sorgu, "mas", False, False, False)
            If dt3.Rows.Count > 0 Then
                TextBox3.Text = NULA(dt3, 0, "a_tckimlik")
            Else
                TextBox3.Text = ""
            End If
            Sorgu = ""
            Sorgu = "SELECT a_id, a_kod, a_tarih, a_tuttop"
            Sorgu &= " FROM " & KUL.tper & "stkhmas"
            Sorgu &= " WHERE (a_tur = 10) AND (a_cari_id = " & NULN(dt0, 0, "a_id") & ")"
            Sorgu &= " ORDER BY a_tarih DESC"
            dt1 = eyaz.eyazdll4.SQL_TABLO(Sorgu, "mas", False, False, False)
            DGV1.DataSource = dt1
        End If

    End Sub
    ''' <summary>
    ''' Each activation puts focus back on TEL1, the first phone field.
    ''' </summary>
    Private Sub Info_1_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        TEL1.Focus()
    End Sub
    ''' <summary>
    ''' Column definitions come before any DataSource is bound. The tbl_ULKE list comes before the
    ''' tbl_sehir list it drives, and both come before the optional Bul call, which writes into
    ''' them.
    ''' </summary>
    Private Sub Info_1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Sorgu As String
        Dim dt As New DataTable
        Dim IZG As New eyaz.eyazdll4.IZGARA2
        Dim F2 As New Font("Arial", 9, FontStyle.Regular)
        ' Column 0 maps a_id with width 0 and both flags False. DGV1_CurrentCellChanged reads the
        ' "a_id" cell by name, so this column must stay in the grid.
        DGV1.X_Kolon_Ekle("T", 0, "Id", "a_id", 0, 0, "", "", 0, False, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.Automatic, F2)
        DGV1.X_Kolon_Ekle("T", 1, "Fiş Nosu", "a_kod", 60, 60, "", "", 0, True, True, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.Automatic, F2)
        DGV1.X_Kolon_Ekle("T", 2, "Tarih", "a_tarih", 80, 80, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, F2)
        DGV1.X_Kolon_Ekle("T", 3, "Tutar", "a_tuttop", 90, 90, "", "##.##,#0", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, F2)
        DGV1.X_Tasarim_Yukle()
        DGV2.X_Kolon_Ekle("T", 0, "Stok Adı", "a_adi", 200, 200, "", "", 0, True, True, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.Automatic, F2)
        DGV2.X_Kolon_Ekle("T", 1, "Miktarı", "a_mik", 50, 50, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, F2)
        DGV2.X_Kolon_Ekle("T", 2, "Fiyatı", "a_brmfiy", 80, 80, "", "##.##,#0", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, F2)
        DGV2.X_Kolon_Ekle("T", 3, "Tutarı", "a_tutar", 90, 90, "", "##.##,#0", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, F2)
        DGV2.X_Tasarim_Yukle()

        TEL1.Focus()

        Sorgu = "Select a_id, a_adi"
        Sorgu &= " From tbl_ULKE"
        Sorgu &= " Order By a_kod"

        dt = eyaz.eyazdll4.SQL_TABLO(Sorgu, "T", False, False, False)
        ' DisplayMember and ValueMember are set before DataSource so the binding uses them at
        ' once. Setting SelectedValue to 217 then raises SelectedIndexChanged, whose handler loads
        ' ComboBox1 from tbl_sehir.
        ComboBox11.DisplayMember = "a_adi"
        ComboBox11.ValueMember = "a_id"
        ComboBox11.DataSource = dt
        ComboBox11.SelectedValue = 217
        ' A caller can fill TELEFON before showing the form. The search then runs only after the
        ' grids and lists exist.
        If TELEFON.Text <> "" Then
            Bul(TELEFON.Text)
        End If
        eyaz.eyazdll4.Lisan_Yukle("TelneVik", Me)
    End Sub
    ''' <summary>
    ''' Copies the code and id into Label1, then hides the form instead of closing it, so its
    ''' controls, Label1 included, can still be read. If reading them throws, the Catch blanks both.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Label1.Text = KODU.Text
            Label1.Tag = K_ID.Tag
        Catch ex As Exception
            Label1.Text = ""
            Label1.Tag = ""
        End Try
        Me.Visible = False
    End Sub
    ''' <summary>
    ''' Rejects an empty code or name with a message looked up through Sozlukde_Bul and puts focus
    ''' back on that field. K_ID's text then selects UPDATE of the existing row or INSERT of a new
    ''' one. Single quotes in each text are handled per field: replaced by a space, removed, or
    ''' doubled. For example, O'Neil becomes "O Neil" in the updated a_adi, "ONeil" in the inserted
    ''' a_adi, and "O''Neil" (stored as O'Neil) in a_fsehir.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Sorgu As String = ""
        Dim dt As New DataTable
        Dim SAY As Long = 0
        If KODU.Text = "" Then
            eyaz.eyazdll4.MKUTU(eyaz.eyazdll4.Sozlukde_Bul("Kodu Boş Olamaz.", eyaz.eyazdll4.L_LISAN), "T", eyaz.eyazdll4.Sozlukde_Bul("Uyarı", eyaz.eyazdll4.L_LISAN))
            KODU.Focus()
            Exit Sub
        End If
        If ADI.Text = "" Then
            eyaz.eyazdll4.MKUTU(eyaz.eyazdll4.Sozlukde_Bul("Adı Boş Olamaz.", eyaz.eyazdll4.L_LISAN), "T", eyaz.eyazdll4.Sozlukde_Bul("Uyarı", eyaz.eyazdll4.L_LISAN))
            ADI.Focus()
            Exit Sub
        End If
        ' Existing record: K_ID.Tag, set by Bul, Bul_Kod or an earlier insert, picks the row. Val
        ' turns it into a number, so Tag 57 gives 57 and "0" gives 0.
        If K_ID.Text = "ESKİ KAYIT" Then
            Sorgu = ""
            Sorgu = "UPDATE " & KUL.tfrm & "cari"
            Sorgu &= " SET"
            Sorgu &= " a_ftel" & "    = N'" & TEL1.Text.Replace("'", " ") & "', "
            Sorgu &= " a_fistel1" & " = N'" & TEL2.Text.Replace("'", " ") & "', "
            Sorgu &= " a_fistel2" & " = N'" & TEL3.Text.Replace("'", " ") & "', "
            Sorgu &= " a_fgsm" & "    = N'" & GSM1.Text.Replace("'", " ") & "', "
            Sorgu &= " a_fgsm2" & "   = N'" & GSM2.Text.Replace("'", " ") & "', "
            Sorgu &= " a_adi" & "     = N'" & ADI.Text.Replace("'", " ") & "', "
            Sorgu &= " a_tckimlik" & " = N'" & TextBox3.Text.Replace("'", " ") & "', "
            Sorgu &= " a_ack" & "     = N'" & ACK.Text.Replace("'", " ") & "', "
            Sorgu &= " a_fsehir" & "  = N'" & ComboBox1.Text.Replace("'", "''") & "',"
            Sorgu &= " a_vn" & "      = N'" & TextBox2.Text.Replace("'", "''") & "',"
            Sorgu &= " a_vd" & "      = N'" & TextBox1.Text.Replace("'", "''") & "',"
            Sorgu &= " a_fulke" & "   =   " & ComboBox11.SelectedValue & ","
            Sorgu &= " a_hgrp" & "    = N'" & TextBox21.Text.Replace("'", "''") & "', "
            Sorgu &= " a_fadres1" & " = N'" & ADRES1.Text.Replace("'", " ") & "', "
            Sorgu &= " a_fadres2" & " = N'" & ADRES2.Text.Replace("'", " ") & "', "
            Sorgu &= " a_fadres3" & " = N'" & ADRES3.Text.Replace("'", " ") & "' ,"
            ' D_Deger supplies a_puancarp, written without quotes as a number.
            Sorgu &= " a_puancarp" & " =  " & TNsayi1.D_Deger()

            Sorgu &= " WHERE a_id = " & Val(K_ID.Tag) & ""

            ' After the cari row is saved, the kimlik row with a_tur 2 is updated, and if SQL_KOS
            ' reports that update failed, an INSERT is tried. If the cari update itself fails,
            ' nothing more happens: the new-record block below is skipped because K_ID still reads
            ' ESKİ KAYIT, and no message appears.
            If SQL_KOS(Sorgu, False) Then
                If Not TextBox3.Text = "" Then
                    Sorgu = ""
                    Sorgu = "UPDATE " & KUL.tfrm & "kimlik "
                    Sorgu &= " SET "
                    Sorgu &= "a_tckimlik" & " = N'" & TextBox3.Text.Replace("'", "''") & "' WHERE a_tur = 2 AND a_id = " & Val(K_ID.Tag)
                    If SQL_KOS(Sorgu, False) = False Then
                        Sorgu = ""
                        Sorgu = "INSERT INTO " & KUL.tfrm & "kimlik (a_id,a_tur,a_tckimlik)"
                        Sorgu &= " Select " & SAY & " as a_id,"
                        Sorgu &= " 2 as a_tur,"
                        Sorgu &= " N'" & TextBox3.Text.Replace("'", "''") & "' as a_tckimlik"
                        SQL_KOS(Sorgu, False)
                    End If
                End If
                eyaz.eyazdll4.MKUTU(eyaz.eyazdll4.Sozlukde_Bul("Kayıt Güncellendi", eyaz.eyazdll4.L_LISAN), "T", eyaz.eyazdll4.Sozlukde_Bul("Bilgi", eyaz.eyazdll4.L_LISAN))
                Button3.Focus()
                Exit Sub
            End If
        End If
        ' New record: TSAY.MAX_Cari(1) supplies the id before anything is written. The same SAY
        ' value then goes into the maxid row, the cari row and the kimlik row.
        If K_ID.Text = "YENİ KAYIT" Then
            SAY = eyaz.eyazdll4.TSAY.MAX_Cari(1)

            Sorgu = ""
            Sorgu = "SELECT a_id,  a_adi ,a_kod"
            Sorgu &= " FROM " & KUL.tfrm & "cari"
            ' Checks for another cari row with the same a_adi. Val("YENİ KAYIT") is 0, so the a_id
            ' <> 0 condition excludes no real id. On a match SORU asks whether to continue, and an
            ' answer equal to XL_Hayir returns to ADI without saving.
            Sorgu &= " WHERE " & " " & " (a_adi = N'" & ADI.Text.Replace("'", "''") & "') AND (a_id <> " & Val(K_ID.Text) & ")"

            dt = eyaz.eyazdll4.SQL_TABLO(Sorgu, "T", False, False, False)
            If dt.Rows.Count > 0 Then
                If eyaz.eyazdll4.SORU("Uyarı", "Bu isme sahip " & eyaz.eyazdll4.NULA(dt, 0, "a_kod") & " lu cari hesap kaydı mevcut. Devam edilsin mi ?", "EH") = eyaz.eyazdll4.XL_Hayir Then
                    ADI.Focus() : Exit Sub
                End If
                ADI.Focus()
            End If

            ' The maxid row with a_tur 'KART' and a_id 1 gets SAY. The If around SQL_KOS is empty,
            ' so the INSERT runs whatever this returns.
            Sorgu = ""
            Sorgu = "UPDATE " & KUL.tfrm & "maxid"
            Sorgu &= " SET"
            Sorgu &= " a_max" & "    = " & SAY & " "
            Sorgu &= " WHERE (a_tur = 'KART') AND (a_id = 1)"
            If SQL_KOS(Sorgu, False) Then

            End If
            Sorgu = ""
            Sorgu = "INSERT INTO  " & KUL.tfrm & "cari ( a_id,a_subeid, a_ftel, a_fistel1, a_fistel2, a_fgsm, a_fgsm2, a_kod, a_adi, a_fadres1, a_fadres2, a_fadres3, a_ack, a_hgrp, "
            Sorgu &= " a_fsehir,a_vn,a_vd,a_fulke, a_puancarp,a_akpas, a_cuser,a_cdate,a_ctime,a_muser, a_mdate,a_mtime, a_tckimlik)"
            Sorgu &= " Values "
            Sorgu &= " ( "
            Sorgu &= " " & SAY & " , "
            Sorgu &= " 0 ,"
            Sorgu &= " N'" & TEL1.Text.Replace("'", "") & "' , "
            Sorgu &= " N'" & TEL2.Text.Replace("'", "") & "' , "
            Sorgu &= " N'" & TEL3.Text.Replace("'", "") & "' , "
            Sorgu &= " N'" & GSM1.Text.Replace("'", "") & "' , "
            Sorgu &= " N'" & GSM2.Text.Replace("'", "") & "' , "
            Sorgu &= " N'" & KODU.Text.Replace("'", "") & "' , "
            Sorgu &= " N'" & ADI.Text.Replace("'", "") & "' , "
            Sorgu &= " N'" & ADRES1.Text.Replace("'", "") & "' , "
            Sorgu &= " N'" & ADRES2.Text.Replace("'", "") & "' , "
            Sorgu &= " N'" & ADRES3.Text.Replace("'", "") & "' , "
            Sorgu &= " N'" & ACK.Text.Replace("'", "") & "',  "
            Sorgu &= " N'" & TextBox21.Text.Replace("'", "") & "'  ,"
            Sorgu &= " N'" & ComboBox1.Text.Replace("'", "''") & "',"
            Sorgu &= " N'" & TextBox2.Text.Replace("'", "''") & "',"
            Sorgu &= " N'" & TextBox1.Text.Replace("'", "''") & "',"
            Sorgu &= " " & ComboBox11.SelectedValue & " ,"
            Sorgu &= " " & TNsayi1.D_Deger()
            ' Both the creator and modifier columns get KUL.KOD plus the current date (passed
            ' through TTAR.TR2UK) and the current short time.
            Sorgu &= ", N'" & eyaz.eyazdll4.XL_Aktif & "',  "
            Sorgu &= " N'" & KUL.KOD & "',"
            Sorgu &= " N'" & eyaz.eyazdll4.TTAR.TR2UK(Date.Now.ToShortDateString.ToString) & "',"
            Sorgu &= " N'" & Date.Now.ToShortTimeString.ToString & "',"
            Sorgu &= "  " & KUL.KOD & ","
            Sorgu &= " N'" & eyaz.eyazdll4.TTAR.TR2UK(Date.Now.ToShortDateString.ToString) & "',"
            Sorgu &= " N'" & Date.Now.ToShortTimeString.ToString & "',"
            Sorgu &= " N'" & TextBox3.Text.Replace("'", "''") & "')"

            ' On success the form switches to existing-record mode with Tag = SAY, so a second
            ' Button1 click updates this row instead of inserting another. The kimlik row is added
            ' only when TextBox3 is not empty. On failure nothing is shown and the form stays in
            ' new-record mode.
            If SQL_KOS(Sorgu, False) Then
                If Not TextBox3.Text = "" Then
                    Sorgu = ""
                    Sorgu = "INSERT INTO " & KUL.tfrm & "kimlik (a_id,a_tur,a_tckimlik)"
                    Sorgu &= " Select " & SAY & " as a_id,"
                    Sorgu &= " 2 as a_tur,"
                    Sorgu &= " N'" & TextBox3.Text.Replace("'", "''") & "' as a_tckimlik"
                    SQL_KOS(Sorgu, False)
                End If
                eyaz.eyazdll4.MKUTU(eyaz.eyazdll4.Sozlukde_Bul("Kayıt Eklendi", eyaz.eyazdll4.L_LISAN), "T", eyaz.eyazdll4.Sozlukde_Bul("Bilgi", eyaz.eyazdll4.L_LISAN))
                K_ID.Text = "ESKİ KAYIT"
                K_ID.ForeColor = Color.Green
                K_ID.Tag = SAY
                Button3.Focus()
            Else
            End If
        Else
        End If
    End Sub
    ''' <summary>
    ''' Opens a Satis form for the current record. A record still in new-record mode is refused,
    ''' since its Tag is still "0".
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If K_ID.Text = "YENİ KAYIT" Then
            eyaz.eyazdll4.MKUTU(eyaz.eyazdll4.Sozlukde_Bul("Müşteri Kaydedilmeden Sipariş Alınamaz.", eyaz.eyazdll4.L_LISAN), "T", eyaz.eyazdll4.Sozlukde_Bul("Uyarı", eyaz.eyazdll4.L_LISAN))
            KODU.Focus()
            Exit Sub
        End If
        Dim i As New TelneVik.Satis
        i.Label6.Tag = Val(K_ID.Tag)
        i.Label6.Text = ADI.Text
        i.TextBox1.Text = KODU.Text
        ' Show raises the Satis form's Load event on first display. Writing the same three values
        ' again afterwards overrides anything that handler may set.
        i.Show()

        i.Label6.Tag = Val(K_ID.Tag)
        i.Label6.Text = ADI.Text
        i.TextBox1.Text = KODU.Text
        i.BringToFront()
        ' With CheckBox1 checked this form disposes itself; the Satis form is a separate window
        ' and is brought to front afterwards.
        If CheckBox1.Checked Then

            Me.Dispose()
        End If
        i.BringToFront()
    End Sub

    ''' <summary>
    ''' Enter moves focus along the chain TEL1, ADI, ADRES1, ADRES2, ADRES3, TextBox1, TextBox2,
    ''' TextBox3, Button1. Setting Handled keeps the Enter character out of the text box.
    ''' </summary>
    Private Sub TEL1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TEL1.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            ADI.Focus()
        End If
    End Sub

    Private Sub TEL1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TEL1.TextChanged

    End Sub

    Private Sub ADI_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ADI.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            ADRES1.Focus()
        End If
    End Sub

    Private Sub ADI_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ADI.TextChanged

    End Sub

    Private Sub ADRES1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ADRES1.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            ADRES2.Focus()
        End If
    End Sub

    Private Sub ADRES1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ADRES1.TextChanged

    End Sub

    Private Sub ADRES2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ADRES2.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            ADRES3.Focus()
        End If
    End Sub

    Private Sub ADRES3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ADRES3.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            TextBox1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Handles DGV1's XGrid_Click despite its name. It reads the zero-width a_id of the clicked
    ''' row; if there is no current cell the read throws and SAY falls back to 0. It then binds that
    ''' row's stkhdet lines with a_tur 10, joined to stok for a_adi, to DGV2, using the columns
    ''' defined in Load.
    ''' </summary>
    Private Sub DGV1_CurrentCellChanged(sender As Object, e As EventArgs) Handles DGV1.XGrid_Click
        Dim Sorgu As String = ""
        Dim DT As New DataTable
        Dim SAY As Long = 0
        Try
            SAY = DGV1.Item("a_id", DGV1.CurrentCell.RowIndex).Value
        Catch ex As Exception
            SAY = 0
        End Try
        Sorgu = "SELECT " & KUL.tfrm & "stok.a_adi, " & KUL.tper & "stkhdet.a_mik, " & KUL.tper & "stkhdet.a_brmfiy, " & KUL.tper & "stkhdet.a_tutar"
        Sorgu &= " FROM " & KUL.tper & "stkhdet INNER JOIN"
        Sorgu &= " " & KUL.tfrm & "stok ON " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
        Sorgu &= " WHERE (" & KUL.tper & "stkhdet.a_tur = 10) AND (" & KUL.tper & "stkhdet.a_id = " & SAY & ")"
        DT = eyaz.eyazdll4.SQL_TABLO(Sorgu, "DET", False, False, False)
        DGV2.DataSource = DT
    End Sub

    ''' <summary>
    ''' Runs Bul again with whatever TELEFON holds.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Bul(TELEFON.Text)
    End Sub

    ''' <summary>
    ''' The musteri dialog returns its choice in Label1.Tag. A non-zero value loads that row through
    ''' Bul_Kod, and the dialog is disposed only after the Tag has been read.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim Sorgu As String = ""
        Dim f As New musteri
        f.ShowDialog()
        If Not Val(f.Label1.Tag) = 0 Then
            Bul_Kod(Val(f.Label1.Tag))
        End If
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Resets the form to new-record mode and ComboBox11 to the same default value as Load. It then
    ''' makes a code according to Tus_Kod; for "F7" the current KODU text is the prefix passed to
    ''' Kod_URET.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        TEL1.Text = ""
        TEL2.Text = ""
        TEL3.Text = ""
        GSM1.Text = ""
        GSM2.Text = ""
        If Tus_Kod = "F5" Then KODU.Text = eyaz.eyazdll4.BARKOD_URET()
        If Tus_Kod = "F7" Then KODU.Text = Kod_URET(KODU.Text, KUL.tfrm & "cari", "a_kod")
        ComboBox11.SelectedValue = 217
        ADI.Text = ""
        ADRES1.Text = ""
        ADRES2.Text = ""
        ADRES3.Text = ""
        TextBox21.Text = ""
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        ACK.Text = ""
        TNsayi1.TextBox1.Text = "1"
        K_ID.Text = "YENİ KAYIT"
        K_ID.ForeColor = Color.Red
        K_ID.Tag = "0"
    End Sub

    ''' <summary>
    ''' KOD starts empty, so an empty value after the dialog means nothing was chosen, and TextBox21
    ''' keeps its text.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim f As New CARIHG
        f.KOD = ""
        f.ShowDialog()
        If Not f.KOD = "" Then
            TextBox21.Text = f.KOD
        End If
        f.Dispose()
        TextBox21.Focus()
    End Sub
    ''' <summary>
    ''' Makes the next code after the highest Talan value in TTablo that starts with Kod. Worked
    ''' cases: a highest value of "123" is all digits, so "124" comes back with no prefix. "AB009"
    ''' has digit tail "009", which becomes 10, is padded to "010" and gives "AB010". "AB999" gives
    ''' "AB1000". "12AB" has no digit tail and gives "12AB1".
    ''' </summary>
    Function Kod_URET(ByVal Kod As String, ByVal TTablo As String, ByVal Talan As String) As String
        Kod_URET = Kod
        Dim Sorgu As String = ""
        Dim dt As New DataTable
        Dim SDeger As String = ""
        Dim SDeger2 As String = ""
        Dim SDeger3 As String = ""
        Dim SDeger4 As Long = 0
        Dim Sira As Long = 0
        Sorgu = ""
        Sorgu = "SELECT MAX(" & Talan & ") AS eb"
        Sorgu &= " FROM " & TTablo & ""
        Sorgu &= " WHERE (" & Talan & " LIKE N'" & Kod.Replace("'", "''") & "%')"

        dt = eyaz.eyazdll4.SQL_TABLO(Sorgu, "T", False, False, False)
        If dt.Rows.Count = 0 Then
            Kod_URET = Kod & "1"
            Exit Function
        Else
            SDeger = eyaz.eyazdll4.NULA(dt, 0, "eb")
            ' When the maximum reads as empty, Kod comes back unchanged.
            If SDeger = "" Then Kod_URET = Kod : Exit Function
            SDeger4 = Val(SDeger)
            'burda bir a sayısı gelmişse onun arkasından gidecek
            If Trim(Str(SDeger4)) = SDeger Then
                SDeger4 += 1
                Kod_URET = Trim(Str(SDeger4))
                Exit Function
            Else
                'A sayısının arkasına + 1 eklenecek
                SDeger2 = ""
                ' Walks back from the last character and collects digits until the first
                ' non-digit, so SDeger2 holds the numeric tail, e.g. "009" from "AB009".
                For Sira = Len(SDeger) To 1 Step -1
                    If Not Numerik_mi(Mid(SDeger, Sira, 1)) Then Exit For
                    SDeger2 = Mid(SDeger, Sira, 1) + SDeger2
                Next
                If SDeger2 = "" Then Kod_URET = SDeger + "1" : Exit Function
                SDeger4 = Val(SDeger2)
                SDeger4 += 1
                SDeger3 = Trim(Str(SDeger4))

                ' Left-pads the incremented tail with zeros to its old width, so 10 becomes "010".
                ' After padding the two lengths are equal, so the next test is false and the last
                ' one builds the result.
                If Len(SDeger2) > Len(SDeger3) Then
                    SDeger3 = StrDup(Len(SDeger2) - Len(SDeger3), "0") & SDeger3
                End If
                If Len(SDeger2) > Len(SDeger3) Then
                    Kod_URET = Mid(SDeger, 1, Len(SDeger) - Len(SDeger3)) & SDeger3
                End If
                ' The prefix is everything before the original tail. A tail that grows, as 999 to
                ' 1000, makes the code one character longer.
                If Len(SDeger3) >= Len(SDeger2) Then
                    Kod_URET = Mid(SDeger, 1, Len(SDeger) - Len(SDeger2)) & SDeger3
                End If

            End If
        End If
    End Function
    ''' <summary>
    ''' True only for a single character "0" through "9". Empty strings, longer strings and any
    ''' other character give False.
    ''' </summary>
    Public Function Numerik_mi(ByVal s As String) As Boolean
        Select Case s
            Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                Return True
            Case Else : Return False
        End Select
    End Function

    ''' <summary>
    ''' Rebinds ComboBox1 to the tbl_sehir rows whose a_ulke equals the selected ComboBox11 value,
    ''' sorted by name. Every row gets a_id 0, so the selected value carries nothing, and
    ''' Button1_Click saves ComboBox1.Text instead.
    ''' </summary>
    Private Sub ComboBox11_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox11.SelectedIndexChanged
        Dim dt As New DataTable
        Dim Sorgu As String = ""
        Sorgu = ""
        Sorgu = "Select 0 as a_id, a_adi"
        Sorgu &= " From tbl_sehir "
        Sorgu &= " Where a_ulke = " & Val(ComboBox11.SelectedValue) & ""
        Sorgu &= " Order By a_adi"
        dt = eyaz.eyazdll4.SQL_TABLO(Sorgu, "T", False, False, False)
        ComboBox1.DisplayMember = "a_adi"
        ComboBox1.ValueMember = "a_id"
        ComboBox1.DataSource = dt
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            TextBox2.Focus()
        End If
    End Sub

    Private Sub TextBox2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            TextBox3.Focus()
        End If
    End Sub

    Private Sub TextBox3_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Button1.Focus()
        End If
    End Sub
End Class
