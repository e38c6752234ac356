Imports TelneVik

''' <summary>
''' Screens reached from the sale screen and Tanımlar: the customer card, the hot-key panel, the
''' currency rates and the group list, each driven through its own buttons. Needs the database
''' (stubs/SqlServer/mariadb.sh) with its seed.
''' </summary>
Public Class TanimlarTests
    Implements IDisposable
    Private ReadOnly Y As New Yanitlayici

    Public Sub New()
        B_SQL = "Data Source=127.0.0.1;Initial Catalog=telnevik;Persist Security Info=True;User ID=telnevik;Password=telnevik"
        L_SQL = B_SQL : B_DURUM = ""
        KUL.tfrm = "tbl_001_" : KUL.tper = "tbl_001_01_" : KUL.KOD = "1"
        DEPO_LOCAL = 1 : SUBE_LOCAL = 1
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Y.Dispose()
    End Sub

    ' "F5 Yeni Müşteri" opens the card (its zero-width id column once threw), a new customer is
    ' saved with its identity number, found again by phone, and "Sipariş Al" opens a sale for it.
    <Fact>
    Public Sub Musteri_Karti_Kaydeder_Telefonla_Bulur_Ve_Satis_Acar()
        Dim Kart = NULN(SQL_TABLO("SELECT a_max FROM tbl_001_maxid WHERE a_tur = 'KART'"), 0, "a_max")
        Dim S As New Satis
        S.Show()
        Cagir(S, "Label2_Click")
        Dim I = Application.OpenForms.OfType(Of Info_1).Single()
        I.TEL1.Text = "05329998877" : I.ADI.Text = "Deneme Müşteri" : I.TextBox3.Text = "33333333333"
        I.Button1.PerformClick()
        Dim Id = NULN(SQL_TABLO("SELECT a_id FROM tbl_001_cari WHERE a_ftel = '05329998877'"), 0, "a_id")
        Dim Kimlik = NULA(SQL_TABLO("SELECT a_tckimlik FROM tbl_001_kimlik WHERE a_id = " & Id), 0, "a_tckimlik")
        Dim Sayac = NULN(SQL_TABLO("SELECT a_max FROM tbl_001_maxid WHERE a_tur = 'KART'"), 0, "a_max")
        I.Button6.PerformClick()
        I.TELEFON.Text = "05329998877"
        I.Button4.PerformClick()
        Dim Bulunan = I.K_ID.Text & " " & I.ADI.Text
        I.Button3.PerformClick()
        Dim Yeni = Application.OpenForms.OfType(Of Satis).Last()
        Dim Musteri = Yeni.Label6.Text & " " & Yeni.Label6.Tag
        Yeni.Dispose() : S.Dispose()
        SQL_KOS("DELETE FROM tbl_001_cari WHERE a_id = " & Id)
        SQL_KOS("DELETE FROM tbl_001_kimlik WHERE a_id = " & Id)
        SQL_KOS("UPDATE tbl_001_maxid SET a_max = " & Kart & " WHERE a_tur = 'KART'")
        Assert.Equal(Kart + 1, Id)
        Assert.Equal(Id, Sayac)
        Assert.Equal("33333333333", Kimlik)
        Assert.Equal("ESKİ KAYIT Deneme Müşteri", Bulunan)
        Assert.Equal("Deneme Müşteri " & Id, Musteri)
    End Sub

    ' Bul lists the seed's stock (their empty group fields match the empty filters) in the named
    ' columns; the picked item goes to a hot-key cell and Kaydet stores it.
    <Fact>
    Public Sub Hizli_Tus_Secilen_Stokla_Kaydedilir()
        Dim T As New Tus_Tanim
        T.Show()
        T.Button1.PerformClick()
        Assert.Equal({"Ekmek", "Süt 1 L", "Maden Suyu", "Defter"}, Enumerable.Range(0, T.DGV2.Rows.Count).Select(Function(R) NULA(T.DGV2, R, "a_adi")).ToArray())
        T.DGV2.CurrentCell = T.DGV2.Rows(2).Cells("a_kod")
        T.DGV1.CurrentCell = T.DGV1.Rows(0).Cells(1)
        Cagir(T, "SeçilenStokBilgisiniAktarToolStripMenuItem_Click")
        T.Button3.PerformClick()
        T.Dispose()
        Dim Tus = SQL_TABLO("SELECT a_sat, a_sut, a_stokid FROM jet_ozellik WHERE a_userid = 1 AND a_id = 1")
        SQL_KOS("DELETE FROM jet_ozellik WHERE a_userid = 1")
        Assert.Equal({"0 1 3"}, Tus.Rows.Cast(Of DataRow).Select(Function(R) String.Join(" ", R.ItemArray)).ToArray())
    End Sub

    ' Today's rates typed into the grid are saved for their currencies, and Çıkış ends the dialog
    ' leaving the screen that opened it usable.
    <Fact>
    Public Sub Doviz_Kuru_Elle_Kaydedilir_Ve_Cikis_Acani_Birakir()
        Dim Sahip As New Form
        Sahip.Show()
        Dim D As New DOVIZFIY
        AddHandler D.Shown, Sub()
                                D.B_BUL.PerformClick()
                                D.gtablo.Select("a_adi = 'EUR'")(0)("a_spsatis") = 40.5
                                D.B_KAYIT.PerformClick()
                                D.B_CIK.PerformClick()
                            End Sub
        D.ShowDialog(Sahip)
        Dim Kur = doviz_kuru(2, TTAR.TARIH())
        SQL_KOS("DELETE FROM tbl_dovkur WHERE a_tarih = '" & TTAR.TR2UK(TTAR.TARIH()) & "'")
        Assert.Equal(40.5, Kur)
        Assert.True(Sahip.Enabled)
        D.Dispose() : Sahip.Dispose()
    End Sub

    ' Kaydet in the group list keeps the ticked groups and ends the dialog the same way.
    <Fact>
    Public Sub Grup_Satis_Kaydet_Acani_Birakir()
        Dim Sahip As New Form
        Sahip.Show()
        Dim G As New GrupSatis
        AddHandler G.Shown, Sub() G.B_KAYIT.PerformClick()
        G.ShowDialog(Sahip)
        Assert.True(Sahip.Enabled)
        Assert.Equal(2L, NULN(SQL_TABLO("SELECT COUNT(*) AS N FROM jet_grup WHERE a_sube_id = 1"), 0, "N"))
        Sahip.Dispose()
    End Sub
End Class
