Imports TelneVik

''' <summary>
''' Instalment collection (TAKSIT_ODE, Cari_Tahsilat's "Taksit Tahsilatı") and the customer notes it
''' shows, on Ayşe Kaya's plan for invoice 9001 as TAKSIT's Kaydet writes it: three instalments of
''' 100 a month apart from today. Needs the database (stubs/SqlServer/mariadb.sh) with its seed.
''' </summary>
Public Class TaksitOdeTests
    Implements IDisposable
    Private ReadOnly Y As New Yanitlayici
    Private ReadOnly Kultur As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
    Private ReadOnly Klasor As String = IO.Directory.GetCurrentDirectory()

    Public Sub New()
        B_SQL = "Data Source=127.0.0.1;Initial Catalog=telnevik;Persist Security Info=True;User ID=telnevik;Password=telnevik"
        L_SQL = B_SQL : KUL.tfrm = "tbl_001_" : KUL.tper = "tbl_001_01_" : KUL.KOD = "1"
        SUBE_LOCAL = 1 : LKASA1 = 1 : LBANKA1 = 1 : KUL.ID_KASA = 0
        ' The program's dates are dd.MM.yyyy, as run.sh starts it (hy-AM); the printer stand-in is in the build folder.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("hy-AM")
        IO.Directory.SetCurrentDirectory(IO.Path.GetDirectoryName(GetType(TaksitOdeTests).Assembly.Location))
        SQL_KOS("INSERT INTO tbl_001_01_stkhmas (a_tur, a_id, a_kod, a_cari_id, a_tarih, a_tuttop) VALUES (10, 9001, 'T9001', 3, CURDATE(), 300)")
        SQL_KOS("INSERT INTO tbl_001_caritaksit (a_cari_id, a_tur, a_id, a_tarih, a_tutar, a_taksay, a_taktut) VALUES (3, 10, 9001, CURDATE(), 300, 3, 100)")
        For S = 0 To 2
            SQL_KOS("INSERT INTO tbl_001_01_takdet (a_tur, a_id, a_sira, a_cari, a_tbtarih, a_tutar, a_gun, a_ttarih, a_borcu, a_odenen, a_kalan, a_otarih)" &
                    " VALUES (10, 9001, " & S & ", 3, CURDATE(), 300, " & 30 * (S + 1) & ", CURDATE() + INTERVAL " & S & " MONTH, 100, 0, 100, CURDATE() + INTERVAL " & S & " MONTH)")
        Next
        ' The statement check on Kaydet and Çıkış asks whether to go on: Evet.
        Y.Cevaplar("MessageBoxForm") = Sub(F) F.DialogResult = DialogResult.Yes
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Y.Dispose()
        Dim Fisler = SQL_TABLO("SELECT a_tur, a_id FROM tbl_001_01_nakitgc WHERE a_yer = 'TAKSIT' AND a_cari_id = 3")
        For I = 0 To Fisler.Rows.Count - 1
            Call New eyaz.XBanka_Dekontlari().Dekont_Sil(NULN(Fisler, I, "a_tur"), NULN(Fisler, I, "a_id"))
        Next
        For Each T In {"tbl_001_01_takdet", "tbl_001_01_takdetode", "tbl_001_01_nots", "tbl_001_01_stkhmas", "tbl_001_caritaksit"}
            SQL_KOS("DELETE FROM " & T & " WHERE a_id = 9001")
        Next
        SQL_KOS("UPDATE tbl_001_cari SET a_ack = NULL WHERE a_id = 3")
        IO.Directory.SetCurrentDirectory(Klasor)
        Threading.Thread.CurrentThread.CurrentCulture = Kultur
    End Sub

    ' Ayşe Kaya's code and Enter, as a user picks her, with the instalments of a year listed.
    Private Shared Sub Sec(ByVal T As TAKSIT_ODE)
        T.TbTarih2.TextBox1.Text = TTAR.KTAR(Today.AddYears(1))
        T.TextBox6.Text = "C003"
        Cagir(T, "TextBox6_KeyPress", New KeyPressEventArgs(Chr(13)))
        Cagir(T, "TextBox6_LostFocus")
    End Sub

    ' Şimdi Ödenen on an instalment's row, then Kaydet.
    Private Shared Sub Ode(ByVal T As TAKSIT_ODE, ByVal Satir As Integer, ByVal Tutar As Double)
        T.XGrid1.X_Secili_Satir = Satir
        T.XGrid1.GridView1.SetRowCellValue(Satir, "a_sodenen", Tutar)
        T.B_KAYIT.PerformClick()
    End Sub

    ' The instalments (paid, left), their payments (paid, voucher type) and the vouchers.
    Private Shared Function Durum() As String()
        Return {"SELECT a_sira, a_odenen, a_kalan FROM tbl_001_01_takdet WHERE a_id = 9001 ORDER BY a_sira",
                "SELECT a_sira, a_osira, a_odenen, a_otur FROM tbl_001_01_takdetode WHERE a_id = 9001 ORDER BY a_sira",
                "SELECT a_tur, a_mebla FROM tbl_001_01_nakitgc WHERE a_yer = 'TAKSIT' AND a_cari_id = 3 ORDER BY a_tur"}.Select(
            Function(S) String.Join(" | ", Satirlar(S))).ToArray()
    End Function

    ' Cari_Tahsilat's "Taksit Tahsilatı" opens TAKSIT_ODE on the settings' till; Ayşe Kaya pays 40
    ' of her first instalment in cash and all of the second by bank, the receipt and the dot-matrix
    ' voucher (Dekont) go to the printer stand-in, "İptal" on the second instalment takes its
    ' payment back, and Çıkış ends the dialog leaving Cari_Tahsilat usable.
    <Fact>
    Public Sub Taksit_Kismen_Ve_Tamamen_Odenir_Odeme_Iptal_Edilir()
        Dim Hata As Exception = Nothing, Kasa = "", Odeme As String() = Nothing, Iptal As String() = Nothing
        Y.Cevaplar("TAKSIT_ODE") = Sub(F)
                                       Dim T = DirectCast(F, TAKSIT_ODE)
                                       Try
                                           Kasa = T.Label15.Text
                                           Sec(T)
                                           Ode(T, 0, 40)
                                           T.ComboBox1.SelectedIndex = 1 : T.TextBox11.Text = "062" : Cagir(T, "TextBox11_LostFocus")
                                           Ode(T, 1, 100)
                                           Odeme = Durum()
                                           T.Button7.PerformClick()
                                           T.Button18.PerformClick()
                                           T.XGrid1.X_Secili_Satir = 1 : T.XGrid1.GridControl1.ContextMenu.MenuItems(0).PerformClick() : T.DG1.Select(0) : T.Button5.PerformClick()
                                           Iptal = Durum()
                                       Catch ex As Exception
                                           Hata = ex
                                       End Try
                                       T.B_CIK.PerformClick()
                                   End Sub
        Dim C As New Cari_Tahsilat With {.TUR = "Tahsil"}
        C.Show()
        C.Button4.PerformClick()
        Dim Acik = C.Enabled
        C.Dispose()
        Dim Basilan = Dosya_Bekle("basilan", "*-OUT.TXT")
        Dim Fis = If(Basilan.Length > 0, IO.File.ReadAllLines(Basilan(0)), Basilan)
        Dim Dekontlar = Dosya_Bekle("basilan", "*-1-73-1.txt")
        Dim Dekont = If(Dekontlar.Length > 0, IO.File.ReadAllLines(Dekontlar(0)), Dekontlar)
        For Each D In Basilan.Concat(Dekontlar) : IO.File.Delete(D) : Next
        Assert.Null(Hata)
        Assert.Equal("Merkez Kasa", Kasa)
        Assert.True(Acik)
        Assert.Equal({"0 40 60 | 1 100 0 | 2 0 100", "0 1 40 29 | 1 1 100 65", "23 100 | 29 40 | 65 100"}, Odeme)
        Assert.Equal({"0 40 60 | 1 0 100 | 2 0 100", "0 1 40 29", "29 40"}, Iptal)
        Assert.Contains("Musteri Adi   : Ayse Kaya", Fis)
        Assert.Contains(Fis, Function(S) S.StartsWith("    0 " & TTAR.KTAR(Today)) And S.EndsWith(" 40.00         60.00 TL"))
        Assert.Equal({"Ayse Kaya", TTAR.KTAR(Today) & "    100.00     40.00     60.00", TTAR.KTAR(Today.AddMonths(1)) & "    100.00    100.00         0"}, {Dekont(1).Trim(), Dekont(3), Dekont(4)})
    End Sub

    ' Borç yapılandırma: Ayşe Kaya's 300 left holds a deferral difference of 50 (her plan's total is
    ' 250); an instalment of 300, no more than what is left, puts the 250 into one new instalment.
    <Fact>
    Public Sub Borc_Yapilandirmasi_Kalan_Borcu_Yeni_Taksitlere_Koyar()
        SQL_KOS("UPDATE tbl_001_caritaksit SET a_tutar = 250 WHERE a_id = 9001")
        Dim T As New TAKSIT_ODE
        T.Show()
        Sec(T)
        T.Label34.Text = "300.00" : T.Tsayi2.TextBox1.Text = "300" : T.TbTarih4.TextBox1.Text = TTAR.TARIH
        Cagir(T, "SimpleButton3_Click")
        T.Dispose()
        Dim Yeni = Satirlar("SELECT a_borcu, a_kalan FROM tbl_001_01_takdet WHERE a_tur = 1000003")
        SQL_KOS("DELETE FROM tbl_001_01_takdet WHERE a_cari = 3")
        Assert.Equal({"250 250"}, Yeni)
    End Sub

    ' Picking a customer with a warning note on one of his documents (no screen of this program
    ' writes one) brings up CARI_NOTLARI, which lists it and switches its warning off, so it does
    ' not come up again; Notlar keeps a note on his card, shown when he is picked, until emptied.
    <Fact>
    Public Sub Cari_Notu_Gosterilir_Eklenir_Silinir()
        SQL_KOS("INSERT INTO tbl_001_01_nots (a_tur, a_id, a_not, a_uyar) VALUES (10, 9001, 'Ödemeyi geciktirir', 1)")
        Dim Liste = "", Notlar As CARI_NOTLARI = Nothing
        Y.Cevaplar("CARI_NOTLARI") = Sub(F)
                                         Dim N = DirectCast(F, CARI_NOTLARI), DT = DirectCast(N.DG1.DataSource, DataTable)
                                         Notlar = N
                                         Liste = N.C_ADI.Text & ": " & String.Join(" ", DT.Rows(0)("Belge_Tipi"), DT.Rows(0)("Notlar"), DT.Rows(0)("a_uyar"))
                                         N.RadioButton2.Checked = True : N.Button3.PerformClick() : N.Button1.PerformClick()
                                     End Sub
        Dim T As New TAKSIT_ODE
        T.Show()
        Sec(T)
        Dim Acik = T.Enabled
        T.Button10.PerformClick() : T.TextBox8.Text = "Perşembe öder" : T.Button11.PerformClick()
        Sec(T)
        Dim Not1 = T.TextBox8.Text & " " & T.Button10.BackColor.Name
        T.Button10.PerformClick() : T.TextBox8.Text = "" : T.Button11.PerformClick()
        Sec(T)
        Dim Not2 = T.TextBox8.Text & " " & T.Button10.BackColor.Name
        ' Ended, not disposed: Mono's finalizer of a form with an owner lays the owner out.
        Notlar.Dispose() : T.Dispose()
        Assert.Equal({"CARI_NOTLARI"}, Y.Gorulen)
        Assert.Equal("Ayşe Kaya: Satış Faturası Ödemeyi geciktirir 1", Liste)
        Assert.True(Acik)
        Assert.Equal({"Perşembe öder Red", " LightSteelBlue"}, {Not1, Not2})
        Assert.Equal(0L, NULN(SQL_TABLO("SELECT a_uyar FROM tbl_001_01_nots WHERE a_id = 9001"), 0, "a_uyar"))
    End Sub
End Class
