Imports System.Diagnostics
Imports TelneVik

''' <summary>
''' Checkout: the payment screen Tahsilat as Satis.F8_Hesap_Al opens it, paid and confirmed
''' through its own handlers. Needs the database (stubs/SqlServer/mariadb.sh) with its seed.
''' </summary>
Public Class TahsilatTests
    Implements IDisposable
    Private Const Baglanti As String = "Data Source=127.0.0.1;Initial Catalog=telnevik;Persist Security Info=True;User ID=telnevik;Password=telnevik"
    Private ReadOnly Y As New Yanitlayici

    Public Sub Dispose() Implements IDisposable.Dispose
        Y.Dispose()
    End Sub

    ' The program's settings after login (firm 001, period 01, till 1, banks 1 and 2, branch 1,
    ' user 1) and the sale screen as F8_Hesap_Al hands it over, its grid holding one DTSatis-shaped
    ' row: the seeded bread, 10 TL at 1% VAT. The screen is shown (Load runs), for a receipt, with
    ' no register and no printing.
    Friend Shared Function Tahsilat_Ac(Optional ByVal Cari As Long = 1, Optional ByVal Ad As String = "Peşin Müşteri") As Tahsilat
        B_SQL = Baglanti : KUL.tfrm = "tbl_001_" : KUL.tper = "tbl_001_01_" : KUL.KOD = "1"
        LKASA1 = 1 : LBANKA1 = 1 : LBANKA2 = 2 : SUBE_LOCAL = 1 : SERI_KASA = False
        Dim DT As New DataTable
        For Each C In "a_id a_mik a_fiyat a_tutar a_kdvoran a_iskoran a_kdvtut a_isktut a_tutarkdvsiz a_net perid a_did a_dkur a_paket a_giskoran a_gisktut".Split(" "c)
            DT.Columns.Add(C, GetType(Double))
        Next
        For Each C In "a_kod a_adi a_birim a_serilot a_seriparti a_serilotmik a_seriack".Split(" "c)
            DT.Columns.Add(C, GetType(String))
        Next
        Dim R = DT.Rows.Add()
        R("a_id") = 1 : R("a_adi") = "Ekmek" : R("a_birim") = "ADET" : R("a_mik") = 1 : R("a_fiyat") = 10 : R("a_tutar") = 10 : R("a_kdvoran") = 1 : R("a_dkur") = 1
        Dim S As New Satis
        S.XGrid1 = New eyaz.XGrid
        S.XGrid1.DataSource = DT
        Dim T As New Tahsilat
        T.GELEN = S
        T.L_Tutar.Text = "10.00"
        T.Label38.Text = Ad
        T.Label38.Tag = Cari
        T.Show()
        T.CheckBox5.Checked = False : T.CheckBox1.Checked = False : T.RB_Fis.Checked = True
        Return T
    End Function

    ' Confirms as the screen's confirm button does; the new receipt's id.
    Private Function Onayla(ByVal T As Tahsilat) As Long
        Dim Once = NULN(SQL_TABLO("SELECT MAX(a_id) AS M FROM tbl_001_01_stkhmas WHERE a_tur = 70"), 0, "M")
        Cagir(T, "PictureBox2_Click")
        Assert.Empty(Y.Gorulen)
        Assert.Equal("1", T.Tag)
        T.Dispose()
        Dim Id = NULN(SQL_TABLO("SELECT MAX(a_id) AS M FROM tbl_001_01_stkhmas WHERE a_tur = 70"), 0, "M")
        Assert.Equal(Once + 1, Id)
        Return Id
    End Function

    ' Takes the sale back as Onayla does when the register refuses it, with its points rows.
    Friend Shared Sub Sil(ByVal Id As Long, Optional ByVal Tur As Long = 70)
        Dim K = SQL_TABLO("SELECT a_etur, a_eid FROM tbl_001_01_faturakapat WHERE a_ftur = " & Tur & " AND a_fid = " & Id)
        For I = 0 To K.Rows.Count - 1
            Call New eyaz.XBanka_Dekontlari().Dekont_Sil(NULN(K, I, "a_etur"), NULN(K, I, "a_eid"))
        Next
        SQL_KOS("DELETE FROM tbl_001_01_faturakapat WHERE a_ftur = " & Tur & " AND a_fid = " & Id)
        SQL_KOS("DELETE FROM tbl_001_puancari WHERE a_fattur = " & Tur & " AND a_fatid = " & Id)
        Dim F As New eyaz.X_Fatura
        F.Fatura_Bul(Tur, Id)
        F.Fatura_Baslik.Her_Turlu_Sil = 1
        Assert.True(F.Fatura_Sil())
        SQL_KOS("DELETE FROM tbl_001_stokdeg WHERE a_ambid = 0")
    End Sub

    ' "Kalanı Nakit Al" puts the remainder in the cash list; confirm writes the receipt (type 70)
    ' and its cash voucher (type 29) into till 1.
    <Fact>
    Public Sub Nakit_Tahsilat_Fis_Ve_Kasa_Fisi_Yazar()
        Dim T = Tahsilat_Ac()
        Cagir(T, "Label8_Click")
        Assert.Equal(1, T.ListBox1.Items.Count)
        Dim Id = Onayla(T)
        Assert.Equal(10.0, NULD(SQL_TABLO("SELECT a_tuttop FROM tbl_001_01_stkhmas WHERE a_tur = 70 AND a_id = " & Id), 0, "a_tuttop"))
        Dim Kasa = SQL_TABLO("SELECT K.a_etur, N.a_kasa_id, N.a_mebla FROM tbl_001_01_faturakapat K INNER JOIN tbl_001_01_nakitgc N ON N.a_tur = K.a_etur AND N.a_id = K.a_eid WHERE K.a_ftur = 70 AND K.a_fid = " & Id)
        Sil(Id)
        Assert.Equal(1, Kasa.Rows.Count)
        Assert.Equal(29L, NULN(Kasa, 0, "a_etur"))
        Assert.Equal(1L, NULN(Kasa, 0, "a_kasa_id"))
        Assert.Equal(10.0, NULD(Kasa, 0, "a_mebla"))
    End Sub

    ' Two cards: each takes its own bank's charge choice, card 1 a single charge, card 2 three
    ' instalments (one bank row each).
    <Fact>
    Public Sub Iki_Kart_Kendi_Taksitini_Alir()
        Dim T = Tahsilat_Ac()
        T.Tsayi4.TextBox1.Text = "4"
        T.Tsayi9.TextBox1.Text = "6"
        T.Label58.Tag = 3
        Dim Id = Onayla(T)
        Dim Banka = SQL_TABLO("SELECT N.a_banka_id, N.a_tektal, N.a_taksay, N.a_mebla FROM tbl_001_01_faturakapat K INNER JOIN tbl_001_01_nakitgc N ON N.a_tur = K.a_etur AND N.a_id = K.a_eid WHERE K.a_ftur = 70 AND K.a_fid = " & Id & " ORDER BY N.a_id")
        Sil(Id)
        Assert.Equal({"1 Tek 1 4", "2 Taksit 3 2", "2 Taksit 3 2", "2 Taksit 3 2"},
            Banka.Rows.Cast(Of DataRow).Select(Function(R) String.Join(" ", R.ItemArray)).ToArray())
    End Sub

    ' The customer button opens the picker, which answers with the card it lists for the text typed.
    Private Sub Musteri_Sec(ByVal T As Tahsilat, ByVal Ara As String)
        Y.Cevaplar("musteri") = Sub(F)
                                    Dim M = DirectCast(F, musteri)
                                    M.TextBox1.Text = Ara
                                    M.Button1.PerformClick()
                                    If M.Visible Then M.Close()
                                End Sub
        Cagir(T, "Label38_DoubleClick")
        Y.Gorulen.Remove("musteri")
    End Sub

    ' A customer picked in the checkout takes an open-account sale: the receipt is his, with no
    ' payment.
    <Fact>
    Public Sub Secilen_Musteriye_Acik_Hesap_Satis_Yazilir()
        Dim T = Tahsilat_Ac()
        Musteri_Sec(T, "yılmaz")
        Assert.Equal("Ahmet Yılmaz 2", T.Label38.Text & " " & T.Label38.Tag)
        Assert.True(T.CheckBox3.Enabled)
        T.CheckBox3.Checked = True
        Dim Id = Onayla(T)
        Dim Cari = NULN(SQL_TABLO("SELECT a_cari_id FROM tbl_001_01_stkhmas WHERE a_tur = 70 AND a_id = " & Id), 0, "a_cari_id")
        Dim Kapama = SQL_TABLO("SELECT a_fid FROM tbl_001_01_faturakapat WHERE a_ftur = 70 AND a_fid = " & Id).Rows.Count
        Sil(Id)
        Assert.Equal(2L, Cari)
        Assert.Equal(0, Kapama)
    End Sub

    ' The risk check looks at the customer picked in the checkout: Mehmet Demir (mode 2) owes 40 of
    ' 50, so a sale of 10 on account reaches his limit and is refused; nothing is written.
    <Fact>
    Public Sub Risk_Limitini_Asan_Acik_Hesap_Satis_Reddedilir()
        Dim T = Tahsilat_Ac()
        Musteri_Sec(T, "C004")
        T.CheckBox3.Checked = True
        Dim Once = NULN(SQL_TABLO("SELECT MAX(a_id) AS M FROM tbl_001_01_stkhmas WHERE a_tur = 70"), 0, "M")
        Cagir(T, "PictureBox2_Click")
        Dim Sonra = NULN(SQL_TABLO("SELECT MAX(a_id) AS M FROM tbl_001_01_stkhmas WHERE a_tur = 70"), 0, "M")
        Dim Etiket = T.Tag
        T.Dispose()
        Assert.Equal(Once, Sonra)
        Assert.Null(Etiket)
        Assert.Equal({"MessageBoxForm"}, Y.Gorulen)
    End Sub

    ' Points: Ayşe Kaya's cash sale of bread earns 1 point on her 5; the next checkout shows the 6
    ' and "Puan" pays them, written as her points spent (puancari type 2) and a customer credit
    ' voucher (23) closing the receipt. A points sale that the register (SYBENOKDV) can't print
    ' is taken back whole: her account and her 5 points are as they were.
    <Fact>
    Public Sub Puan_Kazanilir_Sonraki_Satista_Harcanir()
        Dim Hesap = Function() String.Join(" ", SQL_TABLO("SELECT a_abakiye, a_bbakiye FROM tbl_001_cari WHERE a_id = 3").Rows(0).ItemArray)
        Dim Kip = PRM_KDVBAR
        Dim T = Tahsilat_Ac(3, "Ayşe Kaya")
        Dim Once = Hesap()
        PRM_KDVBAR = "SYBENOKDV" : T.CheckBox5.Checked = True
        Cagir(T, "Label34_Click")
        Cagir(T, "Label8_Click")
        YazarKasa.Genel.sybenoKasa.IsBaglandi = False : ObnoVio.GMPSmartDLL.Hata("FP3_Echo") = ObnoVio.SybenoTanimKodu.NOT_CONNECTED
        Cagir(T, "PictureBox2_Click")
        PRM_KDVBAR = Kip
        Assert.Equal("0", T.Tag)
        T.Dispose()
        Y.Gorulen.Clear()
        Assert.Equal(Once, Hesap())
        T = Tahsilat_Ac(3, "Ayşe Kaya")
        Assert.Equal("5", T.Label43.Text)
        Cagir(T, "Label8_Click")
        Dim Ilk = Onayla(T)
        T = Tahsilat_Ac(3, "Ayşe Kaya")
        Dim Bakiye = T.Label43.Text
        Cagir(T, "Label34_Click")
        Cagir(T, "Label8_Click")
        Dim Son = Onayla(T)
        Dim Puan = SQL_TABLO("SELECT a_fatid, a_tip, a_kpuan, a_hpuan FROM tbl_001_puancari WHERE a_cid = 3 AND a_fatid IN (" & Ilk & ", " & Son & ") ORDER BY a_fatid, a_tip")
        Dim Kapama = SQL_TABLO("SELECT a_etur, a_tutar FROM tbl_001_01_faturakapat WHERE a_ftur = 70 AND a_fid = " & Son & " ORDER BY a_sira")
        Sil(Ilk) : Sil(Son)
        Assert.Equal("6", Bakiye)
        Assert.Equal({Ilk & " 1 1 0", Son & " 1 1 0", Son & " 2 0 6"}, Puan.Rows.Cast(Of DataRow).Select(Function(R) String.Join(" ", R.ItemArray)).ToArray())
        Assert.Equal({"23 6", "29 4"}, Kapama.Rows.Cast(Of DataRow).Select(Function(R) String.Join(" ", R.ItemArray)).ToArray())
    End Sub

    ' A return from the sale screen: bread rung up as -1*barcode totals -10, so Hesap Al opens the
    ' checkout as a refund. The cash is paid out, the expense voucher's details are asked, and the
    ' return (12) holds the quantity returned and its cash payment (30); the register (SYBENOKDV)
    ' prints it as an expense voucher.
    <Fact>
    Public Sub Eksi_Miktarli_Satis_Iade_Olur_Ve_Kasaya_Gider_Pusulasiyla_Gider()
        Dim Onceki = PRM_KDVBAR
        Tahsilat_Ac().Dispose()
        L_SQL = B_SQL : DEPO_LOCAL = 1 : PRM_KDVBAR = "SYBENOKDV" : SERI_KASA = True
        Dim S As New Satis
        S.Show()
        S.Label6.Text = "Ayşe Kaya" : S.Label6.Tag = 3
        S.Urun_Ekle("BARKOD", "-1*8690000000012")
        Dim Tur As String = ""
        Y.Cevaplar("Tahsilat") = Sub(F)
                                     Tur = DirectCast(F, Tahsilat).FormTur
                                     Cagir(F, "Label8_Click")
                                     Cagir(F, "PictureBox2_Click")
                                 End Sub
        Y.Cevaplar("GiderPusulasi") = Sub(F)
                                          Dim G = DirectCast(F, GiderPusulasi)
                                          G.txtAdSoyad.Metin.Text = "Ayşe Kaya" : G.txtFSeri.Metin.Text = "A" : G.txtFSira.Metin.Text = "123"
                                          G.Button1.PerformClick()
                                      End Sub
        Dim Once = NULN(SQL_TABLO("SELECT MAX(a_id) AS M FROM tbl_001_01_stkhmas WHERE a_tur = 12"), 0, "M")
        S.F8_Hesap_Al()
        Dim Id = NULN(SQL_TABLO("SELECT MAX(a_id) AS M FROM tbl_001_01_stkhmas WHERE a_tur = 12"), 0, "M")
        Dim Satir = SQL_TABLO("SELECT a_gc, a_stok_id, a_mik, a_tutar FROM tbl_001_01_stkhdet WHERE a_tur = 12 AND a_id = " & Id)
        Dim Kapama = SQL_TABLO("SELECT a_etur, a_tutar FROM tbl_001_01_faturakapat WHERE a_ftur = 12 AND a_fid = " & Id)
        Dim Kalan = S.XGrid1.Rows.Count
        Sil(Id, 12)
        S.Dispose()
        PRM_KDVBAR = Onceki : SERI_KASA = False
        Assert.Equal("IADE", Tur)
        Assert.Equal({"Tahsilat", "GiderPusulasi"}, Y.Gorulen)
        Assert.Equal(Once + 1, Id)
        Assert.Equal({"G 1 1 10"}, Satir.Rows.Cast(Of DataRow).Select(Function(R) String.Join(" ", R.ItemArray)).ToArray())
        Assert.Equal({"30 10"}, Kapama.Rows.Cast(Of DataRow).Select(Function(R) String.Join(" ", R.ItemArray)).ToArray())
        Assert.Equal(0, Kalan)
        ' The item line: department 1 (its VAT rate is the register's own setting), 1 piece, 10.00.
        Dim Fis = ObnoVio.GMPSmartDLL.SonFis
        Assert.Equal({"TGiderPusulasi", "GIDER PUSULASI|Ayşe Kaya|||Ali Kasiyer|A|123|0", "REVERSE_PAYMENT_CASH|10.00"}, {Fis(0), Fis(1), Fis(3)})
        Assert.StartsWith("|1|", Fis(2))
        Assert.EndsWith("|1|10.00", Fis(2))
    End Sub

    ' The defaults: an invoice (Öndeğer Belge, set as Load sets it) to the walk-in customer through
    ' the SYBENOKDV register. The walk-in card's identity number goes on the register's invoice and
    ' the sale completes.
    <Fact>
    Public Sub Pesin_Musteriye_Varsayilan_Fatura_Yazarkasadan_Kesilir()
        Dim Onceki = PRM_KDVBAR
        Dim T = Tahsilat_Ac()
        PRM_KDVBAR = "SYBENOKDV"
        T.CheckBox5.Checked = True
        T.IlkYukle = True : T.RB_Fatura.Checked = True
        Cagir(T, "Label8_Click")
        Dim Once = NULN(SQL_TABLO("SELECT MAX(a_id) AS M FROM tbl_001_01_stkhmas WHERE a_tur = 10"), 0, "M")
        Cagir(T, "PictureBox2_Click")
        Dim Id = NULN(SQL_TABLO("SELECT MAX(a_id) AS M FROM tbl_001_01_stkhmas WHERE a_tur = 10"), 0, "M")
        Dim Etiket = T.Tag
        Dim Fis = ObnoVio.GMPSmartDLL.SonFis
        T.Dispose()
        If Id > Once Then Sil(Id, 10)
        PRM_KDVBAR = Onceki
        Assert.Empty(Y.Gorulen)
        Assert.Equal("1", Etiket)
        Assert.Equal(Once + 1, Id)
        Assert.Equal({"TInvoice", "FATURA 0||11111111111|", "PAYMENT_CASH|10.00"}, {Fis(0), Fis(1), Fis.Last()})
    End Sub

    ' "Onayda Yazdır" on the dot-matrix printer: the receipt is laid out from fis.sql and the seed's
    ' layout rows and handed to sfatyaz.bat, whose stand-in keeps the job under basilan/.
    <Fact>
    Public Sub Onayda_Fis_Nokta_Vuruslu_Yaziciya_Satirlariyla_Basilir()
        Dim Klasor = IO.Directory.GetCurrentDirectory()
        IO.Directory.SetCurrentDirectory(IO.Path.GetDirectoryName(GetType(TahsilatTests).Assembly.Location))
        Dim T = Tahsilat_Ac()
        T.CheckBox1.Checked = True : T.Dot_Bas.Checked = True : T.Laz_Bas.Checked = False
        Cagir(T, "Label8_Click")
        Dim Id = Onayla(T)
        Dim Is_ = Dosya_Bekle("basilan", "*-1-70-" & Id & ".txt")
        Dim Basilan = If(Is_.Length > 0, IO.File.ReadAllLines(Is_(0)), Is_)
        For Each D In Is_ : IO.File.Delete(D) : Next
        Sil(Id)
        IO.Directory.SetCurrentDirectory(Klasor)
        Assert.Equal({Yasla(Id, 20, "SOL") & Yasla(TTAR.TARIH, 20, "SAG"), Yasla("Pesin Musteri", 40, "SOL"), "",
            Yasla("Ekmek", 20, "SOL") & Yasla("1", 5, "SAG") & Yasla("10.00", 15, "SAG"), "", Yasla("Toplam:", 20, "SOL") & Yasla("10.00", 20, "SAG")}, Basilan)
    End Sub

    ' A serial register (telnevik.ini's KDV mode): its stand-in (stubs/SeriKasa), started in a
    ' folder of its own, writes kdvbarkod.ini there, which the program reads at login (KDV_BARKOD);
    ' the confirmed receipt reaches the device as its department's code line and the amount in
    ' hundredths; in BARKOD mode, 1.5 of an item goes once, as its barcode and its whole total.
    <Fact>
    Public Sub Seri_Yazarkasaya_Satis_Satirlari_Gider()
        Dim Onceki = IO.Directory.GetCurrentDirectory(), Kip = PRM_KDVBAR
        Dim Klasor = IO.Path.Combine(IO.Path.GetTempPath(), "telnevik-seri")
        Dim Betik = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(TahsilatTests).Assembly.Location), "..", "..", "..", "..", "..", "stubs", "SeriKasa", "seri_kasa.sh")
        IO.Directory.CreateDirectory(Klasor)
        IO.File.Delete(IO.Path.Combine(Klasor, "seri_kasa.log"))
        Process.Start("bash", """" & Betik & """ """ & Klasor & """").WaitForExit()
        Dim T = Tahsilat_Ac()
        IO.Directory.SetCurrentDirectory(Klasor)
        Dim A As New Ana
        A.KDV_BARKOD()
        A.Dispose()
        PRM_KDVBAR = "KDV" : T.CheckBox5.Checked = True
        Cagir(T, "Label8_Click")
        Dim Id = Onayla(T)
        Dim T2 = Tahsilat_Ac()
        Dim Satir = DirectCast(T2.GELEN.XGrid1.DataSource, DataTable).Rows(0)
        Satir("a_mik") = 1.5 : Satir("a_tutar") = 15 : T2.L_Tutar.Text = "15.00"
        PRM_KDVBAR = "BARKOD" : T2.CheckBox5.Checked = True
        Cagir(T2, "Label8_Click")
        Dim Id2 = Onayla(T2)
        Dim Alinan As String() = {}
        For I = 1 To 50
            If IO.File.Exists("seri_kasa.log") Then Alinan = IO.File.ReadAllLines("seri_kasa.log")
            If Alinan.Length >= 4 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Process.Start("bash", """" & Betik & """ stop """ & Klasor & """").WaitForExit()
        Sil(Id) : Sil(Id2)
        IO.Directory.SetCurrentDirectory(Onceki) : PRM_KDVBAR = Kip : SERI_KASA = False
        Assert.Equal({"1", " 1000", "8690000000012", " 1500"}, Alinan)
    End Sub

    ' The note box brings up the program's on-screen keyboard (klavyenumpadsiz); its "A", "Ü" and
    ' "Ş" keys are clicked with the mouse (xdotool, which also gives the window the input focus, as
    ' a window manager would): the focus stays in the note and the letters are typed there.
    <Fact>
    Public Sub Not_Kutusu_Klavyesi_Nota_Yazar()
        Dim T = Tahsilat_Ac()
        Process.Start("xdotool", "windowfocus --sync " & T.Handle.ToInt64).WaitForExit()
        Bekle()
        T.TextBox2.Metin.Focus()
        Bekle()
        Assert.True(T.Klavyenumpadsiz1.Visible)
        For Each Tus In {T.Klavyenumpadsiz1.BTA, T.Klavyenumpadsiz1.BTU1, T.Klavyenumpadsiz1.BTS1}
            Tikla(Tus.PointToScreen(New Drawing.Point(Tus.Width \ 2, Tus.Height \ 2)))
        Next
        Assert.True(T.TextBox2.Metin.Focused)
        Assert.Equal("AÜŞ", T.TextBox2.Metin.Text)
        T.Dispose()
    End Sub

    ' A mouse click at a point of the screen (xdotool), and its events let arrive.
    Friend Shared Sub Tikla(ByVal P As Drawing.Point)
        Process.Start("xdotool", "mousemove --sync " & P.X & " " & P.Y & " click 1").WaitForExit()
        Bekle()
    End Sub

    ' Lets the X server's focus and mouse events arrive.
    Friend Shared Sub Bekle()
        For I = 1 To 20
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Next
    End Sub
End Class
