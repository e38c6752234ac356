''' <summary>
''' A form that lists price changes per stock item, old and new values side by side for a sales
''' price and six numbered prices, and passes the same rows to a report viewer. On load it builds
''' seventeen grid columns and then binds the public table DTT to the grid. Whatever rows DTT holds
''' are what the grid shows and what the print button hands to FR_Goster. A close button disposes
''' the form.
''' </summary>
Public Class FiyatDegisti
    ''' <summary>
    ''' Public so code outside the form can fill it. The grid and the report both use this one
    ''' DataTable object, so both see the same rows.
    ''' </summary>
    Public DTT As New DataTable
    ''' <summary>
    ''' Starts from the base class's creation parameters, so every style already set there is kept.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' The bitwise Or adds one extended-style bit without clearing any existing bits.
            cp.ExStyle = cp.ExStyle Or 33554432
            Return cp
        End Get
    End Property

    Private Sub FiyatDegisti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A single bold font object is created here and passed to every column call.
        Dim efont As New Font("Arial", 9, FontStyle.Bold)
        ' Column indexes run from 0 to 16 with no gaps. Each call also passes a field name such as
        ' a_id.
        DGV1.X_Kolon_Ekle("T", 0, "Id", "a_id", 5, 20, "", "", 0, True, False, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, efont)
        DGV1.X_Kolon_Ekle("T", 1, "Stok Barkodu", "a_barkod", 120, 50, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, efont)
        DGV1.X_Kolon_Ekle("T", 2, "Stok Adı", "a_adi", 170, 170, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, efont)

        ' From here on the columns come in old/new pairs, all given the same "##,##.#0" pattern
        ' string.
        DGV1.X_Kolon_Ekle("T", 3, "Eski Satış Fiyatı", "a_esfiyat", 100, 100, "", "##,##.#0", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, efont)
        DGV1.X_Kolon_Ekle("T", 4, "Yeni Satış Fiyatı", "a_ysfiyat", 100, 100, "", "##,##.#0", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, efont)

        DGV1.X_Kolon_Ekle("T", 5, "Eski Ö.Fiy1 Fiyatı", "a_eofiyat1", 100, 100, "", "##,##.#0", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, efont)
        DGV1.X_Kolon_Ekle("T", 6, "Yeni Ö.Fiy1 Fiyatı", "a_yofiyat1", 100, 100, "", "##,##.#0", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, efont)

        DGV1.X_Kolon_Ekle("T", 7, "Eski Ö.Fiy2 Fiyatı", "a_eofiyat2", 100, 100, "", "##,##.#0", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, efont)
        DGV1.X_Kolon_Ekle("T", 8, "Yeni Ö.Fiy2 Fiyatı", "a_yofiyat2", 100, 100, "", "##,##.#0", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, efont)

        DGV1.X_Kolon_Ekle("T", 9, "Eski Ö.Fiy3 Fiyatı", "a_eofiyat3", 100, 100, "", "##,##.#0", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, efont)
        DGV1.X_Kolon_Ekle("T", 10, "Yeni Ö.Fiy3 Fiyatı", "a_yofiyat3", 100, 100, "", "##,##.#0", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, efont)

        DGV1.X_Kolon_Ekle("T", 11, "Eski Ö.Fiy4 Fiyatı", "a_eofiyat4", 100, 100, "", "##,##.#0", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, efont)
        DGV1.X_Kolon_Ekle("T", 12, "Yeni Ö.Fiy4 Fiyatı", "a_yofiyat4", 100, 100, "", "##,##.#0", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, efont)

        DGV1.X_Kolon_Ekle("T", 13, "Eski Ö.Fiy5 Fiyatı", "a_eofiyat5", 100, 100, "", "##,##.#0", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, efont)
        DGV1.X_Kolon_Ekle("T", 14, "Yeni Ö.Fiy5 Fiyatı", "a_yofiyat5", 100, 100, "", "##,##.#0", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, efont)

        DGV1.X_Kolon_Ekle("T", 15, "Eski Ö.Fiy6 Fiyatı", "a_eofiyat6", 100, 100, "", "##,##.#0", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, efont)
        DGV1.X_Kolon_Ekle("T", 16, "Yeni Ö.Fiy6 Fiyatı", "a_yofiyat6", 100, 100, "", "##,##.#0", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, efont)
        ' Binding happens only after all columns have been set up.
        DGV1.DataSource = DTT
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim FS As New FR_Goster
        FS.R_TUR = "DATA"
        FS.R_DOSYA = "fiyatdeg.frx"
        ' R_VERI receives the very DTT instance, so the rows it holds at the moment of the click
        ' are what the viewer gets. R_SQL is left empty.
        FS.R_VERI = DTT
        FS.R_SQL = ""
        ' Show is non-modal, so this handler goes on to the next line at once.
        FS.Show()
        eyaz.eyazdll4.FARE(Me, 0)
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' Dispose closes and frees this form instance, so showing the form again needs a new
        ' instance.
        Me.Dispose()
    End Sub
End Class
