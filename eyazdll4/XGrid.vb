' eyazdll4's grid: a UserControl around the DevExpress grid (GridControl1 showing GridView1) that
' also answers the DataGridView-style members the forms use (Rows.Count, Rows(i).Selected,
' CurrentCell.RowIndex, Item(field, row).Value, RowCount). A row number is a row handle of
' GridView1. A filter box above the grid narrows the rows; the context menu saves the column
' layout that X_Tasarim_Yukle reads back (tbl_DGV_COL_SET, per project, form, grid and user).
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls

''' <summary>
''' Each DataGridView-style member below builds a new wrapper object on every call from GridView1's
''' current state. Changing a returned wrapper does not change the grid. Only the setters of
''' CurrentCell and X_Secili_Satir move the focus.
''' </summary>
Public Class XGrid
    Inherits UserControl

    ''' <summary>
    ''' Each of these is raised by a handler at the end of the class that forwards the matching
    ''' GridView1 event with this control as sender. XGrid_But_Click is the exception: it comes from
    ''' the button editor attached in X_Kolon_Ekle.
    ''' </summary>
    Public Event XGrid_FocusedRowChanged(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs)
    Public Event XGrid_FocusedColumnChanged(ByVal sender As Object, ByVal e As FocusedColumnChangedEventArgs)
    Public Event XGrid_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs)
    Public Event XGrid_RowCellClick(ByVal sender As Object, ByVal e As RowCellClickEventArgs)
    Public Event XGrid_RowCellStyle(ByVal sender As Object, ByVal e As RowCellStyleEventArgs)
    Public Event XGrid_But_Click(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)
    Public Event XGrid_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
    Public Event XGrid_Click(ByVal sender As Object, ByVal e As EventArgs)
    Public Event XGrid_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)

    Public ReadOnly GridControl1 As New GridControl With {.Dock = DockStyle.Fill}
    ''' <summary>
    ''' WithEvents lets the Handles clauses below bind to the view's events.
    ''' </summary>
    Public WithEvents GridView1 As New GridView
    Public WithEvents MenuItem28 As New MenuItem("Tasarımı Kaydet")
    ' Alternate rows get a second colour.
    Public Renk_Tayfi As Boolean
    Private WithEvents Filtre As New TextBox With {.Dock = DockStyle.Top}

    ''' <summary>The current cell as the forms keep it (only its row is used).</summary>
    Public Class Yapi
        ''' <summary>
        ''' Stays GridControl.InvalidRowHandle unless set, so a new Yapi points at no row.
        ''' </summary>
        Public RowIndex As Integer = GridControl.InvalidRowHandle
    End Class

    Public Class Satir
        Public Selected As Boolean
    End Class

    ''' <summary>
    ''' Built anew by each Rows access and holds only the grid, so Count and selection are read live
    ''' at each call.
    ''' </summary>
    Public Class SatirListesi
        Private ReadOnly G As XGrid
        Friend Sub New(ByVal GRID As XGrid)
            G = GRID
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return G.GridView1.RowCount
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal SATIR As Integer) As Satir
            Get
                ' Valid rows run from 0 to Count - 1. For example, with 3 rows, 0 to 2 pass and 3
                ' throws.
                If SATIR < 0 Or SATIR >= Count Then Throw New ArgumentOutOfRangeException("SATIR")
                ' Selected is computed once here, so assigning it afterwards does not select or
                ' clear the row in the grid.
                Return New Satir With {.Selected = G.GridView1.GetSelectedRows().Contains(SATIR)}
            End Get
        End Property
    End Class

    Public Class Hucre_Degeri
        Public ReadOnly Value As Object
        Friend Sub New(ByVal V As Object)
            Value = V
        End Sub
    End Class

    Public Sub New()
        ' The view is bound to the control before the control is shown, so the columns added later
        ' belong to this grid.
        GridView1.GridControl = GridControl1
        GridControl1.ContextMenu = New ContextMenu({MenuItem28})
        ' The box is added after the Fill-docked grid, so docking places it at the top first and
        ' the grid takes the rest. Swapping the two Adds would let the grid cover the box.
        Controls.Add(GridControl1)
        Controls.Add(Filtre)
    End Sub

    Public Property DataSource As Object
        Get
            Return GridControl1.DataSource
        End Get
        Set(ByVal value As Object)
            GridControl1.DataSource = value
            ' A RowFilter lives on the old source's view, so the current filter text is applied
            ' again to the new source.
            If Filtre.Text <> "" Then Filtre_Uygula()
        End Set
    End Property

    ' The designer writes the count the grid had; the rows come from DataSource.
    Public Property RowCount As Integer
        Get
            Return GridView1.RowCount
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property

    ''' <summary>
    ''' Same as RowCount: the setter is ignored and the count always comes from the view.
    ''' </summary>
    Public Property X_RowCount As Integer
        Get
            Return GridView1.RowCount
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property

    Public ReadOnly Property Rows As SatirListesi
        Get
            Return New SatirListesi(Me)
        End Get
    End Property

    Public Property CurrentCell As Yapi
        Get
            ' A snapshot of the focused row handle. To move the focus, the caller must assign a
            ' Yapi back through the setter.
            Return New Yapi With {.RowIndex = GridView1.FocusedRowHandle}
        End Get
        Set(ByVal value As Yapi)
            GridView1.FocusedRowHandle = value.RowIndex
        End Set
    End Property

    Default Public ReadOnly Property Item(ByVal SUTUN As String, ByVal SATIR As Integer) As Hucre_Degeri
        Get
            ' Reads by row handle and field name when the property is called. For example,
            ' Item("a_kod", 2).Value is the a_kod value of handle 2.
            Return New Hucre_Degeri(GridView1.GetRowCellValue(SATIR, SUTUN))
        End Get
    End Property

    Public Property X_Secili_Satir As Integer
        Get
            Return GridView1.FocusedRowHandle
        End Get
        Set(ByVal value As Integer)
            GridView1.FocusedRowHandle = value
        End Set
    End Property

    ' The focused column's field name; "" for none.
    Public Property X_Secili_Sutun As String
        Get
            Return If(GridView1.FocusedColumn Is Nothing, "", GridView1.FocusedColumn.FieldName)
        End Get
        Set(ByVal value As String)
            GridView1.FocusedColumn = GridView1.Columns(value)
        End Set
    End Property

    Public ReadOnly Property Sec_Sat As Integer
        Get
            Return GridView1.FocusedRowHandle
        End Get
    End Property

    ''' <summary>
    ''' These three pass the grid itself to the module's NULA, NULN and NULD, so SATIR is a row
    ''' handle as everywhere in this class.
    ''' </summary>
    Public Function X_NULA(ByVal SATIR As Integer, ByVal ALAN As String) As String
        Return NULA(Me, SATIR, ALAN)
    End Function

    Public Function X_NULN(ByVal SATIR As Integer, ByVal ALAN As String) As Long
        Return NULN(Me, SATIR, ALAN)
    End Function

    Public Function X_NULD(ByVal SATIR As Integer, ByVal ALAN As String) As Double
        Return NULD(Me, SATIR, ALAN)
    End Function

    ' TUR: "T" text, "HM" number, "TAR" date, "BT" a cell button that raises XGrid_But_Click.
    ' SALT_OKUNUR read-only, GORUNUR visible; HIZA a HorzAlignment, or 4 (the DataGridView code
    ' for right) as the older callers pass it. The stand-in grid has no input length, default
    ' value or sorting, so UZUNLUK, VARSAYILAN and SIRALAMA are not used.
    Public Sub X_Kolon_Ekle(ByVal TUR As String, ByVal SIRA As Integer, ByVal BASLIK As String, ByVal ALAN As String,
            ByVal GENISLIK As Integer, ByVal UZUNLUK As Integer, ByVal VARSAYILAN As String, ByVal BICIM As String,
            ByVal HIZA As DevExpress.Utils.HorzAlignment, ByVal SALT_OKUNUR As Boolean, ByVal GORUNUR As Boolean,
            ByVal ARKA As Color, ByVal YAZI_RENGI As Color, ByVal SIRALAMA As DataGridViewColumnSortMode, ByVal YAZI As Font)
        ' Name and FieldName are both ALAN, so the field-name lookups in X_Secili_Sutun and
        ' X_Tasarim_Yukle find this column.
        Dim K As New GridColumn With {.FieldName = ALAN, .Name = ALAN, .Caption = BASLIK, .Width = GENISLIK}
        GridView1.Columns.Add(K)
        ' A VisibleIndex of -1 hides the column but keeps it in Columns, so Item still reads its
        ' values. MenuItem28_Click leaves it out of the saved layout, and X_Tasarim_Yukle does not
        ' show it again.
        K.VisibleIndex = If(GORUNUR, SIRA, -1)
        K.OptionsColumn.AllowEdit = Not SALT_OKUNUR
        K.AppearanceCell.Font = YAZI : K.AppearanceCell.BackColor = ARKA : K.AppearanceCell.ForeColor = YAZI_RENGI
        ' A HIZA of 4 becomes Far (right-aligned); any other value is used as given.
        K.AppearanceCell.TextOptions.HAlignment = If(CInt(HIZA) = 4, DevExpress.Utils.HorzAlignment.Far, HIZA)
        K.DisplayFormat.FormatString = BICIM
        If TUR = "BT" Then
            Dim B As New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
            ' Each "BT" column gets its own button editor, and its clicks are raised with this
            ' grid as sender.
            AddHandler B.ButtonClick, Sub(s, e) RaiseEvent XGrid_But_Click(Me, e)
            K.ColumnEdit = B
        End If
    End Sub

    Public Sub Filtre_Kapat()
        ' Clearing the text fires TextChanged, so Filtre_Uygula removes the RowFilter and every
        ' row shows again before the box is hidden.
        Filtre.Text = ""
        Filtre.Visible = False
    End Sub

    ' The user's saved column order and widths for this grid.
    Public Sub X_Tasarim_Yukle()
        ' Outside a form, Form_Adi is "", so the lookup uses an empty form name.
        Dim DT As DataTable = Kolon_Tasarimi(Form_Adi, Name)
        For I As Integer = 0 To DT.Rows.Count - 1
            Dim K As GridColumn = GridView1.Columns(NULA(DT, I, "a_colname"))
            ' Saved columns that this grid no longer has are skipped.
            If K Is Nothing Then Continue For
            ' A saved width of 0 or less keeps the designed width.
            If NULN(DT, I, "a_genislik") > 0 Then K.Width = NULN(DT, I, "a_genislik")
            ' Hidden columns keep their -1 and are not brought back by a saved order.
            If K.Visible Then K.VisibleIndex = NULN(DT, I, "a_sira")
        Next
    End Sub

    Private Sub MenuItem28_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuItem28.Click
        ' The dictionary is keyed by field name, so two visible columns with the same field name
        ' make ToDictionary throw before anything is written.
        Kolon_Tasarimi_Yaz(Form_Adi, Name, GridView1.Columns.Where(Function(K) K.Visible).ToDictionary(Function(K) K.FieldName, Function(K) New Integer() {K.VisibleIndex, K.Width}))
    End Sub

    Private ReadOnly Property Form_Adi As String
        Get
            Return If(FindForm() Is Nothing, "", FindForm().Name)
        End Get
    End Property

    ' Rows whose text in any column (but binary ones) holds the filter text.
    Private Sub Filtre_Uygula() Handles Filtre.TextChanged
        ' Only DataTable and DataView sources are filtered; any other source is left as it is.
        Dim DV As DataView = If(TypeOf DataSource Is DataTable, DirectCast(DataSource, DataTable).DefaultView, TryCast(DataSource, DataView))
        If DV Is Nothing Then Exit Sub
        ' Quotes are doubled for the string literal, and [, * and % are bracketed so LIKE matches
        ' them literally. For example, typing 50% gives 50[%].
        Dim S As String = Filtre.Text.Replace("'", "''").Replace("[", "[[]").Replace("*", "[*]").Replace("%", "[%]")
        ' For text ab over a_kod and a_adi, the filter is CONVERT([a_kod], 'System.String') LIKE
        ' '%ab%' OR the same for a_adi. Byte() columns are skipped, and empty text clears the
        ' filter.
        DV.RowFilter = If(S = "", "", String.Join(" OR ", DV.Table.Columns.Cast(Of DataColumn).Where(Function(C) C.DataType IsNot GetType(Byte())).Select(Function(C) "CONVERT([" & C.ColumnName.Replace("]", "\]") & "], 'System.String') LIKE '%" & S & "%'")))
    End Sub

    Private Sub GridView1_RowCellStyle(ByVal sender As Object, ByVal e As RowCellStyleEventArgs) Handles GridView1.RowCellStyle
        ' Odd row handles (1, 3, 5 ...) get the second colour. The event is raised afterwards, so
        ' a form's handler can still override it.
        If Renk_Tayfi AndAlso e.RowHandle Mod 2 = 1 Then e.Appearance.BackColor = Color.Honeydew
        RaiseEvent XGrid_RowCellStyle(Me, e)
    End Sub

    Private Sub GridView1_FocusedRowChanged(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
        RaiseEvent XGrid_FocusedRowChanged(Me, e)
    End Sub

    Private Sub GridView1_FocusedColumnChanged(ByVal sender As Object, ByVal e As FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        RaiseEvent XGrid_FocusedColumnChanged(Me, e)
    End Sub

    Private Sub GridView1_CellValueChanged(ByVal sender As Object, ByVal e As CellValueChangedEventArgs) Handles GridView1.CellValueChanged
        RaiseEvent XGrid_CellValueChanged(Me, e)
    End Sub

    Private Sub GridView1_RowCellClick(ByVal sender As Object, ByVal e As RowCellClickEventArgs) Handles GridView1.RowCellClick
        RaiseEvent XGrid_RowCellClick(Me, e)
    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles GridView1.KeyDown
        RaiseEvent XGrid_KeyDown(Me, e)
    End Sub

    Private Sub GridView1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GridView1.Click
        RaiseEvent XGrid_Click(Me, e)
    End Sub

    Private Sub GridView1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles GridView1.DoubleClick
        RaiseEvent XGrid_DoubleClick(Me, e)
    End Sub
End Class

Partial Public Module eyazdll4
    ''' <summary>
    ''' A layout belongs to B_PRJ, the form, the grid's Name and the user. Val turns a non-numeric
    ''' KUL.KOD into 0.
    ''' </summary>
    Friend Function Kolon_Tasarimi(ByVal FORM As String, ByVal GRID As String) As DataTable
        Return Tablo_Oku(B_SQL, "SELECT a_colname, a_sira, a_genislik FROM tbl_DGV_COL_SET WHERE a_proje = @p0 AND a_form = @p1 AND a_dgvname = @p2 AND a_userid = @p3",
            "T", B_PRJ, FORM, GRID, Val(KUL.KOD))
    End Function

    ' KOLONLAR: field name -> {order, width}.
    Friend Sub Kolon_Tasarimi_Yaz(ByVal FORM As String, ByVal GRID As String, ByVal KOLONLAR As Dictionary(Of String, Integer()))
        ' Deleting first makes the save replace the whole stored layout. Tablo_Oku records a
        ' failed statement and does not throw, so the inserts run either way.
        Tablo_Oku(B_SQL, "DELETE FROM tbl_DGV_COL_SET WHERE a_proje = @p0 AND a_form = @p1 AND a_dgvname = @p2 AND a_userid = @p3", "T", B_PRJ, FORM, GRID, Val(KUL.KOD))
        For Each K As KeyValuePair(Of String, Integer()) In KOLONLAR
            ' K.Value(0) is the visible index and K.Value(1) the width, in the order
            ' MenuItem28_Click builds them.
            Tablo_Oku(B_SQL, "INSERT INTO tbl_DGV_COL_SET (a_proje, a_form, a_dgvname, a_colname, a_userid, a_sira, a_genislik) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)",
                "T", B_PRJ, FORM, GRID, K.Key, Val(KUL.KOD), K.Value(0), K.Value(1))
        Next
    End Sub
End Module
