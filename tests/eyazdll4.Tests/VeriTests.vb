' The data layer against the real MariaDB (run.sh starts it with stubs/SqlServer/mariadb.sh).
Public Class VeriTests
    Const BAG As String = "Data Source=127.0.0.1;Initial Catalog=telnevik;Persist Security Info=True;User ID=telnevik;Password=telnevik"

    Public Sub New()
        B_SQL = BAG
    End Sub

    <Fact>
    Public Sub SQL_KOS_Yazar_SQL_TABLO_Okur()
        Dim PRM As String = "T" & Environment.TickCount
        Assert.True(SQL_KOS("INSERT INTO tbl_parametre (a_userid, a_prmid, a_deger) VALUES (-1, N'" & PRM & "', N'Evet')", False))
        Dim DT As DataTable = SQL_TABLO("SELECT a_deger FROM tbl_parametre WHERE a_prmid = N'" & PRM & "'", "VERI", False, False, False)
        Assert.Equal("VERI", DT.TableName)
        Assert.Equal("Evet", DT.Rows(0)("a_deger"))
        ' (connStr, sql) has the same shape as (sql, tableName).
        Assert.Equal(1, SQL_TABLO(BAG, "SELECT a_deger FROM tbl_parametre WHERE a_prmid = N'" & PRM & "'").Rows.Count)
        Assert.Equal("Evet", Parametre(-1, PRM))
        ' T-SQL's DELETE without FROM (VardiyaAc.vb).
        Assert.True(SQL_KOS(BAG, "DELETE tbl_parametre WHERE a_prmid = N'" & PRM & "'"))
        Assert.Equal("", Parametre(-1, PRM))
    End Sub

    <Fact>
    Public Sub Hata_Kaydedilir_Firlatilmaz()
        Dim SQL As String = "SELECT a_yok FROM tbl_yok"
        Dim DT As DataTable = SQL_TABLO(SQL, "T", False, False, False)
        Assert.Equal(0, DT.Rows.Count)
        Assert.Equal("T", DT.TableName)
        Assert.Equal(SQL, X_SQL_HATASI.Hata_SQL_Cumlesi)
        Assert.Equal(BAG, X_SQL_HATASI.Hata_SQL_Baglantisi)
        Assert.Equal(1146, X_SQL_HATASI.Hata_Kodu)
        Dim SYNC As String = X_SQL_HATASI.Hata_SQL_Hata_SYNC
        Assert.NotEqual("", SYNC)
        ' The licence server refuses: the connection fails and is recorded as a new error.
        Assert.False(SQL_KOS_2005(WebConStr, "UPDATE bayi_satis SET a_durum = 1", False))
        Assert.Equal(WebConStr, X_SQL_HATASI.Hata_SQL_Baglantisi)
        Assert.NotEqual(SYNC, X_SQL_HATASI.Hata_SQL_Hata_SYNC)
    End Sub

    <Fact>
    Public Sub TSQL_Bicimleri_Calisir()
        ' genel.vb doviz_kuru: the latest rate before the date.
        Dim DT As DataTable = SQL_TABLO("SELECT TOP 1 a_tarih, a_spsatis FROM tbl_dovkur WHERE (a_tarih < N'2099-01-01') AND (a_did = 2) ORDER BY a_tarih DESC")
        Assert.Equal(1, DT.Rows.Count)
        Assert.Equal(36.6, DT.Rows(0)("a_spsatis"))
        ' Kartlar.vb: CONVERT and + on text.
        DT = SQL_TABLO("SELECT a_taksay as a_id,  'TAK - ' + CONVERT(nvarchar(10), a_taksay) AS a_adi FROM tbl_001_bankatakor WHERE(a_bankaid = 1) ORDER BY a_taksay", "T", False, False, False)
        Assert.Equal("TAK - 3", DT.Rows(0)("a_adi"))
        ' Satis.Butonlar.vb: INSERT and SELECT SCOPE_IDENTITY() in one string give the new row's id.
        DT = SQL_TABLO_2005(BAG, "INSERT INTO jet_kaylog(a_userid, a_stok_id, a_miktar, a_fiyat) VALUES ( 1, 3, 2, 15) SELECT SCOPE_IDENTITY() AS DEGER ", "T", False, False, False, False)
        Dim ID As Long = CLng(DT.Rows(0)("DEGER"))
        Assert.Equal("3", VT_BILGI("jet_kaylog", "a_id", "a_stok_id", ID))
        SQL_KOS("DELETE FROM jet_kaylog WHERE a_id = " & ID)
    End Sub

    <Fact>
    Public Sub VT_BILGI_Bulur_Bulamaz()
        Assert.Equal("Maden Suyu", VT_BILGI("tbl_001_stok", "a_barkod", "a_adi", "8690000000036"))
        Assert.Equal("", VT_BILGI("tbl_001_stok", "a_barkod", "a_adi", "0000000000000"))
        Assert.Equal(5000.0, VT_BILGI_Double("tbl_001_cari", "a_id", "a_risklim", 2))
        Assert.Equal(0.0, VT_BILGI_Double("tbl_001_cari", "a_id", "a_risklim", 99))
    End Sub
End Class
