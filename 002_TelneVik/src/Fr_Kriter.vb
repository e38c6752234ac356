''' <summary>
''' Lets the user build and store filter criteria for one report, kept in TBL_FR_RAPKR under a_id =
''' RAPOR_ID. On load, the report's query is parsed for the names after FROM. Each name is probed
''' with a one-row SELECT, and the resulting "name.column" entries and .NET type names feed
''' ComboBox4 and CB1; saved criteria then fill DGV1 in a_sira order. New criteria come from the top
''' controls (ComboBox4, ComboBox2, ComboBox3 and the value inputs that YERLESIM shows) and are
''' inserted at once, while existing rows are edited in place by ODAKLA, which lays one editor
''' control over the current cell. Editors commit on Enter, Up/Down or a combo selection and hide
''' when the grid layout moves, and kaydet rewrites every grid row for the report.
''' </summary>
Public Class Fr_Kriter


    ''' <summary>
    ''' Must be set before the form loads: Load, kaydet, Button3 and Button5 all match rows on a_id
    ''' = RAPOR_ID, and Load passes it to Kosul_Uret to get the query whose tables are offered as
    ''' fields.
    ''' </summary>
    Public RAPOR_ID As Long                 'Hangi Raporun Filtreleneceğini Seçmesi için


    ''' <summary>
    ''' Hides every overlay editor. It runs before each new placement and on every grid layout
    ''' change, because editors sit at pixel positions taken from one cell's rectangle and would no
    ''' longer line up with that cell. It returns at once while SWS is set.
    ''' </summary>
    Public Sub GIZLE()
        If SWS = True Then Exit Sub
        CB1.Visible = False
        CB2.Visible = False
        CB3.Visible = False
        CBv1.Visible = False

        TB1.Visible = False
        TM1.Visible = False
        TS1.Visible = False

    End Sub


    ''' <summary>
    ''' Reads the base params first so every existing style is kept, then ORs one more bit into the
    ''' extended style each time the form's window is created.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or 33554432
            Return cp
        End Get
    End Property


    ''' <summary>
    ''' Shows the one editor that fits the current cell's column, sizes it to the cell and copies
    ''' the cell text into it; the editor's own handlers later write the value back and call this
    ''' again after moving the current cell.
    ''' </summary>
    Public Sub ODAKLA()
        Dim SQL As String = ""
        Dim DT As New DataTable
        Dim SONRAKI As Integer = 0
        Dim SWK As Integer = 0
        Dim DegerT As String = ""


        ' SWS is set while Button5 removes rows; removal moves the current cell, and this guard
        ' keeps CurrentCellChanged from placing an editor over a row being deleted.
        If SWS = True Then Exit Sub


        ' Everything is hidden first, so at most one editor is visible when this method ends, and
        ' columns without a Case below (a_sira, a_tur, a_bsql) end up with none.
        GIZLE()
        ' With no current cell (empty grid, or during load) CurrentCell is Nothing and this block
        ' throws; the method then quits with every editor already hidden.
        Try
            DGV1.Focus()

            ' DegerT holds the row's a_tur type name, e.g. "System.Int32", which later picks the
            ' value editor for a_deg1 and a_deg2.
            DegerT = eyaz.eyazdll4.NULA(DGV1, DGV1.CurrentCell.RowIndex, "a_tur")
        
        Catch ex As Exception
            Exit Sub
        End Try
        Select Case DGV1.Columns(DGV1.CurrentCell.ColumnIndex).Name
            Case "a_tur"
               

            Case "a_sanal"
                ' cutOverflow True gives only the visible part of the cell, while the size comes
                ' from the full cell, so a cell partly scrolled out of view still gets a full-size
                ' editor at its visible corner.
                Dim c As Rectangle = DGV1.GetCellDisplayRectangle(DGV1.CurrentCell.ColumnIndex, DGV1.CurrentCell.RowIndex, True)

                TM1.Left = c.Left
                TM1.Top = c.Top
                TM1.Size = DGV1.CurrentCell.Size
                TM1.Width = DGV1.CurrentCell.Size.Width
                TM1.Height = DGV1.CurrentCell.Size.Height

                TM1.Visible = True
                TM1.Metin.Text = eyaz.eyazdll4.NULA(DGV1, DGV1.CurrentCell.RowIndex, DGV1.Columns(DGV1.CurrentCell.ColumnIndex).Name)
                TM1.Focus()


            Case "a_adi"
                Dim c As Rectangle = DGV1.GetCellDisplayRectangle(DGV1.CurrentCell.ColumnIndex, DGV1.CurrentCell.RowIndex, True)

                CB1.Left = c.Left
                CB1.Top = c.Top
                CB1.Size = DGV1.CurrentCell.Size
                CB1.Width = DGV1.CurrentCell.Size.Width
                CB1.Height = DGV1.CurrentCell.Size.Height

                CB1.Visible = True
                ' Setting CB1.Text can select a matching item and raise CB1_SelectedIndexChanged,
                ' which writes a_tur and a_adi back from that item.
                CB1.Text = eyaz.eyazdll4.NULA(DGV1, DGV1.CurrentCell.RowIndex, DGV1.Columns(DGV1.CurrentCell.ColumnIndex).Name)
                CB1.Focus()

            Case "a_kos"
                Dim c As Rectangle = DGV1.GetCellDisplayRectangle(DGV1.CurrentCell.ColumnIndex, DGV1.CurrentCell.RowIndex, True)

                CB3.Left = c.Left
                CB3.Top = c.Top
                CB3.Size = DGV1.CurrentCell.Size
                CB3.Width = DGV1.CurrentCell.Size.Width
                CB3.Height = DGV1.CurrentCell.Size.Height

                CB3.Visible = True
                CB3.Text = eyaz.eyazdll4.NULA(DGV1, DGV1.CurrentCell.RowIndex, DGV1.Columns(DGV1.CurrentCell.ColumnIndex).Name)
                CB3.Focus()

            ' a_bsql picks the kind of editor: an empty value means free entry typed by a_tur,
            ' anything else means the value is chosen from a lookup query.
            Case "a_deg1", "a_deg2"
                If eyaz.eyazdll4.NULA(DGV1, DGV1.CurrentCell.RowIndex, "a_bsql") = "" Then
                    Select Case DegerT
                        Case "System.String"
                            Dim c As Rectangle = DGV1.GetCellDisplayRectangle(DGV1.CurrentCell.ColumnIndex, DGV1.CurrentCell.RowIndex, True)

                            TM1.Left = c.Left
                            TM1.Top = c.Top
                            TM1.Size = DGV1.CurrentCell.Size
                            TM1.Width = DGV1.CurrentCell.Size.Width
                            TM1.Height = DGV1.CurrentCell.Size.Height

                            TM1.Visible = True
                            TM1.Metin.Text = eyaz.eyazdll4.NULA(DGV1, DGV1.CurrentCell.RowIndex, DGV1.Columns(DGV1.CurrentCell.ColumnIndex).Name)
                            TM1.Focus()

                        ' Int32 and Double share one numeric editor; for example, a row whose
                        ' a_tur is "System.Int32" opens TS1 here.
                        Case "System.Int32", "System.Double"
                            Dim c As Rectangle = DGV1.GetCellDisplayRectangle(DGV1.CurrentCell.ColumnIndex, DGV1.CurrentCell.RowIndex, True)

                            TS1.Left = c.Left
                            TS1.Top = c.Top
                            TS1.Size = DGV1.CurrentCell.Size
                            TS1.Width = DGV1.CurrentCell.Size.Width
                            TS1.Height = DGV1.CurrentCell.Size.Height

                            TS1.Visible = True
                            TS1.TextBox1.Text = eyaz.eyazdll4.NULA(DGV1, DGV1.CurrentCell.RowIndex, DGV1.Columns(DGV1.CurrentCell.ColumnIndex).Name)
                            TS1.Focus()

                        Case "System.DateTime"
                            Dim c As Rectangle = DGV1.GetCellDisplayRectangle(DGV1.CurrentCell.ColumnIndex, DGV1.CurrentCell.RowIndex, True)

                            TB1.Left = c.Left
                            TB1.Top = c.Top
                            TB1.Size = DGV1.CurrentCell.Size
                            TB1.Width = DGV1.CurrentCell.Size.Width
                            TB1.Height = DGV1.CurrentCell.Size.Height

                            TB1.Visible = True
                            TB1.Deger_Ata(eyaz.eyazdll4.NULA(DGV1, DGV1.CurrentCell.RowIndex, DGV1.Columns(DGV1.CurrentCell.ColumnIndex).Name))
                            TB1.Focus()
                        ' Any other type name, such as "System.Decimal", leaves the value cell
                        ' with no editor.
                        Case Else

                    End Select


                Else
                    ' The a_bsql text goes through SQL_Donusum and runs; its table is bound to
                    ' CBv1, which Load set to show a_adi and return a_kod, so the lookup query
                    ' must yield columns with those names.
                    Dim c As Rectangle = DGV1.GetCellDisplayRectangle(DGV1.CurrentCell.ColumnIndex, DGV1.CurrentCell.RowIndex, True)
                    Dim DTDD As New DataTable

                    SQL = eyaz.eyazdll4.NULA(DGV1, DGV1.CurrentCell.RowIndex, "a_bsql")
                    SQL = eyaz.eyazdll4.SQL_Donusum(SQL)
                    DTDD = eyaz.eyazdll4.SQL_TABLO(SQL, "T", False, False, False)

                    ' The handler is detached while the data source and selection are set, because
                    ' binding and SelectedValue changes raise SelectedIndexChanged and would
                    ' otherwise write the list's first or an interim value into the cell before
                    ' the stored value is selected.
                    RemoveHandler CBv1.SelectedIndexChanged, AddressOf CBv1_SelectedIndexChanged
                    CBv1.DataSource = DTDD
                    CBv1.Left = c.Left
                    CBv1.Top = c.Top
                    CBv1.Size = DGV1.CurrentCell.Size
                    CBv1.Width = DGV1.CurrentCell.Size.Width
                    CBv1.Height = DGV1.CurrentCell.Size.Height

                    CBv1.Visible = True

                    ' If the stored value cannot be selected the error is ignored and the list
                    ' keeps whatever selection binding gave it.
                    Try
                        CBv1.SelectedValue = eyaz.eyazdll4.NULA(DGV1, DGV1.CurrentCell.RowIndex, DGV1.Columns(DGV1.CurrentCell.ColumnIndex).Name)
                    Catch ex As Exception

                    End Try
                    ' Re-attached only after the stored value is selected, so from here on only
                    ' user choices write a_kod values into the cell.
                    AddHandler CBv1.SelectedIndexChanged, AddressOf CBv1_SelectedIndexChanged


                    CBv1.Focus()
                End If


            ' The joiner column uses CB2, filled in Load with the same "Ve"/"Veya" items as
            ' ComboBox3.
            Case "a_bag"
                Dim c As Rectangle = DGV1.GetCellDisplayRectangle(DGV1.CurrentCell.ColumnIndex, DGV1.CurrentCell.RowIndex, True)

                CB2.Left = c.Left
                CB2.Top = c.Top
                CB2.Size = DGV1.CurrentCell.Size
                CB2.Width = DGV1.CurrentCell.Size.Width
                CB2.Height = DGV1.CurrentCell.Size.Height

                CB2.Visible = True
                CB2.Text = eyaz.eyazdll4.NULA(DGV1, DGV1.CurrentCell.RowIndex, DGV1.Columns(DGV1.CurrentCell.ColumnIndex).Name)
                CB2.Focus()


        End Select

    End Sub

    ''' <summary>
    ''' Extracts the names that follow FROM in SQL and turns each one that can be queried into field
    ''' rows for ComboBox4 and CB1. Clause keywords are found in a lower-case copy, but the cuts
    ''' apply to the original text, so names keep their case.
    ''' </summary>
    Public Sub SQL_Parse(ByVal SQL As String)
        Dim SORGU As String = ""
        Dim SQLSTR As String = ""
        Dim SQLSTR1 As String = ""
        Dim SUZELT As String = ""
        Dim SWBUL As Boolean = False
        Dim SWVAR As Boolean = False

        Dim INT As Integer = 0
        Dim INW As Integer = 0
        Dim IGROUP As Integer = 0
        Dim IHAV As Integer = 0
        Dim IO As Integer = 0
        Dim [IS] As Integer = 0
        Dim IOO As Integer = 0
        Dim IIOO As Integer = 0
        Dim SSTR As String = ""
        Dim DTTABLO As New DataTable
        Dim ALANLAR As New DataTable
        Dim KOLONLAR As New DataTable

        ' ComboBox1 serves as the list of unique candidate names; it is cleared so repeated calls
        ' do not accumulate entries.
        ComboBox1.Items.Clear()
        SQLSTR = SQL
        SQLSTR1 = SQLSTR
        SQLSTR = LCase(SQLSTR)
        ' InStr gives the 1-based position of the first match, or 0 when the keyword is absent.
        INT = InStr(SQLSTR, "from")
        INW = InStr(SQLSTR, "where")
        IGROUP = InStr(SQLSTR, "group by")
        IHAV = InStr(SQLSTR, "having")
        IO = InStr(SQLSTR, "order by")
        SUZELT = SQLSTR1

        ' Cuts run from the last clause back to FROM (ORDER BY, HAVING, GROUP BY, WHERE), each
        ' keeping only the text before its keyword. Example: "SELECT a FROM T1 x WHERE b=1 ORDER
        ' BY a" is cut to "SELECT a FROM T1 x", then the FROM step leaves "T1 x". All positions
        ' come from the uncut string, and cutting later clauses first keeps earlier positions
        ' inside the remaining prefix.
        If IO <> 0 Then
            SUZELT = Trim(Mid(SUZELT, 1, IO - 1))
        End If

        If IHAV <> 0 Then
            SUZELT = Trim(Mid(SUZELT, 1, IHAV - 1))
        End If

        If IGROUP <> 0 Then
            SUZELT = Trim(Mid(SUZELT, 1, IGROUP - 1))
        End If


        If INW <> 0 Then
            SUZELT = Trim(Mid(SUZELT, 1, INW - 1))
        End If

        If INT <> 0 Then
            ' INT + 4 starts just past the four letters of "from"; without FROM the whole
            ' remaining text is split into tokens.
            SUZELT = Trim(Mid(SUZELT, INT + 4, Len(SUZELT)))
        End If

        SSTR = ""
        SUZELT = SUZELT.Replace(Chr(13), " ").Replace(Chr(10), " ").Replace(Chr(9), " ")

        ' Builds tokens character by character; each space closes the current token and sends it
        ' through the filter below. The last token has no space after it and is handled after the
        ' loop.
        For [IS] = 1 To Len(SUZELT)
            If Mid(SUZELT, [IS], 1) <> " " Then
                SSTR = SSTR + Mid(SUZELT, [IS], 1)
            Else
                ' Line breaks and tabs were already turned into spaces before the loop, so they
                ' split tokens too.
                SSTR = Trim(SSTR)
                SSTR = SSTR.Replace(Chr(10), "")
                SSTR = SSTR.Replace(Chr(13), "")
                SSTR = SSTR.Replace(Chr(9), " ")


                ' Two spaces in a row give an empty token, which this line marks for skipping.
                If SSTR = "" Then SWBUL = True ' Yer Alanları olmayınca ihtiyaç duyulmadı Ama Kalsın
                ' Tokens containing punctuation, or equal to an SQL keyword, are never taken as
                ' names. In "FROM T1, T2" the token "T1," is dropped and only "T2" is kept;
                ' "dbo.T1" is dropped for its dot; aliases such as "x" pass and are probed later.
                If InStr(SSTR, ".") <> 0 Then SWBUL = True
                If InStr(SSTR, "=") <> 0 Then SWBUL = True
                If InStr(SSTR, ",") <> 0 Then SWBUL = True
                If InStr(SSTR, ";") <> 0 Then SWBUL = True
                If InStr(SSTR, "&") <> 0 Then SWBUL = True
                If InStr(SSTR, "%") <> 0 Then SWBUL = True
                If InStr(SSTR, "'") <> 0 Then SWBUL = True
                If InStr(SSTR, "(") <> 0 Then SWBUL = True
                If InStr(SSTR, ")") <> 0 Then SWBUL = True
                If UCase(SSTR) = "SELECT" Then SWBUL = True
                If UCase(SSTR) = "FROM" Then SWBUL = True
                If UCase(SSTR) = "WHERE" Then SWBUL = True
                If UCase(SSTR) = "GROUP" Then SWBUL = True
                If UCase(SSTR) = "HAVING" Then SWBUL = True
                If UCase(SSTR) = "AND" Then SWBUL = True
                If UCase(SSTR) = "AS" Then SWBUL = True
                If UCase(SSTR) = "OR" Then SWBUL = True
                If UCase(SSTR) = "ON" Then SWBUL = True
                If UCase(SSTR) = "BY" Then SWBUL = True
                If UCase(SSTR) = "LEFT" Then SWBUL = True
                If UCase(SSTR) = "OUTER" Then SWBUL = True
                If UCase(SSTR) = "RIGHT" Then SWBUL = True
                If UCase(SSTR) = "CROSS" Then SWBUL = True
                If UCase(SSTR) = "JOIN" Then SWBUL = True
                If UCase(SSTR) = "INNER" Then SWBUL = True


                If SWBUL = False Then
                    SWVAR = False
                    Try
                        ' The duplicate check selects each item in turn and compares
                        ' ComboBox1.Text with the token; a repeated name is added only once.
                        For IIOO = 0 To ComboBox1.Items.Count - 1
                            Me.ComboBox1.SelectedIndex = IIOO
                            If ComboBox1.Text = SSTR Then SWVAR = True
                        Next
                    Catch ex As Exception

                    End Try

                    If SWVAR = False Then ComboBox1.Items.Add(SSTR)
                End If
                ' Reset so the next token starts unmarked.
                SWBUL = False

                SSTR = ""
            End If
        Next

        ' The text after the last space never met a space inside the loop, so it gets the same
        ' cleanup and filter here; for "T1 x" the loop adds "T1" and this block adds "x".
        SSTR = Trim(SSTR)
        SSTR = SSTR.Replace(Chr(10), "")
        SSTR = SSTR.Replace(Chr(13), "")
        SSTR = SSTR.Replace(Chr(9), " ")

        If SSTR <> "" Then
            If SSTR = "" Then SWBUL = True ' Yer Alanları olmayınca ihtiyaç duyulmadı Ama Kalsın
            If InStr(SSTR, ".") <> 0 Then SWBUL = True
            If InStr(SSTR, "=") <> 0 Then SWBUL = True
            If InStr(SSTR, ",") <> 0 Then SWBUL = True
            If InStr(SSTR, ";") <> 0 Then SWBUL = True
            If InStr(SSTR, "&") <> 0 Then SWBUL = True
            If InStr(SSTR, "%") <> 0 Then SWBUL = True
            If InStr(SSTR, "'") <> 0 Then SWBUL = True
            If InStr(SSTR, "(") <> 0 Then SWBUL = True
            If InStr(SSTR, ")") <> 0 Then SWBUL = True
            If UCase(SSTR) = "SELECT" Then SWBUL = True
            If UCase(SSTR) = "FROM" Then SWBUL = True
            If UCase(SSTR) = "WHERE" Then SWBUL = True
            If UCase(SSTR) = "GROUP" Then SWBUL = True
            If UCase(SSTR) = "HAVING" Then SWBUL = True
            If UCase(SSTR) = "AND" Then SWBUL = True
            If UCase(SSTR) = "AS" Then SWBUL = True
            If UCase(SSTR) = "OR" Then SWBUL = True
            If UCase(SSTR) = "ON" Then SWBUL = True
            If UCase(SSTR) = "BY" Then SWBUL = True
            If UCase(SSTR) = "LEFT" Then SWBUL = True
            If UCase(SSTR) = "OUTER" Then SWBUL = True
            If UCase(SSTR) = "RIGHT" Then SWBUL = True
            If UCase(SSTR) = "CROSS" Then SWBUL = True
            If UCase(SSTR) = "JOIN" Then SWBUL = True
            If UCase(SSTR) = "INNER" Then SWBUL = True


            If SWBUL = False Then
                SWVAR = False
                Try
                    For IIOO = 0 To ComboBox1.Items.Count - 1
                        Me.ComboBox1.SelectedIndex = IIOO
                        If ComboBox1.Text = SSTR Then SWVAR = True
                    Next
                Catch ex As Exception

                End Try

                If SWVAR = False Then ComboBox1.Items.Add(SSTR)
            End If
        End If


        ' KOLONLAR and ALANLAR receive identical rows but stay separate tables, so CB1 and
        ' ComboBox4 do not share one binding position and a selection in one does not move the
        ' other.
        KOLONLAR.Columns.Add("a_adi", GetType(String))
        KOLONLAR.Columns.Add("a_tur", GetType(String))

        ALANLAR.Columns.Add("a_adi", GetType(String))
        ALANLAR.Columns.Add("a_tur", GetType(String))


        ' Each candidate is probed with "SELECT TOP 1 * FROM name" and the returned schema
        ' supplies the columns. A name that is not a table makes the query fail and the Catch
        ' drops it silently, so an alias adds no rows.
        For [IS] = 0 To ComboBox1.Items.Count - 1
            ComboBox1.SelectedIndex = [IS]
            Try

                SORGU = ""
                SORGU = "SELECT TOP 1 * "
                SORGU = SORGU + " FROM " + ComboBox1.Text

                DTTABLO = eyaz.eyazdll4.SQL_TABLO(SORGU, "T", False, False, False)
                For IOO = 0 To DTTABLO.Columns.Count - 1
                    ' Each row pairs "name.column" with a type name such as "System.Int32", the
                    ' same strings that YERLESIM and ODAKLA switch on.
                    KOLONLAR.Rows.Add(ComboBox1.Text + "." + DTTABLO.Columns(IOO).ColumnName, DTTABLO.Columns(IOO).DataType.ToString)
                    ALANLAR.Rows.Add(ComboBox1.Text + "." + DTTABLO.Columns(IOO).ColumnName, DTTABLO.Columns(IOO).DataType.ToString)
                Next
            Catch ex As Exception

            End Try

        Next


        ' DisplayMember and ValueMember are set before DataSource, so items show field names from
        ' the start and SelectedValue returns the type name.
        ComboBox4.DisplayMember = "a_adi"
        ComboBox4.ValueMember = "a_tur"
        ComboBox4.DataSource = ALANLAR

        CB1.DisplayMember = "a_adi"
        CB1.ValueMember = "a_tur"
        CB1.DataSource = KOLONLAR


        ' When no table was found the lists are empty and index 0 throws; the error is ignored and
        ' nothing is selected.
        Try
            ComboBox4.SelectedIndex = 0
        Catch ex As Exception

        End Try

        Try
            CB1.SelectedIndex = 0
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Replaces all stored criteria of RAPOR_ID with the grid's current rows: one DELETE by a_id,
    ''' then one INSERT per grid row in grid order. a_sira is written as held in the grid and is not
    ''' renumbered. Text values have each ' doubled so it stays inside one N'...' literal.
    ''' </summary>
    Public Sub kaydet()
        Dim SQL As String = ""
        Dim I As Integer = 0
        Dim DEGER1 As String = ""

        SQL = "DELETE "
        SQL += " FROM TBL_FR_RAPKR "
        SQL += " WHERE a_id = " & RAPOR_ID & ""
        eyaz.eyazdll4.SQL_KOS(eyaz.eyazdll4.B_SQL, SQL, False)
        For I = 0 To DGV1.Rows.Count - 1

            SQL = "INSERT INTO TBL_FR_RAPKR (a_id, a_sira, a_tur, a_sanal, a_adi, a_kos, a_deg1, a_deg2, a_bag, a_bsql)"
            SQL += " VALUES "
            SQL += " ( "
            SQL += " " & RAPOR_ID & " , "
            SQL += " " & eyaz.eyazdll4.NULN(DGV1, I, "a_sira") & " , "
            SQL += " N'" + eyaz.eyazdll4.NULA(DGV1, I, "a_tur").Replace("'", "''") + "' , "
            SQL += " N'" + eyaz.eyazdll4.NULA(DGV1, I, "a_sanal").Replace("'", "''") + "' , "
            DEGER1 = eyaz.eyazdll4.NULA(DGV1, I, "a_adi")
            ' The current KUL.tper and KUL.tfrm values inside a_adi are stored as the tokens
            ' @tper@ and @tfrm@; Load swaps them back, so saved names follow whatever those values
            ' are when the form next opens.
            DEGER1 = DEGER1.Replace(eyaz.eyazdll4.KUL.tper, "@tper@")
            DEGER1 = DEGER1.Replace(eyaz.eyazdll4.KUL.tfrm, "@tfrm@")
            SQL += " N'" + DEGER1.Replace("'", "''") + "' , "
            SQL += " N'" + eyaz.eyazdll4.NULA(DGV1, I, "a_kos").Replace("'", "''") + "' , "
            SQL += " N'" + eyaz.eyazdll4.NULA(DGV1, I, "a_deg1").Replace("'", "''") + "' , "
            SQL += " N'" + eyaz.eyazdll4.NULA(DGV1, I, "a_deg2").Replace("'", "''") + "' , "
            SQL += " N'" + eyaz.eyazdll4.NULA(DGV1, I, "a_bag").Replace("'", "''") + "' , "
            SQL += " N'" + eyaz.eyazdll4.NULA(DGV1, I, "a_bsql").Replace("'", "''") + "'  "
            SQL += " )"
            eyaz.eyazdll4.SQL_KOS(eyaz.eyazdll4.B_SQL, SQL, False)
        Next

    End Sub

    ''' <summary>
    ''' The order matters: field lists come from the report query first, then the fixed choice
    ''' lists, then the grid columns, then the stored rows.
    ''' </summary>
    Private Sub Fr_Kriter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim DT As New DataTable
        Dim Dt1 As New DataTable
        Dim DTBILL As New DataTable
        Dim SORGU As String = ""
        Dim I As Integer = 0
        Dim STR2 As String = ""


        ' Kosul_Uret gives the report's SQL for RAPOR_ID and SQL_Donusum adjusts it before it is
        ' parsed for names.
        SORGU = eyaz.eyazdll4.Kosul_Uret(RAPOR_ID, 0)
        SORGU = eyaz.eyazdll4.SQL_Donusum(SORGU)

        ComboBox4.Items.Clear()
        ComboBox1.Items.Clear()
        SQL_Parse(SORGU)

        ' ComboBox2 and CB3 hold the same condition texts, and ComboBox3 and CB2 the same joiners;
        ' the chosen text itself is stored in a_kos or a_bag, so each pair must stay identical for
        ' edited rows to match new ones. YERLESIM compares ComboBox2.Text with "Aralık" to pick
        ' the two-value layout.
        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("Benzer")
        ComboBox2.Items.Add("Eşit")
        ComboBox2.Items.Add("Aralık")
        ComboBox2.Items.Add("Eşit Değil")
        ComboBox2.Items.Add("Büyük")
        ComboBox2.Items.Add("Büyük Eşit")
        ComboBox2.Items.Add("Küçük")
        ComboBox2.Items.Add("Küçük Eşit")
        ComboBox2.Items.Add("Boş")
        ComboBox2.Items.Add("Boş Değil")
        ComboBox2.Items.Add("Pasif")
        ' Setting SelectedIndex raises ComboBox2_SelectedIndexChanged and so YERLESIM; ComboBox4
        ' is already filled by SQL_Parse at this point.
        ComboBox2.SelectedIndex = 0

        CB3.Items.Clear()
        CB3.Items.Add("Benzer")
        CB3.Items.Add("Eşit")
        CB3.Items.Add("Aralık")
        CB3.Items.Add("Eşit Değil")
        CB3.Items.Add("Büyük")
        CB3.Items.Add("Büyük Eşit")
        CB3.Items.Add("Küçük")
        CB3.Items.Add("Küçük Eşit")
        CB3.Items.Add("Boş")
        CB3.Items.Add("Boş Değil")
        CB3.Items.Add("Pasif")
        CB3.SelectedIndex = 0

        ComboBox3.Items.Clear()
        ComboBox3.Items.Add("Ve")
        ComboBox3.Items.Add("Veya")
        ComboBox3.SelectedIndex = 0


        CB2.Items.Clear()
        CB2.Items.Add("Ve")
        CB2.Items.Add("Veya")
        CB2.SelectedIndex = 0

        ' Every lookup table that ODAKLA binds to CBv1 is shown by a_adi and stores a_kod.
        CBv1.ValueMember = "a_kod"
        CBv1.DisplayMember = "a_adi"

        Dim Izgara1 As New eyaz.eyazdll4.IZGARA2
        Dim BASLIK As Font = New Font("Arial", 8, FontStyle.Bold)

        ' These data names (a_sira to a_bsql) are the ones ODAKLA, kaydet, Button3 and the editor
        ' handlers look up, and they match the SELECT list below.
        Izgara1.Kolon_Ekle(DGV1, "T", 0, "Sıra", "a_sira", 50, 100, "", "", 0, False, True, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.Automatic, BASLIK)
        Izgara1.Kolon_Ekle(DGV1, "T", 1, "Türü", "a_tur", 50, 100, "", "", 0, True, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, BASLIK)
        Izgara1.Kolon_Ekle(DGV1, "T", 2, "Takma Adı", "a_sanal", 100, 100, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, BASLIK)
        Izgara1.Kolon_Ekle(DGV1, "T", 3, "Alan Adı", "a_adi", 100, 100, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, BASLIK)
        Izgara1.Kolon_Ekle(DGV1, "T", 4, "Koşul", "a_kos", 100, 20, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, BASLIK)
        Izgara1.Kolon_Ekle(DGV1, "T", 5, "Değer (1)", "a_deg1", 100, 200, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, BASLIK)
        Izgara1.Kolon_Ekle(DGV1, "T", 6, "Değer (2)", "a_deg2", 100, 200, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, BASLIK)
        Izgara1.Kolon_Ekle(DGV1, "T", 7, "Durum", "a_bag", 60, 20, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, BASLIK)
        Izgara1.Kolon_Ekle(DGV1, "T", 8, "SQL", "a_bsql", 400, 1024, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, BASLIK)


        SORGU = ""
        SORGU = "SELECT a_sira, a_tur, a_sanal, a_adi, a_kos, a_deg1, a_deg2, a_bag, a_bsql"
        SORGU += " FROM TBL_FR_RAPKR "
        SORGU += " WHERE a_id = " & RAPOR_ID & ""
        SORGU += " ORDER BY a_sira"
        ' Rows arrive ordered by a_sira, so grid order is also the order kaydet writes them back.
        DT = eyaz.eyazdll4.SQL_TABLO(SORGU, "T", True, True)
        eyaz.eyazdll4.DGV_Data_Yukle(DGV1, DT)

        ' Turns the stored @tper@ and @tfrm@ tokens back into the current values, reversing what
        ' kaydet and Button3 do on write.
        For I = 0 To DGV1.Rows.Count - 1
            STR2 = eyaz.eyazdll4.NULA(DGV1, I, "a_adi")
            STR2 = STR2.Replace("@tper@", eyaz.eyazdll4.KUL.tper)
            STR2 = STR2.Replace("@tfrm@", eyaz.eyazdll4.KUL.tfrm)
            Me.DGV1.[Item]("a_adi", I).Value = STR2
        Next

        ' The form's namespace is passed with the form to Lisan_Yukle.
        Dim LISAN As String = GetType(Fr_Kriter).Namespace
        eyaz.eyazdll4.Lisan_Yukle(LISAN, Me)
    End Sub

    ''' <summary>
    ''' Closes without saving grid edits; rows added with Button3 or deleted with Button5 are
    ''' already in the database.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Dispose()
    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox4.SelectedIndexChanged
        YERLESIM()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        YERLESIM()

    End Sub

    ''' <summary>
    ''' Lays out the value inputs for the type of the field chosen in ComboBox4 and the condition in
    ''' ComboBox2. Example: "System.Int32" with "Büyük" puts TNsayi1 at (335, 29) at width 200 and
    ''' hides TNsayi2; with "Aralık" both show at width 100, at x 335 and 440.
    ''' </summary>
    Public Sub YERLESIM()

        Dim DATATIPI As String = ""
        ' Through ValueMember, SelectedValue is the field's type name string.
        DATATIPI = ComboBox4.SelectedValue
        Select Case DATATIPI
            ' Each case makes one input pair visible and hides the other two, which Button3 relies
            ' on because it reads whichever inputs are visible.
            Case "System.String"
                ' Werte Ata ve Yerleştir
                Tmetin1.Location = New Point(335, 29)
                Tmetin2.Location = New Point(440, 29)

                ' Yerini aldığından emin ol
                Tmetin1.Visible = True
                Tmetin2.Visible = True
                TNsayi1.Visible = False
                TNsayi2.Visible = False
                TbTarih1.Visible = False
                TbTarih2.Visible = False

                ' Label5 and Label6 follow the input widths: one wide label for a single value,
                ' two narrow ones for a range.
                If ComboBox2.Text <> "Aralık" Then
                    Label5.Visible = True
                    Label5.Width = 200
                    Label6.Visible = False
                    Tmetin1.Width = 200

                    Tmetin2.Visible = False
                Else
                    Label5.Visible = True
                    Label5.Width = 100
                    Label6.Visible = True
                    Tmetin1.Width = 100

                    Tmetin2.Visible = True

                End If


            Case "System.Int32", "System.Double"
                ' Werte Ata ve Yerleştir
                TNsayi1.Location = New Point(335, 29)
                TNsayi2.Location = New Point(440, 29)

                ' Yerini aldığından emin ol
                TNsayi1.Visible = True
                TNsayi2.Visible = True
                Tmetin1.Visible = False
                Tmetin2.Visible = False
                TbTarih1.Visible = False
                TbTarih2.Visible = False

                If ComboBox2.Text <> "Aralık" Then
                    Label5.Visible = True
                    Label5.Width = 200
                    Label6.Visible = False
                    TNsayi1.Width = 200

                    TNsayi2.Visible = False
                Else
                    Label5.Visible = True
                    Label5.Width = 100
                    Label6.Visible = True
                    TNsayi1.Width = 100

                    TNsayi2.Visible = True
                End If

            Case "System.DateTime"
                ' Werte Ata ve Yerleştir
                TbTarih1.Location = New Point(335, 29)
                TbTarih2.Location = New Point(440, 29)

                ' Yerini aldığından emin ol
                TbTarih1.Visible = True
                TbTarih2.Visible = True
                TNsayi1.Visible = False
                TNsayi2.Visible = False
                Tmetin1.Visible = False
                Tmetin2.Visible = False


                If ComboBox2.Text <> "Aralık" Then
                    Label5.Visible = True
                    Label5.Width = 200
                    Label6.Visible = False
                    TbTarih1.Width = 200

                    TbTarih2.Visible = False
                Else
                    Label5.Visible = True
                    Label5.Width = 100
                    Label6.Visible = True
                    TbTarih1.Width = 100

                    TbTarih2.Visible = True
                End If
            ' Type names without a layout, such as "System.Boolean", are shown in a message box
            ' and the inputs keep their previous state.
            Case Else
                MsgBox(DATATIPI)


        End Select

    End Sub
    ''' <summary>
    ''' Adds the criterion described by the top controls as a new grid row and inserts that row into
    ''' the database at once.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim SQL As String = ""
        Dim DT As New DataTable
        Dim SONRAKI As Long = 0
        Dim SWK As Integer = 0
        Dim DEGER1 As String = ""
        SQL = ""
        ' Next a_sira is the stored maximum plus one; with stored 1, 2 and 4 the new row gets 5.
        ' It comes from the database, so unsaved a_sira values in the grid are not considered.
        SQL = "SELECT MAX(a_sira) As Eb "
        SQL += " FROM TBL_FR_RAPKR"
        SQL += " WHERE a_id = " & RAPOR_ID & ""

        DT = eyaz.eyazdll4.SQL_TABLO(SQL, "T", False, False, False)
        SONRAKI = eyaz.eyazdll4.NULN(DT, 0, "Eb") + 1


        ' Rows.Count - 1 is taken as the index of the row just added.
        DGV1.Rows.Add()
        DGV1.[Item]("a_sira", DGV1.Rows.Count - 1).Value = SONRAKI
        ' a_tur takes the type name (ComboBox4.SelectedValue) and a_adi the "name.column" text;
        ' a_sanal starts empty.
        DGV1.[Item]("a_tur", DGV1.Rows.Count - 1).Value = ComboBox4.SelectedValue
        DGV1.[Item]("a_sanal", DGV1.Rows.Count - 1).Value = ""
        DGV1.[Item]("a_adi", DGV1.Rows.Count - 1).Value = ComboBox4.Text
        DGV1.[Item]("a_kos", DGV1.Rows.Count - 1).Value = ComboBox2.Text
        DGV1.[Item]("a_bag", DGV1.Rows.Count - 1).Value = ComboBox3.Text

        ' YERLESIM leaves one input pair visible, so one source writes a_deg1, and a_deg2 stays
        ' unset unless the second input is shown for "Aralık".
        If Tmetin1.Visible = True Then DGV1.[Item]("a_deg1", DGV1.Rows.Count - 1).Value = Tmetin1.Metin.Text
        If Tmetin2.Visible = True Then DGV1.[Item]("a_deg2", DGV1.Rows.Count - 1).Value = Tmetin2.Metin.Text
        If TNsayi1.Visible = True Then DGV1.[Item]("a_deg1", DGV1.Rows.Count - 1).Value = TNsayi1.D_Deger
        If TNsayi2.Visible = True Then DGV1.[Item]("a_deg2", DGV1.Rows.Count - 1).Value = TNsayi2.D_Deger
        If TbTarih1.Visible = True Then DGV1.[Item]("a_deg1", DGV1.Rows.Count - 1).Value = TbTarih1.TextBox1.Text
        If TbTarih2.Visible = True Then DGV1.[Item]("a_deg2", DGV1.Rows.Count - 1).Value = TbTarih2.TextBox1.Text

        ' The INSERT below uses the same column order, quote doubling and @tper@/@tfrm@ tokens as
        ' kaydet, so a later kaydet rewrites this row unchanged.
        SWK = DGV1.Rows.Count - 1

        SQL = "INSERT INTO TBL_FR_RAPKR (a_id, a_sira, a_tur, a_sanal, a_adi, a_kos, a_deg1, a_deg2, a_bag, a_bsql)"
        SQL += " VALUES "
        SQL += " ( "
        SQL += " " & RAPOR_ID & " , "
        SQL += " " & eyaz.eyazdll4.NULN(DGV1, SWK, "a_sira") & " , "
        SQL += " N'" + eyaz.eyazdll4.NULA(DGV1, SWK, "a_tur").Replace("'", "''") + "' , "
        SQL += " N'" + eyaz.eyazdll4.NULA(DGV1, SWK, "a_sanal").Replace("'", "''") + "' , "

        DEGER1 = eyaz.eyazdll4.NULA(DGV1, SWK, "a_adi")
        DEGER1 = DEGER1.Replace(eyaz.eyazdll4.KUL.tper, "@tper@")
        DEGER1 = DEGER1.Replace(eyaz.eyazdll4.KUL.tfrm, "@tfrm@")
        SQL += " N'" + DEGER1.Replace("'", "''") + "' , "

        SQL += " N'" + eyaz.eyazdll4.NULA(DGV1, SWK, "a_kos").Replace("'", "''") + "' , "
        SQL += " N'" + eyaz.eyazdll4.NULA(DGV1, SWK, "a_deg1").Replace("'", "''") + "' , "
        SQL += " N'" + eyaz.eyazdll4.NULA(DGV1, SWK, "a_deg2").Replace("'", "''") + "' , "
        SQL += " N'" + eyaz.eyazdll4.NULA(DGV1, SWK, "a_bag").Replace("'", "''") + "' , "
        SQL += " N'" + eyaz.eyazdll4.NULA(DGV1, SWK, "a_bsql").Replace("'", "''") + "'  "
        SQL += " )"


        eyaz.eyazdll4.SQL_KOS(eyaz.eyazdll4.B_SQL, SQL, False)

    End Sub

    ''' <summary>
    ''' Saves every grid row, then shows a message whose text and caption are looked up for the
    ''' current language.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        kaydet()


        eyaz.eyazdll4.MKUTU(eyaz.eyazdll4.Sozlukde_Bul("Koşul Filtreleri Kaydedildi", eyaz.eyazdll4.L_LISAN), "T", eyaz.eyazdll4.Sozlukde_Bul("Bilgi", eyaz.eyazdll4.L_LISAN))
    End Sub

    ''' <summary>
    ''' Set only by Button5 while it deletes rows; GIZLE and ODAKLA return at once while it is True.
    ''' </summary>
    Public SWS As Boolean = False
    ''' <summary>
    ''' Deletes each selected row from the database by a_id and a_sira, then removes the selected
    ''' rows from the grid. GIZLE is called before SWS is set, since it does nothing while SWS is
    ''' True.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim SQL As String = ""
        Dim DT As New DataTable
        Dim I As Integer = 0


        GIZLE()
        SWS = True
        For I = 0 To DGV1.Rows.Count - 1
            If DGV1.Rows(I).Selected = True Then
                SQL = "DELETE "
                SQL += " FROM TBL_FR_RAPKR "
                SQL += " WHERE a_id = " & RAPOR_ID & ""
                ' A row is identified by a_id and a_sira, so any stored rows of the report that
                ' share this a_sira are deleted too.
                SQL += " and a_sira = " & eyaz.eyazdll4.NULN(DGV1, I, "a_sira") & ""
                eyaz.eyazdll4.SQL_KOS(eyaz.eyazdll4.B_SQL, SQL, False)

            End If
        Next


        Try

            ' Errors while removing rows are ignored, and SWS is cleared below either way.
            For Each row As DataGridViewRow In DGV1.SelectedRows
                DGV1.Rows.Remove(row)
            Next

        Catch ex As Exception

        End Try

        SWS = False

    End Sub

    ''' <summary>
    ''' Content clicks, cell clicks and current-cell changes all call ODAKLA, so the editor follows
    ''' however the current cell is reached.
    ''' </summary>
    Private Sub DGV1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV1.CellContentClick
        ODAKLA()
    End Sub

    ''' <summary>
    ''' Resize, column width, row height and scroll changes hide the editor instead of moving it;
    ''' the next cell selection places it again.
    ''' </summary>
    Private Sub DGV1_Resize(sender As Object, e As EventArgs) Handles DGV1.Resize
        GIZLE()
    End Sub

    Private Sub DGV1_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DGV1.ColumnWidthChanged
        GIZLE()
    End Sub

    Private Sub DGV1_RowHeightChanged(sender As Object, e As DataGridViewRowEventArgs) Handles DGV1.RowHeightChanged
        GIZLE()
    End Sub

    Private Sub DGV1_Scroll(sender As Object, e As ScrollEventArgs) Handles DGV1.Scroll
        GIZLE()
    End Sub

    Private Sub DGV1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV1.CellClick
        ODAKLA()
    End Sub

    Private Sub DGV1_CurrentCellChanged(sender As Object, e As EventArgs) Handles DGV1.CurrentCellChanged
        ODAKLA()
    End Sub

    Private Sub DGV1_KeyDown(sender As Object, e As KeyEventArgs) Handles DGV1.KeyDown
        If e.KeyCode = Keys.Delete Then
        End If

        ' F3 returns focus to the grid.
        If e.KeyCode = Keys.F3 Then
            DGV1.Focus()
        End If

    End Sub


    ''' <summary>
    ''' Up or Down writes the text into the current cell, moves one row in the same column and
    ''' places the editor again. At the first or last row nothing is written. Setting CurrentCell
    ''' also raises CurrentCellChanged, which already runs ODAKLA; the explicit call places the
    ''' editor once more.
    ''' </summary>
    Private Sub Tm1_xEYAZ_KeyDown(sender As Object, e As KeyEventArgs) Handles TM1.xEYAZ_KeyDown
        If e.KeyCode = Keys.Up Then

            If DGV1.CurrentCell.RowIndex > 0 Then
                DGV1.CurrentCell.Value = TM1.Metin.Text

                DGV1.CurrentCell = DGV1(DGV1.CurrentCell.ColumnIndex, DGV1.CurrentCell.RowIndex - 1)
                ODAKLA()
            End If
        End If


        If e.KeyCode = Keys.Down Then
            If DGV1.CurrentCell.RowIndex < DGV1.Rows.Count - 1 Then
                DGV1.CurrentCell.Value = TM1.Metin.Text

                DGV1.CurrentCell = DGV1(DGV1.CurrentCell.ColumnIndex, DGV1.CurrentCell.RowIndex + 1)
                ODAKLA()
            End If
        End If


    End Sub

    Private Sub TM1_xEYAZ_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TM1.xEYAZ_KeyPress
        Dim SQL As String = ""
        Dim DT As New DataTable

        ' Enter always writes the text into the cell, then moves down if a row exists below; on
        ' the last row the editor stays open.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True


            DGV1.CurrentCell.Value = TM1.Metin.Text

            If DGV1.CurrentCell.RowIndex < DGV1.Rows.Count - 1 Then
                DGV1.CurrentCell = DGV1(DGV1.CurrentCell.ColumnIndex, DGV1.CurrentCell.RowIndex + 1)
                ODAKLA()
            End If
        End If


        ' Esc reloads the editor from the cell value and writes nothing, so typing since the last
        ' commit is lost.
        If e.KeyChar = Chr(27) Then ' Esc

            e.Handled = True
            TM1.Metin.Text = DGV1.CurrentCell.Value

        End If

    End Sub


    ''' <summary>
    ''' Leaving the editor hides it; DGV1.Focus inside ODAKLA can trigger this too.
    ''' </summary>
    Private Sub Tm1_xEYAZ_LostFocus(sender As Object, e As EventArgs) Handles TM1.xEYAZ_LostFocus
        GIZLE()
    End Sub


    ''' <summary>
    ''' Same pattern as TM1, but the cell receives TS1.D_Deger rather than the typed text.
    ''' </summary>
    Private Sub TS1_xEYAZ_KeyDown(sender As Object, e As KeyEventArgs) Handles TS1.xEYAZ_KeyDown
        If e.KeyCode = Keys.Up Then

            If DGV1.CurrentCell.RowIndex > 0 Then
                DGV1.CurrentCell.Value = TS1.D_Deger

                DGV1.CurrentCell = DGV1(DGV1.CurrentCell.ColumnIndex, DGV1.CurrentCell.RowIndex - 1)
                ODAKLA()
            End If
        End If


        If e.KeyCode = Keys.Down Then
            If DGV1.CurrentCell.RowIndex < DGV1.Rows.Count - 1 Then
                DGV1.CurrentCell.Value = TS1.D_Deger

                DGV1.CurrentCell = DGV1(DGV1.CurrentCell.ColumnIndex, DGV1.CurrentCell.RowIndex + 1)
                ODAKLA()
            End If
        End If


    End Sub

    Private Sub TS1_xEYAZ_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TS1.xEYAZ_KeyPress
        Dim SQL As String = ""
        Dim DT As New DataTable

        ' Enter writes D_Deger into the cell and moves down unless the current row is the last.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True


            DGV1.CurrentCell.Value = TS1.D_Deger

            If DGV1.CurrentCell.RowIndex < DGV1.Rows.Count - 1 Then
                DGV1.CurrentCell = DGV1(DGV1.CurrentCell.ColumnIndex, DGV1.CurrentCell.RowIndex + 1)
                ODAKLA()
            End If
        End If


        ' Esc puts the cell value back into TS1.TextBox1 without writing anything.
        If e.KeyChar = Chr(27) Then ' Esc

            e.Handled = True
            TS1.TextBox1.Text = DGV1.CurrentCell.Value

        End If

    End Sub

    Private Sub TS1_xEYAZ_LostFocus(sender As Object, e As EventArgs) Handles TS1.xEYAZ_LostFocus
        GIZLE()
    End Sub

    ''' <summary>
    ''' Same pattern, writing TB1.TextBox1.Text into the cell.
    ''' </summary>
    Private Sub TB1_xEYAZ_KeyDown(sender As Object, e As KeyEventArgs) Handles TB1.xEYAZ_KeyDown
        If e.KeyCode = Keys.Up Then

            If DGV1.CurrentCell.RowIndex > 0 Then
                DGV1.CurrentCell.Value = TB1.TextBox1.Text

                DGV1.CurrentCell = DGV1(DGV1.CurrentCell.ColumnIndex, DGV1.CurrentCell.RowIndex - 1)
                ODAKLA()
            End If
        End If


        If e.KeyCode = Keys.Down Then
            If DGV1.CurrentCell.RowIndex < DGV1.Rows.Count - 1 Then
                DGV1.CurrentCell.Value = TB1.TextBox1.Text

                DGV1.CurrentCell = DGV1(DGV1.CurrentCell.ColumnIndex, DGV1.CurrentCell.RowIndex + 1)
                ODAKLA()
            End If
        End If


    End Sub

    Private Sub TB1_xEYAZ_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TB1.xEYAZ_KeyPress
        Dim SQL As String = ""
        Dim DT As New DataTable

        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True


            DGV1.CurrentCell.Value = TB1.TextBox1.Text

            If DGV1.CurrentCell.RowIndex < DGV1.Rows.Count - 1 Then
                DGV1.CurrentCell = DGV1(DGV1.CurrentCell.ColumnIndex, DGV1.CurrentCell.RowIndex + 1)
                ODAKLA()
            End If
        End If


        ' Esc reloads TB1 from the cell through Deger_Ata.
        If e.KeyChar = Chr(27) Then ' Esc

            e.Handled = True
            TB1.Deger_Ata(DGV1.CurrentCell.Value)

        End If

    End Sub

    Private Sub TB1_xEYAZ_LostFocus(sender As Object, e As EventArgs) Handles TB1.xEYAZ_LostFocus
        GIZLE()
    End Sub


    Private Sub TM1_Load(sender As Object, e As EventArgs) Handles TM1.Load

    End Sub


    ''' <summary>
    ''' Writes both a_tur and a_adi of the current row, keeping the type in step with the field so
    ''' ODAKLA later opens the matching editor for a_deg1 and a_deg2. The Catch covers the case of
    ''' no current cell, such as when SQL_Parse binds CB1 during Load before the grid has columns.
    ''' </summary>
    Private Sub CB1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB1.SelectedIndexChanged
        Try
            DGV1.[Item]("a_tur", DGV1.CurrentCell.RowIndex).Value = CB1.SelectedValue
            DGV1.[Item]("a_adi", DGV1.CurrentCell.RowIndex).Value = CB1.Text
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes to the current cell's column, which is a_bag because ODAKLA shows CB2 only there.
    ''' </summary>
    Private Sub CB2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB2.SelectedIndexChanged
        Try
            DGV1.[Item](DGV1.CurrentCell.ColumnIndex, DGV1.CurrentCell.RowIndex).Value = CB2.Text
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Writes to a_kos, the only column where ODAKLA shows CB3; when Load sets CB3.SelectedIndex
    ''' there is no current cell and the error is caught.
    ''' </summary>
    Private Sub CB3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB3.SelectedIndexChanged
        Try
            DGV1.[Item](DGV1.CurrentCell.ColumnIndex, DGV1.CurrentCell.RowIndex).Value = CB3.Text
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Writes the selected a_kod value, not the displayed a_adi text, into a_deg1 or a_deg2.
    ''' </summary>
    Private Sub CBv1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBv1.SelectedIndexChanged
        Try
            DGV1.[Item](DGV1.CurrentCell.ColumnIndex, DGV1.CurrentCell.RowIndex).Value = CBv1.SelectedValue
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Unlike Button2, this saves every grid row through kaydet before closing.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        kaydet()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Vazgeç and Tamam end the dialog with Dispose(); inside ShowDialog that ends it through
    ''' Modal_Gizle (Kartlar.ModalGizleme.vb).
    ''' </summary>
    Public Overloads Sub Dispose()
        If Not Modal_Gizle(Me, False) Then MyBase.Dispose()
    End Sub
End Class
