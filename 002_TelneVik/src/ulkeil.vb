' Maintains a two-level list: parent rows in the table named by TABLO, filtered by ULKE, and child
' rows in TABLO1 whose a_bid holds the parent's a_id. DGV1 shows the parents and DGV2 shows the
' children of DGV1's current row. Choosing a row copies its a_id into the Tag of Tmetin1 or
' Tmetin3 and its a_adi and a_sira into the editors. The add, update and delete buttons then build
' SQL from those editors, run it, and reload the grid. A Tag value of 0 means no record is
' selected, and the update and delete buttons refuse to act on it.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Data
Imports eyaz
Imports eyaz.eyazdll4
Imports DevExpress.XtraEditors
Public Class ulkeil
    Public DIL As String = ""
    ''' <summary>
    ''' Holds the parent table name, which is set in Load before any query is built.
    ''' LANNOLIX_LostFocus declares a local DataTable with the same name, which hides this field
    ''' inside that method.
    ''' </summary>
    Public TABLO As String
    Public TABLO1 As String
    ''' <summary>
    ''' Every parent query filters on a_ulke with this value, so with the default the WHERE clause
    ''' reads "a_ulke =217".
    ''' </summary>
    Public ULKE As Integer = 217
    Public SEHIR As Integer = 1
    ''' <summary>
    ''' Ad identifies which editor raised the key. Escape is marked as handled. Enter in a
    ''' sort-order box picks the button from the selection state: a nonzero Tag in Tmetin1 or
    ''' Tmetin3 means a row was chosen, so focus goes to update (Button1 or Button5); otherwise it
    ''' goes to add (Button2 or Button6).
    ''' </summary>
    Public Sub LANNOLIX_KeyPress(ByVal Ad As String, ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(Keys.Escape) Then e.Handled = True
        If e.KeyChar = Chr(Keys.Enter) Then
            If Ad = "Tmetin2" Then
                If Val(Tmetin1.Metin.Tag) <> 0 Then
                    Button1.Focus()
                Else
                    Button2.Focus()
                End If
            End If

            If Ad = "Tmetin4" Then
                If Val(Tmetin3.Metin.Tag) <> 0 Then
                    Button5.Focus()
                Else
                    Button6.Focus()
                End If
            End If

        End If
    End Sub

    Public Sub LANNOLIX_KeyDown(ByVal Ad As String, ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.F3 Then
            If Ad = "Tmetin1" Then
            End If
        End If

        If e.KeyCode = Keys.F5 Then
            If Ad = "Tmetin1" Then
            End If
        End If

        If e.KeyCode = Keys.F6 Then
            If Ad = "Tmetin1" Then
            End If
        End If

        If e.KeyCode = Keys.F7 Then
            If Ad = "Tmetin1" Then
            End If
        End If

    End Sub

    Public Sub LANNOLIX_LostFocus(ByVal Ad As String, ByVal sender As Object, ByVal e As System.EventArgs)
        Dim TABLO As New Data.DataTable

        If Ad = "Tmetin1" Then
        End If


    End Sub
    Public Sub LANNOLIX_GridTusBas(ByVal e As System.Windows.Forms.KeyEventArgs, ByVal H As System.Windows.Forms.DataGridViewCell)
    End Sub
    Public Sub LANNOLIX_GridTus(ByVal e As System.Windows.Forms.Keys, ByVal H As System.Windows.Forms.DataGridViewCell)
    End Sub
    Public Sub LANNOLIX_GridEnter(ByVal H As System.Windows.Forms.DataGridViewCell)
    End Sub
    Public Sub LANNOLIX_GridKirilim(ByVal H As System.Windows.Forms.DataGridViewCell)
    End Sub
    Public Sub LANNOLIX_GridHucreYeri(ByVal H As System.Windows.Forms.DataGridViewCell)
    End Sub
    ''' <summary>
    ''' Adds the Win32 extended style WS_EX_COMPOSITED (0x02000000), which paints the form and its
    ''' child controls double-buffered to reduce flicker while grids reload.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property
    ''' <summary>
    ''' The order of steps matters here. The table names must be set before bransgoster builds its
    ''' SQL. The parent grid must be filled before bransaltgoster, because that method reads DGV1's
    ''' current row to pick the parent id.
    ''' </summary>
    Private Sub TANIMKONU_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TABLO = "tbl_sehir"
        TABLO1 = "tbl_ilce"
        Dim FNT As New Font("Tahoma", 10, FontStyle.Regular)
        DGV1.X_Kolon_Ekle("T", 1, "Sırası", "a_id", 50, 50, "", "", 0, True, True, Color.WhiteSmoke, Color.DimGray, DataGridViewColumnSortMode.Automatic, FNT)
        DGV1.X_Kolon_Ekle("T", 2, "İller", "a_adi", 170, 170, "", "", 0, True, True, Color.WhiteSmoke, Color.DimGray, DataGridViewColumnSortMode.Automatic, FNT)
        ' DGV2 gets the a_iid and a_id columns at width 0 with both flags False, so the ids travel
        ' with the rows while only the name and order columns are sized for display.
        DGV2.X_Kolon_Ekle("T", 0, "BId", "a_iid", 0, 0, "", "", 0, False, False, Color.WhiteSmoke, Color.DimGray, DataGridViewColumnSortMode.Automatic, FNT)
        DGV2.X_Kolon_Ekle("T", 1, "Id", "a_id", 0, 0, "", "", 0, False, False, Color.WhiteSmoke, Color.DimGray, DataGridViewColumnSortMode.Automatic, FNT)
        DGV2.X_Kolon_Ekle("T", 2, "İlçeler", "a_adi", 170, 170, "", "", 0, True, True, Color.WhiteSmoke, Color.DimGray, DataGridViewColumnSortMode.Automatic, FNT)
        DGV2.X_Kolon_Ekle("T", 3, "Sırası", "a_sira", 50, 50, "", "", 0, True, True, Color.WhiteSmoke, Color.DimGray, DataGridViewColumnSortMode.Automatic, FNT)
        Tmetin1.Yukle("Tmetin1", Color.DimGray, Color.LightSteelBlue, Color.DimGray, Color.White, 50, "", Me)
        Tmetin2.Yukle("Tmetin2", Color.DimGray, Color.LightSteelBlue, Color.DimGray, Color.White, 10, "", Me)
        Tmetin3.Yukle("Tmetin3", Color.DimGray, Color.LightSteelBlue, Color.DimGray, Color.White, 50, "", Me)
        Tmetin4.Yukle("Tmetin4", Color.DimGray, Color.LightSteelBlue, Color.DimGray, Color.White, 10, "", Me)
        ' These assignments set where Enter moves: Tmetin1 to Tmetin2 to Button2 for parents, and
        ' Tmetin3 to Tmetin4 to Button6 for children. The KeyPress handler overrides the last step
        ' when a row is selected.
        Tmetin1.ENT_GIT = Tmetin2
        Tmetin1.YUK_GIT = Tmetin1
        Tmetin2.ENT_GIT = Button2
        Tmetin2.YUK_GIT = Tmetin1
        Tmetin3.ENT_GIT = Tmetin4
        Tmetin3.YUK_GIT = Tmetin3
        Tmetin4.ENT_GIT = Button6
        Tmetin4.YUK_GIT = Tmetin4
        bransgoster()
        bransaltgoster()
        Tmetin1.Metin.Focus()
    End Sub

    ''' <summary>
    ''' Replaces DGV1's data source with every parent row for the current ULKE, sorted by name. Any
    ''' earlier row order or selection in the grid is therefore lost.
    ''' </summary>
    Sub bransgoster()
        Dim SQL As String = ""
        Dim DT As New DataTable
        SQL = ""
        SQL = " SELECT a_id ,a_adi ,a_sira "
        SQL &= " FROM " & TABLO & ""
        SQL &= " WHERE a_ulke =" & ULKE

        SQL &= " order by a_adi"
        DT = eyazdll4.SQL_TABLO(SQL, "A", False, False, False)
        DGV1.DataSource = DT
    End Sub

    ''' <summary>
    ''' Takes the parent id from DGV1's current cell row. When DGV1 has no rows it uses -1, so the
    ''' query asks for a_bid = -1 instead of indexing a missing row. When rows exist,
    ''' DGV1.CurrentCell must be set.
    ''' </summary>
    Sub bransaltgoster()
        Dim SQL As String = ""
        Dim DT As New DataTable
        Dim BID As Long = 0
        If DGV1.Rows.Count > 0 Then
            BID = DGV1.Item("a_id", DGV1.CurrentCell.RowIndex).Value
        Else
            BID = -1
        End If
        SQL = ""
        SQL = " SELECT a_id,a_adi,a_sira"
        SQL &= " FROM " & TABLO1 & ""
        SQL &= " where a_bid =" & BID & ""
        SQL &= " order by a_sira"
        DT = eyazdll4.SQL_TABLO(SQL, "A", False, False, False)
        DGV2.DataSource = DT
    End Sub
    Sub TEMIZLEbrans()
        Tmetin1.Metin.Text = ""
        Tmetin2.Metin.Text = ""
    End Sub
    Sub TEMIZLEbransalt()
        Tmetin3.Metin.Text = ""
        Tmetin4.Metin.Text = ""
    End Sub
    ''' <summary>
    ''' Adds a parent. An empty name does nothing. A name already present anywhere in TABLO is
    ''' rejected with a message, and the check does not look at ULKE.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim SQL As String = ""
        Dim DT As New DataTable
        Dim SIRANO As Long = 0
        If Tmetin1.Metin.Text = "" Then Exit Sub
        SQL = ""
        SQL = "SELECT a_adi"
        SQL = SQL & " FROM " & TABLO & ""
        ' Each single quote is doubled so the name stays inside the SQL literal, for example
        ' O'Neil becomes O''Neil.
        SQL = SQL & " WHERE a_adi='" & Replace(Tmetin1.Metin.Text, "'", "''") & "'"
        DT = SQL_TABLO(SQL, "A", False, False, False)
        If DT.Rows.Count > 0 Then
            MKUTU(Tmetin1.Metin.Text & " adlı il kayıtlarda var.", "T", "Dikkat!")
        Else
            SQL = ""
            SQL = "SELECT Max(a_id) AS EB"
            SQL = SQL & " FROM " & TABLO & ""
            DT = SQL_TABLO(SQL, "A", False, False, False)
            ' The new id is the table-wide maximum plus one, so if the highest a_id is 81 the new
            ' row gets 82. The sort order comes from Val, so "12a" gives 12 and an empty box gives
            ' 0.
            SIRANO = NULN(DT, 0, "EB") + 1
            SQL = ""
            SQL = "INSERT INTO " & TABLO & " ( a_id, a_adi, a_sira )"
            SQL = SQL & " SELECT " & SIRANO & " AS a_id, '" & Replace(Tmetin1.Metin.Text, "'", "''") & "' AS a_adi, " & Val(Tmetin2.Metin.Text) & " AS a_sira"
            SQL_KOS(SQL, False)
            Tmetin1.Focus()
            bransgoster()
            TEMIZLEbrans()
        End If
    End Sub
    ''' <summary>
    ''' Updates the parent whose id sits in Tmetin1's Tag. The duplicate check excludes that same
    ''' a_id, so saving a row under its unchanged name finds no conflict.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim SQL As String = ""
        Dim DT As New DataTable
        If Val(Tmetin1.Metin.Tag) = 0 Then
            MKUTU("Güncellenmek istenilen İlin kaydı seçilmemiş", "T", "Dikkat!")
            Exit Sub
        End If
        SQL = ""
        SQL = "SELECT a_adi"
        SQL = SQL & " FROM " & TABLO & ""
        SQL = SQL & " WHERE a_adi='" & Replace(Tmetin1.Metin.Text, "'", "''") & "' and a_id <> " & Val(Tmetin1.Metin.Tag) & ""
        DT = eyazdll4.SQL_TABLO(SQL, "A", False, False, False)
        If DT.Rows.Count > 0 Then
            MKUTU(Tmetin1.Metin.Text & " adlı il zaten kayıtlarda var.", "T", "Dikkat!")
        Else
            SQL = ""
            SQL = "UPDATE " & TABLO & " SET a_adi = '" & Replace(Tmetin1.Metin.Text, "'", "''") & "', a_sira = " & Val(Tmetin2.Metin.Text) & ""
            SQL = SQL & " WHERE a_id=" & Val(Tmetin1.Metin.Tag) & ""
            SQL_KOS(SQL, False)
            Tmetin1.Focus()
            TEMIZLEbrans()
            bransgoster()
        End If
    End Sub
    ''' <summary>
    ''' Deletes a parent only when no child row has a_bid equal to the selected grid row's a_id. The
    ''' check reads the grid row while the DELETE uses the Tag, and these agree because the row
    ''' events fill the Tag from that same row.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim SQL As String = ""
        Dim DT As New DataTable
        Dim BID As Long = 0
        If Val(Tmetin1.Metin.Tag) = 0 Then
            MKUTU("Silinmek istenilen il kaydı seçilmemiş", "T", "Dikkat!")
            Exit Sub
        End If
        If DGV1.Rows.Count > 0 Then
            BID = NULN(DGV1, DGV1.X_Secili_Satir, "a_id")
        Else
            BID = -1
        End If
        SQL = ""
        SQL = " SELECT a_id,a_adi,a_sira"
        SQL = SQL & " FROM " & TABLO1 & ""
        SQL = SQL & " where a_bid =" & BID & ""
        SQL = SQL & " order by a_sira"
        DT = SQL_TABLO(SQL, "A", False, False, False)
        If DT.Rows.Count > 0 Then
            MKUTU("İlin Kayıtlı İlçeleri vardır. Lütfen önce İlçeleri siliniz.", "T", "Dikkat!")
        Else
            SQL = ""
            SQL = "DELETE"
            SQL = SQL & " FROM " & TABLO & ""
            SQL = SQL & " WHERE a_id = " & Val(Tmetin1.Metin.Tag) & ""
            SQL_KOS(SQL, False)
            TEMIZLEbrans()
            Tmetin1.Focus()
            bransgoster()
        End If
    End Sub

    ''' <summary>
    ''' Adds a child under DGV1's current parent. Duplicate names are checked only within that
    ''' parent, so two parents may each have a child with the same name.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim SQL As String = ""
        Dim DT As New DataTable
        Dim BID As Long = 0
        Dim SIRANO As Long = 0
        If Tmetin3.Metin.Text = "" Then Exit Sub
        SQL = ""
        SQL = "SELECT a_adi"
        SQL = SQL & " FROM " & TABLO1 & ""
        SQL = SQL & " WHERE a_adi='" & Replace(Tmetin3.Metin.Text, "'", "''") & "'"
        SQL = SQL & " AND a_bid = " & Val(DGV1.Item("a_id", DGV1.CurrentCell.RowIndex).Value) & ""
        DT = SQL_TABLO(SQL, "A", False, False, False)
        If DT.Rows.Count > 0 Then
            MKUTU(Tmetin3.Metin.Text & " adlı ilçe zaten kayıtlarda var.", "T", "Dikkat!")
        Else
            SQL = ""
            ' Child ids are numbered per parent: if parent 34 has children 1 to 12, the next one
            ' is 13, and numbering in another parent is separate. Child rows are therefore
            ' identified by the pair a_bid and a_id.
            SQL = "SELECT Max(a_id) AS EB"
            SQL = SQL & " FROM " & TABLO1 & ""
            SQL = SQL & " WHERE a_bid = " & Val(DGV1.Item("a_id", DGV1.CurrentCell.RowIndex).Value) & ""
            DT = SQL_TABLO(SQL, "A", False, False, False)
            SIRANO = NULN(DT, 0, "EB") + 1
            SQL = ""
            SQL = "INSERT INTO " & TABLO1 & " ( a_bid, a_id, a_adi, a_sira )"
            ' INSERT ... SELECT fills columns by position, so the values land in a_bid, a_id,
            ' a_adi and a_sira in that order regardless of the aliases.
            SQL = SQL & " SELECT " & Val(DGV1.Item("a_id", DGV1.CurrentCell.RowIndex).Value) & " AS a_id, " & SIRANO & " AS a_id, '" & Replace(Tmetin3.Metin.Text, "'", "''") & "' AS a_adi, " & Val(Tmetin4.Metin.Text) & " AS a_sira"
            SQL_KOS(SQL, False)
            TEMIZLEbransalt()
            Tmetin3.Focus()
            bransaltgoster()
        End If
    End Sub
    ''' <summary>
    ''' Updates a child and requires both a name and a selected Tag. Like the add step, the
    ''' duplicate test is limited to the current parent and skips the row itself.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim SQL As String = ""
        Dim DT As New DataTable
        If Tmetin3.Metin.Text = "" Then Exit Sub
        If Val(Tmetin3.Metin.Tag) = 0 Then
            MKUTU("Güncellenmek istenilen il kaydı seçilmemiş.", "T", "Dikkat!")
            Exit Sub
        End If
        SQL = ""
        SQL = "SELECT a_adi"
        SQL = SQL & " FROM " & TABLO1 & ""
        SQL = SQL & " WHERE a_adi = '" & Replace(Tmetin3.Metin.Text, "'", "''") & "'"
        SQL = SQL & " AND a_bid = " & Val(DGV1.Item("a_id", DGV1.CurrentCell.RowIndex).Value) & ""
        SQL = SQL & " AND a_id <> " & Val(Tmetin3.Metin.Tag) & ""
        DT = eyazdll4.SQL_TABLO(SQL, "A", False, False, False)
        If DT.Rows.Count > 0 Then
            MKUTU(Tmetin3.Metin.Text & " adlı bir ilçe kayıtlarda var.", "T", "Dikkat!")
        Else
            SQL = ""
            SQL = "UPDATE " & TABLO1 & " SET a_adi = '" & Replace(Tmetin3.Metin.Text, "'", "''") & "', a_sira = " & Val(Tmetin4.Metin.Text) & ""
            ' Both keys are needed because the same child a_id repeats under different parents.
            ' Filtering on a_id alone would change one row in every parent.
            SQL = SQL & " WHERE a_bid=" & Val(DGV1.Item("a_id", DGV1.CurrentCell.RowIndex).Value) & ""
            SQL = SQL & " AND a_id=" & Val(Tmetin3.Metin.Tag) & ""
            SQL_KOS(SQL, False)
            TEMIZLEbransalt()
            Tmetin3.Focus()
            bransaltgoster()
        End If
    End Sub
    ''' <summary>
    ''' Deletes the selected child, matched on the selected parent's a_id together with the child's
    ''' a_id, for the same reason the update uses both keys.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim SQL As String = ""
        If Val(Tmetin3.Metin.Tag) = 0 Then
            MKUTU("Silinmek istenilen İlçe kaydı seçilmemiş.", "T", "Dikkat!")
            Exit Sub
        End If
        SQL = ""
        SQL = "DELETE"
        SQL = SQL & " FROM " & TABLO1 & ""
        SQL = SQL & " WHERE a_bid = " & NULN(DGV1, DGV1.X_Secili_Satir, "a_id") & ""
        SQL = SQL & " AND a_id = " & Val(Tmetin3.Metin.Tag) & ""
        SQL_KOS(SQL, False)
        TEMIZLEbransalt()
        Tmetin3.Focus()
        bransaltgoster()
    End Sub
    ''' <summary>
    ''' Disposing the form closes it and releases its grids and editors.
    ''' </summary>
    Private Sub CIKIS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CIKIS.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Loads the focused parent into the editors. The Tag written here is the id that Button1,
    ''' Button3 and the Enter routing read. The child grid is then reloaded for the new parent.
    ''' </summary>
    Private Sub DGV1_XGrid_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles DGV1.XGrid_FocusedRowChanged
        If DGV1.Rows.Count < 0 Then Exit Sub
        Tmetin1.Metin.Tag = NULN(DGV1, DGV1.X_Secili_Satir, "a_id")
        Tmetin1.Metin.Text = NULA(DGV1, DGV1.X_Secili_Satir, "a_adi")
        Tmetin2.Metin.Text = NULA(DGV1, DGV1.X_Secili_Satir, "a_sira")
        Tmetin1.Metin.Focus()
        bransaltgoster()
    End Sub

    ''' <summary>
    ''' Repeats the focus-change work on a click, so clicking the row that is already focused
    ''' refills the editors after an add or update has cleared them.
    ''' </summary>
    Private Sub DGV1_XGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles DGV1.XGrid_RowCellClick
        If DGV1.Rows.Count < 0 Then Exit Sub
        Tmetin1.Metin.Tag = NULN(DGV1, DGV1.X_Secili_Satir, "a_id")
        Tmetin1.Metin.Text = NULA(DGV1, DGV1.X_Secili_Satir, "a_adi")
        Tmetin2.Metin.Text = NULA(DGV1, DGV1.X_Secili_Satir, "a_sira")
        Tmetin1.Metin.Focus()
        bransaltgoster()
    End Sub

    ''' <summary>
    ''' Loads the focused child's id, name and order into Tmetin3 and Tmetin4. Nothing is reloaded,
    ''' because children have no lower level.
    ''' </summary>
    Private Sub DGV2_XGrid_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles DGV2.XGrid_FocusedRowChanged
        If DGV2.Rows.Count < 0 Then Exit Sub
        Tmetin3.Metin.Tag = NULN(DGV2, DGV2.X_Secili_Satir, "a_id")
        Tmetin3.Metin.Text = NULA(DGV2, DGV2.X_Secili_Satir, "a_adi")
        Tmetin4.Metin.Text = NULA(DGV2, DGV2.X_Secili_Satir, "a_sira")
        Tmetin3.Metin.Focus()
    End Sub

    ''' <summary>
    ''' Same as the focus-change handler, so a click on the already-focused child refills the
    ''' cleared editors.
    ''' </summary>
    Private Sub DGV2_XGrid_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles DGV2.XGrid_RowCellClick
        If DGV2.Rows.Count < 0 Then Exit Sub
        Tmetin3.Metin.Tag = NULN(DGV2, DGV2.X_Secili_Satir, "a_id")
        Tmetin3.Metin.Text = NULA(DGV2, DGV2.X_Secili_Satir, "a_adi")
        Tmetin4.Metin.Text = NULA(DGV2, DGV2.X_Secili_Satir, "a_sira")
        Tmetin3.Metin.Focus()
    End Sub
End Class
