' Shows a read-only grid of cash and bank movements recorded against one IDD value that are not
' yet tied to a settled stock record. The caller sets IDD and Tur before the form loads. Load
' defines the grid columns and then, depending on Tur, runs either the collection query or the
' payment query. Both queries fill the same grid, with columns bound by alias.
Imports eyaz.eyazdll4
Public Class Rapor_CListe

    ''' <summary>
    ''' Both the outer query and the NOT IN subquery filter on this value. It must be set before
    ''' Load, because Load runs the query straight away.
    ''' </summary>
    Public IDD As Long = 0
    ''' <summary>
    ''' Only 10 (collections) and 12 (payments) load data. Any other value leaves the title
    ''' unchanged and the grid empty.
    ''' </summary>
    Public Tur As Long = 0

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Adds WS_EX_COMPOSITED, so Windows paints the form and its child controls
            ' double-buffered, which reduces flicker while the grid redraws.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Rows of type 29 take Ref_Adi from Kasa, and rows of type 65 take it from Banka. Because
    ''' those are LEFT joins, a missing kasa or bank yields a null name instead of dropping the row.
    ''' The INNER joins to cari and tbl_user do drop rows that have no match.
    ''' </summary>
    Private Sub TahsilatGetir()
        Dim DTT As New DataTable
        Dim SQL As String
        SQL = ""

        SQL = "SELECT  NakitGc.a_tur, CASE NakitGc.a_tur WHEN 29 THEN Kasa.a_adi WHEN 65 THEN Banka.a_adi END AS Ref_Adi, NakitGc.a_islemno, NakitGc.a_belgeno, NakitGc.a_tarih, "
        SQL = SQL & " NakitGc.a_ack, NakitGc.a_mebla, Cari.a_adi, tbl_user.a_adi AS a_user"

        SQL = SQL & " FROM  " & KUL.tper & "nakitgc AS NakitGc INNER JOIN"
        SQL = SQL & " " & KUL.tfrm & "cari AS Cari ON NakitGc.a_ref_id = Cari.a_id INNER JOIN"
        SQL = SQL & " tbl_user ON NakitGc.a_cuser = tbl_user.a_id LEFT OUTER JOIN"
        SQL = SQL & " " & KUL.tfrm & "banka AS Banka ON NakitGc.a_banka_id = Banka.a_id LEFT OUTER JOIN"
        SQL = SQL & " " & KUL.tfrm & "kasa AS Kasa ON NakitGc.a_kasa_id = Kasa.a_id"

        ' The subquery removes movements that faturakapat links (through a_etur/a_eid) to a
        ' type-10 stkcmas record with a_kesin = 1 for the same IDD. For example, a type-29 row
        ' with a_id 5 that is referenced by such a link is left out.
        SQL = SQL & " WHERE    (NakitGc.a_var_id = " & IDD & ") AND (NakitGc.a_tur IN (29 ,65)) AND (NakitGc.a_id NOT IN"
        SQL = SQL & " (SELECT     NGC.a_id"
        SQL = SQL & "   FROM   " & KUL.tper & "stkcmas AS MAS INNER JOIN"
        SQL = SQL & "  " & KUL.tper & "faturakapat AS KAP ON MAS.a_tur = KAP.a_ftur AND MAS.a_id = KAP.a_fid INNER JOIN"
        SQL = SQL & "  " & KUL.tper & "nakitgc AS NGC ON KAP.a_etur = NGC.a_tur AND KAP.a_eid = NGC.a_id"
        SQL = SQL & "   WHERE      (MAS.a_tur IN (10)) AND (MAS.a_kesin = 1) AND (MAS.a_var_id = " & IDD & ")))"

        ' The table name "T" matches the "T" passed to every column definition in Load.
        DTT = SQL_TABLO(SQL, "T", False, False, False)
        DGV1.DataSource = DTT
    End Sub
    ''' <summary>
    ''' Mirrors TahsilatGetir. Type 30 reads Kasa, type 28 reads Banka, and settled records are
    ''' matched against stkcmas type 12 instead of 10.
    ''' </summary>
    Private Sub OdemeGetir()
        Dim DTT As New DataTable
        Dim SQL As String
        SQL = ""

        SQL = "SELECT  NakitGc.a_tur, CASE NakitGc.a_tur WHEN 30 THEN Kasa.a_adi WHEN 28 THEN Banka.a_adi END AS Ref_Adi, NakitGc.a_islemno, NakitGc.a_belgeno, NakitGc.a_tarih, "
        SQL = SQL & " NakitGc.a_ack, NakitGc.a_mebla, Cari.a_adi, tbl_user.a_adi AS a_user"

        SQL = SQL & " FROM  " & KUL.tper & "nakitgc AS NakitGc INNER JOIN"
        SQL = SQL & " " & KUL.tfrm & "cari as Cari ON NakitGc.a_ref_id = Cari.a_id INNER JOIN"
        SQL = SQL & " tbl_user ON NakitGc.a_cuser = tbl_user.a_id LEFT OUTER JOIN"
        SQL = SQL & " " & KUL.tfrm & "banka AS Banka ON NakitGc.a_banka_id = Banka.a_id LEFT OUTER JOIN"
        SQL = SQL & " " & KUL.tfrm & "kasa AS Kasa ON NakitGc.a_kasa_id = Kasa.a_id"

        SQL = SQL & " WHERE    (NakitGc.a_var_id = " & IDD & ") AND (NakitGc.a_tur IN (30, 28)) AND (NakitGc.a_id NOT IN"
        SQL = SQL & " (SELECT     NGC.a_id"
        SQL = SQL & "   FROM   " & KUL.tper & "stkcmas AS MAS INNER JOIN"
        SQL = SQL & "  " & KUL.tper & "faturakapat AS KAP ON MAS.a_tur = KAP.a_ftur AND MAS.a_id = KAP.a_fid INNER JOIN"
        SQL = SQL & "  " & KUL.tper & "nakitgc AS NGC ON KAP.a_etur = NGC.a_tur AND KAP.a_eid = NGC.a_id"
        SQL = SQL & "   WHERE      (MAS.a_tur IN (12)) AND (MAS.a_kesin = 1) AND (MAS.a_var_id = " & IDD & ")))"

        DTT = SQL_TABLO(SQL, "T", False, False, False)
        DGV1.DataSource = DTT
    End Sub


    Private Sub Rapor_CListe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim FF As Font = New Font("Arial", 10, FontStyle.Bold)
        ' Each column binds to a query alias. "a_adi" is Cari.a_adi, because the user name is
        ' aliased to a_user to avoid a clash. If you rename an alias in either query, change it
        ' here too.
        DGV1.X_Kolon_Ekle("T", 1, "Tur", "a_tur", 5, 20, "", "", 0, True, False, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, FF)
        DGV1.X_Kolon_Ekle("T", 2, "Tarih", "a_tarih", 80, 80, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, FF)
        DGV1.X_Kolon_Ekle("T", 3, "İşlem Yer Adı", "Ref_Adi", 100, 100, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, FF)
        DGV1.X_Kolon_Ekle("T", 4, "İşlem No", "a_islemno", 80, 80, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, FF)
        DGV1.X_Kolon_Ekle("T", 5, "Belge No", "a_belgeno", 80, 80, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, FF)
        DGV1.X_Kolon_Ekle("T", 6, "Cari Adı", "a_adi", 170, 170, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, FF)
        DGV1.X_Kolon_Ekle("T", 7, "Tutar", "a_mebla", 80, 80, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, FF)
        DGV1.X_Kolon_Ekle("T", 8, "Kullanıcı", "a_user", 80, 80, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, FF)
        ' Runs after all columns are added and before any query assigns DataSource.
        DGV1.X_Tasarim_Yukle()

        If Tur = 10 Then
            Me.Text = "Cari Tahsilat Hareketleri Raporu"
            TahsilatGetir()
        ElseIf Tur = 12 Then
            Me.Text = "Cari Ödeme Hareketleri Raporu"
            OdemeGetir()
        End If

    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        ' Closes the form by disposing it.
        Dispose()
    End Sub
End Class
