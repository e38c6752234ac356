''' <summary>
''' The customer picker. Its callers read the picked customer from Label1: Text the name, Tag the
''' customer id (0 or empty: none picked). The list holds the active cards of {tfrm}cari whose code,
''' name or phones hold the search text; a double click, Enter or "Seç" picks the row and ends the
''' dialog.
''' </summary>
Public Class musteri
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As New System.Windows.Forms.Label With {.Text = "", .Tag = 0}
    Friend WithEvents TextBox1 As New TextBox With {.Dock = DockStyle.Top, .Font = New Font("Tahoma", 12)}
    Friend WithEvents DGV1 As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
        .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False, .RowHeadersVisible = False,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Friend WithEvents Button1 As New Button With {.Text = "Seç", .Dock = DockStyle.Bottom, .Height = 40}

    Public Sub New()
        Text = "Müşteri Seçimi"
        StartPosition = FormStartPosition.CenterParent
        Size = New Size(760, 480)
        Controls.AddRange(New Control() {DGV1, TextBox1, Button1})
    End Sub

    Private Sub musteri_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Listele()
        TextBox1.Select()
    End Sub

    Private Sub Listele() Handles TextBox1.TextChanged
        Dim sorgu As String = "SELECT a_id, a_kod, a_adi, a_ftel, a_fgsm, a_bakiye, a_bakiyetur FROM " & KUL.tfrm & "cari"
        sorgu &= " WHERE a_akpas = @p0 AND (a_kod LIKE @p1 OR a_adi LIKE @p1 OR a_ftel LIKE @p1 OR a_fgsm LIKE @p1) ORDER BY a_adi"
        DGV1.DataSource = Tablo_Oku(B_SQL, sorgu, "T", XL_Aktif, "%" & TextBox1.Text & "%")
        DGV1.Columns("a_id").Visible = False
        For Each K As String() In {({"a_kod", "Kod"}), ({"a_adi", "Adı"}), ({"a_ftel", "Telefon"}), ({"a_fgsm", "GSM"}), ({"a_bakiye", "Bakiye"}), ({"a_bakiyetur", "B/A"})}
            DGV1.Columns(K(0)).HeaderText = K(1)
        Next
        DGV1.Columns("a_bakiye").DefaultCellStyle.Format = "##,###.#0"
    End Sub

    Private Sub Sec() Handles Button1.Click, DGV1.CellDoubleClick
        If DGV1.CurrentRow Is Nothing Then Exit Sub
        Label1.Text = NULA(DGV1, DGV1.CurrentRow.Index, "a_adi")
        Label1.Tag = NULN(DGV1, DGV1.CurrentRow.Index, "a_id")
        Me.Visible = False
    End Sub

    Private Sub DGV1_KeyDown(sender As Object, e As KeyEventArgs) Handles DGV1.KeyDown, TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then e.Handled = True : Sec()
        If e.KeyCode = Keys.Down And sender Is TextBox1 Then DGV1.Focus()
    End Sub

    ''' <summary>
    ''' A pick ends the dialog by hiding it; see Modal_Gizle (Kartlar.ModalGizleme.vb).
    ''' </summary>
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        If Not Modal_Gizle(Me, value) Then MyBase.SetVisibleCore(value)
    End Sub
End Class
