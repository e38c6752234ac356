' Keeps one set of exchange rates per currency for each day: the date typed in TextBox1 selects
' the tbl_dovkur rows, which are copied into the string-typed gtablo, edited in DGV1, and then
' written back with one UPDATE per grid row. Before loading, kontrol checks whether the date
' already has rows, and if it has none, dov_gir adds a zero-valued row for each tbl_doviz
' currency. A second path downloads a rate XML file for the DateTimePicker1 date into DGV2. The
' user picks one of its columns, which is stored as parameter 063, and that column is copied into
' the a_spsatis cells by matching currency names. form_ilkle runs at load and creates the columns
' that the other methods fill.
Imports eyaz.eyazdll4
Public Class DOVIZFIY
    ''' <summary>
    ''' Set to "tbl_DOVIZFIY" in DOVIZFIY_Load; no other method here reads it.
    ''' </summary>
    Public TABLO As String = ""
    Public Const ALANLAR As String = ""
    ''' <summary>
    ''' Data source of DGV1. Its columns are added once in form_ilkle, and B_BUL_Click only clears
    ''' and refills its rows, so the column set is reused for every date.
    ''' </summary>
    Public gtablo As New DataTable
    ''' <summary>
    ''' Shared row variable that B_BUL_Click reassigns for each new gtablo row.
    ''' </summary>
    Public satir As DataRow
    ''' <summary>
    ''' Adds an extra extended window style bit to the parameters the window is created with; every
    ''' other bit is kept by OR-ing.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Loads the rates for the TextBox1 date into DGV1, first creating zero rows for that date when
    ''' kontrol finds none.
    ''' </summary>
    Private Sub B_BUL_Click(sender As Object, e As EventArgs) Handles B_BUL.Click
        Dim Sorgu As String
        Dim tablo As New DataTable
        Dim i As Int64 = 0
        ' When dov_gir runs here, the SELECT below returns one zero-rate row per currency instead
        ' of an empty grid.
        If kontrol() = False Then dov_gir()
        Sorgu = ""
        Sorgu = "SELECT tbl_doviz.a_adi, tbl_dovkur.a_mbsatis, tbl_dovkur.a_spsatis, tbl_dovkur.a_x1satis, tbl_dovkur.a_x2satis, tbl_dovkur.a_did"
        Sorgu = Sorgu & " FROM "
        Sorgu = Sorgu & " tbl_dovkur RIGHT OUTER JOIN"
        Sorgu = Sorgu & " tbl_doviz ON tbl_dovkur.a_did = tbl_doviz.a_id"
        ' The date is converted by TTAR.TR2UK and each quote is doubled so it fits inside the
        ' N'...' literal; kontrol, dov_gir, B_KAYIT_Click and B_SIL_Click build the same
        ' condition.
        Sorgu = Sorgu & " WHERE (tbl_dovkur.a_tarih = N'" & Replace(TTAR.TR2UK(TextBox1.Text), "'", "''") & "')"
        tablo = SQL_TABLO(Sorgu, "T", True, True, True)
        ' The grid is hidden while gtablo is cleared and refilled, and shown again once DataSource
        ' is set; FARE is called with 1 before the fill and with 0 after it.
        DGV1.Visible = False
        gtablo.Rows.Clear()
        FARE(Me, 1)
        If tablo.Rows.Count <> 0 Then
            For i = 0 To tablo.Rows.Count - 1
                satir = gtablo.NewRow
                ' The bos column always gets 0, and a_did from the query is stored under the
                ' grid's a_id column; B_KAYIT_Click later reads that a_id to target the UPDATE.
                satir("bos") = 0
                satir("a_id") = Trim(NULA(tablo, i, "a_did"))
                satir("a_adi") = Trim(NULA(tablo, i, "a_adi"))
                satir("a_mbsatis") = Trim(NULA(tablo, i, "a_mbsatis"))
                satir("a_spsatis") = Trim(NULA(tablo, i, "a_spsatis"))
                satir("a_x1satis") = Trim(NULA(tablo, i, "a_x1satis"))
                satir("a_x2satis") = Trim(NULA(tablo, i, "a_x2satis"))

                gtablo.Rows.Add(satir)
            Next
        End If
        DGV1.DataSource = gtablo
        DGV1.Visible = True
        FARE(Me, 0)
    End Sub
    Private Sub B_ARA_Click(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Writes every DGV1 row back to tbl_dovkur for the TextBox1 date. It only updates rows, so it
    ''' depends on B_BUL_Click having created them through dov_gir.
    ''' </summary>
    Private Sub B_KAYIT_Click(sender As Object, e As EventArgs) Handles B_KAYIT.Click
        Dim Sorgu As String
        Dim i As Integer
        For i = 0 To DGV1.Rows.Count - 1
            Sorgu = ""
            Sorgu = "Update tbl_dovkur"
            Sorgu = Sorgu & " SET "
            ' Commas become periods before Val, because Val reads only a period as the decimal
            ' separator: "12,5" becomes "12.5" and then 12.5, whereas "12,5" read directly would
            ' stop at the comma and give 12.
            Sorgu = Sorgu & " a_mbsatis = " & Val(NULA(DGV1, i, "a_mbsatis").Replace(",", ".")) & ", "
            Sorgu = Sorgu & " a_spsatis = " & Val(NULA(DGV1, i, "a_spsatis").Replace(",", ".")) & ", "
            Sorgu = Sorgu & " a_x1satis = " & Val(NULA(DGV1, i, "a_x1satis").Replace(",", ".")) & ", "
            Sorgu = Sorgu & " a_x2satis = " & Val(NULA(DGV1, i, "a_x2satis").Replace(",", ".")) & " "
            Sorgu = Sorgu & " WHERE a_tarih = N'" & Replace(TTAR.TR2UK(TextBox1.Text), "'", "''") & "' " & "AND a_did = " & NULN(DGV1, i, "a_id") & ""
            SQL_KOS(Sorgu)
        Next
        MKUTU("Kur bilgileri kaydedildi", "T", "Bilgi")
    End Sub
    ''' <summary>
    ''' After confirmation, deletes every rate row for the date. The reload that follows finds no
    ''' rows, so kontrol returns False and dov_gir recreates zero rows for each currency.
    ''' </summary>
    Private Sub B_SIL_Click(sender As Object, e As EventArgs) Handles B_SIL.Click
        Dim ss As String
        ss = SORU("Uyarı", "Bu güne ait tüm kur bilgileri silinecektir.", "HE")
        If ss = XL_Evet Then
            Dim Sorgu As String
            Sorgu = ""
            Sorgu = "DELETE FROM tbl_dovkur"
            Sorgu = Sorgu & " WHERE (a_tarih = N'" & Replace(TTAR.TR2UK(TextBox1.Text), "'", "''") & "')"
            SQL_KOS(Sorgu, False)
            B_BUL_Click(sender, e)
        End If
        TextBox1.Focus()
    End Sub
    Private Sub PrintRows(ByVal myDataSet As DataSet)
        Dim myTable As DataTable
        Dim myRow As DataRow
        Dim myColumn As DataColumn
        For Each myTable In myDataSet.Tables
            For Each myRow In myTable.Rows
                For Each myColumn In myTable.Columns
                    Console.WriteLine(myRow(myColumn))
                Next
            Next
        Next
    End Sub
    ''' <summary>
    ''' Çıkış ends the dialog by hiding it; see Modal_Gizle (Kartlar.ModalGizleme.vb).
    ''' </summary>
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        ' Every visibility change goes through Modal_Gizle, and the base behaviour runs only when
        ' Modal_Gizle returns False.
        If Not Modal_Gizle(Me, value) Then MyBase.SetVisibleCore(value)
    End Sub
    Private Sub B_CIK_Click(sender As Object, e As EventArgs) Handles B_CIK.Click
        ' The Tag is set before hiding, so it is already in place when Visible = False passes
        ' through SetVisibleCore.
        B_CIK.Tag = "1"
        Me.Visible = False
        TextBox1.Focus()
    End Sub
    Private Sub B_YENI_Click(sender As Object, e As EventArgs) Handles B_YENI.Click
        ' temizle only resets the date text; DGV1 keeps the rows of the previous date until the
        ' next search.
        temizle()
        TextBox1.Focus()
    End Sub
    Private Sub DOVIZFIY_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub
    Private Sub DOVIZFIY_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TABLO = "tbl_DOVIZFIY"
        ' form_ilkle must run only once, because adding the gtablo columns a second time would
        ' fail on the duplicate column names.
        form_ilkle()
        TextBox1.Text = TTAR.KTAR(Now.Date.ToShortDateString)
        DateTimePicker1.Value = Now.Date.ToShortDateString
        Lisan_Yukle("T-SET", Me)
    End Sub
    Public Sub temizle()
        TextBox1.Text = TTAR.KTAR(Now.Date.ToShortDateString)
    End Sub
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        Select Case e.KeyCode
            Case Keys.F5
                B_BUL_Click(sender, e)
            Case Else
        End Select
        ' F5 starts a search, and KeyDown_DATE is then called for every key, F5 included.
        KeyDown_DATE(TextBox1, e)
    End Sub
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Enter is marked handled and moves focus to B_BUL; KeyPress_DATE still receives the key
        ' afterwards.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            B_BUL.Focus()
        End If
        KeyPress_DATE(TextBox1, e)
    End Sub
    ''' <summary>
    ''' Returns True only when the date has at least one tbl_dovkur row and the first row's a_did is
    ''' not blank. No rows, or a blank first a_did, gives False.
    ''' </summary>
    Function kontrol() As Boolean
        Dim Sorgu As String
        Dim tablo As New DataTable
        Sorgu = ""
        Sorgu = "SELECT a_tarih, a_did"
        Sorgu = Sorgu & " FROM tbl_dovkur"
        Sorgu = Sorgu & " WHERE a_tarih = N'" & Replace(TTAR.TR2UK(TextBox1.Text), "'", "''") & "'"
        tablo = SQL_TABLO(Sorgu, "T", False, False, False)
        If tablo.Rows.Count <> 0 Then
            If Trim(NULA(tablo, 0, "a_did")) = "" Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Inserts one row per tbl_doviz currency for the TextBox1 date, with all four rates set to 0.
    ''' It does not check for existing rows, so callers gate it with kontrol.
    ''' </summary>
    Sub dov_gir()
        Dim Sorgu As String
        Dim tablo As New DataTable
        Dim i As Int64 = 0
        Sorgu = ""
        Sorgu = "select a_id"
        Sorgu = Sorgu & " from tbl_doviz"
        tablo = SQL_TABLO(Sorgu, "T", False, False, False)
        If tablo.Rows.Count <> 0 Then
            For i = 0 To tablo.Rows.Count - 1
                Sorgu = ""
                Sorgu = "INSERT INTO tbl_dovkur (a_tarih, a_did, a_mbsatis, a_spsatis, a_x1satis, a_x2satis)"
                Sorgu = Sorgu & " values (N'" & Replace(TTAR.TR2UK(TextBox1.Text), "'", "''") & "',"
                Sorgu = Sorgu & " " & NULN(tablo, i, "a_id") & ","
                Sorgu = Sorgu & " 0,"
                Sorgu = Sorgu & " 0,"
                Sorgu = Sorgu & " 0,"
                Sorgu = Sorgu & " 0)"
                SQL_KOS(Sorgu)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Downloads the rate file for the DateTimePicker1 date and binds its "Currency" table to DGV2,
    ''' so its columns can be picked in ComboBox1.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim Currency = New System.Data.DataSet("Currency")
        Dim strURL As String = ""
        Dim i As Integer = 0
        Try
            ' telnevik.ini's key 8 names another address serving the same files (stubs/Kurlar).
            strURL = Prm_Oku(8) : If strURL = "" Then strURL = "http://www.tcmb.gov.tr/kurlar/"
            ' The folder part is the year and month (yyyyMM), and the file name is the day, month
            ' and year (ddMMyyyy) followed by .xml.
            strURL = strURL & DateTimePicker1.Value.ToString("yyyyMM") & "/" & DateTimePicker1.Value.ToString("ddMMyyyy") & ".xml"
            Currency.ReadXml(strURL)
            DGV2.DataSource = Currency.Tables("Currency")
        Catch webEx As System.Net.WebException
            Dim xhata As System.Net.WebException
            xhata = webEx
            SORU("Dikkat", "Tarihi degistirip yeniden deneyin.", "T")
        Catch ex As Exception
            Dim hata As System.Exception
            hata = ex
            SORU("Dikkat!!!", hata.Message, "T")
        Finally
        End Try
        ' Runs even when the download fails; ComboBox1 then lists the columns of whatever DGV2
        ' already shows, or nothing.
        ComboBox1.Items.Clear()
        For i = 0 To DGV2.ColumnCount - 1
            ComboBox1.Items.Add(DGV2.Columns(i).Name)
        Next
        ' Restores the column saved as parameter 063 by Button5_Click; errors while setting it are
        ' ignored.
        If Parametre(-1, "063") <> "" Then
            Try
                ComboBox1.Text = Parametre(-1, "063")
            Catch ex As Exception
                Dim hata As System.Exception
                hata = ex
            Finally
            End Try
        End If
    End Sub
    Sub form_ilkle()
        Dim baslik As Font
        baslik = New Font("Arial", 8, FontStyle.Bold)
        Dim izg0 As New IZGARA2
        ' The two leading columns (bos and a_id) are given width 0, and the four rate columns
        ' share the same numeric format with 4 as the same extra argument.
        izg0.Kolon_Ekle(DGV1, "T", 0, "Boş", "bos", 0, 10, "", "", 0, False, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.Automatic, baslik)
        izg0.Kolon_Ekle(DGV1, "T", 1, "Döviz Id", "a_id", 0, 10, "", "", 0, False, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.Automatic, baslik)
        izg0.Kolon_Ekle(DGV1, "T", 2, "Döviz Adı", "a_adi", 100, 20, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, baslik)
        izg0.Kolon_Ekle(DGV1, "T", 3, "Merkez Bankası", "a_mbsatis", 100, 20, "0", "##,##0.#0######", 4, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, baslik)
        izg0.Kolon_Ekle(DGV1, "T", 4, "Serbest Piyasa", "a_spsatis", 100, 20, "0", "##,##0.#0######", 4, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, baslik)
        izg0.Kolon_Ekle(DGV1, "T", 5, "Diğer 1.Fiyat", "a_x1satis", 100, 20, "0", "##,##0.#0######", 4, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, baslik)
        izg0.Kolon_Ekle(DGV1, "T", 6, "Diğer 2.Fiyat", "a_x2satis", 100, 20, "0", "##,##0.#0######", 4, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, baslik)
        DGV1.ReadOnly = False
        '-------------------------------------------------------------------------------
        gtablo.Columns.Add("bos", GetType(String))
        gtablo.Columns.Add("a_id", GetType(String))
        gtablo.Columns.Add("a_adi", GetType(String))
        gtablo.Columns.Add("a_mbsatis", GetType(String))
        gtablo.Columns.Add("a_spsatis", GetType(String))
        gtablo.Columns.Add("a_x1satis", GetType(String))
        gtablo.Columns.Add("a_x2satis", GetType(String))
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Each tick makes the form 2 pixels taller until the height reaches 456, and then the
        ' timer stops.
        If Me.Height >= 456 Then
            Timer1.Stop()
        Else
            Me.Height = Me.Height + 2
        End If
    End Sub
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
    End Sub
    Private Sub TextBox1_LostFocus(sender As Object, e As EventArgs) Handles TextBox1.LostFocus
        ' Whatever tarih_mi returns for the box replaces the typed text when focus leaves it.
        TextBox1.Text = tarih_mi(TextBox1)
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim Sorgu As String
        Dim tablo As New DataTable
        Sorgu = ""
        ' Builds the report data. The INNER JOIN keeps only currencies that have rate rows, the
        ' logged-in firm name is added as a constant column, and an empty TextBox1 drops the date
        ' filter so every date is included.
        Sorgu = Sorgu + "SELECT dbo.tbl_dovkur.a_tarih, dbo.tbl_doviz.a_kod, dbo.tbl_doviz.a_adi, dbo.tbl_dovkur.a_mbsatis, dbo.tbl_dovkur.a_spsatis, "
        Sorgu = Sorgu + " dbo.tbl_dovkur.a_x1satis, dbo.tbl_dovkur.a_x2satis, N'" & Replace(KUL.FIRAD, "'", "''") & "' as firma "
        Sorgu = Sorgu + " FROM dbo.tbl_doviz INNER JOIN"
        Sorgu = Sorgu + " dbo.tbl_dovkur ON dbo.tbl_doviz.a_id = dbo.tbl_dovkur.a_did"
        If TextBox1.Text <> "" Then Sorgu = Sorgu & " WHERE dbo.tbl_dovkur.a_tarih = N'" & Replace(TTAR.TR2UK(TextBox1.Text), "'", "''") & "'"
        Sorgu = Sorgu + " ORDER BY dbo.tbl_dovkur.a_tarih, dbo.tbl_doviz.a_adi"
        tablo = eyaz.eyazdll4.SQL_TABLO(Sorgu, "VERI", True, True, True)
        Dim fr1 As New FR_Goster
        fr1.R_TUR = "DATA"
        fr1.R_DOSYA = "r_dovizfiy.frx"
        fr1.R_VERI = tablo
        fr1.R_SQL = ""
        fr1.Show()
        FARE(Me, 0)
        TextBox1.Focus()

    End Sub
    Private Sub Label2_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        YARDIM_CAGIR("DOVFIYG.html")
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' DateAdd reads the text as a date and moves it one day back; the new text is then
        ' reloaded. Button4_Click does the same one day forward.
        TextBox1.Text = DateAdd("d", -1, TextBox1.Text)
        B_BUL_Click(sender, e)
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        TextBox1.Text = DateAdd("d", 1, TextBox1.Text)
        B_BUL_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Stores the chosen DGV2 column as parameter 063 and copies its values into the a_spsatis
    ''' cells of DGV1; nothing is saved to tbl_dovkur until B_KAYIT_Click runs.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim Sorgu As String
        Dim i As Int64 = 0
        Dim y As Int64 = 0
        Dim Kur2 As String = ""
        Try
            Kur2 = ComboBox1.Text
        Catch ex As Exception
            Dim hata As System.Exception
            hata = ex
        Finally
        End Try
        If Kur2 = "" Then
            SORU("Dikkat", "Aktarılmak İstenilen Kolon Seçilmemiş.", "T")
            Return
        End If
        Sorgu = ""
        ' The parameter is replaced by deleting and then inserting it, so at most one row with
        ' user -1 and id 063 is left.
        Sorgu = "DELETE "
        Sorgu = Sorgu & " FROM tbl_parametre"
        Sorgu = Sorgu & " WHERE a_userid = -1 AND a_prmid = '063'"
        SQL_KOS(Sorgu, False)
        Sorgu = "INSERT INTO tbl_parametre (a_userid, a_prmid, a_prmadi, a_deger)"
        Sorgu = Sorgu & " VALUES (-1, '063', N'" & Replace(Sozlukde_Bul("Kullanılacak Döviz Kur Adı", L_LISAN), "'", "''") & "','" & Replace(Kur2, "'", "''") & "')"
        SQL_KOS(Sorgu, False)
        For i = 0 To DGV1.Rows.Count - 1
            For y = 0 To DGV2.Rows.Count - 1
                ' Each DGV1 row is compared against every DGV2 row by matching the currency name
                ' in a_adi with the Kod column. If several DGV2 rows match, the last one wins, and
                ' rows with no match keep their value.
                If NULA(DGV1, i, "a_adi") = NULA(DGV2, y, "Kod") Then
                    DGV1.Item("a_spsatis", CInt(i)).Value = NULD(DGV2, y, Kur2)
                End If
            Next
        Next
    End Sub

    Private Sub DGV1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV1.CellContentClick

    End Sub

    Private Sub DGV1_KeyDown(sender As Object, e As KeyEventArgs) Handles DGV1.KeyDown

    End Sub
End Class
