''' <summary>
''' Shows stock header rows (stkhmas) in XGrid1, with the focused header's lines in XGrid2 and its
''' linked payments in XGrid3, and prints the focused header. A caller sets the public filter fields
''' and then calls Doldur, which also builds all three grid layouts, or calls Doldur_Vardiya for the
''' rows tied to GVARID. Each change of focused row or column in XGrid1 goes through Row_Col_Change,
''' which reads the composite key a_tur/a_id and reloads both detail grids from it. PictureBox2
''' opens the print panel GroupBox1 with copy counts filled in, and SimpleButton3 prints through
''' Fatura_Bas. A focus change in XGrid1 or SimpleButton4 hides the panel again.
''' </summary>
Public Class Rapor_Liste
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim v As CreateParams = MyBase.CreateParams
            ' &H2000000 is WS_EX_COMPOSITED, which makes Windows paint the form and all its child
            ' controls double-buffered and cuts flicker when the grids reload on every focus
            ' change. ORing it in keeps the extended styles the base class already set.
            v.ExStyle = v.ExStyle Or &H2000000
            Return v
        End Get
    End Property
    ''' <summary>
    ''' Wired to PictureBox1, not to a button. Disposing closes the form and frees its grids, so
    ''' this instance cannot be shown again afterwards.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' SDATE/STIME and EDATE/ETIME bound the Doldur filter. Each date is joined to its time with
    ''' one space and compared as text against a_tarih + ' ' + a_ctime. The range is only correct
    ''' when both use the same layout as the stored columns.
    ''' </summary>
    Public SDATE As String = ""
    Public STIME As String = ""
    Public EDATE As String = ""
    Public ETIME As String = ""
    ''' <summary>
    ''' Read only by Doldur_Vardiya, which matches it against mas.a_var_id.
    ''' </summary>
    Public GVARID As Long = 0
    ''' <summary>
    ''' Type filter on mas.a_tur. In Doldur the default 10 widens to the set (10, 70), and any other
    ''' value is matched exactly. Doldur_Vardiya always matches it exactly.
    ''' </summary>
    Public FIS_IADE As Long = 10
    ''' <summary>
    ''' Optional comma-separated user ids matched against mas.a_cuser. Empty means no user filter.
    ''' </summary>
    Public KU As String = ""
    ''' <summary>
    ''' Fills XGrid1 with the headers of one type tied to GVARID, with no date, user or branch
    ''' filter. Unlike Doldur, it uses the tper/tfrm prefixes and the SQL_TABLO overload without
    ''' L_SQL, and it returns a_tarih without the time. It adds no columns, so XGrid1 keeps whatever
    ''' layout it already has.
    ''' </summary>
    Public Sub Doldur_Vardiya()
        Dim SQL As String = ""
        Dim DT As New DataTable
        SQL = ""
        SQL = "SELECT "
        SQL += " mas.a_tur, "
        SQL += " mas.a_id, "
        SQL += " maxid.a_adi, "
        SQL += " mas.a_kod, "
        SQL += " mas.a_bno, "
        SQL += " mas.a_tarih, "
        SQL += " CASE WHEN cari.a_kod IS NULL THEN 'SİLİNMİŞ KOD' ELSE cari.a_kod END AS Cari_Kodu, "
        SQL += " CASE WHEN cari.a_adi IS NULL THEN 'SİLİNMİŞ AD' ELSE cari.a_adi END AS Cari_Adi ,"
        SQL += " depo.a_adi AS Depo_Adi, "
        SQL += " mas.a_isktop, "
        SQL += " mas.a_kdvtop, "
        SQL += " mas.a_tuttop, "
        SQL += " mas.a_cuser,  "
        SQL += " tbl_user.a_adi as a_uad "
        SQL += " FROM "
        SQL += " " & eyaz.eyazdll4.KUL.tper & "stkhmas AS mas INNER JOIN"
        ' The INNER JOINs drop any header whose user, type row or warehouse is missing. Only cari
        ' is a LEFT JOIN, so a header whose account was removed still appears, with the
        ' placeholder texts from the CASE columns.
        SQL += " tbl_user ON mas.a_cuser = tbl_user.a_id INNER JOIN"
        SQL += " " & eyaz.eyazdll4.KUL.tper & "maxid AS maxid ON mas.a_tur = maxid.a_id INNER JOIN"
        SQL += " " & eyaz.eyazdll4.KUL.tfrm & "ambar AS depo ON mas.a_ambar_id = depo.a_id LEFT OUTER JOIN"
        SQL += " " & eyaz.eyazdll4.KUL.tfrm & "cari AS cari ON mas.a_cari_id = cari.a_id"
        SQL += " WHERE (mas.a_tur = " & FIS_IADE & ") "
        SQL += " AND (mas.a_var_id=" & GVARID & ")"
        DT = eyaz.eyazdll4.SQL_TABLO(SQL, "T", False, False, False)
        XGrid1.DataSource = DT
    End Sub
    ''' <summary>
    ''' Adds the columns of all three grids and loads their designs, then fills XGrid1 with headers
    ''' in the SDATE/STIME to EDATE/ETIME window, filtered by FIS_IADE, KU and SUBE_LOCAL. The
    ''' public fields must be set before the call.
    ''' </summary>
    Public Sub Doldur()
        Dim SQL As String = ""
        Dim DT As New DataTable
        XGrid1.GridView1.GroupPanelText = "Fiş Listesi"
        XGrid2.GridView1.GroupPanelText = "Fiş Ürün Detay Listesi"
        XGrid3.GridView1.GroupPanelText = "Fiş Tahsilat Detay Listesi"
        Dim FONT_Sabit As New System.Drawing.Font("Arial", 9, FontStyle.Bold)
        ' These field names must match the aliases selected in Detay_Odeme_Yukle (a_evrak,
        ' Ref_Adi, Doviz_kodu and the rest). Otherwise a column stays empty.
        XGrid3.X_Kolon_Ekle("T", 0, "Evrak Adı", "a_evrak", 100, 120, "", "", DevExpress.Utils.HorzAlignment.Default, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid3.X_Kolon_Ekle("T", 1, "Tutar", "a_tutar", 100, 100, "", "##,###.#0", DevExpress.Utils.HorzAlignment.Far, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid3.X_Kolon_Ekle("T", 2, "Ref.Adı", "Ref_Adi", 120, 120, "", "", DevExpress.Utils.HorzAlignment.Default, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        ' a_did gets width 10 and both flags False, the same treatment the key columns get in the
        ' other grids.
        XGrid3.X_Kolon_Ekle("T", 3, "Döv.Id", "a_did", 10, 10, "", "", DevExpress.Utils.HorzAlignment.Default, False, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid3.X_Kolon_Ekle("T", 4, "Döv.Tut", "a_dtut", 100, 100, "", "##,###.#0", DevExpress.Utils.HorzAlignment.Far, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid3.X_Kolon_Ekle("T", 5, "Döv.Kod", "Doviz_kodu", 120, 120, "", "", DevExpress.Utils.HorzAlignment.Default, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid3.X_Kolon_Ekle("T", 6, "Döv.Kur", "a_dkur", 100, 100, "", "##,###.#0", DevExpress.Utils.HorzAlignment.Far, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        ' Each grid gets all its columns first and X_Tasarim_Yukle last; XGrid2 and XGrid1 below
        ' follow the same order.
        XGrid3.X_Tasarim_Yukle()




        ' a_tur and a_id get width 0 and both flags False. They carry the header key in the data
        ' without taking space on screen.
        XGrid2.X_Kolon_Ekle("T", 0, "Fiş Tur Id", "a_tur", 0, 0, "", "", DevExpress.Utils.HorzAlignment.Default, False, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid2.X_Kolon_Ekle("T", 1, "Fiş Id", "a_id", 0, 0, "", "", DevExpress.Utils.HorzAlignment.Default, False, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid2.X_Kolon_Ekle("T", 2, "Stok Id", "a_stok_id", 0, 0, "", "", DevExpress.Utils.HorzAlignment.Default, False, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid2.X_Kolon_Ekle("T", 3, "Stok Kodu", "a_kod", 100, 120, "", "", DevExpress.Utils.HorzAlignment.Default, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid2.X_Kolon_Ekle("T", 4, "Stok Adı", "a_adi", 120, 120, "", "", DevExpress.Utils.HorzAlignment.Default, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid2.X_Kolon_Ekle("T", 5, "Miktar", "a_mik", 100, 100, "", "##,###.#0", DevExpress.Utils.HorzAlignment.Far, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid2.X_Kolon_Ekle("T", 6, "Br.Fiy.", "a_brmfiy", 100, 100, "", "##,###.#0", DevExpress.Utils.HorzAlignment.Far, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid2.X_Kolon_Ekle("T", 7, "Kdv Or.", "a_kdv", 100, 100, "", "##,###.#0", DevExpress.Utils.HorzAlignment.Far, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid2.X_Kolon_Ekle("T", 8, "Kdv Tut.", "a_kdvtut", 100, 100, "", "##,###.#0", DevExpress.Utils.HorzAlignment.Far, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid2.X_Kolon_Ekle("T", 9, "İsk.Or.", "a_isk", 100, 100, "", "##,###.#0", DevExpress.Utils.HorzAlignment.Far, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid2.X_Kolon_Ekle("T", 10, "İsk.Top.", "a_isktut", 100, 100, "", "##,###.#0", DevExpress.Utils.HorzAlignment.Far, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid2.X_Kolon_Ekle("T", 11, "Tutar", "a_tutar", 100, 100, "", "##,###.#0", DevExpress.Utils.HorzAlignment.Far, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid2.X_Tasarim_Yukle()

        ' Row_Col_Change reads a_tur and a_id from the focused row by these field names, so they
        ' must stay bound even though their width is 0.
        XGrid1.X_Kolon_Ekle("T", 0, "Fiş Tur Id", "a_tur", 0, 0, "", "", DevExpress.Utils.HorzAlignment.Default, False, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid1.X_Kolon_Ekle("T", 1, "Fiş Id", "a_id", 0, 0, "", "", DevExpress.Utils.HorzAlignment.Default, False, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid1.X_Kolon_Ekle("T", 2, "Fiş Tür Adı", "a_adi", 120, 120, "", "", DevExpress.Utils.HorzAlignment.Default, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid1.X_Kolon_Ekle("T", 3, "Fiş İşl.Nosu", "a_kod", 100, 120, "", "", DevExpress.Utils.HorzAlignment.Default, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid1.X_Kolon_Ekle("T", 4, "Fiş Bel.Nosu", "a_bno", 100, 120, "", "", DevExpress.Utils.HorzAlignment.Default, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid1.X_Kolon_Ekle("T", 5, "Fiş Tarihi", "a_tarih", 100, 120, "", "", DevExpress.Utils.HorzAlignment.Default, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid1.X_Kolon_Ekle("T", 6, "Cari Kodu", "Cari_Kodu", 100, 120, "", "", DevExpress.Utils.HorzAlignment.Default, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid1.X_Kolon_Ekle("T", 7, "Cari Adı", "Cari_Adi", 180, 280, "", "", DevExpress.Utils.HorzAlignment.Default, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid1.X_Kolon_Ekle("T", 8, "Depo Adı", "Depo_Adi", 100, 120, "", "", DevExpress.Utils.HorzAlignment.Default, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid1.X_Kolon_Ekle("T", 9, "İsk.Top.", "a_isktop", 100, 100, "", "##,###.#0", DevExpress.Utils.HorzAlignment.Far, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid1.X_Kolon_Ekle("T", 10, "Kdv.Top.", "a_kdvtop", 100, 100, "", "##,###.#0", DevExpress.Utils.HorzAlignment.Far, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid1.X_Kolon_Ekle("T", 11, "Tutar.Top.", "a_tuttop", 100, 100, "", "##,###.#0", DevExpress.Utils.HorzAlignment.Far, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid1.X_Kolon_Ekle("T", 12, "Kul.İd", "a_cuser", 0, 0, "0", "", DevExpress.Utils.HorzAlignment.Default, True, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid1.X_Kolon_Ekle("T", 13, "Kullanıcı Adı", "a_uad", 100, 100, "", "", DevExpress.Utils.HorzAlignment.Default, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, FONT_Sabit)
        XGrid1.X_Tasarim_Yukle()
        SQL = ""
        SQL = "SELECT "
        SQL += " mas.a_tur, "
        SQL += " mas.a_id, "
        SQL += " maxid.a_adi, "
        SQL += " mas.a_kod, "
        SQL += " mas.a_bno, "
        ' The date and time are joined into one text value, and the WHERE clause applies its
        ' BETWEEN to the same expression, so the shown value and the filtered value match.
        SQL += " mas.a_tarih + ' ' + mas.a_ctime as a_tarih, "
        SQL += " CASE WHEN cari.a_kod IS NULL THEN 'SİLİNMİŞ KOD' ELSE cari.a_kod END AS Cari_Kodu, "
        SQL += " CASE WHEN cari.a_adi IS NULL THEN 'SİLİNMİŞ AD' ELSE cari.a_adi END AS Cari_Adi ,"
        SQL += " depo.a_adi AS Depo_Adi, "
        SQL += " mas.a_isktop, "
        SQL += " mas.a_kdvtop, "
        SQL += " mas.a_tuttop, "
        SQL += " mas.a_cuser,  "
        SQL += " tbl_user.a_adi as a_uad "
        SQL += " FROM "
        ' The _L prefixes, together with L_SQL at the call, choose the tables and connection. Both
        ' detail loaders use the same _L set, so detail rows come from the same source as the
        ' header list.
        SQL += " " & eyaz.eyazdll4.KUL.tper_L & "stkhmas AS mas INNER JOIN"
        SQL += " tbl_user ON mas.a_cuser = tbl_user.a_id INNER JOIN"
        SQL += " " & eyaz.eyazdll4.KUL.tper_L & "maxid AS maxid ON mas.a_tur = maxid.a_id INNER JOIN"
        SQL += " " & eyaz.eyazdll4.KUL.tfrm_L & "ambar AS depo ON mas.a_ambar_id = depo.a_id LEFT OUTER JOIN"
        SQL += " " & eyaz.eyazdll4.KUL.tfrm_L & "cari AS cari ON mas.a_cari_id = cari.a_id"
        ' For example, FIS_IADE = 10 gives WHERE (mas.a_tur IN (10,70)), and FIS_IADE = 20 gives
        ' WHERE (mas.a_tur = 20).
        If FIS_IADE = 10 Then
            SQL += " WHERE (mas.a_tur IN (" & FIS_IADE & ",70)) "
        Else
            SQL += " WHERE (mas.a_tur = " & FIS_IADE & ") "
        End If
        If KU <> "" Then
            ' The regex deletes every character except digits, commas, whitespace and hyphens
            ' before the list is pasted into IN(...). For example, KU = "3, 5;x" becomes "3, 5".
            SQL += " AND (mas.a_cuser IN( " & System.Text.RegularExpressions.Regex.Replace(KU, "[^0-9,\s-]", "") & ")) "
        End If

        ' A SUBE_LOCAL of 0 means all branches. Any other value keeps only rows with that
        ' a_sube_id.
        If SUBE_LOCAL <> 0 Then
            SQL += " AND mas.a_sube_id=" & SUBE_LOCAL
        End If
        ' Single quotes in the four bounds are doubled so they stay inside the SQL string
        ' literals. The textual BETWEEN includes both ends: a row whose joined value equals EDATE
        ' + " " + ETIME is listed.
        SQL += "  AND (mas.a_tarih + ' ' + mas.a_ctime BETWEEN '" & Replace(SDATE, "'", "''") & " " & Replace(STIME, "'", "''") & "' AND '" & Replace(EDATE, "'", "''") & " " & Replace(ETIME, "'", "''") & "')  "


        DT = eyaz.eyazdll4.SQL_TABLO(eyaz.eyazdll4.L_SQL, SQL, "T", False, False, False)
        XGrid1.DataSource = DT

    End Sub
    ''' <summary>
    ''' Loads the lines of one header into XGrid2, matched on the composite key (a_tur, a_id). The
    ''' INNER JOIN to stok leaves out lines whose stock row is missing. Tur and Id are Long, so only
    ''' digits and a minus sign reach the query text.
    ''' </summary>
    Public Sub Detay_Stok_Yukle(Tur As Long, Id As Long)
        Dim SQL As String = ""
        Dim DT As New DataTable
        SQL = ""
        SQL = "SELECT det.a_tur, det.a_id, det.a_stok_id, stok.a_kod, stok.a_adi, det.a_mik, det.a_brmfiy, det.a_kdv, det.a_kdvtut, det.a_isk, det.a_isktut, det.a_tutar"
        SQL += " FROM "
        SQL += " " & eyaz.eyazdll4.KUL.tper_L & "stkhdet AS det INNER JOIN"
        SQL += " " & eyaz.eyazdll4.KUL.tfrm_L & "stok AS stok ON det.a_stok_id = stok.a_id"
        SQL += " WHERE (det.a_tur = " & Tur & ") AND (det.a_id = " & Id & ")"
        DT = eyaz.eyazdll4.SQL_TABLO(eyaz.eyazdll4.L_SQL, SQL, "T", False, False, False)
        XGrid2.DataSource = DT
    End Sub
    ''' <summary>
    ''' Loads the payments linked to one header into XGrid3. It takes faturakapat rows whose
    ''' a_ftur/a_fid equal the header key, joins each to its nakitgc entry through a_etur/a_eid, and
    ''' joins tbl_doviz for the currency code.
    ''' </summary>
    Public Sub Detay_Odeme_Yukle(Tur As Long, Id As Long)
        Dim SQL As String = ""
        Dim DT As New DataTable
        ' Ref_Adi takes the kasa name when a_etur is 29 and the banka name when it is 65; any
        ' other a_etur yields NULL. Both lookups use a_refid through LEFT JOINs, so a missing
        ' reference only blanks the name and keeps the row.
        SQL = "SELECT fkap.a_evrak, fkap.a_tutar, CASE fkap.a_etur WHEN 29 THEN kas.a_adi WHEN 65 THEN bnk.a_adi END AS Ref_Adi, ngc.a_did, ngc.a_dtut, "
        SQL += " tbl_doviz.a_kod AS Doviz_kodu, ngc.a_dkur"
        SQL += " FROM "
        SQL += " " & eyaz.eyazdll4.KUL.tper_L & "faturakapat AS fkap INNER JOIN"
        SQL += " " & eyaz.eyazdll4.KUL.tper_L & "nakitgc AS ngc ON fkap.a_etur = ngc.a_tur AND fkap.a_eid = ngc.a_id INNER JOIN"
        SQL += " tbl_doviz ON ngc.a_did = tbl_doviz.a_id LEFT OUTER JOIN"
        SQL += " " & eyaz.eyazdll4.KUL.tfrm_L & "banka AS bnk ON fkap.a_refid = bnk.a_id LEFT OUTER JOIN"
        SQL += " " & eyaz.eyazdll4.KUL.tfrm_L & "kasa AS kas ON fkap.a_refid = kas.a_id"
        SQL += " WHERE     (fkap.a_ftur = " & Tur & ") AND (fkap.a_fid = " & Id & ")"
        DT = eyaz.eyazdll4.SQL_TABLO(eyaz.eyazdll4.L_SQL, SQL, "T", False, False, False)
        XGrid3.DataSource = DT
    End Sub
    Private Sub Rapor_Liste_Load(sender As Object, e As EventArgs) Handles Me.Load


    End Sub
    ''' <summary>
    ''' Reads the key of XGrid1's focused row and refreshes both detail grids. If reading throws,
    ''' for example when no row is focused, the exception is swallowed and both loaders run with Tur
    ''' = 0 and Id = 0.
    ''' </summary>
    Public Sub Row_Col_Change()
        Dim Tur As Long = 0
        Dim Id As Long = 0
        Try
            Tur = XGrid1.X_NULN(XGrid1.Sec_Sat, "a_tur")
            Id = XGrid1.X_NULN(XGrid1.Sec_Sat, "a_id")
        Catch ex As Exception

        End Try
        Detay_Stok_Yukle(Tur, Id)
        Detay_Odeme_Yukle(Tur, Id)

    End Sub

    ''' <summary>
    ''' Both focus handlers hide GroupBox1 before reloading. The panel's copy counts may have come
    ''' from the previous row's XGrid2, so it closes instead of showing stale values.
    ''' </summary>
    Private Sub XGrid1_XGrid_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles XGrid1.XGrid_FocusedColumnChanged
        GroupBox1.Visible = False
        Row_Col_Change()
    End Sub

    Private Sub XGrid1_XGrid_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles XGrid1.XGrid_FocusedRowChanged
        GroupBox1.Visible = False
        Row_Col_Change()
    End Sub

    Private Sub XGrid1_Load(sender As Object, e As EventArgs) Handles XGrid1.Load

    End Sub


    ''' <summary>
    ''' Closes the print panel without printing.
    ''' </summary>
    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        GroupBox1.Visible = False
    End Sub

    ''' <summary>
    ''' Wired to PictureBox2. Fills the copy count of each printer and opens GroupBox1: PRM_DOT_bs
    ''' sets Dot_BS, and PRM_LAZ_bs sets Laz_BS. The text "Satır Sayısı" uses the focused header's
    ''' line count in XGrid2.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        If PRM_DOT_bs = "Satır Sayısı" Then
            Dot_BS.TextBox1.Text = XGrid2.Rows.Count
        Else
            ' A positive numeric setting is used as the count, and anything else falls back to 1.
            ' For example, "3" gives 3, and "abc" gives Val = 0 and so 1.
            If Val(PRM_DOT_bs) > 0 Then
                Dot_BS.TextBox1.Text = Val(PRM_DOT_bs)
            Else
                Dot_BS.TextBox1.Text = "1"
            End If
        End If
        If PRM_LAZ_bs = "Satır Sayısı" Then
            Laz_BS.TextBox1.Text = XGrid2.Rows.Count
        Else
            If Val(PRM_LAZ_bs) > 0 Then
                Laz_BS.TextBox1.Text = Val(PRM_LAZ_bs)
            Else
                Laz_BS.TextBox1.Text = "1"
            End If
        End If
        GroupBox1.Visible = True
    End Sub

    ''' <summary>
    ''' Prints the XGrid1 row at X_Secili_Satir through Fatura_Bas, once per copy: to the dot
    ''' printer when Dot_Bas is checked and to the graphic one when Laz_Bas is checked. Both can run
    ''' in one click. A count of 0 or less runs no iteration.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        If Dot_Bas.Checked = True Then
            Dim nAdet As Long = Dot_BS.L_Deger()
            For SI As Long = 1 To nAdet
                Call Fatura_Bas("Dot", eyaz.eyazdll4.NULN(XGrid1, XGrid1.X_Secili_Satir, "a_tur"), eyaz.eyazdll4.NULN(XGrid1, XGrid1.X_Secili_Satir, "a_id"), CheckBox2.Checked, CheckBox4.Checked, "RAPOR")
                ' The dot printer waits PRM_YAZ_BEKLE milliseconds after every copy when more than
                ' one copy is set, including after the last copy. A single copy prints with no
                ' wait, and the laser loop never pauses.
                If Dot_BS.L_Deger() > 1 Then
                    System.Threading.Thread.Sleep(PRM_YAZ_BEKLE)
                End If
            Next
        End If
        If Laz_Bas.Checked = True Then
            Dim nAdet As Long = Laz_BS.L_Deger()
            For SI As Long = 1 To nAdet
                Call Fatura_Bas("Grafik", eyaz.eyazdll4.NULN(XGrid1, XGrid1.X_Secili_Satir, "a_tur"), eyaz.eyazdll4.NULN(XGrid1, XGrid1.X_Secili_Satir, "a_id"), CheckBox2.Checked, CheckBox4.Checked, "RAPOR")
            Next
        End If
    End Sub
End Class
