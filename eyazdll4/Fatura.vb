' eyazdll4's invoice. X_Fatura writes a sale (10), receipt (70) or return (12) as the document
' {tper}stkcmas (a_kesin 0 until approved), its stock movement header {tper}stkhmas with the totals
' and its lines {tper}stkhdet. Fatura_Onayla posts it: the stock quantities ({tfrm}stok and
' {tfrm}stokdeg of the line's depot) and the customer's balance; Fatura_OnayIptal takes the
' posting back and Fatura_Sil deletes the document.
' Line amounts: a receipt's (70) unit price is net of VAT, the other types' include it (as
' YazarKasa's KasaIslem reads them). The six line discounts apply one after the other, the general
' discount (a_gsisko) after them, VAT on what is left: a_isktut = line discounts,
' a_kdvtut = VAT, a_tutar = the line's total with VAT.
Public Class X_Fatura
    Public Class Baslik
        Public Fatura_Turu, Cari_Id, Depo_Id, Depo_Id_Ters, Doviz_Id, Adres_Id, Fatura_Baglantisi, Fatura_Grup_Turu As Long
        Public Fiyat_Listesi_Id, Islem_Yeri_Id, Islem_Yeri_Tur, Kapama_Taksit_Sayisi, Kapama_Turu, Kapama_Yeri As Long
        Public Personel_Id, Puan_Kapama_Taksit_Sayisi, Puan_Kapama_Turu, Puan_Kapama_Yeri, Sube_Id, Vardiya_Id As Long
        Public Bloke, RiskLimit_Kontrol, Efatura, CUser, Her_Turlu_Sil As Integer
        Public Doviz_Kuru, Genel_Iskontosu, Kdv_Tevkifat_Orani, Komisyon_Tutari, Ozel_Iletisim_Vergi_Orani As Double
        Public Acik_Kapali, Aciklaması, Belge_Nosu, Islem_Nosu, Cikti_Turu, Islem_Yeri, Siparis_Nosu, Irsaliye_Nosu As String
        Public Fatura_Cari_Adi, Fatura_Cari_AdresSat1, Fatura_Cari_AdresSat2, Fatura_Cari_VergiDairesi, Fatura_Cari_VergiNo As String
        Public Tarihi, Vade_Tarihi, Irsaliye_Tarihi As String
    End Class

    Public Class Veri_Detay
        Public Stok_Id, Depo_Id, Satir_Doviz_Id, Satir_Personel_Id, Siparis_Turu, Siparis_Id, Siparis_Sira As Long
        Public Satir_Sira_No, Satir_Bagli_Satir_Id, Bloke As Long
        Public Fatura_Fiyat, Satir_Doviz_Kuru, Satir_Islem_Birim_Fiyati, Satir_Islem_Birim_Miktari, Satir_Kdv_Orani As Double
        Public Satir_Iskonto_1_Oran, Satir_Iskonto_2_Oran, Satir_Iskonto_3_Oran, Satir_Iskonto_4_Oran, Satir_Iskonto_5_Oran, Satir_Iskonto_6_Oran As Double
        Public Satir_Genel_İskonto_Orani, Satir_Genel_İskonto_Tutari, Satir_Ozel_Iletisim_Vergi_Orani, Satir_Ozel_Tuketim_Vergisi_Orani As Double
        Public Masref_Merkezi, Masref_Yeri, Fatura_Cikti, Satir_Aciklamasi, Satir_Durumu, Satir_Durum_Tarihi, Satir_Islem_Birimi, Satir_ReferansTur As String
    End Class

    Public Fatura_Baslik As New Baslik
    Public Fatura_Satirlari As New List(Of Veri_Detay)
    Public Hata_text As String = ""
    Private F_ID As Long

    Public Sub Fatura_Satir_Ekle(ByVal SATIR As Veri_Detay)
        Fatura_Satirlari.Add(SATIR)
    End Sub

    ' A sale or receipt takes stock out (C), a return brings it in (G).
    Private Function GC() As String
        Return If(Fatura_Baslik.Fatura_Turu = 12, "G", "C")
    End Function

    ' Line discounts, VAT and total of one line: {a_isktut, general discount, a_kdvtut, a_tutar}.
    Private Function Hesapla(ByVal S As Veri_Detay) As Double()
        Dim FIYAT As Double = S.Satir_Islem_Birim_Fiyati
        If Fatura_Baslik.Fatura_Turu <> 70 Then FIYAT /= 1 + S.Satir_Kdv_Orani / 100
        Dim BRUT As Double = S.Satir_Islem_Birim_Miktari * FIYAT, NET As Double = BRUT
        For Each ORAN As Double In {S.Satir_Iskonto_1_Oran, S.Satir_Iskonto_2_Oran, S.Satir_Iskonto_3_Oran, S.Satir_Iskonto_4_Oran, S.Satir_Iskonto_5_Oran, S.Satir_Iskonto_6_Oran}
            NET *= 1 - ORAN / 100
        Next
        Dim GISK As Double = NET * S.Satir_Genel_İskonto_Orani / 100
        Dim KDV As Double = (NET - GISK) * S.Satir_Kdv_Orani / 100
        Return {kurus(BRUT - NET, 2), kurus(GISK, 2), kurus(KDV, 2), kurus(NET - GISK + KDV, 2)}
    End Function

    ' Saves the header and lines; the new id, or 0 with the reason in Hata_text.
    Public Function Fatura_Ekle() As Long
        Dim B As Baslik = Fatura_Baslik, TUR As Long = B.Fatura_Turu
        Hata_text = ""
        If Fatura_Satirlari.Count = 0 Then Hata_text = "Faturada satır yok." : Return 0
        Dim CARI As DataTable = VT_Oku("SELECT a_bbakiye, a_abakiye, a_risklim FROM " & KUL.tfrm & "cari WHERE a_id = @p0", B.Cari_Id)
        If CARI.Rows.Count = 0 Then Hata_text = "Cari kart bulunamadı (" & B.Cari_Id & ")." : Return 0
        Dim T(3) As Double
        For Each S As Veri_Detay In Fatura_Satirlari
            If VT_Oku("SELECT a_id FROM " & KUL.tfrm & "stok WHERE a_id = @p0", S.Stok_Id).Rows.Count = 0 Then Hata_text = "Stok kartı bulunamadı (" & S.Stok_Id & ")." : Return 0
            Dim H() As Double = Hesapla(S)
            For I As Integer = 0 To 3 : T(I) += H(I) : Next
        Next
        ' A sale must stay within the customer's risk limit (0 = no limit) with its open balance.
        Dim LIMIT As Double = NULD(CARI, 0, "a_risklim"), BORC As Double = NULD(CARI, 0, "a_bbakiye") - NULD(CARI, 0, "a_abakiye")
        If B.RiskLimit_Kontrol = 1 And GC() = "C" And LIMIT > 0 And BORC + T(3) > LIMIT Then
            Hata_text = "Cari risk limiti aşılıyor: limit " & LIMIT & ", bakiye " & BORC & ", fatura " & kurus(T(3), 2) & "."
            Return 0
        End If
        Dim ID As Long = Math.Max(NULN(VT_Oku("SELECT MAX(a_id) AS M FROM " & KUL.tper & "stkhmas WHERE a_tur = @p0", TUR), 0, "M"),
            NULN(VT_Oku("SELECT MAX(a_id) AS M FROM " & KUL.tper & "stkcmas WHERE a_tur = @p0", TUR), 0, "M")) + 1
        Dim USER As Long = If(B.CUser <> 0, B.CUser, Val(KUL.KOD))
        Dim OK As Boolean = VT_Ekle(KUL.tper & "stkcmas", "a_tur, a_id, a_kesin, a_sube_id, a_tarih, a_vadetarihi, a_var_id",
            TUR, ID, 0, B.Sube_Id, VT_Tarih(B.Tarihi), VT_Tarih(B.Vade_Tarihi), B.Vardiya_Id) AndAlso
            VT_Ekle(KUL.tper & "stkhmas", "a_tur, a_id, a_gc, a_kod, a_bno, a_tarih, a_vadetarihi, a_cari_id, a_ambar_id, a_sube_id, a_var_id, a_ack, a_cuser, a_ctime, a_isktop, a_giskonto, a_kdvtop, a_tuttop, a_yazsay, a_efatura",
            TUR, ID, GC(), If(B.Islem_Nosu <> "", B.Islem_Nosu, CStr(ID)), If(B.Belge_Nosu, ""), VT_Tarih(B.Tarihi), VT_Tarih(B.Vade_Tarihi), B.Cari_Id, B.Depo_Id,
            B.Sube_Id, B.Vardiya_Id, If(B.Aciklaması, ""), USER, TTAR.saat, kurus(T(0), 2), kurus(T(1), 2), kurus(T(2), 2), kurus(T(3), 2), 0, B.Efatura)
        For I As Integer = 0 To Fatura_Satirlari.Count - 1
            Dim S As Veri_Detay = Fatura_Satirlari(I), H() As Double = Hesapla(S)
            OK = OK AndAlso VT_Ekle(KUL.tper & "stkhdet", "a_tur, a_id, a_sira, a_gc, a_stok_id, a_ambar_id, a_cari_id, a_tarih, a_ack, a_mik, a_brmfiy, a_isk, a_isk1, a_isk2, a_isk3, a_isk4, a_isk5, a_gsisko, a_isktut, a_kdv, a_kdvtut, a_tutar, a_refsira",
                TUR, ID, I + 1, GC(), S.Stok_Id, If(S.Depo_Id <> 0, S.Depo_Id, B.Depo_Id), B.Cari_Id, VT_Tarih(B.Tarihi), If(S.Satir_Aciklamasi, ""),
                S.Satir_Islem_Birim_Miktari, S.Satir_Islem_Birim_Fiyati, S.Satir_Iskonto_1_Oran, S.Satir_Iskonto_2_Oran, S.Satir_Iskonto_3_Oran, S.Satir_Iskonto_4_Oran,
                S.Satir_Iskonto_5_Oran, S.Satir_Iskonto_6_Oran, S.Satir_Genel_İskonto_Orani, H(0), S.Satir_Kdv_Orani, H(2), H(3),
                If(S.Satir_Bagli_Satir_Id <> 0, CObj(S.Satir_Bagli_Satir_Id), DBNull.Value))
        Next
        If Not OK Then
            Hata_text = X_SQL_HATASI.Hata_Metni
            Kayitlari_Sil(TUR, ID)
            Return 0
        End If
        F_ID = ID
        Return ID
    End Function

    Private Sub Kayitlari_Sil(ByVal TUR As Long, ByVal ID As Long)
        For Each TABLO As String In {"stkhdet", "stkhmas", "stkcmas"}
            VT_Kos("DELETE FROM " & KUL.tper & TABLO & " WHERE a_tur = @p0 AND a_id = @p1", TUR, ID)
        Next
    End Sub

    ' Loads a saved invoice: header fields and lines.
    Public Function Fatura_Bul(ByVal TUR As Long, ByVal ID As Long) As Boolean
        Dim M As DataTable = VT_Oku("SELECT * FROM " & KUL.tper & "stkhmas WHERE a_tur = @p0 AND a_id = @p1", TUR, ID)
        If M.Rows.Count = 0 Then Hata_text = "Fatura bulunamadı (" & TUR & "/" & ID & ")." : Return False
        Fatura_Baslik = New Baslik With {.Fatura_Turu = TUR, .Cari_Id = NULN(M, 0, "a_cari_id"), .Depo_Id = NULN(M, 0, "a_ambar_id"),
            .Sube_Id = NULN(M, 0, "a_sube_id"), .Vardiya_Id = NULN(M, 0, "a_var_id"), .Islem_Nosu = NULA(M, 0, "a_kod"), .Belge_Nosu = NULA(M, 0, "a_bno"),
            .Aciklaması = NULA(M, 0, "a_ack"), .Tarihi = TTAR.KTAR(M.Rows(0)("a_tarih")), .Vade_Tarihi = TTAR.KTAR(M.Rows(0)("a_vadetarihi")),
            .Efatura = NULN(M, 0, "a_efatura"), .CUser = NULN(M, 0, "a_cuser")}
        Fatura_Satirlari.Clear()
        Dim D As DataTable = VT_Oku("SELECT * FROM " & KUL.tper & "stkhdet WHERE a_tur = @p0 AND a_id = @p1 ORDER BY a_sira", TUR, ID)
        For I As Integer = 0 To D.Rows.Count - 1
            Fatura_Satirlari.Add(New Veri_Detay With {.Stok_Id = NULN(D, I, "a_stok_id"), .Depo_Id = NULN(D, I, "a_ambar_id"), .Satir_Sira_No = NULN(D, I, "a_sira"),
                .Satir_Aciklamasi = NULA(D, I, "a_ack"), .Satir_Islem_Birim_Miktari = NULD(D, I, "a_mik"), .Satir_Islem_Birim_Fiyati = NULD(D, I, "a_brmfiy"),
                .Fatura_Fiyat = NULD(D, I, "a_brmfiy"), .Satir_Kdv_Orani = NULD(D, I, "a_kdv"), .Satir_Iskonto_1_Oran = NULD(D, I, "a_isk"),
                .Satir_Iskonto_2_Oran = NULD(D, I, "a_isk1"), .Satir_Iskonto_3_Oran = NULD(D, I, "a_isk2"), .Satir_Iskonto_4_Oran = NULD(D, I, "a_isk3"),
                .Satir_Iskonto_5_Oran = NULD(D, I, "a_isk4"), .Satir_Iskonto_6_Oran = NULD(D, I, "a_isk5"), .Satir_Genel_İskonto_Orani = NULD(D, I, "a_gsisko"),
                .Satir_Bagli_Satir_Id = NULN(D, I, "a_refsira")})
        Next
        F_ID = ID
        Return True
    End Function

    Private Function Onayli() As Boolean
        Return NULN(VT_Oku("SELECT a_kesin FROM " & KUL.tper & "stkcmas WHERE a_tur = @p0 AND a_id = @p1", Fatura_Baslik.Fatura_Turu, F_ID), 0, "a_kesin") = 1
    End Function

    ' Posts (YON 1) or takes back (YON -1) the stock quantities and the customer's balance.
    Private Function Isle(ByVal YON As Integer) As Boolean
        Dim TUR As Long = Fatura_Baslik.Fatura_Turu
        Dim M As DataTable = VT_Oku("SELECT a_gc, a_cari_id, a_tuttop FROM " & KUL.tper & "stkhmas WHERE a_tur = @p0 AND a_id = @p1", TUR, F_ID)
        If M.Rows.Count = 0 Then Hata_text = "Fatura bulunamadı (" & TUR & "/" & F_ID & ")." : Return False
        Dim GIRIS As Boolean = NULA(M, 0, "a_gc") = "G"
        Dim D As DataTable = VT_Oku("SELECT a_stok_id, a_ambar_id, a_mik FROM " & KUL.tper & "stkhdet WHERE a_tur = @p0 AND a_id = @p1", TUR, F_ID)
        For I As Integer = 0 To D.Rows.Count - 1
            Dim MIK As Double = NULD(D, I, "a_mik") * YON, GIREN As Double = If(GIRIS, MIK, 0), CIKAN As Double = If(GIRIS, 0, MIK)
            Dim SID As Long = NULN(D, I, "a_stok_id"), AMB As Long = NULN(D, I, "a_ambar_id")
            Dim KOLON As String = " SET a_giren = COALESCE(a_giren, 0) + @p0, a_cikan = COALESCE(a_cikan, 0) + @p1, a_kalan = COALESCE(a_kalan, 0) + @p0 - @p1"
            VT_Kos("UPDATE " & KUL.tfrm & "stok" & KOLON & " WHERE a_id = @p2", GIREN, CIKAN, SID)
            If VT_Oku("SELECT a_id FROM " & KUL.tfrm & "stokdeg WHERE a_ambid = @p0 AND a_id = @p1", AMB, SID).Rows.Count = 0 Then
                VT_Ekle(KUL.tfrm & "stokdeg", "a_ambid, a_id, a_giren, a_cikan, a_kalan", AMB, SID, 0, 0, 0)
            End If
            VT_Kos("UPDATE " & KUL.tfrm & "stokdeg" & KOLON & " WHERE a_ambid = @p2 AND a_id = @p3", GIREN, CIKAN, AMB, SID)
        Next
        ' A sale is the customer's debt, a return his credit.
        BG.cari_guncelle(NULN(M, 0, "a_cari_id"), NULD(M, 0, "a_tuttop") * YON, If(GIRIS, "A+", "B+"))
        Return VT_Kos("UPDATE " & KUL.tper & "stkcmas SET a_kesin = @p0 WHERE a_tur = @p1 AND a_id = @p2", If(YON = 1, 1, 0), TUR, F_ID)
    End Function

    Public Function Fatura_Onayla() As Boolean
        Hata_text = ""
        If Onayli() Then Return True
        Return Isle(1)
    End Function

    Public Function Fatura_OnayIptal() As Boolean
        Hata_text = ""
        If Not Onayli() Then Return True
        Return Isle(-1)
    End Function

    ' Deletes the invoice found by Fatura_Bul. An approved one only with Her_Turlu_Sil = 1, and then
    ' its posting is taken back first.
    Public Function Fatura_Sil() As Boolean
        Hata_text = ""
        If Onayli() Then
            If Fatura_Baslik.Her_Turlu_Sil <> 1 Then Hata_text = "Onaylı fatura silinemez." : Return False
            If Not Isle(-1) Then Return False
        End If
        Kayitlari_Sil(Fatura_Baslik.Fatura_Turu, F_ID)
        Return True
    End Function
End Class

Partial Public Module eyazdll4
    ' Whether the customer gets an e-invoice (his card's a_efatkontrol): 1 or 0. The card keeps no
    ' dates, so the date and the document kind do not change the answer.
    Public Function EFatura_Kontrol(ByVal TARIH As String, ByVal CARI_ID As Long, ByVal TUR As String) As Integer
        Return If(NULN(VT_Oku("SELECT a_efatkontrol FROM " & KUL.tfrm & "cari WHERE a_id = @p0", CARI_ID), 0, "a_efatkontrol") <> 0, 1, 0)
    End Function
End Module
