' eyazdll4's controls on a form under Xvfb: the grid as TAKSIT fills it, the number and date boxes.
Imports System.Windows.Forms

Public Class KontrolTests
    Implements IDisposable

    Private ReadOnly F As New Form With {.Size = New Drawing.Size(1100, 700)}

    Public Sub Dispose() Implements IDisposable.Dispose
        F.Dispose()
    End Sub

    ' The instalment grid of TAKSIT.2: columns first, then the table.
    Private Function Izgara() As XGrid
        Dim G As New XGrid With {.Dock = DockStyle.Fill}
        F.Controls.Add(G)
        G.X_Kolon_Ekle("T", 0, "Sıra", "sira", 20, 5, "0", "", 4, True, True, Drawing.Color.WhiteSmoke, Drawing.Color.Black, DataGridViewColumnSortMode.NotSortable, F.Font)
        G.X_Kolon_Ekle("HM", 1, "Taksit Tutarı", "a_borcu", 120, 20, "0", "##,###.#0", DevExpress.Utils.HorzAlignment.Far, False, True, Drawing.Color.WhiteSmoke, Drawing.Color.Black, DataGridViewColumnSortMode.NotSortable, F.Font)
        Dim T As New DataTable
        T.Columns.Add("sira", GetType(Integer)) : T.Columns.Add("a_borcu", GetType(Double)) : T.Columns.Add("a_ttarih")
        T.Rows.Add(1, 100.0, "14.12.2026")
        G.DataSource = T
        F.Show()
        Application.DoEvents()
        Return G
    End Function

    <Fact>
    Public Sub Izgara_Hucre_Degisince_Bir_Kez_Haber_Verir()
        Dim G As XGrid = Izgara()
        Dim KAC As Integer = 0, ALAN As String = ""
        AddHandler G.XGrid_CellValueChanged, Sub(s, e)
                                                 KAC += 1
                                                 ALAN = e.Column.FieldName
                                             End Sub
        G.GridView1.SetRowCellValue(0, "a_borcu", 250.5)
        Assert.Equal(1, KAC)
        Assert.Equal("a_borcu", ALAN)
        Assert.Equal(250.5, G.X_NULD(0, "a_borcu"))
        Assert.Equal(250.5, G.Item("a_borcu", G.CurrentCell.RowIndex).Value)
    End Sub

    ' TAKSIT.2 adds an instalment: AddNewRow, then each cell of the last row; NULA reads it back.
    <Fact>
    Public Sub Yeni_Satir_NULA_Ile_Okunur()
        Dim G As XGrid = Izgara()
        G.GridView1.AddNewRow()
        G.GridView1.SetRowCellValue(G.GridView1.RowCount - 1, "sira", 2)
        G.GridView1.SetRowCellValue(G.GridView1.RowCount - 1, "a_ttarih", "14.01.2027")
        Assert.Equal(2, G.Rows.Count)
        Assert.Equal(1, G.X_Secili_Satir)
        Assert.Equal("14.01.2027", NULA(G, 1, "a_ttarih"))
        Assert.Equal(2L, NULN(G, G.CurrentCell.RowIndex, "sira"))
        ' The new row's unset amount and a row that is not there read as 0.
        Assert.Equal(0.0, NULD(G, 1, "a_borcu"))
        Assert.Equal("", NULA(G, 5, "a_ttarih"))
        ' FocusedRowHandle past the end clamps to the last row (TAKSIT.6 sets RowCount).
        G.GridView1.FocusedRowHandle = 0
        G.GridView1.FocusedRowHandle = G.GridView1.RowCount
        Assert.Equal(1, G.CurrentCell.RowIndex)
    End Sub

    <Fact>
    Public Sub Kutular_Degerini_Verir()
        Dim S As New Tsayi, T As New TbTarih
        F.Controls.AddRange({S, T})
        S.Yukle("Tsayi1", Drawing.Color.Black, Drawing.Color.White, Drawing.Color.Black, Drawing.Color.White, 50, "0", F)
        S.TextBox1.Text = "1,234.50"
        Assert.Equal(1234.5, S.D_Deger)
        T.Deger_Ata(New Date(2026, 12, 14))
        Assert.Equal("14.12.2026", T.TextBox1.Text)
        Assert.Equal("2026-12-14", T.TarihUk)
    End Sub

    ' The customer display shows the checkout's payments together below the lines (the discount's
    ' 0.00 used to replace them), and closing it hides it: the program keeps one display (MG) and
    ' shows it again at the next sale.
    <Fact>
    Public Sub Gosterge_Odemeleri_Birlikte_Gosterir_Kapaninca_Gizlenir()
        Dim G As New Global.eyaz.eyazdll4.Gosterge
        G.Show()
        For Each M In {"E|1|1|8690000000012|S001|Ekmek|1|10|0.1|0|10", "TE|", "TN|0|     30.00|1|    30.00|0|", "TK|50|0", "HI|0.00"}
            G.str(G.stryazsay) = M : G.stryazsay += 1
        Next
        For I = 1 To 10
            Application.DoEvents() : Threading.Thread.Sleep(50)
        Next
        Dim Odeme = DirectCast(GetType(Global.eyaz.eyazdll4.Gosterge).GetField("Odeme", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(G), Label).Text
        G.Close()
        Assert.Equal("Nakit 30.00   Kart 50.00", Odeme)
        Assert.False(G.IsDisposed Or G.Visible)
        G.Dispose()
    End Sub
End Class
