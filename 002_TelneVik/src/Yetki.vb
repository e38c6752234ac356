' Lets an operator view and edit per-user permission flags in a grid and save them back to the
' database. On load the form builds a hidden id column, two user text columns and twelve flag
' columns, then yukle fills them from every user joined to any stored rights row. Button1 and
' Button2 switch all twelve flags on or off for the selected rows, changing only the grid. Nothing
' reaches the database until B_Sec_Click, which replaces the whole rights table with one row per
' grid row in a single batch.
Imports eyaz

Public Class Yetki
    Private Sub B_Cik_Click(sender As System.Object, e As System.EventArgs) Handles B_Cik.Click
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Adds an extended window style bit to the set the base form supplies; it takes effect when
    ''' the window handle is created.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As Global.System.Windows.Forms.CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property
    ''' <summary>
    ''' Public, so the grid can be reloaded from outside after rights change.
    ''' </summary>
    Public Sub yukle()
        Dim ssorgu As String = ""
        Dim tablo As New DataTable
        ssorgu = ""
        ssorgu = "SELECT K.a_id, K.a_kod, K.a_adi, Y.a_hsat, Y.a_aktar, Y.a_rapor, Y.a_tanim, Y.a_indir, Y.a_topdeg, Y.a_acfat, Y.a_bankasec,y.a_tahsilat,Y.a_odeme,Y.a_brmfiy ,Y.a_vrapor"
        ' The right outer join keeps every user from tbl_user even when no rights row exists yet.
        ' For such a user the twelve Y columns come back null and are passed through NULN on save
        ' like any other value.
        ssorgu = ssorgu & " FROM jet_yetki_user AS Y RIGHT OUTER JOIN"
        ssorgu = ssorgu & " tbl_user AS K ON Y.a_userid = K.a_id"
        ' Sorting by a_kod fixes the grid row order, which is also the insert order on save.
        ssorgu = ssorgu & " ORDER BY K.a_kod"
        tablo = eyazdll4.SQL_TABLO(ssorgu, "T", True, True, True)
        eyazdll4.DGV_Data_Yukle(DGV1, tablo)
    End Sub
    ''' <summary>
    ''' The columns must exist before yukle runs so the loaded fields land in them. Their data names
    ''' are the ones NULN, Button1 and Button2 read later.
    ''' </summary>
    Private Sub Yetki_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim ssorgu As String = ""
        Dim tablo As New DataTable
        Dim font As New Font("Arial", 8, FontStyle.Bold)
        With New eyazdll4.IZGARA2
            ' Width 0 keeps the user id out of sight but still in every row, where B_Sec_Click
            ' reads it as a_userid.
            .Kolon_Ekle(DGV1, "T", 0, "User Id", "a_id", 0, 10, "", "", 0, False, False, Color.WhiteSmoke, Color.Blue, DataGridViewColumnSortMode.NotSortable, font)
            .Kolon_Ekle(DGV1, "T", 1, "Kullanıcı Kodu", "a_kod", 100, 20, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, font)
            .Kolon_Ekle(DGV1, "T", 2, "Kullanıcı Adı", "a_adi", 250, 20, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, font)

            ' Adding a flag means adding its column here, to the SELECT in yukle, to the INSERT in
            ' B_Sec_Click and to both set-all buttons, or it will not load or save.
            .Kolon_Ekle(DGV1, "CH", 3, "Hızlı Satış", "a_hsat", 100, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, font)
            .Kolon_Ekle(DGV1, "CH", 4, "Aktarımlar", "a_aktar", 100, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, font)
            .Kolon_Ekle(DGV1, "CH", 5, "Tahsilat", "a_tahsilat", 100, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, font)
            .Kolon_Ekle(DGV1, "CH", 6, "Ödeme", "a_odeme", 100, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, font)

            .Kolon_Ekle(DGV1, "CH", 7, "Raporlar", "a_rapor", 100, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, font)
            .Kolon_Ekle(DGV1, "CH", 8, "Tanımlar", "a_tanim", 100, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, font)
            .Kolon_Ekle(DGV1, "CH", 9, "İndirim Uygula", "a_indir", 100, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, font)
            .Kolon_Ekle(DGV1, "CH", 10, "Toplamı Değiştir", "a_topdeg", 100, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, font)
            .Kolon_Ekle(DGV1, "CH", 11, "Açık Satış", "a_acfat", 100, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, font)
            .Kolon_Ekle(DGV1, "CH", 12, "Banka Seçim", "a_bankasec", 100, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, font)
            .Kolon_Ekle(DGV1, "CH", 13, "Brm Fiyat Değişim", "a_brmfiy", 100, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, font)
            .Kolon_Ekle(DGV1, "CH", 14, "Vardiya Yetkilisi", "a_vrapor", 100, 20, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, font)
        End With
        ' The grid stays editable so flag cells can be ticked; only B_Sec_Click stores the result.
        DGV1.ReadOnly = False
        yukle()
        eyazdll4.Lisan_Yukle("TelneVik", Me)
    End Sub
    Private Sub B_Sec_Click(sender As System.Object, e As System.EventArgs) Handles B_Sec.Click
        Dim ssorgu As String = ""
        Dim asay As Integer = 0

        ssorgu = ""

        ' Removing every row first is why the inserts below cannot create a second row per user.
        ' After a save, the table holds exactly one row for each grid row. The delete and the
        ' inserts run as one transaction, so a failed insert leaves the old rights in place.
        ssorgu = "DELETE "
        ssorgu = ssorgu & " FROM jet_yetki_user"
        ' With three grid rows the batch becomes SET XACT_ABORT ON; BEGIN TRANSACTION; DELETE FROM
        ' jet_yetki_user; then three INSERT statements, then COMMIT TRANSACTION, all sent in one
        ' call.
        Dim toplu As String = "SET XACT_ABORT ON; BEGIN TRANSACTION; " & ssorgu

        ' Every grid row gets an insert, including users whose flags were null, so a user missing
        ' from the grid has no rights row after saving.
        For asay = 0 To DGV1.Rows.Count - 1
            ssorgu = "INSERT INTO jet_yetki_user (a_userid, a_hsat, a_aktar, a_rapor, a_tanim, a_indir, a_topdeg, a_acfat, a_bankasec,a_tahsilat,a_odeme,a_brmfiy,a_vrapor)"
            ssorgu = ssorgu & " VALUES "
            ssorgu = ssorgu & " ("
            ssorgu = ssorgu & " " & eyazdll4.NULN(DGV1, asay, "a_id") & ", "
            ssorgu = ssorgu & "  " & eyazdll4.NULN(DGV1, asay, "a_hsat") & "  , "
            ssorgu = ssorgu & "  " & eyazdll4.NULN(DGV1, asay, "a_aktar") & "  , "
            ssorgu = ssorgu & "  " & eyazdll4.NULN(DGV1, asay, "a_rapor") & "  , "
            ssorgu = ssorgu & "  " & eyazdll4.NULN(DGV1, asay, "a_tanim") & "  , "
            ssorgu = ssorgu & "  " & eyazdll4.NULN(DGV1, asay, "a_indir") & "  , "
            ssorgu = ssorgu & "  " & eyazdll4.NULN(DGV1, asay, "a_topdeg") & " , "
            ssorgu = ssorgu & "  " & eyazdll4.NULN(DGV1, asay, "a_acfat") & " , "
            ssorgu = ssorgu & "  " & eyazdll4.NULN(DGV1, asay, "a_bankasec") & " , "
            ssorgu = ssorgu & "  " & eyazdll4.NULN(DGV1, asay, "a_tahsilat") & " , "
            ssorgu = ssorgu & "  " & eyazdll4.NULN(DGV1, asay, "a_odeme") & " ,"
            ssorgu = ssorgu & "  " & eyazdll4.NULN(DGV1, asay, "a_brmfiy") & ", "
            ssorgu = ssorgu & "  " & eyazdll4.NULN(DGV1, asay, "a_vrapor") & ""
            ssorgu = ssorgu & " )"
            toplu = toplu & "; " & ssorgu
        Next
        ' The confirmation appears only when SQL_KOS returns True. Otherwise nothing happens here,
        ' and the grid keeps its edits so the save can be tried again.
        If eyazdll4.SQL_KOS(toplu & "; COMMIT TRANSACTION", False) Then eyazdll4.MKUTU("Kayıt Tamamlandı.", "T", "Bilgi")

    End Sub
    ''' <summary>
    ''' Grants all twelve flags to each selected row. Unselected rows are untouched, and nothing is
    ''' stored until the save button is pressed.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim asay As Integer = 0
        Dim gno As String = ""
        Dim gtablo As New DataTable

        For asay = 0 To DGV1.Rows.Count - 1
            If DGV1.Rows(asay).Selected Then
                ' These twelve columns match the ones inserted on save.
                DGV1.Item("a_hsat", asay).Value = True
                DGV1.Item("a_aktar", asay).Value = True
                DGV1.Item("a_rapor", asay).Value = True
                DGV1.Item("a_tanim", asay).Value = True
                DGV1.Item("a_indir", asay).Value = True
                DGV1.Item("a_topdeg", asay).Value = True
                DGV1.Item("a_acfat", asay).Value = True
                DGV1.Item("a_bankasec", asay).Value = True
                DGV1.Item("a_brmfiy", asay).Value = True
                DGV1.Item("a_vrapor", asay).Value = True
                DGV1.Item("a_tahsilat", asay).Value = True
                DGV1.Item("a_odeme", asay).Value = True
            End If
        Next
    End Sub
    ''' <summary>
    ''' Mirror of Button1_Click: clears all twelve flags on the selected rows, again only in the
    ''' grid.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim asay As Integer = 0
        Dim gno As String = ""
        Dim gtablo As New DataTable

        For asay = 0 To DGV1.Rows.Count - 1
            If DGV1.Rows(asay).Selected Then
                DGV1.Item("a_hsat", asay).Value = False
                DGV1.Item("a_aktar", asay).Value = False
                DGV1.Item("a_rapor", asay).Value = False
                DGV1.Item("a_tanim", asay).Value = False
                DGV1.Item("a_indir", asay).Value = False
                DGV1.Item("a_topdeg", asay).Value = False
                DGV1.Item("a_acfat", asay).Value = False
                DGV1.Item("a_bankasec", asay).Value = False
                DGV1.Item("a_brmfiy", asay).Value = False
                DGV1.Item("a_vrapor", asay).Value = False
                DGV1.Item("a_tahsilat", asay).Value = False
                DGV1.Item("a_odeme", asay).Value = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' Empty, so clicking or leaving a cell triggers no action of its own. Edits sit in the grid
    ''' until saved.
    ''' </summary>
    Private Sub DGV1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV1.CellContentClick
    End Sub
    Private Sub DGV1_CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV1.CellEndEdit
    End Sub
    ''' <summary>
    ''' Handling this event stops the grid's default error dialog when a cell value cannot be shown
    ''' or accepted. Setting Cancel keeps the cell from taking the failed value.
    ''' </summary>
    Private Sub DGV1_DataError(sender As System.Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGV1.DataError
        e.Cancel = True
    End Sub
End Class
