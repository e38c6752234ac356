Imports System.Diagnostics
Imports TelneVik

''' <summary>
''' Customers and money: Cari_Tahsilat (Ana's Tahsilat and Ödeme), the caller-ID listener with its
''' modem stand-in, and the countries and districts screens of Tanımlar. Needs the database
''' (stubs/SqlServer/mariadb.sh) with its seed.
''' </summary>
Public Class MusteriTests
    Implements IDisposable
    Private ReadOnly Y As New Yanitlayici

    Public Sub New()
        B_SQL = "Data Source=127.0.0.1;Initial Catalog=telnevik;Persist Security Info=True;User ID=telnevik;Password=telnevik"
        L_SQL = B_SQL : KUL.tfrm = "tbl_001_" : KUL.tper = "tbl_001_01_" : KUL.KOD = "1"
        SUBE_LOCAL = 1 : LKASA1 = 1 : LBANKA1 = 1
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Y.Dispose()
    End Sub

    ' Ana's item as a user takes it: the customer's code and Enter, the amount, till or bank, Kaydet.
    Private Shared Sub Kaydet(ByVal Tur As String, ByVal Banka As Boolean, ByVal Tutar As Double, Optional ByVal Cekim As Integer = -1)
        Dim F As New Cari_Tahsilat With {.TUR = Tur}
        F.Show()
        F.TextBox1.Text = "C003"
        Cagir(F, "TextBox1_KeyDown", New KeyEventArgs(Keys.Enter))
        F.RadioButton2.Checked = Banka
        F.Label7.Tag = Cekim
        F.Tsayi1.TextBox1.Text = Tutar.ToString()
        F.Button2.PerformClick()
        F.Dispose()
    End Sub

    ' Rapor_CListe as RaporVardiya opens it for the shift: type, place, amount, customer, user.
    Private Shared Function Rapor(ByVal Tur As Long) As String()
        Dim R As New Rapor_CListe With {.IDD = VARDIYAID, .Tur = Tur}
        R.Show()
        Dim DT = DirectCast(R.DGV1.DataSource, DataTable)
        R.Dispose()
        Return DT.Rows.Cast(Of DataRow).Select(Function(S) String.Join(" ", S("a_tur"), S("Ref_Adi"), S("a_mebla"), S("a_adi"), S("a_user"))).OrderBy(Function(S) S).ToArray()
    End Function

    Private Shared Function Bakiyeler() As Double()
        Return {"tbl_001_cari WHERE a_id = 3", "tbl_001_kasa WHERE a_id = 1", "tbl_001_banka WHERE a_id = 1"}.SelectMany(
            Function(T) SQL_TABLO("SELECT a_bbakiye, a_abakiye FROM " & T).Rows(0).ItemArray.Select(Function(V) If(IsDBNull(V), 0, CDbl(V)))).ToArray()
    End Function

    ' Ayşe Kaya pays 100 in cash and 60 by card in three instalments, and is paid 30 in cash and
    ' 20 from the bank, in one shift: her account, the till and the bank move, and the shift's
    ' collection and payment reports list each voucher (the card once per instalment).
    <Fact>
    Public Sub Cari_Tahsilat_Ve_Odeme_Kasa_Ve_Bankadan_Bakiyeleri_Yurutur()
        VARDIYAID = 1616
        Dim Once = Bakiyeler()
        Kaydet("Tahsil", False, 100) : Kaydet("Tahsil", True, 60, 3) : Kaydet("Tediye", False, 30) : Kaydet("Tediye", True, 20)
        Dim Fark = Bakiyeler().Select(Function(B, I) B - Once(I)).ToArray()
        Dim Tahsil = Rapor(10), Odeme = Rapor(12)
        Dim Fisler = SQL_TABLO("SELECT a_tur, a_id FROM tbl_001_01_nakitgc WHERE a_var_id = 1616")
        For I = 0 To Fisler.Rows.Count - 1
            Call New eyaz.XBanka_Dekontlari().Dekont_Sil(NULN(Fisler, I, "a_tur"), NULN(Fisler, I, "a_id"))
        Next
        VARDIYAID = 0
        Assert.Empty(Y.Gorulen)
        Assert.Equal({50.0, 160, 100, 30, 60, 20}, Fark)
        Assert.Equal({"29 Merkez Kasa 100 Ayşe Kaya Yönetici", "65 Deneme Bankası 20 Ayşe Kaya Yönetici", "65 Deneme Bankası 20 Ayşe Kaya Yönetici",
            "65 Deneme Bankası 20 Ayşe Kaya Yönetici"}, Tahsil)
        Assert.Equal({"28 Deneme Bankası 20 Ayşe Kaya Yönetici", "30 Merkez Kasa 30 Ayşe Kaya Yönetici"}, Odeme)
    End Sub

    ' A call on the modem (its stand-in stubs/Modem, started in a folder of its own where it writes
    ' PORT.INI) is listed and opens the card of the seed customer with that phone; "..." picks her
    ' group in CARIHG, which ends leaving the card usable, and Kaydet keeps her identity number.
    ' Another customer picked on the card then keeps his own point multiplier when saved.
    <Fact>
    Public Sub Arayan_Numara_Musteri_Kartini_Acar()
        SQL_KOS("UPDATE tbl_001_cari SET a_puancarp = 3 WHERE a_id = 3")
        Dim Onceki = IO.Directory.GetCurrentDirectory()
        Dim Klasor = IO.Path.Combine(IO.Path.GetTempPath(), "telnevik-modem")
        Dim Betik = """" & IO.Path.Combine(IO.Path.GetDirectoryName(GetType(MusteriTests).Assembly.Location), "..", "..", "..", "..", "..", "stubs", "Modem", "modem.sh") & """ "
        IO.Directory.CreateDirectory(Klasor)
        Process.Start("bash", Betik & """" & Klasor & """").WaitForExit()
        IO.Directory.SetCurrentDirectory(Klasor)
        Dim D As New Dinleyici
        D.Show()
        IO.Directory.SetCurrentDirectory(Onceki)
        Process.Start("bash", Betik & "call 03120000002 """ & Klasor & """").WaitForExit()
        Dim I As Info_1 = Nothing
        For N = 1 To 50
            Application.DoEvents()
            I = Application.OpenForms.OfType(Of Info_1).FirstOrDefault()
            If I IsNot Nothing Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Process.Start("bash", Betik & "stop """ & Klasor & """").WaitForExit()
        Dim Arama = D.ListBox1.Items.Cast(Of String).Select(Function(S) S.Split(" "c).Last()).ToArray()
        D.Dispose()
        Assert.NotNull(I)
        Dim Kart = I.K_ID.Text & " " & I.ADI.Text
        SQL_KOS("INSERT INTO tbl_001_carihg (a_adi, a_oran) VALUES ('Toptan', 5)")
        Y.Cevaplar("CARIHG") = Sub(F) DirectCast(F, CARIHG).Button4.PerformClick()
        I.SimpleButton1.PerformClick()
        Dim Acik = I.Enabled
        I.Button1.PerformClick()
        Dim Kayit = SQL_TABLO("SELECT a_hgrp, a_tckimlik FROM tbl_001_cari WHERE a_id = 3").Rows(0).ItemArray
        Y.Cevaplar("musteri") = Sub(F)
                                    Dim M = DirectCast(F, musteri)
                                    M.TextBox1.Text = "Ahmet" : M.Button1.PerformClick()
                                End Sub
        I.Button5.PerformClick()
        I.Button1.PerformClick()
        Dim Carpan = Satirlar("SELECT a_adi, a_puancarp FROM tbl_001_cari WHERE a_id IN (2, 3) ORDER BY a_id")
        I.Dispose()
        SQL_KOS("DELETE FROM tbl_001_carihg") : SQL_KOS("UPDATE tbl_001_cari SET a_hgrp = NULL, a_puancarp = 1 WHERE a_id IN (2, 3)")
        Assert.Equal({"03120000002"}, Arama)
        Assert.Equal("ESKİ KAYIT Ayşe Kaya", Kart)
        Assert.Equal({"Toptan", "12345678901"}, Kayit)
        Assert.True(Acik)
        Assert.Equal({"Ahmet Yılmaz 1", "Ayşe Kaya 3"}, Carpan)
    End Sub

    ' Tanımlar's "Ülkeler" adds a country by its code and name, its picker ULKE_Y finds it again
    ' (ending leaving the screen usable); "İl / İlçe" adds a district to the first province listed.
    <Fact>
    Public Sub Ulke_Ve_Ilce_Eklenir()
        Dim T As New Tanim
        Cagir(T, "Lbl_Ulke_Click") : Cagir(T, "Lbl_Il_Click")
        Dim U = Application.OpenForms.OfType(Of ULKE).Single()
        U.TextBox1.Text = "DE" : U.B_BUL.PerformClick()
        U.TextBox2.Text = "Almanya" : U.B_KAYIT.PerformClick()
        Y.Cevaplar("ULKE_Y") = Sub(F)
                                   Dim S = DirectCast(F, ULKE_Y)
                                   S.TextBox1.Text = "Alm" : S.XBUL.PerformClick() : S.XSEC.PerformClick()
                               End Sub
        U.B_ARA.PerformClick()
        Dim Secilen = U.KKON.Text & " " & U.TextBox2.Text, Acik = U.Enabled
        ' An emptied code after a lookup starts a new country; the one found stays.
        U.TextBox1.Text = "" : U.B_BUL.PerformClick()
        U.TextBox2.Text = "Fransa" : U.B_KAYIT.PerformClick()
        Dim Ulkeler = Satirlar("SELECT a_adi FROM tbl_ulke WHERE a_adi IN ('Almanya', 'Fransa') ORDER BY a_adi")
        Dim IL = Application.OpenForms.OfType(Of ulkeil).Single()
        IL.Tmetin3.Metin.Text = "Çankaya" : IL.Tmetin4.Metin.Text = "1" : IL.Button6.PerformClick()
        Dim Ilce = Satirlar("SELECT S.a_adi, I.a_adi AS ilce FROM tbl_ilce I INNER JOIN tbl_sehir S ON S.a_id = I.a_bid")
        U.Dispose() : IL.Dispose() : T.Dispose()
        SQL_KOS("DELETE FROM tbl_ulke WHERE a_adi IN ('Almanya', 'Fransa')") : SQL_KOS("DELETE FROM tbl_ilce")
        Assert.Equal("ESKİ KAYIT Almanya", Secilen)
        Assert.Equal({"Almanya", "Fransa"}, Ulkeler)
        Assert.True(Acik)
        Assert.Equal({"Ankara Çankaya"}, Ilce)
    End Sub
End Class
