' eyazdll4's multi-select combo: a read-only box showing the ticked items, and a drop-down list of
' check boxes (X_Yukseklik high) filled from a table by Ekle_Data. X_Liste gives the ticked items.
Imports DevExpress.XtraEditors

Public Class CbMs
    Inherits UserControl

    Private ReadOnly Yazi As New TextBox With {.Dock = DockStyle.Fill, .ReadOnly = True, .BorderStyle = Windows.Forms.BorderStyle.None}
    Private WithEvents Ac As New Button With {.Dock = DockStyle.Right, .Width = 22, .Text = "▼"}
    Private WithEvents Liste As New CheckedListBoxControl With {.CheckOnClick = True}
    Private ReadOnly Acilir As New ToolStripDropDown With {.Padding = Padding.Empty}
    Public X_Yukseklik As Integer = 150

    Public Sub New()
        Controls.Add(Yazi)
        Controls.Add(Ac)
        Acilir.Items.Add(New ToolStripControlHost(Liste) With {.Margin = Padding.Empty, .Padding = Padding.Empty, .AutoSize = False})
    End Sub

    ' One unticked item per row: DEGER the value field, AD the shown field. TEMIZLE empties the
    ' list first.
    Public Sub Ekle_Data(ByVal DT As DataTable, ByVal DEGER As String, ByVal AD As String, ByVal TEMIZLE As Boolean)
        If TEMIZLE Then DirectCast(Liste, CheckedListBox).Items.Clear()
        For I As Integer = 0 To DT.Rows.Count - 1
            Liste.Items.Add(DT.Rows(I)(DEGER), NULA(DT, I, AD), CheckState.Unchecked, True)
        Next
        Yazdir()
    End Sub

    ' The ticked items: ID their value, DR 1 (ticked).
    Public ReadOnly Property X_Liste As DataTable
        Get
            Dim DT As New DataTable("X_Liste")
            DT.Columns.Add("ID") : DT.Columns.Add("DR", GetType(Integer))
            For I As Integer = 0 To Liste.Items.Count - 1
                If Liste.Items(I).CheckState = CheckState.Checked Then DT.Rows.Add(Liste.Items(I).Value, 1)
            Next
            Return DT
        End Get
    End Property

    Private Sub Yazdir()
        Yazi.Text = String.Join(", ", Enumerable.Range(0, Liste.Items.Count).Where(Function(I) Liste.Items(I).CheckState = CheckState.Checked).Select(Function(I) Liste.Items(I).Description))
    End Sub

    Private Sub Ac_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Ac.Click
        Acilir.Items(0).Size = New Size(Width, X_Yukseklik)
        Liste.Size = Acilir.Items(0).Size
        Acilir.Show(Me, New Point(0, Height))
    End Sub

    ' ItemCheck comes before the item's new state is kept, so the text follows once it is.
    Private Sub Liste_ItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs) Handles Liste.ItemCheck
        BeginInvoke(New MethodInvoker(AddressOf Yazdir))
    End Sub
End Class
