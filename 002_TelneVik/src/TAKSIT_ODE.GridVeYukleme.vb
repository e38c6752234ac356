' Builds and drives the installment-payment form: it creates the in-memory tables and column
' layouts for the three XGrid controls and the DG1 DataGrid, fills the form's starting values on
' load, and checks balances before saving or leaving. SATIR_EKLEx writes into tablo's columns,
' which exist only after x_Grid_1_2_Olustur has run from Load. Saving runs two checks in order:
' Taksit_Tutar_Hatasi compares the grid's installment amounts with the stored total, then
' Taksit_Ekstre_Hatasi compares the account-movement balance with the balance shown in Label11.
' The exit button runs the second check too, and the form refuses to close unless that button has
' set B_CIK.Tag.
Imports System.Drawing.Text
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid
Imports eyaz
Partial Public Class TAKSIT_ODE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends ADET blank rows to tablo, each filled with default values. With ADET zero or
    ''' negative the loop does nothing. Columns not set here (a_borcu2, a_sodenen, a_tur, a_id,
    ''' a_sira, isaret, a_fisno) stay DBNull. The Item lookups fail unless x_Grid_1_2_Olustur has
    ''' already added the columns.
    ''' </summary>
    Public Sub SATIR_EKLEx(ByVal ADET As Integer)
        ' VB array bounds are inclusive, so the array holds ADET+1 slots; index 0 is never used
        ' because the loop starts at 1.
        Dim yrw_RS(ADET) As DataRow
        Dim Dongu As Integer = 0
        For Dongu = 1 To ADET
            yrw_RS(Dongu) = tablo.NewRow
            yrw_RS(Dongu).Item("bos") = ""
            ' Every row added in one call gets the same eb_sira value, so ADET=3 gives three rows
            ' with identical sira.
            yrw_RS(Dongu).Item("sira") = eb_sira
            yrw_RS(Dongu).Item("a_gun") = 0
            ' The text is stored through tablo's Date column as a fixed placeholder date; a_otarih
            ' below gets the same placeholder.
            yrw_RS(Dongu).Item("a_ttarih") = "31.12.1900"
            yrw_RS(Dongu).Item("a_borcu") = 0
            yrw_RS(Dongu).Item("a_otarih") = "31.12.1900"
            yrw_RS(Dongu).Item("a_odenen") = 0
            yrw_RS(Dongu).Item("a_odetur") = ""
            yrw_RS(Dongu).Item("a_kalan") = 0
            yrw_RS(Dongu).Item("a_ack") = ""
            ' The rows show up in XGrid1 because tablo is bound to it as its DataSource.
            tablo.Rows.Add(yrw_RS(Dongu))
        Next
    End Sub

    ''' <summary>
    ''' Declares XGrid3's nine columns by position 0–8, each bound by field name (a_otur, a_oid,
    ''' a_adi and so on), then loads the design. No data source is set here, so whatever later fills
    ''' XGrid3 must supply these field names.
    ''' </summary>
    Public Sub X_GRID3_olustur()
        ' This one font object is passed to every column of the grid.
        Dim sizefont As New Font("Arial", 10, FontStyle.Bold)
        XGrid3.X_Kolon_Ekle("T", 0, "Tahsil Tur_Id", "a_otur", 20, 5, "0", "", 4, True, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, sizefont)
        XGrid3.X_Kolon_Ekle("T", 1, "Tahsil Id", "a_oid", 20, 5, "0", "", 4, True, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, sizefont)
        XGrid3.X_Kolon_Ekle("T", 2, "Tahsil Türü", "a_adi", 150, 512, "", "", 0, False, True, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, sizefont)
        XGrid3.X_Kolon_Ekle("T", 3, "Tarih", "a_otarih", 100, 10, "", "dd.MM.yyyy", 0, False, True, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, sizefont)
        XGrid3.X_Kolon_Ekle("T", 4, "Tutar", "a_odenen", 100, 20, "0", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Red, DataGridViewColumnSortMode.NotSortable, sizefont)
        '-----------------------
        XGrid3.X_Kolon_Ekle("T", 5, "Evrak Tür_Id", "a_tur", 20, 5, "0", "", 0, True, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, sizefont)
        XGrid3.X_Kolon_Ekle("T", 6, "Evrak Id", "a_id", 20, 5, "0", "", 0, True, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, sizefont)
        XGrid3.X_Kolon_Ekle("T", 7, "Evrak Sıra", "a_sira", 20, 5, "0", "", 0, True, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, sizefont)
        XGrid3.X_Kolon_Ekle("T", 8, "Evrak Tahsil Sıra", "a_osira", 20, 5, "0", "", 0, True, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, sizefont)
        XGrid3.X_Tasarim_Yukle()
    End Sub
    ''' <summary>
    ''' Adds nine columns to tablo1 and binds the table to the read-only DG1 through one table
    ''' style. A second call would make DataColumnCollection.Add throw on the duplicate column
    ''' names, so this runs once, from Load.
    ''' </summary>
    Public Sub DG1_Olustur()
        Dim columnstyle(8) As DataGridTextBoxColumn
        Dim styles As DataGridTableStyle
        ' Here a_ttarih and a_otarih are String columns, unlike the Date columns of tablo, so DG1
        ' shows the stored text as it is.
        tablo1.Columns.Add("a_bos", GetType(String))
        tablo1.Columns.Add("a_tur", GetType(Double))
        tablo1.Columns.Add("a_id", GetType(Double))
        tablo1.Columns.Add("a_sira", GetType(Double))
        tablo1.Columns.Add("a_osira", GetType(Double))
        tablo1.Columns.Add("a_ttarih", GetType(String))
        tablo1.Columns.Add("a_otarih", GetType(String))
        tablo1.Columns.Add("a_odenen", GetType(Double))
        tablo1.Columns.Add("a_tutar", GetType(Double))
        DG1.ReadOnly = True
        styles = New DataGridTableStyle
        With styles
            .ColumnHeadersVisible = True
            .RowHeadersVisible = True
            .AllowSorting = False
            .AlternatingBackColor = Color.LightSteelBlue
            .BackColor = Color.White
            .ForeColor = Color.MidnightBlue
            .GridLineColor = Color.SteelBlue
            .HeaderBackColor = Color.MidnightBlue
            .HeaderFont = New Font("Tahoma", 8, FontStyle.Bold)
            .HeaderForeColor = Color.Lavender
            .SelectionBackColor = Color.DarkBlue
            .SelectionForeColor = Color.White
            .MappingName = ""
            .PreferredColumnWidth = 125
            .PreferredRowHeight = 15
        End With

        ' The first five styles have Width 0. This hides a_bos, a_tur, a_id, a_sira and a_osira
        ' while keeping them in the table, leaving only the two dates and two amounts visible.
        columnstyle(0) = New DataGridTextBoxColumn
        columnstyle(0).HeaderText = "Boş"
        columnstyle(0).MappingName = "a_bos"
        columnstyle(0).Width = 0
        columnstyle(0).NullText = ""
        styles.GridColumnStyles.Add(columnstyle(0))

        columnstyle(1) = New DataGridTextBoxColumn
        columnstyle(1).HeaderText = "tur"
        columnstyle(1).MappingName = "a_tur"
        columnstyle(1).Width = 0
        columnstyle(1).NullText = ""
        styles.GridColumnStyles.Add(columnstyle(1))

        columnstyle(2) = New DataGridTextBoxColumn
        columnstyle(2).HeaderText = "id"
        columnstyle(2).MappingName = "a_id"
        columnstyle(2).Width = 0
        columnstyle(2).NullText = "0"
        styles.GridColumnStyles.Add(columnstyle(2))

        columnstyle(3) = New DataGridTextBoxColumn
        columnstyle(3).HeaderText = "sira"
        columnstyle(3).MappingName = "a_sira"
        columnstyle(3).Width = 0
        columnstyle(3).NullText = ""
        styles.GridColumnStyles.Add(columnstyle(3))

        columnstyle(4) = New DataGridTextBoxColumn
        columnstyle(4).HeaderText = "osira"
        columnstyle(4).MappingName = "a_osira"
        columnstyle(4).Width = 0
        columnstyle(4).NullText = ""
        columnstyle(4).Alignment = HorizontalAlignment.Right
        columnstyle(4).Format = "###,###.00"
        styles.GridColumnStyles.Add(columnstyle(4))

        columnstyle(5) = New DataGridTextBoxColumn
        columnstyle(5).HeaderText = "Tak.Tar."
        columnstyle(5).MappingName = "a_ttarih"
        columnstyle(5).Width = 80
        columnstyle(5).NullText = ""
        styles.GridColumnStyles.Add(columnstyle(5))

        columnstyle(6) = New DataGridTextBoxColumn
        columnstyle(6).HeaderText = "Ödenen Tar._"
        columnstyle(6).MappingName = "a_otarih"
        columnstyle(6).Width = 80
        columnstyle(6).NullText = ""
        styles.GridColumnStyles.Add(columnstyle(6))

        columnstyle(7) = New DataGridTextBoxColumn
        columnstyle(7).HeaderText = "Ödenen Tutar_"
        columnstyle(7).MappingName = "a_odenen"
        columnstyle(7).Width = 110
        columnstyle(7).NullText = ""
        columnstyle(7).Alignment = HorizontalAlignment.Right
        columnstyle(7).Format = "###,###.00"
        styles.GridColumnStyles.Add(columnstyle(7))

        columnstyle(8) = New DataGridTextBoxColumn
        columnstyle(8).HeaderText = "Taksit Tutarı_"
        columnstyle(8).MappingName = "a_tutar"
        columnstyle(8).Width = 110
        columnstyle(8).NullText = ""
        columnstyle(8).Alignment = HorizontalAlignment.Right
        columnstyle(8).Format = "###,###.00"
        styles.GridColumnStyles.Add(columnstyle(8))

        columnstyle(8) = New DataGridTextBoxColumn

        DG1.TableStyles.Add(styles)
        DG1.DataSource = tablo1
    End Sub
    ''' <summary>
    ''' Builds tablo with 17 columns and the matching 17-column XGrid1 layout, sets XGrid1's view
    ''' options and binds it, then declares XGrid2's five columns. Like DG1_Olustur, it adds columns
    ''' without checking, so a second call would throw on the duplicate names.
    ''' </summary>
    Public Sub x_Grid_1_2_Olustur()
        Dim columnstyle(17) As DataGridTextBoxColumn
        Dim stylesize As Font
        tablo.Columns.Add("bos", GetType(String))
        tablo.Columns.Add("sira", GetType(String))
        ' a_gun is a Short, so a day count above 32767 cannot be stored.
        tablo.Columns.Add("a_gun", GetType(Short))
        ' Because the date columns are typed Date, the text dates assigned in SATIR_EKLEx are
        ' converted when they are assigned.
        tablo.Columns.Add("a_ttarih", GetType(Date))
        tablo.Columns.Add("a_borcu", GetType(Double))
        tablo.Columns.Add("a_borcu2", GetType(Double))
        tablo.Columns.Add("a_otarih", GetType(Date))
        tablo.Columns.Add("a_odenen", GetType(Double))
        tablo.Columns.Add("a_sodenen", GetType(Double))
        tablo.Columns.Add("a_odetur", GetType(String))
        tablo.Columns.Add("a_kalan", GetType(Double))
        tablo.Columns.Add("a_ack", GetType(String))
        tablo.Columns.Add("a_tur", GetType(Double))
        tablo.Columns.Add("a_id", GetType(Double))
        tablo.Columns.Add("a_sira", GetType(Double))
        tablo.Columns.Add("isaret", GetType(Double))
        tablo.Columns.Add("a_fisno", GetType(Double))


        stylesize = New Font("Arial", 10, FontStyle.Bold)

        ' Grid indices 0–16 follow the call order. a_borcu2 is added to the table right after
        ' a_borcu, but it is placed last in the grid at index 16.
        XGrid1.X_Kolon_Ekle("T", 0, "Boş", "bos", 20, 5, "0", "", 4, True, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, stylesize)
        XGrid1.X_Kolon_Ekle("T", 1, "Sıra", "sira", 20, 5, "0", "", 4, True, True, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, stylesize)
        XGrid1.X_Kolon_Ekle("HM", 2, "Gün", "a_gun", 80, 3, "0", "", 4, True, True, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, stylesize)
        XGrid1.X_Kolon_Ekle("TAR", 3, "Tak.Tarih", "a_ttarih", 100, 10, "", "dd.MM.yyyy", 0, False, True, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, stylesize)
        XGrid1.X_Kolon_Ekle("HM", 4, "Taksit Tutarı", "a_borcu", 120, 20, "0", "##,###.#0", 4, False, True, Color.WhiteSmoke, Color.Green, DataGridViewColumnSortMode.NotSortable, stylesize)
        XGrid1.X_Kolon_Ekle("TAR", 5, "Öde.Tarih", "a_otarih", 100, 10, "", "dd.MM.yyyy", 0, False, True, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, stylesize)
        XGrid1.X_Kolon_Ekle("HM", 6, "Ödenen Tutarı", "a_odenen", 120, 20, "0", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, stylesize)
        XGrid1.X_Kolon_Ekle("HM", 7, "Şimdi Ödenen Tutarı", "a_sodenen", 5, 20, "0", "##,###.#0", 4, False, True, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, stylesize)
        XGrid1.X_Kolon_Ekle("T", 8, "Öde.Tür.", "a_odetur", 80, 10, "0", "", 4, True, True, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, stylesize)
        XGrid1.X_Kolon_Ekle("HM", 9, "Kalan Tutarı", "a_kalan", 120, 20, "0", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Red, DataGridViewColumnSortMode.NotSortable, stylesize)
        XGrid1.X_Kolon_Ekle("T", 10, "Açıklama", "a_ack", 80, 512, "", "", 0, False, True, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, stylesize)
        XGrid1.X_Kolon_Ekle("T", 11, "Tür.", "a_tur", 80, 10, "0", "", 4, True, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, stylesize)
        XGrid1.X_Kolon_Ekle("T", 12, "Id.", "a_id", 80, 10, "0", "", 4, True, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, stylesize)
        XGrid1.X_Kolon_Ekle("T", 13, "Sira.", "a_sira", 80, 10, "0", "", 4, True, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, stylesize)
        XGrid1.X_Kolon_Ekle("T", 14, "isaret", "isaret", 80, 10, "0", "", 4, True, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, stylesize)
        XGrid1.X_Kolon_Ekle("T", 15, "Fiş No", "a_fisno", 80, 10, "0", "", 4, True, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, stylesize)
        XGrid1.X_Kolon_Ekle("T", 16, "TakTut", "a_borcu2", 120, 20, "0", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Green, DataGridViewColumnSortMode.NotSortable, stylesize)
        XGrid1.X_Tasarim_Yukle()

        XGrid1.GridView1.OptionsView.ShowGroupPanel = False
        XGrid1.GridView1.RowHeight = 60
        XGrid1.GridView1.Appearance.SelectedRow.BackColor = System.Drawing.Color.LightGreen
        ' CellSelect multi-select lets the user select single cells across rows rather than whole
        ' rows.
        XGrid1.GridView1.OptionsSelection.MultiSelect = True
        XGrid1.GridView1.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

        XGrid1.Renk_Tayfi = True
        XGrid1.MenuItem28.Enabled = False
        XGrid1.Filtre_Kapat()
        ' Binding comes last, after the columns, view options and filter settings are in place.
        XGrid1.DataSource = tablo

        '--------------XGRID2     BAŞLA--------------------
        stylesize = New Font("Arial", 10, FontStyle.Bold)

        ' XGrid2 gets columns but no DataSource here; its a_tur and a_id fields have the same
        ' names as key fields in tablo.
        XGrid2.X_Kolon_Ekle("T", 0, "İşlem Adı", "a_adi", 200, 50, "", "", 0, True, True, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, stylesize)
        XGrid2.X_Kolon_Ekle("T", 1, "Tutar", "a_tutar", 120, 20, "0", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Green, DataGridViewColumnSortMode.NotSortable, stylesize)
        XGrid2.X_Kolon_Ekle("T", 2, "Cari Id", "a_cari_id", 20, 5, "0", "", 0, True, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, stylesize)
        XGrid2.X_Kolon_Ekle("T", 3, "Tür", "a_tur", 20, 5, "0", "", 0, True, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, stylesize)
        XGrid2.X_Kolon_Ekle("T", 4, "Id", "a_id", 20, 5, "0", "", 0, True, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, stylesize)
        XGrid2.X_Tasarim_Yukle()

    End Sub
    ''' <summary>
    ''' Leaves only if the ledger balance check passes or the user accepts the difference. The tag
    ''' is set before Dispose so that the FormClosing handler lets the close go through.
    ''' </summary>
    Private Sub B_CIK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_CIK.Click
        ' TextBox6.Tag holds the account id used by both balance checks. Label11's text is passed
        ' through V_SIL before Val turns it into the expected balance.
        If Taksit_Ekstre_Hatasi(Val(TextBox6.Tag), Val(V_SIL(Label11.Text))) = False Then Exit Sub
        B_CIK.Tag = "1"
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Any exception from setting focus is swallowed, so activation never raises an error.
    ''' </summary>
    Private Sub TAKSIT_ODE_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            TextBox6.Focus()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Cancels every close attempt, such as the title-bar button or Alt+F4, unless B_CIK_Click has
    ''' set the tag to "1". This forces the user to leave through that button's balance check.
    ''' </summary>
    Private Sub TAKSIT_ODE_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If B_CIK.Tag <> "1" Then
            e.Cancel = True
            Exit Sub
        Else

        End If
    End Sub

    ''' <summary>
    ''' The date controls get their values and all three grids are built before the cash-account
    ''' fields are filled and Lisan_Yukle runs on the form.
    ''' </summary>
    Private Sub TAKSIT_ODE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox1.Items.Clear()
        ' The two payment sources are added in order and each is translated by Sozlukde_Bul for
        ' L_LISAN; index 0, the first one, is selected by default.
        ComboBox1.Items.Add(Sozlukde_Bul("Kasa", L_LISAN))
        ComboBox1.Items.Add(Sozlukde_Bul("Banka", L_LISAN))
        ComboBox1.SelectedIndex = 0
        TbTarih1.Yukle2("BasTar", TbTarih2, TextBox6, Color.Blue, Color.WhiteSmoke, Color.Black, Color.White, 10, "", Me)
        TbTarih2.Yukle2("SonTar", Button1, TbTarih1, Color.Blue, Color.WhiteSmoke, Color.Black, Color.White, 10, "", Me)
        TbTarih3.Yukle2("TahTar", Tsayi1, TextBox11, Color.Blue, Color.WhiteSmoke, Color.Black, Color.White, 10, "", Me)
        Tsayi1.Yukle2("TahTut", Button6, TbTarih3, Color.Blue, Color.WhiteSmoke, Color.Black, Color.White, 20, "", Me)
        ' The start and end dates come from TARIH_FILTE_OKU, read from slot 1 or 2 under this
        ' form's name.
        TbTarih1.TextBox1.Text = TARIH_FILTE_OKU(1, Me.Name)
        TbTarih2.TextBox1.Text = TARIH_FILTE_OKU(2, Me.Name)
        ' The collection date defaults to the server date. The user can change it only when
        ' KUL.PRM_EHa_degtari equals XL_Evet.
        TbTarih3.TextBox1.Text = TTAR.Server_Tarih
        If KUL.PRM_EHa_degtari <> XL_Evet Then
            TbTarih3.Enabled = False
        Else
            TbTarih3.Enabled = True
        End If
        X_GRID3_olustur()
        x_Grid_1_2_Olustur()
        DG1_Olustur()
        TextBox11.Tag = KUL.ID_KASA
        ' The lookups run in sequence: the kasa code is found from the id in the Tag, then
        ' Label15's name is found from that code.
        TextBox11.Text = VT_BILGI(KUL.tfrm & "kasa", "a_id", "a_kod", Val(TextBox11.Tag))
        Label15.Text = VT_BILGI(KUL.tfrm & "kasa", "a_kod", "a_adi", TextBox11.Text)
        GroupBox1.Visible = False
        Lisan_Yukle("T-SET", Me)
    End Sub


    ''' <summary>
    ''' Returns True when the save should stop. It sums the stored a_borcu for the account and loads
    ''' the stored installment rows. It then replaces each matching row's amount with the grid's
    ''' current a_borcu (matching on a_tur, a_id and a_sira) and sums again. Grid rows with no
    ''' stored match are ignored, and stored rows missing from the grid keep their stored amount.
    ''' Example: a stored total of 1000 with one installment changed from 250 to 300 gives 1050, a
    ''' difference of 50, and the user is asked whether to continue.
    ''' </summary>
    Public Function Taksit_Tutar_Hatasi() As Boolean
        Dim Dongu1 As Long = 0
        Dim Dongu2 As Long = 0
        Dim Cur_satir As Long = 0
        Dim Cur_min As Long = 0
        Dim Cur_max As Long = 0
        Dim table_A As String = ""
        Dim tablo_A As New DataTable
        Dim Borcu As Double = 0
        Dim Borcu2 As Double = 0
        Dim a_borcu As Double = 0
        Dim a_odenen As Double = 0
        Dim a_kalan As Double = 0
        table_A = ""

        table_A = table_A$ & "SELECT SUM(a_borcu) AS Borcu"
        table_A = table_A$ & " FROM " & KUL.tper & "takdet"
        table_A = table_A$ & " WHERE(a_cari = " & Val(TextBox6.Tag) & ")"
        ' This first query only supplies the stored total, which serves as the reference value.
        tablo_A = SQL_TABLO(table_A, "T", False, False, False)
        Borcu = NULD(tablo_A, 0, "Borcu")
        table_A = ""

        table_A = table_A$ & "SELECT     a_tur, a_id, a_sira, a_cari, a_borcu"
        table_A = table_A$ & " FROM " & KUL.tper & "takdet"
        table_A = table_A$ & " WHERE(a_cari = " & Val(TextBox6.Tag) & ")"
        tablo_A = SQL_TABLO(table_A, "T", False, True, False)


        ' Every grid row is compared with every stored row. The overwrite changes only the
        ' in-memory tablo_A; nothing is written to the database.
        For Dongu1 = 0 To XGrid1.RowCount - 1
            For Dongu2 = 0 To tablo_A.Rows.Count - 1
                If NULN(XGrid1, Dongu1, "a_tur") = NULN(tablo_A, Dongu2, "a_tur") Then
                    If NULN(XGrid1, Dongu1, "a_id") = NULN(tablo_A, Dongu2, "a_id") Then
                        If NULN(XGrid1, Dongu1, "a_sira") = NULN(tablo_A, Dongu2, "a_sira") Then
                            tablo_A.Rows(Dongu2).Item("a_borcu") = NULD(XGrid1, Dongu1, "a_borcu")
                        End If
                    End If
                End If
            Next
        Next

        Borcu2 = 0
        For Dongu2 = 0 To tablo_A.Rows.Count - 1
            Borcu2 = Borcu2 + NULD(tablo_A, Dongu2, "a_borcu")
        Next
        ' Both totals pass through kurus with two places before they are compared; a mismatch
        ' shows the old total, the new total and their difference.
        If kurus(Borcu2, 2) <> kurus(Borcu, 2) Then

            If MKUTU("Eski Borç : " & Borcu & vbNewLine & _
                     "Yeni Borç : " & Borcu2 & vbNewLine & _
                     "Fark Tutar: " & Borcu2 - Borcu & vbNewLine & _
                     "Taksit Tutarları Uyumsuz. Devam Edilsin mi ?", "EH", "Uyarı") = XL_Hayir Then
                ' An XL_Hayir answer means stop: True is returned and B_KAYIT_Click exits without
                ' saving. Any other answer lets the save go on.
                Return True
            Else
                Return False
            End If
        End If
        Return False

    End Function
    ''' <summary>
    ''' Unlike Taksit_Tutar_Hatasi, True here means proceed. It computes the account balance as the
    ''' sum of nakitgc a_mebla with a_tur 24 minus the sum with a_tur 23, and compares it with
    ''' Kalan. Equal values return True without a prompt; otherwise the user is asked, and only
    ''' XL_Evet returns True. Example: sums of 1500 and 500 give 1000, so a Kalan of 1000.00 passes
    ''' silently.
    ''' </summary>
    Public Function Taksit_Ekstre_Hatasi(ByVal Cari_Id As Long, ByVal Kalan As Double) As Boolean
        Dim table_A As String = ""
        Dim tablo_A As New DataTable
        Dim Kalan_2 As Double = 0
        Dim BILGI As String = ""
        table_A = ""

        table_A = ""
        table_A = table_A$ & "SELECT "
        table_A = table_A$ & " " & KUL.tfrm & "cari.a_id, "
        table_A = table_A$ & " " & KUL.tfrm & "cari.a_kod, "
        table_A = table_A$ & " " & KUL.tfrm & "cari.a_adi, "
        table_A = table_A$ & " db_borc.Borc, "
        table_A = table_A$ & " db_alacak.Alacak "
        table_A = table_A$ & " "
        table_A = table_A$ & " FROM  " & KUL.tfrm & "cari "
        table_A = table_A$ & " "
        ' Each subquery groups by type and account and keeps a single type through HAVING. The
        ' LEFT OUTER JOIN keeps the account row even when it has no movements of that type, and
        ' the missing sum comes back NULL.
        table_A = table_A$ & " LEFT OUTER JOIN (SELECT  a_tur, a_cari_id, SUM(a_mebla) AS Alacak"
        table_A = table_A$ & " FROM  " & KUL.tper & "nakitgc AS " & KUL.tper & "nakitgc_1"
        table_A = table_A$ & " GROUP BY a_tur, a_cari_id"
        table_A = table_A$ & " HAVING   (a_tur = 23)) AS db_alacak ON " & KUL.tfrm & "cari.a_id = db_alacak.a_cari_id "
        table_A = table_A$ & " "
        table_A = table_A$ & " LEFT OUTER JOIN (SELECT  a_tur, a_cari_id, SUM(a_mebla) AS Borc"
        table_A = table_A$ & " FROM " & KUL.tper & "nakitgc"
        table_A = table_A$ & " GROUP BY a_tur, a_cari_id"
        table_A = table_A$ & " HAVING   (a_tur = 24)) AS db_borc ON " & KUL.tfrm & "cari.a_id = db_borc.a_cari_id"
        table_A = table_A$ & " WHERE(" & KUL.tfrm & "cari.a_id = " & Cari_Id & ")"


        ' This query uses SQL_TABLO_2005 with B_SQL, unlike the SQL_TABLO calls in
        ' Taksit_Tutar_Hatasi.
        tablo_A = SQL_TABLO_2005(B_SQL, table_A, "T", False, False, False, False)
        ' Only row 0 is read, since the WHERE clause filters to one a_id. Both this balance and
        ' Kalan pass through kurus with two places before they are compared.
        Kalan_2 = NULD(tablo_A, 0, "Borc") - NULD(tablo_A, 0, "Alacak")
        Kalan_2 = kurus(Kalan_2, 2)
        Kalan = kurus(Kalan, 2)

        If Kalan_2 <> Kalan Then

            BILGI = "Cari Kodu : " & NULA(tablo_A, 0, "a_kod") & vbNewLine
            BILGI = BILGI & "Cari Adi  : " & NULA(tablo_A, 0, "a_adi") & vbNewLine
            BILGI = BILGI & "Ekstre Bakiyesi  : " & Format(Kalan_2, "##,###.#0") & vbNewLine
            BILGI = BILGI & "Taksit Bakiyesi  : " & Format(Kalan, "##,###.#0") & vbNewLine
            BILGI = BILGI & " " & vbNewLine
            BILGI = BILGI & " İşleme Devam Edilsin Mi ? " & vbNewLine
            ' This dialog is called with "HE", while Taksit_Tutar_Hatasi uses "EH"; here only an
            ' XL_Evet answer continues.
            If MKUTU(BILGI, "HE", "Uyarı") = XL_Evet Then
                Return True
            Else
                Return False
            End If
        Else
            Return True
        End If


    End Function
    ''' <summary>
    ''' The amount check runs first and the ledger check second, so the user may see both prompts.
    ''' kaydet(True) runs only if the first check returns False and the second returns True.
    ''' </summary>
    Private Sub B_KAYIT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_KAYIT.Click
        If Taksit_Tutar_Hatasi() = True Then Exit Sub
        If Taksit_Ekstre_Hatasi(Val(TextBox6.Tag), Val(V_SIL(Label11.Text))) = False Then Exit Sub
        kaydet(True)
    End Sub

End Class
