Imports TelneVik

''' <summary>
''' Instalment sale: Satis's Taksitli Satış opens TAKSIT, which splits the sale into a plan and
''' saves it. Needs the database (stubs/SqlServer/mariadb.sh) with its seed.
''' </summary>
Public Class TaksitTests
    Implements IDisposable
    Private ReadOnly Y As New Yanitlayici
    Private ReadOnly Kultur As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

    ' The program's culture (run.sh start): the plan's dates are dd.MM.yyyy text.
    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("hy-AM")
        B_SQL = "Data Source=127.0.0.1;Initial Catalog=telnevik;Persist Security Info=True;User ID=telnevik;Password=telnevik"
        L_SQL = B_SQL : KUL.tfrm = "tbl_001_" : KUL.tper = "tbl_001_01_" : KUL.KOD = "1" : KUL.ID_SUBE = 1
        SUBE_LOCAL = 1 : DEPO_LOCAL = 1 : DEPO_MERKEZ = 1 : LKASA1 = 1 : PRM_STOKSEVIYE = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Threading.Thread.CurrentThread.CurrentCulture = Kultur
        Y.Dispose()
    End Sub

    ' Ayşe Kaya buys two notebooks (120) in instalments: 20 down in cash, three monthly instalments
    ' of 33.30 from today's date, the last one taking the rounding (33.40). Kaydet writes the sale's
    ' invoice (type 10), the plan (caritaksit, takdet) and the down payment's cash voucher, and the
    ' sale screen is cleared; the saved plan prints (r_taksit2.frx) with its rows and the sale.
    <Fact>
    Public Sub Taksitli_Satis_Plani_Faturasi_Ve_Pesinatiyla_Kaydedilir()
        Dim S As New Satis
        S.Show()
        S.Label6.Tag = 3 : S.Label6.Text = "Ayşe Kaya"
        S.TextBox3.Text = "2" : S.TextBox2.Text = "8690000000043"
        Cagir(S, "TextBox2_KeyDown", New KeyEventArgs(Keys.Enter))
        Dim Baski As FR_Goster = Nothing, Taksit As TAKSIT = Nothing
        Y.Cevaplar("FR_Goster") = Sub(F)
                                      Baski = DirectCast(F, FR_Goster)
                                      F.Close()
                                  End Sub
        Y.Cevaplar("TAKSIT") = Sub(F)
                                   Dim T = DirectCast(F, TAKSIT)
                                   Taksit = T
                                   T.TN_TakSay.TextBox1.Text = "3" : Cagir(T, "TN_TakSay_xEYAZ_LostFocus")
                                   T.TN_Pesin.TextBox1.Text = "20" : Cagir(T, "TN_Pesin_xEYAZ_LostFocus")
                                   T.Button1.PerformClick()
                                   T.ComboBox2.SelectedIndex = 1
                                   T.B_KAYIT.PerformClick()
                                   T.Button4.PerformClick()
                               End Sub
        Cagir(S, "SimpleButton8_Click")
        ' Ended, not disposed: Mono's finalizer of a form with an owner lays the owner out.
        Baski.Dispose() : Taksit.Dispose()
        Dim Id = NULN(SQL_TABLO("SELECT MAX(a_id) AS M FROM tbl_001_caritaksit WHERE a_tur = 10 AND a_cari_id = 3"), 0, "M")
        Dim Ay = Function(A As Integer) Enumerable.Range(0, A).Aggregate(Today, Function(D, X) D.AddMonths(1))
        Dim Gun = Function(A As Integer) DateDiff(DateInterval.Day, Today, Ay(A)) & " " & TTAR.KTAR(Ay(A))
        Dim Plan = Satirlar("SELECT a_sira, a_gun, a_ttarih, a_borcu, a_kalan, a_pesinat, a_cari FROM tbl_001_01_takdet WHERE a_tur = 10 AND a_id = " & Id & " ORDER BY a_sira")
        Dim Kayitlar = Satirlar("SELECT a_taksay, a_tutar FROM tbl_001_caritaksit WHERE a_tur = 10 AND a_id = " & Id).Concat(
            Satirlar("SELECT a_tuttop FROM tbl_001_01_stkhmas WHERE a_tur = 10 AND a_id = " & Id)).Concat(
            Satirlar("SELECT a_tur, a_kasa_id, a_mebla FROM tbl_001_01_nakitgc WHERE a_yer = 'TPK-10/" & Id & "'")).ToArray()
        Dim Fis = SQL_TABLO("SELECT a_tur, a_id FROM tbl_001_01_nakitgc WHERE a_yer = 'TPK-10/" & Id & "'")
        Call New eyaz.XKasa_Dekontlari().Dekont_Sil(NULN(Fis, 0, "a_tur"), NULN(Fis, 0, "a_id"))
        SQL_KOS("DELETE FROM tbl_001_01_takdet WHERE a_tur = 10 AND a_id = " & Id)
        SQL_KOS("DELETE FROM tbl_001_caritaksit WHERE a_tur = 10 AND a_id = " & Id)
        TahsilatTests.Sil(Id, 10)
        S.Dispose()
        Assert.Equal({"0 " & Gun(1) & " 33.3 33.3 20 3",
                      "1 " & Gun(2) & " 33.3 33.3 20 3",
                      "2 " & Gun(3) & " 33.4 33.4 20 3"}, Plan)
        Assert.Equal({"3 120", "120", "29 1 20"}, Kayitlar)
        Assert.Equal(0, S.XGrid1.Rows.Count)
        Assert.Equal({"r_taksit2.frx", "3", "Defter"}, {Baski.R_DOSYA, CStr(Baski.R_VERI.Rows.Count), CStr(Baski.R_VERI1.Rows(0)("StokAdi"))})
    End Sub

    ' A deferral charge of a thousand or more keeps its value when its box is left.
    <Fact>
    Public Sub Vade_Farki_Kutudan_Cikinca_Binlikleriyle_Kalir()
        Dim T As New TAKSIT
        T.L_Vade_Farki.Text = "1,234.50"
        Cagir(T, "Label19_LostFocus")
        Dim Farki = T.L_Vade_Farki.Text
        T.Dispose()
        Assert.Equal("1,234.50", Farki)
    End Sub

    ' Every 15 days at a fixed 14 a time: four instalments at 15, 30, 45 and 60 days, and the last
    ' takes what the fixed amount leaves of the 60 (18).
    <Fact>
    Public Sub Gun_Araligiyla_Sabit_Tutarli_Plan_Kalani_Son_Taksite_Koyar()
        Dim T As New TAKSIT With {.EV_TARIH = TTAR.TARIH}
        T.L_BORC_TOPLAMI.Text = "60.00"
        T.Show()
        T.TN_TakSay.TextBox1.Text = "4" : T.TN_TakTut.TextBox1.Text = "14"
        T.RadioButton2.Checked = True : T.TextBox2.Text = "15"
        T.Button1.PerformClick()
        Dim Plan = Enumerable.Range(0, T.XGrid1.RowCount).Select(Function(I) String.Join(" ", T.XGrid1.X_NULN(I, "a_gun"), TTAR.KTAR(T.XGrid1.X_NULA(I, "a_ttarih")), T.XGrid1.X_NULD(I, "a_borcu"))).ToArray()
        T.Dispose()
        Assert.Equal({15, 30, 45, 60}.Select(Function(G, I) G & " " & TTAR.KTAR(Today.AddDays(G)) & " " & If(I = 3, 18, 14)).ToArray(), Plan)
    End Sub

    ' Satırı Sil with the first and the last of four unpaid instalments selected (a click on the
    ' first's date, Ctrl and a click on the last's, with the mouse through xdotool) removes both;
    ' the two between stay.
    <Fact>
    Public Sub Satiri_Sil_Secili_Iki_Taksiti_Siler()
        Dim T As New TAKSIT With {.EV_TARIH = TTAR.TARIH}
        T.L_BORC_TOPLAMI.Text = "92.00"
        T.Show()
        T.TN_TakSay.TextBox1.Text = "4" : Cagir(T, "TN_TakSay_xEYAZ_LostFocus")
        T.Button1.PerformClick()
        Dim Tarihler = Function() Enumerable.Range(0, T.XGrid1.RowCount).Select(Function(I) TTAR.KTAR(T.XGrid1.X_NULA(I, "a_ttarih"))).ToArray()
        Dim Once = Tarihler()
        Dim G = T.XGrid1.GridControl1.Controls.OfType(Of DataGridView).Single()
        Dim Tarih = G.Columns.Cast(Of DataGridViewColumn).Single(Function(K) K.DataPropertyName = "a_ttarih").Index
        Dim Tikla = Sub(Satir As Integer)
                        Dim R = G.GetCellDisplayRectangle(Tarih, Satir, False)
                        TahsilatTests.Tikla(G.PointToScreen(New Drawing.Point(R.X + R.Width \ 2, R.Y + R.Height \ 2)))
                    End Sub
        Process.Start("xdotool", "windowfocus --sync " & T.Handle.ToInt64).WaitForExit()
        TahsilatTests.Bekle()
        Tikla(0)
        ' Ctrl goes down, and the form sees it, before the second click; the form sees it go up.
        Process.Start("xdotool", "keydown ctrl").WaitForExit()
        TahsilatTests.Bekle()
        Tikla(3)
        Process.Start("xdotool", "keyup ctrl").WaitForExit()
        TahsilatTests.Bekle()
        T.Button5.PerformClick()
        Dim Kalan = Tarihler()
        T.Dispose()
        Assert.Equal({Once(1), Once(2)}, Kalan)
    End Sub
End Class
