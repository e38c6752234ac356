Imports System.Reflection
Imports TelneVik

''' <summary>
''' The sale screen: a scanned barcode becomes a line with its amounts, an edited line is worked
''' out again, a voided line is logged. Needs the database (stubs/SqlServer/mariadb.sh) with its
''' seed: customer 2's price list sells bread (VAT 1%) at 9 with 5% discount.
''' </summary>
Public Class SatisTests
    Implements IDisposable
    Private ReadOnly S As Satis

    Public Sub New()
        B_SQL = "Data Source=127.0.0.1;Initial Catalog=telnevik;Persist Security Info=True;User ID=telnevik;Password=telnevik"
        L_SQL = B_SQL
        KUL.tfrm = "tbl_001_" : KUL.tper = "tbl_001_01_" : KUL.KOD = "1"
        DEPO_LOCAL = 1 : SUBE_LOCAL = 1
        S = New Satis
        S.Show()
        S.Label6.Tag = 2
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        S.Dispose()
    End Sub

    Private Sub Cagir(ByVal Ad As String, ByVal ParamArray Degerler() As Object)
        GetType(Satis).GetMethod(Ad, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(S, If(Degerler.Length = 0, Nothing, Degerler))
    End Sub

    Private Sub Okut(ByVal Miktar As String, ByVal Barkod As String)
        S.TextBox3.Text = Miktar
        S.TextBox2.Text = Barkod
        Cagir("TextBox2_KeyDown", S.TextBox2, New KeyEventArgs(Keys.Enter))
    End Sub

    <Fact>
    Public Sub Barkod_Okutulan_Urun_Satira_Tutarlariyla_Eklenir()
        Okut("2", "8690000000012")
        Assert.Equal(1, S.XGrid1.Rows.Count)
        Assert.Equal("Ekmek", NULA(S.XGrid1, 0, "a_adi"))
        Assert.Equal({2.0, 9.0, 5.0, 18.0, 0.9, 17.1, 0.17, 16.93},
            {"a_mik", "a_fiyat", "a_iskoran", "a_tutar", "a_isktut", "a_net", "a_kdvtut", "a_tutarkdvsiz"}.Select(Function(A) NULD(S.XGrid1, 0, A)).ToArray())
        Assert.Equal("17.10", S.Label5.Text)
        Assert.Equal("1", S.TextBox3.Text)
    End Sub

    ' A discount typed into a line: VAT is taken out of what is left (20% of 27 is 4.50).
    <Fact>
    Public Sub Satirda_Degisen_Iskonto_Satiri_Yeniden_Hesaplar()
        Okut("2", "8690000000036")
        S.XGrid1.GridView1.SetRowCellValue(0, "a_iskoran", 10)
        Assert.Equal({30.0, 3.0, 27.0, 4.5, 22.5},
            {"a_tutar", "a_isktut", "a_net", "a_kdvtut", "a_tutarkdvsiz"}.Select(Function(A) NULD(S.XGrid1, 0, A)).ToArray())
        Assert.Equal("27.00", S.Label5.Text)
    End Sub

    <Fact>
    Public Sub Urun_Iptali_Secili_Satiri_Kaydeder_Ve_Siler()
        Okut("1", "8690000000012")
        Okut("1", "8690000000043")
        S.XGrid1.X_Secili_Satir = 1
        Cagir("UrunIptal")
        Assert.Equal(4L, NULN(SQL_TABLO("SELECT a_stok_id FROM jet_kaylog ORDER BY a_id DESC"), 0, "a_stok_id"))
        Assert.Equal("Ekmek", NULA(S.XGrid1, 0, "a_adi"))
        Assert.Equal(1, S.XGrid1.Rows.Count)
    End Sub
End Class
