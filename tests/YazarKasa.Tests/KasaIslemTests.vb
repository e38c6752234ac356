' YazarKasa's job: a sale written as Tahsilat.Onayla writes it (the program's X_Fatura, then the
' payment vouchers and their faturakapat rows) in MariaDB, sent by KasaIslem.FisKes to the register
' stand-in (stubs/GMPSmartDLL), whose SonFis is what the register received.
Imports System.Windows.Forms

Public Class KasaIslemTests
    Implements IDisposable

    Private ReadOnly Belgeler As New List(Of Long())
    Private ReadOnly Basilan As Integer

    ' The register is connected, its departments 1-3 carry tbl_kdvkisim's rates (1, 10, 20 %) as
    ' Ana.Sybeno_Baglan sets them at start-up.
    Public Sub New()
        B_SQL = "Data Source=127.0.0.1;Initial Catalog=telnevik;Persist Security Info=True;User ID=telnevik;Password=telnevik"
        KUL.tfrm = "tbl_001_" : KUL.tper = "tbl_001_01_"
        GMPSmartDLL.Hata.Clear() : GMPSmartDLL.FisLimiti = 5000000
        Kisimlar(1, 2, 3)
        Basilan = GMPSmartDLL.FisSayisi
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        GMPSmartDLL.FisLimiti = 5000000
        Kisimlar(3, 2, 1)
        For Each B As Long() In Belgeler
            Kos("DELETE FROM tbl_001_01_nakitgc WHERE EXISTS (SELECT 1 FROM tbl_001_01_faturakapat K WHERE K.a_ftur = @p0 AND K.a_fid = @p1" &
                " AND K.a_etur = tbl_001_01_nakitgc.a_tur AND K.a_eid = tbl_001_01_nakitgc.a_id)", B(0), B(1))
            For Each T As String In {"faturakapat WHERE a_ftur", "stkhdet WHERE a_tur", "stkhmas WHERE a_tur", "stkcmas WHERE a_tur"}
                Kos("DELETE FROM tbl_001_01_" & T & " = @p0 AND " & If(T.StartsWith("fat"), "a_fid", "a_id") & " = @p1", B(0), B(1))
            Next
        Next
    End Sub

    Private Shared Sub Kisimlar(ByVal ParamArray KDV() As Byte)
        Dim L As New List(Of ST_DEPARTMENT)
        If Not sybenoKasa.IsBaglandi Then Assert.Equal(SybenoDonusKodu.Ok, sybenoKasa.CihazaBaglan())
        sybenoKasa.KisimBilgileriniGetir(L)
        For I As Integer = 0 To KDV.Length - 1 : L(I).u8TaxIndex = KDV(I) : Next
        GMPSmartDLL.FisSayisi = 0
        Assert.Equal(SybenoDonusKodu.Ok, sybenoKasa.KisimKodlariGonder(L))
    End Sub

    Private Shared Sub Kos(ByVal SQL As String, ByVal ParamArray P() As Object)
        Using CN As New SqlServer.SqlConnection(B_SQL), CM As New SqlServer.SqlCommand(SQL, CN)
            For I As Integer = 0 To P.Length - 1 : CM.AddWithValue("@p" & I, P(I)) : Next
            CN.Open()
            CM.ExecuteNonQuery()
        End Using
    End Sub

    ' A document of customer 3 (Ayşe Kaya, TCKN 12345678901); each line {stock, quantity, unit price,
    ' VAT %, a_isk, a_isk1}.
    Private Function Belge(ByVal TUR As Integer, ByVal ParamArray SATIR()() As Double) As Long
        Dim F As New X_Fatura
        With F.Fatura_Baslik
            .Fatura_Turu = TUR : .Cari_Id = 3 : .Depo_Id = 1 : .Sube_Id = 1 : .Belge_Nosu = "F0001" : .Tarihi = TTAR.TARIH : .Vade_Tarihi = TTAR.TARIH
        End With
        For Each S As Double() In SATIR
            F.Fatura_Satir_Ekle(New X_Fatura.Veri_Detay With {.Stok_Id = S(0), .Satir_Islem_Birim_Miktari = S(1), .Satir_Islem_Birim_Fiyati = S(2),
                .Satir_Kdv_Orani = S(3), .Satir_Iskonto_1_Oran = S(4), .Satir_Iskonto_2_Oran = S(5)})
        Next
        Dim ID As Long = F.Fatura_Ekle()
        Assert.NotEqual(0L, ID)
        Belgeler.Add({TUR, ID})
        Return ID
    End Function

    ' A payment voucher (till or bank) of type ETUR and its faturakapat row number SIRA.
    Private Shared Sub Odeme(ByVal TUR As Integer, ByVal ID As Long, ByVal SIRA As Integer, ByVal ETUR As Integer, ByVal KASA As Object, ByVal BANKA As Object, ByVal TUTAR As Double)
        Kos("INSERT INTO tbl_001_01_nakitgc (a_tur, a_id, a_kasa_id, a_banka_id, a_mebla) SELECT @p0, COALESCE(MAX(a_id), 0) + 1, @p1, @p2, @p3" &
            " FROM tbl_001_01_nakitgc WHERE a_tur = @p0", ETUR, If(KASA, DBNull.Value), If(BANKA, DBNull.Value), TUTAR)
        Kos("INSERT INTO tbl_001_01_faturakapat (a_ftur, a_fid, a_sira, a_etur, a_eid, a_tutar) SELECT @p0, @p1, @p2, @p3, MAX(a_id), @p4" &
            " FROM tbl_001_01_nakitgc WHERE a_tur = @p3", TUR, ID, SIRA, ETUR, TUTAR)
    End Sub

    ' KasaIslem as Tahsilat.Onayla sets it up.
    Private Shared Function Kasa(ByVal TUR As Integer, ByVal ID As Long, ByVal KOD As String, ByVal FIS As Boolean) As KasaIslem
        Return New KasaIslem With {.SQL = B_SQL, .tfrm = KUL.tfrm, .tper = KUL.tper, .Tur = TUR, .Id = ID, .KasaKod = KOD, .FisTur = FIS}
    End Function

    ' Answers the message and input boxes KasaIslem raises (modal forms) with CEVAP while ISLEM
    ' runs, typing METIN into an input box.
    Private Shared Function Yanitla(ByVal CEVAP As DialogResult, ByVal ISLEM As Func(Of Boolean), Optional ByVal METIN As String = "") As Boolean
        Using T As New Timer With {.Interval = 1}
            AddHandler T.Tick, Sub()
                                   For Each F As Form In Application.OpenForms.Cast(Of Form)().Where(Function(X) X.Modal).ToList()
                                       For Each K As TextBox In F.Controls.OfType(Of TextBox)() : K.Text = METIN : Next
                                       F.DialogResult = CEVAP
                                   Next
                               End Sub
            T.Start()
            Return ISLEM()
        End Using
    End Function

    ' A receipt (70) by item names: net prices, VAT added after compounding discounts (2 × 100, 10 %
    ' then 5 %, 20 % VAT: 200 × 0.9 × 0.95 × 1.2 = 205.2). Points (5.5, recorded as a type 23
    ' voucher that is not a payment) go as a discount; card, other (hdy) and cash pay the rest.
    <Fact>
    Public Sub Fis_Stok_Adiyla_Indirim_Ve_Odemelerle_Basilir()
        Dim ID As Long = Belge(70, {4, 2, 100, 20, 10, 5}, {1, 3, 10, 1, 0, 0})
        Odeme(70, ID, 1, 23, Nothing, Nothing, 5.5)
        Odeme(70, ID, 2, 65, Nothing, 2, 100)
        Odeme(70, ID, 3, 65, Nothing, 3, 30)
        Odeme(70, ID, 4, 29, 1, Nothing, 100)
        Dim K As KasaIslem = Kasa(70, ID, "SYBENOSTOKADI", True)
        K.Puan = 5.5
        Assert.True(K.FisKes())
        Assert.Equal({"TProcessSale", "Ekmek|1|1|3|30.30", "Defter|3|20|2|205.20", "INDIRIM|5.50",
                      "PAYMENT_BANK_CARD|100.00", "PointOfSale|30.00", "PAYMENT_CASH|100.00"}, GMPSmartDLL.SonFis)
        Assert.Equal(Basilan + 1, GMPSmartDLL.FisSayisi)
        Assert.False(WaitingForm.IsVisible)
    End Sub

    ' An invoice (10) by department totals: VAT-inclusive prices (120 at 20 % with 10 %: 120 / 1.2 ×
    ' 0.9 × 1.2 = 108), one line per department with quantity 1 and no name; the customer's TCKN
    ' and the document number head it.
    <Fact>
    Public Sub Fatura_Kisim_Toplamlariyla_Basilir()
        Dim ID As Long = Belge(10, {4, 1, 120, 20, 10, 0}, {4, 2, 60, 20, 0, 0}, {1, 1, 10.1, 1, 0, 0}, {2, 2, 35, 1, 0, 0})
        Odeme(10, ID, 1, 29, 1, Nothing, 308.1)
        Assert.True(Kasa(10, ID, "SYBENOKDV", False).FisKes())
        Assert.Equal({"TInvoice", "FATURA 0|F0001|12345678901|", "|1|1|1|80.10", "|3|20|1|228.00", "PAYMENT_CASH|308.10"}, GMPSmartDLL.SonFis)
        Assert.Equal(Basilan + 1, GMPSmartDLL.FisSayisi)
    End Sub

    ' A return (12) prints an expense voucher with the dialog's fields and refunds in cash.
    <Fact>
    Public Sub Iade_Gider_Pusulasiyla_Nakit_Odenir()
        Dim ID As Long = Belge(12, {1, 1, 10.1, 1, 0, 0})
        Odeme(12, ID, 1, 30, 1, Nothing, 10.1)
        Dim K As KasaIslem = Kasa(12, ID, "SYBENOSTOKADI", True)
        K.GPAdSoyad = "Ayşe Kaya" : K.GPAdres = "Cumhuriyet Sok. 2" : K.GPUnvan = "" : K.GPSatici = "Ali Kasiyer"
        K.GPSeriNo = "A" : K.GPSira = "123" : K.GPStopaj = 20
        Assert.True(K.FisKes())
        Assert.Equal({"TGiderPusulasi", "GIDER PUSULASI|Ayşe Kaya|Cumhuriyet Sok. 2||Ali Kasiyer|A|123|20", "Ekmek|1|1|1|10.10",
                      "REVERSE_PAYMENT_CASH|10.10"}, GMPSmartDLL.SonFis)
        Assert.Equal(Basilan + 1, GMPSmartDLL.FisSayisi)
    End Sub

    ' A return paid by card asks for the receipt's Z number (the register's last Z is 4): 3 is
    ' refused, 4 means the day is closed (True, nothing printed: the refund is done on the POS),
    ' 5 is today's, so the card payment is voided on the voucher.
    <Fact>
    Public Sub Kartli_Iade_Z_Numarasina_Gore_Iptal_Eder()
        Dim ID As Long = Belge(12, {1, 1, 10.1, 1, 0, 0})
        Odeme(12, ID, 1, 74, Nothing, 2, 10.1)
        KartBilgi.Yanit = DialogResult.OK
        Assert.False(Yanitla(DialogResult.OK, Function() Kasa(12, ID, "SYBENOKDV", True).FisKes(), "3"))
        Assert.True(Yanitla(DialogResult.OK, Function() Kasa(12, ID, "SYBENOKDV", True).FisKes(), "4"))
        Assert.Equal(Basilan, GMPSmartDLL.FisSayisi)
        Assert.True(Yanitla(DialogResult.OK, Function() Kasa(12, ID, "SYBENOKDV", True).FisKes(), "5"))
        KartBilgi.Yanit = Nothing
        Assert.Equal({"TGiderPusulasi", "GIDER PUSULASI|||||||0", "|1|1|1|10.10", "REVERSE_PAYMENT_BANK_CARD_VOID|10.10"}, GMPSmartDLL.SonFis)
        Assert.Equal(Basilan + 1, GMPSmartDLL.FisSayisi)
    End Sub

    ' Past the receipt limit (2067) the receipt is voided and the user asked: No ends with False,
    ' Yes prints the same sale as an invoice.
    <Fact>
    Public Sub Fis_Limiti_Asilinca_Onayla_Faturaya_Doner()
        GMPSmartDLL.FisLimiti = 10000
        Dim ID As Long = Belge(70, {4, 1, 150, 20, 0, 0})
        Odeme(70, ID, 1, 29, 1, Nothing, 180)
        Assert.False(Yanitla(DialogResult.No, Function() Kasa(70, ID, "SYBENOSTOKADI", True).FisKes()))
        Assert.Equal(Basilan, GMPSmartDLL.FisSayisi)
        Assert.True(Yanitla(DialogResult.Yes, Function() Kasa(70, ID, "SYBENOSTOKADI", True).FisKes()))
        Assert.Equal({"TInvoice", "FATURA 0|F0001|12345678901|", "Defter|3|20|1|180.00", "PAYMENT_CASH|180.00"}, GMPSmartDLL.SonFis)
        Assert.Equal(Basilan + 1, GMPSmartDLL.FisSayisi)
    End Sub

    ' Nothing is sent without Tur, Id, SQL or a known KasaKod, nor when the register can't be reached.
    <Fact>
    Public Sub Eksik_Bilgide_Ve_Kasa_Yokken_False_Doner()
        Dim ID As Long = Belge(70, {1, 1, 10, 1, 0, 0})
        Odeme(70, ID, 1, 29, 1, Nothing, 10.1)
        Dim FIS As String() = GMPSmartDLL.SonFis
        For Each K As KasaIslem In {Kasa(0, ID, "SYBENOKDV", True), Kasa(70, 0, "SYBENOKDV", True), Kasa(70, ID, "", True), Kasa(70, ID, "KDV", True)}
            Assert.False(K.FisKes())
        Next
        Dim B As KasaIslem = Kasa(70, ID, "SYBENOKDV", True)
        B.SQL = ""
        Assert.False(B.FisKes())
        sybenoKasa.IsBaglandi = False
        GMPSmartDLL.Hata("FP3_Echo") = SybenoTanimKodu.NOT_CONNECTED
        Assert.False(Kasa(70, ID, "SYBENOKDV", True).FisKes())
        Assert.Equal(Basilan, GMPSmartDLL.FisSayisi)
        Assert.Equal(FIS, GMPSmartDLL.SonFis)
    End Sub
End Class
