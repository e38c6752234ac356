' eyazdll4's vouchers, rows of {tper}nakitgc keyed (a_tur, a_id): XKasa_Dekontlari (cash: 29
' collection brings money into the till, 30 payment takes it out), XBanka_Dekontlari (bank: 65 card
' sale paid into the bank, the others pay out of it), XCari.XCari_Hesap_Dekontlari (customer
' account: 23 credit, 24 debit) and TERS_ISLEM (a customer-account row whose balance the caller
' moves). A voucher moves the balances it names through BG when it is added and moves them back
' when it is deleted: money in is the till's or bank's debit (B) and the customer's credit (A).
' A new id is one past the type's highest (TSAY.MAX_FIS_KASA). The customer side of a card sale
' is a credit voucher (23) whose id is also the card rows' a_kkt_mas (Tahsilat.8 deletes them so).
Public MustInherit Class Nakit_Fisi
    Public V01_Cari_Id, V04_RefId, V09_YerTur, V10_YerId, V11_Dovid, V15_SubeId As Long
    Public V07_Tutar, V12_Dovkur, V13_Dovtut As Double
    Public V02_IslemNosu, V03_BelgeNosu, V05_Tarihi, V06_Aciklama, V08_IslemYeri, V14_MasMer, V14_MasYer As String

    ' The columns this voucher writes.
    Protected Overridable Function Alanlar(ByVal TUR As Long, ByVal ID As Long) As Dictionary(Of String, Object)
        Return New Dictionary(Of String, Object) From {{"a_tur", TUR}, {"a_id", ID}, {"a_cari_id", V01_Cari_Id}, {"a_islemno", If(V02_IslemNosu, "")},
            {"a_belgeno", If(V03_BelgeNosu, "")}, {"a_ref_id", V04_RefId}, {"a_tarih", VT_Tarih(V05_Tarihi)}, {"a_ack", If(V06_Aciklama, "")},
            {"a_mebla", V07_Tutar}, {"a_yer", If(V08_IslemYeri, "")}, {"a_yertur", V09_YerTur}, {"a_yerid", V10_YerId}, {"a_did", V11_Dovid},
            {"a_dkur", V12_Dovkur}, {"a_dtut", V13_Dovtut}, {"a_masmer", If(V14_MasMer, "")}, {"a_masyer", If(V14_MasYer, "")},
            {"a_sube_id", V15_SubeId}, {"a_cuser", Val(KUL.KOD)}, {"a_cdate", Now.Date}, {"a_ctime", TTAR.saat}}
    End Function

    ' Reads the voucher's own fields back from its row.
    Protected Overridable Sub Doldur(ByVal DT As DataTable)
        V01_Cari_Id = NULN(DT, 0, "a_cari_id") : V02_IslemNosu = NULA(DT, 0, "a_islemno") : V03_BelgeNosu = NULA(DT, 0, "a_belgeno")
        V04_RefId = NULN(DT, 0, "a_ref_id") : V05_Tarihi = TTAR.KTAR(DT.Rows(0)("a_tarih")) : V06_Aciklama = NULA(DT, 0, "a_ack")
        V07_Tutar = NULD(DT, 0, "a_mebla") : V08_IslemYeri = NULA(DT, 0, "a_yer") : V09_YerTur = NULN(DT, 0, "a_yertur")
        V10_YerId = NULN(DT, 0, "a_yerid") : V11_Dovid = NULN(DT, 0, "a_did") : V12_Dovkur = NULD(DT, 0, "a_dkur") : V13_Dovtut = NULD(DT, 0, "a_dtut")
        V14_MasMer = NULA(DT, 0, "a_masmer") : V14_MasYer = NULA(DT, 0, "a_masyer") : V15_SubeId = NULN(DT, 0, "a_sube_id")
    End Sub

    ' Writes the row with the given id and moves its balances; False when the insert fails.
    Friend Function Yaz(ByVal TUR As Long, ByVal ID As Long) As Boolean
        If Not VT_Ekle(KUL.tper & "nakitgc", Alanlar(TUR, ID)) Then Return False
        Nakit_Isle(TUR, ID, 1)
        Return True
    End Function

    Public Overridable Function Dekont_Ekle(ByVal TUR As Integer) As Long
        Dim ID As Long = TSAY.MAX_FIS_KASA(TUR, 1)
        Return If(Yaz(TUR, ID), ID, 0)
    End Function

    Public Function Dekont_Bul(ByVal TUR As Long, ByVal ID As Long) As Boolean
        Dim DT As DataTable = VT_Oku("SELECT * FROM " & KUL.tper & "nakitgc WHERE a_tur = @p0 AND a_id = @p1", TUR, ID)
        If DT.Rows.Count = 0 Then Return False
        Doldur(DT)
        Return True
    End Function

    Public Overridable Function Dekont_Sil(ByVal TUR As Long, ByVal ID As Long) As Boolean
        Return Nakit_Sil(TUR, ID)
    End Function
End Class

Public Class XKasa_Dekontlari
    Inherits Nakit_Fisi
    Public V00_id, V00_tur, V01_Kasa_Id, V01_VKasa_Id, V16_VardiyaId As Long
    Public V20_CUser As Integer
    Public V00_TurAdi, V05_VadeTarihi As String

    Protected Overrides Function Alanlar(ByVal TUR As Long, ByVal ID As Long) As Dictionary(Of String, Object)
        Dim D As Dictionary(Of String, Object) = MyBase.Alanlar(TUR, ID)
        D("a_gc") = If(TUR = 30, "C", "G") : D("a_kasa_id") = V01_Kasa_Id : D("a_ckasa_id") = V01_VKasa_Id
        D("a_vtarih") = VT_Tarih(V05_VadeTarihi) : D("a_var_id") = V16_VardiyaId
        If V20_CUser <> 0 Then D("a_cuser") = V20_CUser
        Return D
    End Function

    Protected Overrides Sub Doldur(ByVal DT As DataTable)
        MyBase.Doldur(DT)
        V00_id = NULN(DT, 0, "a_id") : V00_tur = NULN(DT, 0, "a_tur") : V00_TurAdi = Tur_Adi(V00_tur)
        V01_Kasa_Id = NULN(DT, 0, "a_kasa_id") : V01_VKasa_Id = NULN(DT, 0, "a_ckasa_id") : V05_VadeTarihi = TTAR.KTAR(DT.Rows(0)("a_vtarih"))
        V16_VardiyaId = NULN(DT, 0, "a_var_id") : V20_CUser = NULN(DT, 0, "a_cuser")
    End Sub
End Class

Public Class XBanka_Dekontlari
    Inherits Nakit_Fisi
    Public V00_id, V00_tur, V01_Banka_Id, V01_Kasa_Id, V01_VBanka_Id, V17_Cekim_Taksit, V18_Bloke, V19_VardiyaId As Long
    Public v26_CUser As Integer
    Public V00_TurAdi, V05_VadeTarihi, V05_TahsilTarihi, V16_Cekim_Turu As String

    Protected Overrides Function Alanlar(ByVal TUR As Long, ByVal ID As Long) As Dictionary(Of String, Object)
        Dim D As Dictionary(Of String, Object) = MyBase.Alanlar(TUR, ID)
        D("a_gc") = If(TUR = 65, "G", "C") : D("a_banka_id") = V01_Banka_Id
        ' A bank row names a till only when it has one: YazarKasa takes a row with a till as cash.
        If V01_Kasa_Id <> 0 Then D("a_kasa_id") = V01_Kasa_Id
        D("a_vtarih") = VT_Tarih(V05_VadeTarihi) : D("a_ttarih") = VT_Tarih(V05_TahsilTarihi) : D("a_tektal") = If(V16_Cekim_Turu, "")
        D("a_taksay") = V17_Cekim_Taksit : D("a_bloke") = V18_Bloke : D("a_var_id") = V19_VardiyaId
        If v26_CUser <> 0 Then D("a_cuser") = v26_CUser
        Return D
    End Function

    Protected Overrides Sub Doldur(ByVal DT As DataTable)
        MyBase.Doldur(DT)
        V00_id = NULN(DT, 0, "a_id") : V00_tur = NULN(DT, 0, "a_tur") : V00_TurAdi = Tur_Adi(V00_tur)
        V01_Banka_Id = NULN(DT, 0, "a_banka_id") : V01_Kasa_Id = NULN(DT, 0, "a_kasa_id") : V05_VadeTarihi = TTAR.KTAR(DT.Rows(0)("a_vtarih"))
        V05_TahsilTarihi = TTAR.KTAR(DT.Rows(0)("a_ttarih")) : V16_Cekim_Turu = NULA(DT, 0, "a_tektal") : V17_Cekim_Taksit = NULN(DT, 0, "a_taksay")
        V18_Bloke = NULN(DT, 0, "a_bloke") : V19_VardiyaId = NULN(DT, 0, "a_var_id") : v26_CUser = NULN(DT, 0, "a_cuser")
    End Sub

    ' A card sale (65) is the customer's credit voucher (23) and one bank row per instalment, due a
    ' month apart; all share the id returned, which is also their a_kkt_mas. Other types are one row.
    Public Overrides Function Dekont_Ekle(ByVal TUR As Integer) As Long
        If TUR <> 65 Then Return MyBase.Dekont_Ekle(TUR)
        Dim M As Long = Math.Max(TSAY.MAX_FIS_KASA(TUR, 1), TSAY.MAX_FIS_KASA(23, 1))
        Dim C As New XCari.XCari_Hesap_Dekontlari With {.V01_Cari_Id = V01_Cari_Id, .V02_IslemNosu = V02_IslemNosu, .V03_BelgeNosu = V03_BelgeNosu,
            .V04_RefId = V04_RefId, .V05_Tarihi = V05_Tarihi, .V06_Aciklama = V06_Aciklama, .V07_Tutar = V07_Tutar, .V08_IslemYeri = V08_IslemYeri,
            .V09_YerTur = V09_YerTur, .V10_YerId = V10_YerId, .V11_Dovid = V11_Dovid, .V12_Dovkur = V12_Dovkur, .V13_Dovtut = V13_Dovtut,
            .V14_MasMer = V14_MasMer, .V14_MasYer = V14_MasYer, .V15_SubeId = V15_SubeId, .V16_VadeTarihi = V05_VadeTarihi}
        If Not C.Yaz(23, M) Then Return 0
        Dim N As Integer = If(V16_Cekim_Turu = "Taksit" And V17_Cekim_Taksit > 1, V17_Cekim_Taksit, 1)
        Dim TUTAR As Double = V07_Tutar, DOVTUT As Double = V13_Dovtut, VADE As String = V05_VadeTarihi, KALAN As Double = TUTAR
        For K As Integer = 0 To N - 1
            V07_Tutar = If(K = N - 1, kurus(KALAN, 2), kurus(TUTAR / N, 2))
            V13_Dovtut = If(TUTAR <> 0, DOVTUT * V07_Tutar / TUTAR, 0)
            V05_VadeTarihi = If(K = 0, VADE, TTAR.AY_ARTTIR(VADE, K))
            KALAN -= V07_Tutar
            Dim D As Dictionary(Of String, Object) = Alanlar(TUR, M + K)
            D("a_kkt_mas") = M
            If Not VT_Ekle(KUL.tper & "nakitgc", D) Then Exit For
            Nakit_Isle(TUR, M + K, 1)
        Next
        V07_Tutar = TUTAR : V13_Dovtut = DOVTUT : V05_VadeTarihi = VADE
        Return M
    End Function

    ' A card row goes with its whole sale: every row of the group and the customer's voucher.
    Public Overrides Function Dekont_Sil(ByVal TUR As Long, ByVal ID As Long) As Boolean
        Dim MAS As Long = NULN(VT_Oku("SELECT a_kkt_mas FROM " & KUL.tper & "nakitgc WHERE a_tur = @p0 AND a_id = @p1", TUR, ID), 0, "a_kkt_mas")
        If MAS = 0 Then Return Nakit_Sil(TUR, ID)
        Dim DT As DataTable = VT_Oku("SELECT a_id FROM " & KUL.tper & "nakitgc WHERE a_tur = @p0 AND a_kkt_mas = @p1", TUR, MAS)
        For I As Integer = 0 To DT.Rows.Count - 1
            Nakit_Sil(TUR, NULN(DT, I, "a_id"))
        Next
        Return Nakit_Sil(23, MAS)
    End Function
End Class

' The customer account's objects.
Public Class XCari
    Public Class XCari_Hesap_Dekontlari
        Inherits Nakit_Fisi
        Public V16_VadeTarihi As String

        Protected Overrides Function Alanlar(ByVal TUR As Long, ByVal ID As Long) As Dictionary(Of String, Object)
            Dim D As Dictionary(Of String, Object) = MyBase.Alanlar(TUR, ID)
            D("a_gc") = If(TUR = 24, "B", "A") : D("a_vtarih") = VT_Tarih(V16_VadeTarihi)
            Return D
        End Function

        Protected Overrides Sub Doldur(ByVal DT As DataTable)
            MyBase.Doldur(DT)
            V16_VadeTarihi = TTAR.KTAR(DT.Rows(0)("a_vtarih"))
        End Sub

        ' Writes the found voucher again with the fields as they are now.
        Public Function Dekont_Duzelt(ByVal TUR As Long, ByVal ID As Long) As Boolean
            Return Nakit_Sil(TUR, ID) AndAlso Yaz(TUR, ID)
        End Function
    End Class

    ' A customer card by id or code.
    Public Class Cari_Kartlar
        Public ID As Long
        Public Cari_Hesap_Adi, Firma_Unvani_2, Fatura_Adres_1Satiri, Fatura_Adres_2Satiri, Fatura_Adresi_Telefonu, Fatura_Adresi_Fax, Aciklama_1 As String

        Public Function Kayit_Bul_ID(ByVal CARI_ID As Long) As Boolean
            Return Yukle(VT_Oku("SELECT * FROM " & KUL.tfrm & "cari WHERE a_id = @p0", CARI_ID))
        End Function

        ' By the card's code or its barcode (a customer card scanned at the till).
        Public Function Kayit_Bul_KOD(ByVal KOD As String) As Boolean
            Return Yukle(VT_Oku("SELECT * FROM " & KUL.tfrm & "cari WHERE a_kod = @p0 OR (a_barkod <> '' AND a_barkod = @p0)", If(KOD, "")))
        End Function

        Private Function Yukle(ByVal DT As DataTable) As Boolean
            ID = NULN(DT, 0, "a_id") : Cari_Hesap_Adi = NULA(DT, 0, "a_adi") : Firma_Unvani_2 = NULA(DT, 0, "a_unvan2")
            Fatura_Adres_1Satiri = NULA(DT, 0, "a_fadres1") : Fatura_Adres_2Satiri = NULA(DT, 0, "a_fadres2")
            Fatura_Adresi_Telefonu = NULA(DT, 0, "a_ftel") : Fatura_Adresi_Fax = NULA(DT, 0, "a_ffax") : Aciklama_1 = NULA(DT, 0, "a_ack")
            Return DT.Rows.Count > 0
        End Function
    End Class
End Class

Partial Public Module eyazdll4
    ' Parameterised SQL for the business objects: the values go as @p0, @p1, ...
    Friend Function VT_Oku(ByVal SQL As String, ByVal ParamArray DEGERLER() As Object) As DataTable
        Return Tablo_Oku(B_SQL, SQL, "T", DEGERLER)
    End Function

    Friend Function VT_Kos(ByVal SQL As String, ByVal ParamArray DEGERLER() As Object) As Boolean
        Try
            Using CN As New SqlServer.SqlConnection(B_SQL), CM As New SqlServer.SqlCommand(SQL, CN)
                For I As Integer = 0 To DEGERLER.Length - 1
                    CM.AddWithValue("@p" & I, If(DEGERLER(I), DBNull.Value))
                Next
                CN.Open()
                CM.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As Exception
            Hata_Yaz(ex, B_SQL, SQL)
            Return False
        End Try
    End Function

    ' INSERT of the columns ALANLAR ("a_x, a_y") with the values in that order.
    Friend Function VT_Ekle(ByVal TABLO As String, ByVal ALANLAR As String, ByVal ParamArray DEGERLER() As Object) As Boolean
        Dim P As String = String.Join(", ", Enumerable.Range(0, DEGERLER.Length).Select(Function(I) "@p" & I))
        Return VT_Kos("INSERT INTO " & TABLO & " (" & ALANLAR & ") VALUES (" & P & ")", DEGERLER)
    End Function

    Friend Function VT_Ekle(ByVal TABLO As String, ByVal D As Dictionary(Of String, Object)) As Boolean
        Return VT_Ekle(TABLO, String.Join(", ", D.Keys), D.Values.ToArray)
    End Function

    ' A date as a parameter value; DBNull when the text is no date.
    Friend Function VT_Tarih(ByVal T As Object) As Object
        Dim D As Date
        Return If(TTAR.Cevir(T, D), CObj(D.Date), DBNull.Value)
    End Function

    ' The document type's name ({tper}maxid).
    Friend Function Tur_Adi(ByVal TUR As Long) As String
        Return NULA(VT_Oku("SELECT a_adi FROM " & KUL.tper & "maxid WHERE a_id = @p0", TUR), 0, "a_adi")
    End Function

    ' Moves (YON 1) or moves back (YON -1) the balances of a voucher row by its a_gc: G money in,
    ' C money out (till or bank, and the customer unless the row is a card row, whose customer side
    ' is its own voucher), A the customer's credit, B his debit.
    Friend Sub Nakit_Isle(ByVal TUR As Long, ByVal ID As Long, ByVal YON As Integer)
        Dim DT As DataTable = VT_Oku("SELECT a_gc, a_kasa_id, a_banka_id, a_cari_id, a_mebla, a_kkt_mas FROM " & KUL.tper & "nakitgc WHERE a_tur = @p0 AND a_id = @p1", TUR, ID)
        If DT.Rows.Count = 0 Then Exit Sub
        Dim GC As String = NULA(DT, 0, "a_gc"), TUTAR As Double = NULD(DT, 0, "a_mebla") * YON
        Dim KASA As Long = NULN(DT, 0, "a_kasa_id"), BANKA As Long = NULN(DT, 0, "a_banka_id"), CARI As Long = NULN(DT, 0, "a_cari_id")
        Select Case GC
            Case "G", "C"
                Dim YER As String = If(GC = "G", "B+", "A+")
                If BANKA <> 0 Then BG.Bakiye_Yaz(KUL.tfrm & "banka", BANKA, TUTAR, YER) Else If KASA <> 0 Then BG.kasa_guncelle(KASA, TUTAR, YER)
                If CARI <> 0 And NULN(DT, 0, "a_kkt_mas") = 0 Then BG.cari_guncelle(CARI, TUTAR, If(GC = "G", "A+", "B+"))
            Case "A", "B"
                BG.cari_guncelle(CARI, TUTAR, GC & "+")
        End Select
    End Sub

    ' Moves the row's balances back and deletes it; False when there is no such row.
    Friend Function Nakit_Sil(ByVal TUR As Long, ByVal ID As Long) As Boolean
        If VT_Oku("SELECT a_id FROM " & KUL.tper & "nakitgc WHERE a_tur = @p0 AND a_id = @p1", TUR, ID).Rows.Count = 0 Then Return False
        Nakit_Isle(TUR, ID, -1)
        Return VT_Kos("DELETE FROM " & KUL.tper & "nakitgc WHERE a_tur = @p0 AND a_id = @p1", TUR, ID)
    End Function

    ''' <summary>A customer-account row (23 credit, 24 debit, ...); the caller moves the balance.</summary>
    Public Class TERS_ISLEM
        Public T03_T_ID, T06_REF_ID, T11_YER_ID, T12_YER_TUR As Long
        Public T09_MEBLA As Double
        Public T04_ISLEM_NO, T05_BELGE_NO, T07_TARIH, T08_ACK, T10_YER, T13_TIP As String

        Public Function CARI_EKLE(ByVal TUR As Integer) As Boolean
            Return VT_Ekle(KUL.tper & "nakitgc", "a_tur, a_id, a_gc, a_cari_id, a_islemno, a_belgeno, a_ref_id, a_tarih, a_ack, a_mebla, a_yer, a_yerid, a_yertur, a_tip, a_cuser, a_cdate, a_ctime",
                TUR, TSAY.MAX_FIS_KASA(TUR, 1), If(TUR = 24, "B", "A"), T03_T_ID, If(T04_ISLEM_NO, ""), If(T05_BELGE_NO, ""), T06_REF_ID, VT_Tarih(T07_TARIH),
                If(T08_ACK, ""), T09_MEBLA, If(T10_YER, ""), T11_YER_ID, T12_YER_TUR, If(T13_TIP, ""), Val(KUL.KOD), Now.Date, TTAR.saat)
        End Function
    End Class

    ''' <summary>Whether a customer card exists in the current database (Tahsilat.4 before an offline sale).</summary>
    Public Class CCARD
        Public BULDUK_MU As Boolean

        Public Sub BUL_ID(ByVal CARI_ID As Long)
            BULDUK_MU = VT_Oku("SELECT a_id FROM " & KUL.tfrm & "cari WHERE a_id = @p0", CARI_ID).Rows.Count > 0
        End Sub
    End Class

    ' A deleted voucher's record in tbl_sillog, written before the delete.
    Public Sub Sil_Log(ByVal ALAN As String, ByVal ISLEM As String, ByVal TUR As Long, ByVal ID As Long, ByVal ISLEM_NO As String, ByVal BELGE_NO As String, ByVal TUR_ADI As String, ByVal NEDEN As String)
        VT_Ekle("tbl_sillog", "a_alan, a_islem, a_tur, a_kid, a_islemno, a_belgeno, a_turadi, a_neden, a_userid, a_zaman",
            If(ALAN, ""), If(ISLEM, ""), TUR, ID, If(ISLEM_NO, ""), If(BELGE_NO, ""), If(TUR_ADI, ""), If(NEDEN, ""), Val(KUL.KOD), Now)
    End Sub

    ' True when the customer is under legal enforcement ({tfrm}cari.a_icra); GOSTER warns.
    Public Function ICRA_KONTRO(ByVal CARI_ID As Long, ByVal GOSTER As Boolean) As Boolean
        Dim DT As DataTable = VT_Oku("SELECT a_adi, a_icra FROM " & KUL.tfrm & "cari WHERE a_id = @p0", CARI_ID)
        If NULN(DT, 0, "a_icra") = 0 Then Return False
        If GOSTER Then MKUTU(NULA(DT, 0, "a_adi") & " icra takibindedir.", "T", "Uyarı")
        Return True
    End Function

    ' An agenda entry ({tfrm}ajanda) for a document's due date: ANAHTAR tells the entries of one
    ' document (TUR, ID) apart.
    Public Sub Ajanda_Kayit(ByVal TARIH As String, ByVal TIP As Integer, ByVal METIN As String, ByVal ANAHTAR As String, ByVal TUR As Integer, ByVal ID As Long, ByVal DURUM As Integer)
        VT_Ekle(KUL.tfrm & "ajanda", "a_tarih, a_tip, a_metin, a_anahtar, a_tur, a_id, a_durum, a_userid",
            VT_Tarih(TARIH), TIP, If(METIN, ""), If(ANAHTAR, ""), TUR, ID, DURUM, Val(KUL.KOD))
    End Sub

    Public Sub Ajanda_Kayit_Sil(ByVal TUR As Integer, ByVal ID As Long)
        VT_Kos("DELETE FROM " & KUL.tfrm & "ajanda WHERE a_tur = @p0 AND a_id = @p1", TUR, ID)
    End Sub
End Module
