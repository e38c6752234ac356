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
        ' With leading zeros dropped (the BARKOD SIFIR setting), a code that starts with a letter stays whole.
        PRM_BARSIFIR = "E"
        Using Y As New Yanitlayici
            Okut("1", "S003")
            PRM_BARSIFIR = ""
            Assert.Empty(Y.Gorulen)
        End Using
        Assert.Equal("Maden Suyu", NULA(S.XGrid1, 1, "a_adi"))
    End Sub

    ' A depot without negative stock: a package is refused when one of its parts already on the
    ' receipt runs out, each part measured by its own stock (20 notebooks, 10 a package, make 2);
    ' an item not yet on the receipt is refused for more than its stock (100 loaves).
    <Fact>
    Public Sub Paket_Her_Parcasinin_Kendi_Stoguyla_Sinanir()
        SQL_KOS("INSERT INTO tbl_001_stok (a_id, a_tur, a_kod, a_adi, a_barkod, a_birim, a_akpas, a_ykasa, a_sfiyat) VALUES (99, 'PAKET', 'P099', 'Paket', '8690000000999', 'ADET', 'Aktif', '1', 70)")
        SQL_KOS("INSERT INTO tbl_001_01_uagacmas (a_id, a_tur, a_cari_id, a_pakettur) VALUES (99, 1, 99, '0')")
        SQL_KOS("INSERT INTO tbl_001_01_uagacdet (a_id, a_tur, a_stok_id, a_mik) VALUES (99, 1, 1, 1), (99, 1, 4, 10)")
        SQL_KOS("UPDATE tbl_001_ambar SET a_negatif_izin = 0 WHERE a_id = 1")
        Dim Gorulen As Integer
        Using Y As New Yanitlayici
            Okut("3", "8690000000043")
            Okut("1", "8690000000999")
            Okut("101", "8690000000012")
            Gorulen = Y.Gorulen.Count
        End Using
        SQL_KOS("UPDATE tbl_001_ambar SET a_negatif_izin = 1 WHERE a_id = 1")
        SQL_KOS("DELETE FROM tbl_001_01_uagacdet WHERE a_id = 99")
        SQL_KOS("DELETE FROM tbl_001_01_uagacmas WHERE a_id = 99")
        SQL_KOS("DELETE FROM tbl_001_stok WHERE a_id = 99")
        Assert.Equal(2, Gorulen)
        Assert.Equal(1, S.XGrid1.Rows.Count)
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

    ' The line is voided while its name cell's editor is open: the void is logged, the line goes,
    ' and the next line keeps its own name when the grid's editing ends.
    <Fact>
    Public Sub Urun_Iptali_Secili_Satiri_Kaydeder_Ve_Siler()
        Okut("1", "8690000000012")
        Okut("1", "8690000000043")
        Dim G = DirectCast(S.XGrid1.GridControl1.Controls(0), DataGridView)
        G.CurrentCell = G(G.Columns.Cast(Of DataGridViewColumn).First(Function(K) K.DataPropertyName = "a_adi").Index, 0)
        G.BeginEdit(True)
        Cagir("UrunIptal")
        G.EndEdit()
        Assert.Equal(1L, NULN(SQL_TABLO("SELECT a_stok_id FROM jet_kaylog ORDER BY a_id DESC"), 0, "a_stok_id"))
        Assert.Equal("Defter", NULA(S.XGrid1, 0, "a_adi"))
        Assert.Equal(1, S.XGrid1.Rows.Count)
    End Sub

    ' After a void the line that took its place is the focused one: its name edited, a second void
    ' logs and removes it, not the line below.
    <Fact>
    Public Sub Ikinci_Iptal_Yerine_Gelen_Satiri_Siler()
        For Each B In {"8690000000036", "8690000000043", "8690000000012", "8690000000029"} : Okut("1", B) : Next
        Dim G = DirectCast(S.XGrid1.GridControl1.Controls(0), DataGridView)
        Dim Ad = G.Columns.Cast(Of DataGridViewColumn).First(Function(K) K.DataPropertyName = "a_adi").Index
        G.CurrentCell = G(Ad, 1)
        G.BeginEdit(True)
        Cagir("UrunIptal")
        G.CurrentCell = G(Ad, 1)
        G.BeginEdit(True)
        G.EditingControl.Text = "abc"
        Cagir("UrunIptal")
        Dim Kayit = SQL_TABLO("SELECT a_stok_id FROM jet_kaylog ORDER BY a_id DESC")
        Assert.Equal({1L, 4L}, {0, 1}.Select(Function(I) NULN(Kayit, I, "a_stok_id")).ToArray())
        Assert.Equal({"Maden Suyu", "Süt 1 L"}, {0, 1}.Select(Function(I) NULA(S.XGrid1, I, "a_adi")).ToArray())
    End Sub

    ' A voided line's number is not given again: after the first line goes, the next is 3.
    <Fact>
    Public Sub Iptalden_Sonra_Satir_Numarasi_Tekrarlanmaz()
        Okut("1", "8690000000012")
        Okut("1", "8690000000043")
        S.XGrid1.X_Secili_Satir = 0
        Cagir("UrunIptal")
        Okut("1", "8690000000012")
        Assert.Equal({2L, 3L}, {NULN(S.XGrid1, 0, "a_sira"), NULN(S.XGrid1, 1, "a_sira")})
    End Sub

    ' Hovering over each bottom label gives it Ana's menu colour and shows its picture; leaving
    ' restores both.
    <Fact>
    Public Sub Alt_Etiketler_Uzerine_Gelince_Renk_Ve_Resim()
        Dim Olay = Function(Ad As String) GetType(Control).GetMethod(Ad, BindingFlags.Instance Or BindingFlags.NonPublic)
        For Each Cift In {Tuple.Create(S.Label28, S.P_Aski), Tuple.Create(S.Label29, S.P_Biptal), Tuple.Create(S.Label30, S.P_Uiptal)}
            Olay("OnMouseHover").Invoke(Cift.Item1, {EventArgs.Empty})
            Assert.Equal(Drawing.ColorTranslator.FromHtml("#bf5bb8"), Cift.Item1.ForeColor)
            Assert.True(Cift.Item2.Visible)
            Olay("OnMouseLeave").Invoke(Cift.Item1, {EventArgs.Empty})
            Assert.Equal(Drawing.ColorTranslator.FromHtml("#8d8d8d"), Cift.Item1.ForeColor)
            Assert.False(Cift.Item2.Visible)
        Next
    End Sub

    ' "Teklif Yaz" writes the sale as a type 15 document with its lines, unapproved: no stock
    ' moves, and the sale stays on screen. With the dot-matrix printer on it prints its lines.
    <Fact>
    Public Sub Teklif_Satirlariyla_Yazilir_Stok_Oynamaz()
        Okut("2", "8690000000012")
        Okut("1", "8690000000036")
        Dim Stok = Function() NULD(SQL_TABLO("SELECT a_kalan FROM tbl_001_stokdeg WHERE a_ambid = 1 AND a_id = 1"), 0, "a_kalan")
        Dim Once = Stok()
        Dim Klasor = IO.Directory.GetCurrentDirectory()
        IO.Directory.SetCurrentDirectory(IO.Path.GetDirectoryName(GetType(SatisTests).Assembly.Location))
        PRM_YAZICIDOT = True
        Using Y As New Yanitlayici
            S.btn_TeklifYaz.PerformClick()
        End Using
        PRM_YAZICIDOT = False
        Dim Id = NULN(SQL_TABLO("SELECT MAX(a_id) AS M FROM tbl_001_01_stkhmas WHERE a_tur = 15"), 0, "M")
        Dim Baslik = SQL_TABLO("SELECT a_cari_id, a_tuttop FROM tbl_001_01_stkhmas WHERE a_tur = 15 AND a_id = " & Id)
        Dim Satirlar = SQL_TABLO("SELECT a_stok_id, a_mik FROM tbl_001_01_stkhdet WHERE a_tur = 15 AND a_id = " & Id & " ORDER BY a_sira")
        Dim Kesin = NULN(SQL_TABLO("SELECT a_kesin FROM tbl_001_01_stkcmas WHERE a_tur = 15 AND a_id = " & Id), 0, "a_kesin")
        Dim Is_ = Dosya_Bekle("basilan", "*-1-15-" & Id & ".txt")
        Dim Basilan = If(Is_.Length > 0, IO.File.ReadAllLines(Is_(0)), Is_)
        For Each D In Is_ : IO.File.Delete(D) : Next
        IO.Directory.SetCurrentDirectory(Klasor)
        For Each T In {"stkhdet", "stkhmas", "stkcmas"}
            SQL_KOS("DELETE FROM tbl_001_01_" & T & " WHERE a_tur = 15 AND a_id = " & Id)
        Next
        Assert.Equal(2L, NULN(Baslik, 0, "a_cari_id"))
        Assert.Equal(32.1, NULD(Baslik, 0, "a_tuttop"))
        Assert.Equal({"1 2", "3 1"}, Satirlar.Rows.Cast(Of DataRow).Select(Function(R) String.Join(" ", R.ItemArray)).ToArray())
        Assert.Equal(0L, Kesin)
        Assert.Equal(Once, Stok())
        Assert.Equal(2, S.XGrid1.Rows.Count)
        Assert.Equal(Yasla("Maden Suyu", 20, "SOL") & Yasla("1", 5, "SAG") & Yasla("15.00", 15, "SAG"), Basilan(4))
    End Sub

    ' The group panel: a group button opens its items, an item's button rings it up.
    <Fact>
    Public Sub Grup_Dugmesi_Urununu_Ekler()
        Dim Dugme = Function(Metin As String) S.ButPan1.Panel3.Controls.OfType(Of pButton).First(Function(B) B.Visible AndAlso B.Metin = Metin)
        Dugme("Gıda").Button1.PerformClick()
        Dugme("Ekmek").Button1.PerformClick()
        Assert.Equal(1, S.XGrid1.Rows.Count)
        Assert.Equal("Ekmek", NULA(S.XGrid1, 0, "a_adi"))
    End Sub

    ' The customer box takes a card's code or its barcode and makes it the sale's customer; an
    ' unknown code is refused with a message and the customer stays.
    <Fact>
    Public Sub Musteri_Kodu_Satisin_Musterisi_Olur_Bilinmeyen_Reddedilir()
        Dim Gir = Sub(Kod As String)
                      S.TextBox1.Text = Kod
                      Cagir("TextBox1_KeyDown", S.TextBox1, New KeyEventArgs(Keys.Enter))
                  End Sub
        Gir("C003")
        Assert.Equal("Ayşe Kaya 3", S.Label6.Text & " " & S.Label6.Tag)
        SQL_KOS("UPDATE tbl_001_cari SET a_barkod = '2000000000017' WHERE a_id = 2")
        Gir("2000000000017")
        SQL_KOS("UPDATE tbl_001_cari SET a_barkod = NULL WHERE a_id = 2")
        Assert.Equal("Ahmet Yılmaz 2", S.Label6.Text & " " & S.Label6.Tag)
        Using Y As New Yanitlayici
            Gir("X999")
            Assert.Single(Y.Gorulen)
        End Using
        Assert.Equal("Ahmet Yılmaz 2", S.Label6.Text & " " & S.Label6.Tag)
    End Sub
End Class
