Imports System.IO
Imports TelneVik

''' <summary>
''' Shifts and reports: a shift the back office (stubs/Merkez) opened, taken over, sold in and
''' closed; Raporlar's receipt list with reprint and its saved report with criteria; the
''' price-change alert. Needs the database with its seed; runs in the test's build folder (the
''' report layouts, fis.sql and the printer stand-in are there).
''' </summary>
Public Class RaporTests
    Implements IDisposable
    Private ReadOnly Y As New Yanitlayici
    Private ReadOnly Onceki As String = Directory.GetCurrentDirectory()
    Private Shared ReadOnly Klasor As String = Path.GetDirectoryName(GetType(RaporTests).Assembly.Location)

    Public Sub New()
        TahsilatTests.Tahsilat_Ac().Dispose()
        L_SQL = B_SQL : KUL.tfrm_L = KUL.tfrm : KUL.tper_L = KUL.tper : B_DURUM = "OFFLINE" : ryol = "Raporlar/" : DEPO_LOCAL = 1
        Directory.SetCurrentDirectory(Klasor)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each F In Application.OpenForms.Cast(Of Form).Where(Function(X) TypeOf X IsNot Ana).ToList() : F.Dispose() : Next
        Directory.SetCurrentDirectory(Onceki)
        Y.Dispose()
    End Sub

    Private Shared Sub Merkez(ByVal Arg As String)
        Process.Start("bash", """" & Path.Combine(Klasor, "..", "..", "..", "..", "..", "stubs", "Merkez", "merkez.sh") & """ " & Arg).WaitForExit()
    End Sub

    Private Shared Function Acik(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ' A sale of bread (10, cash into till 1) confirmed in the checkout; its receipt id.
    Private Shared Function Sat() As Long
        Dim T = TahsilatTests.Tahsilat_Ac()
        Cagir(T, "Label8_Click")
        Cagir(T, "PictureBox2_Click")
        T.Dispose()
        Return NULN(SQL_TABLO("SELECT MAX(a_id) AS M FROM tbl_001_01_stkhmas WHERE a_tur = 70"), 0, "M")
    End Function

    ' Without vardiya.dat the OFFLINE program refuses the first shift. The back office opens it;
    ' Vardiya Aç takes it over with 100 in till 1, a sale of 10 runs in it, and Vardiya Kapat
    ' counts 110, leaves 50 (typed into the cells) and sends the rest to the main till (K00,
    ' picked with the code cell's "..." while its editor is open), prints the close with the
    ' amounts and opens the next shift.
    <Fact>
    Public Sub Vardiya_Devralinir_Satilir_Kapanir_Sonraki_Acilir()
        SQL_KOS("UPDATE tbl_001_vardiya SET a_durum = 'K' WHERE a_durum = 'A'")
        File.Delete("vardiya.dat")
        VARDIYAID = 0
        Dim A As New Ana
        Cagir(A, "Btn_VardiyaAc_Click")
        Assert.Equal({"MessageBoxForm"}, Y.Gorulen)
        Merkez("vardiya """ & Klasor & """")
        Dim Id = CLng(File.ReadAllText("vardiya.dat").Trim())
        Y.Cevaplar("VardiyaAc") = Sub(F)
                                      Dim V = DirectCast(F, VardiyaAc)
                                      V.DGV1.GridView1.SetRowCellValue(0, "a_acilisgtutar", 100)
                                      V.SimpleButton2.PerformClick()
                                  End Sub
        ' The login's link to a register that refuses pairing has left flog.txt closed for vardiya.dat.
        Dim Kip = PRM_KDVBAR
        SERI_KASA = True : PRM_KDVBAR = "SYBENOKDV" : ObnoVio.GMPSmartDLL.Hata("FP3_StartPairingInit") = 2067
        Cagir(A, "Sybeno_Baglan")
        SERI_KASA = False : PRM_KDVBAR = Kip
        Cagir(A, "Btn_VardiyaAc_Click")
        Assert.Equal(Id, VARDIYAID)
        Dim Fis = Sat()
        Y.Cevaplar("VardiyaKapat") = Sub(F)
                                         Dim V = DirectCast(F, VardiyaKapat)
                                         Dim G = DirectCast(V.DGV1.GridControl1.Controls(0), DataGridView)
                                         For Each Hucre In {"a_kasatutar 110", "a_kalantutar 50"}
                                             G.CurrentCell = G(G.Columns(Hucre.Split(" "c)(0)).Index, 0)
                                             G.BeginEdit(True)
                                             G.EditingControl.Text = Hucre.Split(" "c)(1)
                                             G.EndEdit()
                                         Next
                                         Dim Dugme = G.Columns("a_kasa_kod")
                                         G.CurrentCell = G(Dugme.Index, 0)
                                         G.BeginEdit(True)
                                         GetType(DataGridView).GetMethod("OnCellMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(G,
                                             {New DataGridViewCellMouseEventArgs(Dugme.Index, 0, Dugme.Width - 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))})
                                         G.EndEdit()
                                         V.SimpleButton2.PerformClick()
                                         V.SimpleButton1.PerformClick()
                                         V.SimpleButton6.PerformClick()
                                     End Sub
        Y.Cevaplar("Kartlar") = Sub(F) DirectCast(F, Kartlar).Button2.PerformClick()
        Cagir(A, "Btn_VardiyaKapat_Click")
        Dim Rapor = Acik(Of FR_Goster)()
        A.Dispose()
        TahsilatTests.Sil(Fis)
        Assert.Equal({"MessageBoxForm", "VardiyaAc", "MessageBoxForm", "VardiyaKapat", "Kartlar", "MessageBoxForm"}, Y.Gorulen)
        Assert.Equal({"K 1", "A "}, Satirlar("SELECT a_durum, a_uid FROM tbl_001_vardiya WHERE a_id IN (" & Id & ", " & Id + 1 & ") ORDER BY a_id"))
        Assert.Equal({"1 100 0"}, Satirlar("SELECT a_kasa_id, a_acilisgtutar, a_acilisbtutar FROM tbl_001_vardiyaacilis WHERE a_var_id = " & Id & " AND a_kasa_id = 1"))
        Assert.Equal({"1 100 10 110 110 60 50 50 0 2"}, Satirlar("SELECT a_kasa_id, a_acilisgtutar, a_islemtutar, a_mevcuttutar, a_kapanisgtutar, a_gonderilentutar, a_kalantutar, a_hkalantutar, a_fark, a_dkasa_id FROM tbl_001_vardiyakapanis WHERE a_var_id = " & Id))
        Assert.Equal({"72 V 1 110", "72 V 2 50", "30 C 1 110", "30 C 2 50", "29 G 2 110", "29 G 1 50"},
            Satirlar("SELECT a_tur, a_gc, a_kasa_id, a_mebla FROM tbl_001_01_nakitgc WHERE a_islemno IN ('V - " & Id & "', 'V-T-" & Id & "') ORDER BY a_tur DESC, a_id"))
        Assert.Equal(CStr(Id + 1), File.ReadAllText("vardiya.dat").Trim())
        Assert.Equal({"Raporlar/vkapat.frx", "110 50 2 Şirket Kasası"}, {Rapor.Label1.Text, String.Join(" ", {"a_kasatutar", "a_kalantutar", "a_kasa_id", "a_kasa_adi"}.Select(Function(K) Rapor.R_VERI1.Rows(0)(K, DataRowVersion.Current)))})
        VARDIYAID = 0
    End Sub

    ' Raporlar's receipt list: today's sale is listed (not from tomorrow on) with its cash payment,
    ' and reprinting it on the dot-matrix printer (lines not merged) hands its lines to the printer
    ' stand-in.
    <Fact>
    Public Sub Fis_Listesi_Tarihle_Listelenir_Ve_Yeniden_Basilir()
        Dim Id = Sat()
        Dim R As New Raporlar
        R.Show()
        R.DTP1.Value = Today.AddDays(1)
        R.SimpleButton1.PerformClick()
        Dim Yarin = Acik(Of Rapor_Liste)().XGrid1.Rows.Count
        R.DTP1.Value = Today
        R.SimpleButton1.PerformClick()
        Dim L = Acik(Of Rapor_Liste)()
        Dim Satir = Enumerable.Range(0, L.XGrid1.Rows.Count).Single(Function(I) L.XGrid1.X_NULN(I, "a_tur") = 70 AND L.XGrid1.X_NULN(I, "a_id") = Id)
        L.XGrid1.X_Secili_Satir = Satir
        Dim Odemeler = Enumerable.Range(0, L.XGrid3.Rows.Count).Select(Function(I) String.Join(" ", {"a_evrak", "a_tutar", "Ref_Adi"}.Select(Function(K) L.XGrid3.X_NULA(I, K)))).ToArray()
        Cagir(L, "SimpleButton2_Click")
        L.Dot_Bas.Checked = True : L.Laz_Bas.Checked = False : L.CheckBox2.Checked = False
        Cagir(L, "SimpleButton3_Click")
        Dim Is_ = Dosya_Bekle("basilan", "*-1-70-" & Id & ".txt")
        Dim Basilan = If(Is_.Length > 0, File.ReadAllLines(Is_(0)), Is_)
        For Each D In Is_ : File.Delete(D) : Next
        TahsilatTests.Sil(Id)
        Assert.Equal(0, Yarin)
        Assert.Equal({"Kasa Tahsil 10 Merkez Kasa"}, Odemeler)
        Assert.Equal(Yasla("Ekmek", 20, "SOL") & Yasla("1", 5, "SAG") & Yasla("10.00", 15, "SAG"), Basilan(3))
    End Sub

    ' The saved report Stok Listesi runs with its criterion (first group Gıda); its Kriter button
    ' opens Fr_Kriter, and the criterion changed there (İçecek) runs the report again. Kapat
    ' deletes the viewer's copy of the layout and leaves the stored one.
    <Fact>
    Public Sub Kayitli_Rapor_Kriteriyle_Calisir()
        Dim R As New Raporlar
        R.Show()
        R.ListBox1.SelectedIndex = R.ListBox1.FindStringExact("Stok Listesi")
        R.SimpleButton3.PerformClick()
        Dim G = Acik(Of FR_Goster)()
        Dim Gida = G.R_VERI.Rows.Cast(Of DataRow).Select(Function(X) X("a_kod")).ToArray()
        Y.Cevaplar("Fr_Kriter") = Sub(F)
                                      Dim K = DirectCast(F, Fr_Kriter)
                                      K.DGV1("a_deg1", 0).Value = "İçecek"
                                      K.Button6.PerformClick()
                                  End Sub
        G.Button6.PerformClick()
        Dim Icecek = G.R_VERI.Rows.Cast(Of DataRow).Select(Function(X) X("a_kod")).ToArray()
        Dim Kopya = G.Label1.Text
        G.Button2.PerformClick()
        SQL_KOS("UPDATE tbl_fr_rapkr SET a_deg1 = 'Gıda' WHERE a_id = 1")
        Assert.Equal({"S001", "S002"}, Gida)
        Assert.Equal({"Fr_Kriter"}, Y.Gorulen)
        Assert.Equal({"S003"}, Icecek)
        Assert.Equal({True, False}, {File.Exists("Raporlar/r_stok.frx"), File.Exists(Kopya)})
        Assert.EndsWith("-r_stok.frx", Kopya)
    End Sub

    ' The back office changes the price of Maden Suyu (15 to 17.5): the next tick of Ana's price
    ' timer raises the alert with the item, which prints fiyatdeg.frx.
    <Fact>
    Public Sub Fiyat_Degisince_Uyari_Cikar()
        File.Delete("StokAra.Dat")
        Dim A As New Ana
        Cagir(A, "Timer1_Tick")
        Merkez("fiyat S003 17.5")
        Cagir(A, "Timer1_Tick")
        Dim F = Acik(Of FiyatDegisti)()
        F.Button1.PerformClick()
        Dim G = Acik(Of FR_Goster)()
        Merkez("fiyat S003 15")
        A.Dispose()
        Assert.Equal({"MessageBoxForm"}, Y.Gorulen)
        Assert.Equal({"Maden Suyu 15 17.5"}, F.DTT.Rows.Cast(Of DataRow).Select(Function(X) X("a_adi") & " " & X("a_esfiyat") & " " & X("a_ysfiyat")).ToArray())
        Assert.Equal("Raporlar/fiyatdeg.frx", G.Label1.Text)
    End Sub
End Class
