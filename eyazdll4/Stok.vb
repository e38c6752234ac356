' eyazdll4's stock look-up: ST_KART (a STOK_BILGI) finds a stock card and keeps its fields in SKART;
' X_Fiyat_Bilgi resolves a price and discount for a customer, branch and date; Stok_Resim_Getir
' loads a group's or item's picture.
Partial Public Module eyazdll4
    Public ST_KART As New STOK_BILGI

    Public Class STOK_BILGI
        ''' <summary>The found card's {tfrm}stok fields, the unit multiplier and where it was found.</summary>
        Public Structure S_KART
            Public S00_id As Long
            Public S01_kod, S02_adi, S03_birim, S11_barkod, S14_tur, S23_kdvdh, S43_a_reftip, S99_Nerede_Buldun, S111_a_ykasa As String
            Public S04_kalan, S08_sakdvor, S27_a_1brmfiy, S32_a_2brmfiy, S47_a_EK_brmfiy, S98_Carpan As Double
            Public F24_ofiyat1, F25_ofiyat2, F26_ofiyat3, F27_ofiyat4, F28_ofiyat5, F29_ofiyat6 As Double
            Public S22_selo As Boolean
        End Structure

        Public SKART As S_KART

        ' By id.
        Public Function BUL(ByVal ID As Integer) As Boolean
            Return Yukle(VT_Oku("SELECT * FROM " & KUL.tfrm & "stok WHERE a_id = @p0", ID), "a_id", 1, 0)
        End Function

        ' By code, barcode, a unit's barcode (its multiplier and price) or a lot name (the same).
        Public Function BUL(ByVal KOD As String) As Boolean
            If Trim(If(KOD, "")) = "" Then Return Yukle(New DataTable, "", 1, 0)
            For Each ALAN As String In {"a_kod", "a_barkod", "a_1brmbar", "a_2brmbar"}
                Dim DT As DataTable = VT_Oku("SELECT * FROM " & KUL.tfrm & "stok WHERE " & ALAN & " = @p0", KOD)
                If DT.Rows.Count > 0 Then
                    Dim CARPAN As Double = If(ALAN = "a_1brmbar", NULD(DT, 0, "a_1brmcar"), If(ALAN = "a_2brmbar", NULD(DT, 0, "a_2brmcar"), 1))
                    Return Yukle(DT, ALAN, CARPAN, 0)
                End If
            Next
            Dim L As DataTable = VT_Oku("SELECT a_sid, a_bcarp, a_bfiyat FROM " & KUL.tfrm & "stoklot WHERE a_lotadi = @p0", KOD)
            Return Yukle(VT_Oku("SELECT * FROM " & KUL.tfrm & "stok WHERE a_id = @p0", NULN(L, 0, "a_sid")), "a_lotadi", NULD(L, 0, "a_bcarp"), NULD(L, 0, "a_bfiyat"))
        End Function

        Private Function Yukle(ByVal DT As DataTable, ByVal NEREDE As String, ByVal CARPAN As Double, ByVal EK_FIYAT As Double) As Boolean
            SKART = New S_KART
            If DT.Rows.Count = 0 Then Return False
            With SKART
                .S00_id = NULN(DT, 0, "a_id") : .S01_kod = NULA(DT, 0, "a_kod") : .S02_adi = NULA(DT, 0, "a_adi") : .S03_birim = NULA(DT, 0, "a_birim")
                .S04_kalan = NULD(DT, 0, "a_kalan") : .S08_sakdvor = NULD(DT, 0, "a_sakdvor") : .S11_barkod = NULA(DT, 0, "a_barkod")
                .S14_tur = NULA(DT, 0, "a_tur") : .S22_selo = NULN(DT, 0, "a_selo") <> 0 : .S23_kdvdh = NULA(DT, 0, "a_kdvdh")
                .S27_a_1brmfiy = NULD(DT, 0, "a_1brmfiy") : .S32_a_2brmfiy = NULD(DT, 0, "a_2brmfiy") : .S43_a_reftip = NULA(DT, 0, "a_reftip")
                .S47_a_EK_brmfiy = EK_FIYAT : .S111_a_ykasa = NULA(DT, 0, "a_ykasa") : .S98_Carpan = CARPAN : .S99_Nerede_Buldun = NEREDE
                .F24_ofiyat1 = NULD(DT, 0, "a_ofiyat1") : .F25_ofiyat2 = NULD(DT, 0, "a_ofiyat2") : .F26_ofiyat3 = NULD(DT, 0, "a_ofiyat3")
                .F27_ofiyat4 = NULD(DT, 0, "a_ofiyat4") : .F28_ofiyat5 = NULD(DT, 0, "a_ofiyat5") : .F29_ofiyat6 = NULD(DT, 0, "a_ofiyat6")
            End With
            Return True
        End Function
    End Class

    ''' <summary>
    ''' A price for the stock card in Fil_STB: from the price list (Fil_F_List_Id, else the
    ''' customer's {tfrm}cari.a_fliste) when the list is for this kind (SAT/AL), branch (0 = all) and
    ''' date and has the item; otherwise the card's sale (purchase) price with the customer's
    ''' discount rate. A foreign-currency price is converted at the latest rate up to the date.
    ''' </summary>
    Public Class X_Fiyat_Bilgi
        Public Fil_AL_SAT As String = "SAT"
        Public Fil_Tur, Fil_F_List_Id, Fil_Cari_Id, Fil_Sube_Id As Long
        Public Fil_Cari_Kod, Fil_Isl_Tarih As String
        Public Fil_STB As STOK_BILGI
        Public RET_Fiyat, RET_Isk1, RET_DovizFiyat, RET_DovizKur As Double
        Public RET_DovizID As Long

        Public Sub X_Fiyat_Getir()
            Dim SAT As Boolean = Fil_AL_SAT <> "AL", SID As Long = Fil_STB.SKART.S00_id, TARIH As Object = VT_Tarih(Fil_Isl_Tarih)
            Dim C As DataTable = If(Fil_Cari_Id = 0 And If(Fil_Cari_Kod, "") <> "",
                VT_Oku("SELECT a_fliste, a_iskoran FROM " & KUL.tfrm & "cari WHERE a_kod = @p0", Fil_Cari_Kod),
                VT_Oku("SELECT a_fliste, a_iskoran FROM " & KUL.tfrm & "cari WHERE a_id = @p0", Fil_Cari_Id))
            Dim LISTE As Long = If(Fil_F_List_Id <> 0, Fil_F_List_Id, NULN(C, 0, "a_fliste"))
            Dim F As DataTable = VT_Oku("SELECT D.a_fiyat, D.a_isk1, D.a_did FROM " & KUL.tfrm & "fiyatlistedet AS D INNER JOIN " & KUL.tfrm & "fiyatliste AS L ON D.a_lid = L.a_id" &
                " WHERE L.a_id = @p0 AND D.a_sid = @p1 AND L.a_alsat = @p2 AND (COALESCE(L.a_sube_id, 0) = 0 OR L.a_sube_id = @p3)" &
                " AND (L.a_btarih IS NULL OR L.a_btarih <= @p4) AND (L.a_starih IS NULL OR L.a_starih >= @p4)", LISTE, SID, If(SAT, "SAT", "AL"), Fil_Sube_Id, TARIH)
            If F.Rows.Count > 0 Then
                RET_DovizFiyat = NULD(F, 0, "a_fiyat") : RET_DovizID = NULN(F, 0, "a_did") : RET_Isk1 = NULD(F, 0, "a_isk1")
            Else
                Dim S As DataTable = VT_Oku("SELECT " & If(SAT, "a_sfiyat AS F, a_sfkurid", "a_afiyat AS F, a_afkurid") & " AS K FROM " & KUL.tfrm & "stok WHERE a_id = @p0", SID)
                RET_DovizFiyat = NULD(S, 0, "F") : RET_DovizID = NULN(S, 0, "K") : RET_Isk1 = NULD(C, 0, "a_iskoran")
            End If
            RET_DovizKur = 1
            If RET_DovizID <> 0 Then RET_DovizKur = NULD(VT_Oku("SELECT TOP 1 a_spsatis FROM tbl_dovkur WHERE a_did = @p0 AND a_tarih <= @p1 ORDER BY a_tarih DESC", RET_DovizID, TARIH), 0, "a_spsatis")
            RET_Fiyat = RET_DovizFiyat * RET_DovizKur
        End Sub
    End Class

    ' The picture (the file in a_resim) of an item (0) or of a stock group of level 1-4; Nothing
    ' when there is none.
    Public Function Stok_Resim_Getir(ByVal ID As Long, ByVal SEVIYE As Integer) As Image
        Dim TABLO As String = {"stok", "stoktur", "stoktur1", "stoktur2", "stoktur3"}(SEVIYE)
        Dim DOSYA As String = NULA(VT_Oku("SELECT a_resim FROM " & KUL.tfrm & TABLO & " WHERE a_id = @p0", ID), 0, "a_resim")
        If DOSYA = "" OrElse Not IO.File.Exists(DOSYA) Then Return Nothing
        Using R As Image = Image.FromFile(DOSYA)
            Return New Bitmap(R)
        End Using
    End Function
End Module
