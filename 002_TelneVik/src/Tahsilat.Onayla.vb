' Confirms a till sale or return in one pass. It checks the payment balance and the bank
' selections, recomputes each grid row's discount, VAT and net amounts, and builds and approves an
' invoice from the rows of GELEN.XGrid1, turning package items into component lines. It then
' records each payment (points, cash entries from ListBox1, and up to two bank or card amounts) as
' a voucher and links each one to the invoice through a faturakapat row. It also writes loyalty
' points to puancari and can send the document to a fiscal device. If that device refuses, the
' vouchers, link rows and point rows are removed and the invoice is unapproved and deleted, and
' Me.Tag reports the outcome when the form hides itself.
Imports System.Drawing.Printing
Imports System.Threading
Imports DevExpress.XtraEditors
Imports eyaz
Imports DevExpress.Utils
Imports YazarKasa
Partial Public Class Tahsilat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Entry point for confirming the payment screen. It runs in a fixed order: validation, line
    ''' recalculation, invoice insert and approval, payment vouchers, points, fiscal output and
    ''' paper printing. Every step after the invoice reads the invoice id (DTS) and type (DTO) set
    ''' by the invoice step, so none of them can be moved ahead of it.
    ''' </summary>
    Sub Onayla()
        ' Re-entry guard: Tekrar is set before any work, and every early return below clears it
        ' again, so a second click during a confirmation only shows a warning. This first check
        ' returns without touching the flag because the flag belongs to the run already in
        ' progress.
        If Tekrar Then
            eyaz.eyazdll4.MKUTU("işlem Zaten Sürüyor. (Tekrar Kontrol)", "T", "Uyarı")
            Exit Sub
        End If
        Tekrar = True
        Dim Dtt As New DataTable
        Dim DepoTB As New DataTable
        Dim Sira As Long = 0
        ' DTO is the document type and is overwritten before use. VTur and HTur are the cash and
        ' bank voucher types, and VTurK and HTurK receive the ids returned for the vouchers just
        ' written.
        Dim DTO As Long = 10, Dkid As Long = 0, Dbid As Long = 0, VTur As Long = 29, VTurK As Long = 0, HTur As Long = 65, HTurK As Long = 0
        Dim IslemNo As String = "", Aciklama As String = ""
        Dim Puan_Yuzde As String = ""
        Dim DTB As New DataTable
        Dim DTS As Long = 0, i As Integer = 0, KapamaTuru As String = "0"
        Dim BTUT As Double = 0, KKarTutar As Double = 0, KKarToplam As Double = 0, BTutar As Double = 0, KKarKom As Double = 0
        Dim KKarKomToplam As Double = 0, Ktut As Double = 0, TSTUT As Double = 0, ISK As Double = 0, KDV As Double = 0, NTUT As Double = 0, ISKT As Double = 0, GISKT As Double = 0, KDVT As Double = 0
        Dim TutarPos As Integer = 0, PuanTutar As Double = 0, PuanToplam As Double = 0, Puansira As Integer = 0
        Dim DTP As New DataTable
        Dim Puanid As Long = 0, HidName As Long = 0, Hidid As Long = 0
        Dim BGuncel As Double = 0
        ' Customer voucher builder, filled only when a points payment is present.
        Dim YGelir As New eyaz.eyazdll4.TERS_ISLEM
        Dim DepoId As Long = 0

        Dim Yer As String = ""
        Dim YerYer As Double = 0
        Dim Tbs As Integer = 0
        ' Hesapla is called before the checks below that read L_Kalan and L_Tutar.
        Hesapla()
        ' Large font used only for the change-due and shortfall messages.
        Dim UFont As Font = New Font("Arial", 24, FontStyle.Bold)
        ' Tsayi7 holds the general discount amount; further down it becomes a percentage of the
        ' total and is applied to every row.
        Dim YuzdeIsk As Double = Tsayi7.D_Deger
        ' Balance checks apply only to sales. With CheckBox3 unchecked the collected payments must
        ' cover the total: a negative remainder is change due and needs a Yes, a positive one
        ' stops the sale, and a non-zero Tsayi10 amount goes through the risk limit check. With
        ' CheckBox3 checked, no payments are posted later, so the whole total from L_Tutar.Tag is
        ' risk-checked instead.
        If FormTur = "TAHSIL" Then
            If CheckBox3.Checked = False Then
                ' Example: a remainder of -20 shows 20 with the change message; answering No
                ' cancels the sale and clears Tekrar.
                If Val(V_SIL(L_Kalan.Text)) < 0 Then
                    If MKUTU(Val(V_SIL(L_Kalan.Text)) * -1 & " " & Sozlukde_Bul("TL Para Üstü Verilmeli.", L_LISAN), "EH", Sozlukde_Bul("Uyarı", L_LISAN), UFont) = XL_Hayir Then
                        Tekrar = False
                        Exit Sub
                    End If
                End If
                If Val(V_SIL(L_Kalan.Text)) > 0 Then
                    MKUTU(Val(V_SIL(L_Kalan.Text)) & " " & Sozlukde_Bul("TL Daha Tahsilat Yapılmalı.", L_LISAN), "T", Sozlukde_Bul("Uyarı", L_LISAN), UFont)
                    Tekrar = False
                    Exit Sub
                End If
                If Tsayi10.D_Deger <> 0 Then
                    If Risk_Limit_Kontrol(Tsayi10.D_Deger) = False Then
                        Tekrar = False
                        Exit Sub
                    End If
                End If
            Else
                If Risk_Limit_Kontrol(Val(V_SIL(L_Tutar.Tag))) = False Then
                    Tekrar = False
                    Exit Sub
                End If
            End If
        End If

        ' A bank amount without a chosen bank account (its label Tag is zero) would create a bank
        ' voucher with no account. Both bank slots are therefore checked before anything is
        ' written, and focus moves to the amount box that failed.
        If Tsayi4.D_Deger <> 0 And Val(Label27.Tag) = 0 Then
            eyaz.eyazdll4.MKUTU(Sozlukde_Bul("Banka Hesabı Seçilmeden Tutar Girilemez.", L_LISAN), "T", Sozlukde_Bul("Uyarı", L_LISAN))
            Tsayi4.Focus()
            Tekrar = False
            Exit Sub
        End If
        If Tsayi9.D_Deger <> 0 And Val(Label46.Tag) = 0 Then
            eyaz.eyazdll4.MKUTU(Sozlukde_Bul("Banka Hesabı Seçilmeden Tutar Girilemez.", L_LISAN), "T", Sozlukde_Bul("Uyarı", L_LISAN))
            Tsayi9.Focus()
            Tekrar = False
            Exit Sub
        End If

        ' Recalculates every grid row and accumulates the totals. GELEN.SW is True while the row's
        ' cells are written and is set back to False before the row's final values are read and
        ' summed.
        For i = 0 To GELEN.XGrid1.Rows.Count - 1
            'iskonto varmı kontrol ediliyor
            Dim tutar As Double, iskonto As Double, kdvorani As String, kdvtut As Double

            kdvorani = eyaz.eyazdll4.NULD(GELEN.XGrid1, i, "a_kdvoran")

            ' A one-character rate such as 8 is padded to 08; the value is still used as a number
            ' in the arithmetic that follows.
            If Len(kdvorani) < 2 Then kdvorani = "0" & kdvorani

            tutar = eyaz.eyazdll4.NULD(GELEN.XGrid1, i, "a_tutar")
            iskonto = eyaz.eyazdll4.NULD(GELEN.XGrid1, i, "a_iskoran")
            ' Line discount and VAT are taken from a VAT-inclusive amount. Example: a_tutar 120
            ' with a 10 percent discount gives ISKT 12 and tutar 108; at 8 percent VAT, kdvtut is
            ' 108 - 108 / 1.08 = 8, so a_tutarkdvsiz becomes 100 and a_net 108.
            ISKT = tutar / 100 * iskonto
            tutar = (tutar - ISKT)
            kdvtut = tutar - (tutar / (1 + kdvorani / 100))

            GELEN.SW = True
            GELEN.XGrid1.GridView1.SetRowCellValue(i, "a_kdvtut", kdvtut)
            GELEN.XGrid1.GridView1.SetRowCellValue(i, "a_isktut", ISKT)
            GELEN.XGrid1.GridView1.SetRowCellValue(i, "a_tutarkdvsiz", tutar - kdvtut)
            GELEN.XGrid1.GridView1.SetRowCellValue(i, "a_net", tutar)
            ' When a general discount is set, each row gets the same percentage: the amount in
            ' Tsayi7 times 100, divided by the total. Example: 50 off a total of 1000 stores
            ' a_giskoran 5 on every row.
            If YuzdeIsk <> 0 Then
                'Genel İstonto Hesapla
                GELEN.XGrid1.GridView1.SetRowCellValue(i, "a_giskoran", YuzdeIsk * 100 / Val(V_SIL(L_Tutar.Tag)))

                ' The general discount is applied to the VAT-exclusive amount, and VAT is then
                ' added back on top. Continuing the example: 100 less 5 percent is 95, VAT at 8
                ' percent is 7.6, and a_net becomes 102.6 after kurus rounds it to two decimals.
                tutar = eyaz.eyazdll4.NULD(GELEN.XGrid1, i, "a_tutarkdvsiz")
                iskonto = eyaz.eyazdll4.NULD(GELEN.XGrid1, i, "a_giskoran")

                kdvorani = eyaz.eyazdll4.NULD(GELEN.XGrid1, i, "a_kdvoran")

                If Len(kdvorani) < 2 Then kdvorani = "0" & kdvorani

                GISKT = tutar / 100 * iskonto
                'YuzdeIskontotutari
                GELEN.XGrid1.GridView1.SetRowCellValue(i, "a_gisktut", eyaz.eyazdll4.kurus(GISKT, 2))

                tutar = (tutar - GISKT)
                kdvtut = tutar / 100 * Val(kdvorani)
                GELEN.XGrid1.GridView1.SetRowCellValue(i, "a_kdvtut", kdvtut)

                tutar += kdvtut
                tutar = eyaz.eyazdll4.kurus(tutar, 2)
                GELEN.XGrid1.GridView1.SetRowCellValue(i, "a_net", tutar)
            End If
            GELEN.SW = False
            ' Totals are read back from the grid after the writes, so BTutar is the sum of the
            ' final a_net values; it is later stored as the invoice amount in puancari.
            BTutar += eyaz.eyazdll4.NULD(GELEN.XGrid1, i, "a_net")
            ISKT += eyaz.eyazdll4.NULD(GELEN.XGrid1, i, "a_isktut")
            GISKT += eyaz.eyazdll4.NULD(GELEN.XGrid1, i, "a_gisktut")
            KDVT += eyaz.eyazdll4.NULD(GELEN.XGrid1, i, "a_kdvtut")
        Next i

        ' A local depot is set only in OFFLINE mode; otherwise DepoId stays 0 for the header and
        ' every line.
        If Module1.B_DURUM = "OFFLINE" Then DepoId = Module1.DEPO_LOCAL
        ' Document type: a sale becomes 10 when RB_Fatura is checked (it is forced on when
        ' genel.Efatura is set) and 70 otherwise, and any other FormTur becomes 12. The link rows,
        ' point rows and print calls below are all keyed on this DTO together with the new id DTS.
        If FormTur = "TAHSIL" Then
            If genel.Efatura = True Then RB_Fatura.Checked = True
            If RB_Fatura.Checked = True Then
                DTO = 10
            Else
                DTO = 70
            End If
        Else 'iptal
            DTO = 12
        End If
        Dkid = 0
        ' Invoice header and line objects; xFaturaDetay is replaced by a new object before each
        ' line is added.
        Dim xFatura As New eyaz.X_Fatura
        Dim xFaturaDetay As New eyaz.X_Fatura.Veri_Detay

        ' The header is filled field by field. The same type goes into both Fatura_Turu and
        ' Islem_Yeri_Tur, the customer id comes from Label38.Tag, the staff id from Label52.Tag,
        ' and every date is today's TTAR.TARIH.
        xFatura.Fatura_Baslik.Fatura_Turu = DTO
        xFatura.Fatura_Baslik.Acik_Kapali = "A"
        xFatura.Fatura_Baslik.Aciklaması = eyaz.eyazdll4.TIRNAK(TextBox2.Metin.Text)
        xFatura.Fatura_Baslik.Adres_Id = 0
        xFatura.Fatura_Baslik.Belge_Nosu = ""
        xFatura.Fatura_Baslik.Islem_Nosu = ""
        xFatura.Fatura_Baslik.Cari_Id = Val(Label38.Tag)
        xFatura.Fatura_Baslik.Cikti_Turu = "E"
        xFatura.Fatura_Baslik.Depo_Id = DepoId
        xFatura.Fatura_Baslik.Depo_Id_Ters = 0
        xFatura.Fatura_Baslik.Doviz_Id = 0
        xFatura.Fatura_Baslik.Doviz_Kuru = 1
        xFatura.Fatura_Baslik.Fatura_Baglantisi = 0
        xFatura.Fatura_Baslik.Fatura_Cari_Adi = ""
        xFatura.Fatura_Baslik.Fatura_Cari_AdresSat1 = ""
        xFatura.Fatura_Baslik.Fatura_Cari_AdresSat2 = ""
        xFatura.Fatura_Baslik.Fatura_Cari_VergiDairesi = ""
        xFatura.Fatura_Baslik.Fatura_Cari_VergiNo = ""
        xFatura.Fatura_Baslik.Fatura_Grup_Turu = 0
        xFatura.Fatura_Baslik.Fiyat_Listesi_Id = 0
        xFatura.Fatura_Baslik.Genel_Iskontosu = 0
        xFatura.Fatura_Baslik.Irsaliye_Nosu = ""
        xFatura.Fatura_Baslik.Irsaliye_Tarihi = eyaz.eyazdll4.TTAR.TARIH
        xFatura.Fatura_Baslik.Islem_Yeri = "FATURA"
        xFatura.Fatura_Baslik.Islem_Yeri_Id = 0
        xFatura.Fatura_Baslik.Islem_Yeri_Tur = DTO
        xFatura.Fatura_Baslik.Kapama_Taksit_Sayisi = 0
        xFatura.Fatura_Baslik.Kapama_Turu = 1
        xFatura.Fatura_Baslik.Kapama_Yeri = 0
        xFatura.Fatura_Baslik.Kdv_Tevkifat_Orani = 0
        xFatura.Fatura_Baslik.Komisyon_Tutari = 0
        xFatura.Fatura_Baslik.Ozel_Iletisim_Vergi_Orani = 0
        xFatura.Fatura_Baslik.Komisyon_Tutari = 0
        xFatura.Fatura_Baslik.Personel_Id = Label52.Tag
        xFatura.Fatura_Baslik.Puan_Kapama_Taksit_Sayisi = 0
        xFatura.Fatura_Baslik.Puan_Kapama_Turu = 0
        xFatura.Fatura_Baslik.Puan_Kapama_Yeri = 0
        xFatura.Fatura_Baslik.Siparis_Nosu = ""
        xFatura.Fatura_Baslik.Sube_Id = Module1.SUBE_LOCAL
        xFatura.Fatura_Baslik.Tarihi = eyaz.eyazdll4.TTAR.TARIH
        xFatura.Fatura_Baslik.Vade_Tarihi = eyaz.eyazdll4.TTAR.TARIH
        xFatura.Fatura_Baslik.Vardiya_Id = genel.VARDIYAID
        ' The header is written with Bloke 9 and risk checking on; every line below also carries
        ' Bloke 9.
        xFatura.Fatura_Baslik.Bloke = 9
        xFatura.Fatura_Baslik.RiskLimit_Kontrol = 1
        xFatura.Fatura_Baslik.CUser = Convert.ToInt32(eyaz.eyazdll4.KUL.KOD)
        ' The e-invoice flag is decided by EFatura_Kontrol for today, this customer and the FATURA
        ' place, separately from the genel.Efatura switch.
        xFatura.Fatura_Baslik.Efatura = eyaz.eyazdll4.EFatura_Kontrol(eyaz.eyazdll4.TTAR.TARIH, Val(Label38.Tag), "FATURA")

        Dim Fsayi As Integer = 0
        ' Builds one detail line per grid row, plus one extra line per component for package rows.
        ' Lines are added with Fatura_Satir_Ekle in grid order, and component lines follow
        ' directly after their package line.
        For i = 0 To GELEN.XGrid1.Rows.Count - 1
            Fsayi += 1
            xFaturaDetay = New eyaz.X_Fatura.Veri_Detay
            xFaturaDetay.Depo_Id = DepoId
            xFaturaDetay.Fatura_Cikti = "E"
            ' For an invoice the grid price is passed unchanged; for the other document types it
            ' is divided by 1 + the VAT rate, so a price of 108 at 8 percent is sent as 100. The
            ' unit price set a few lines below follows the same rule.
            If RB_Fatura.Checked = True Then
                xFaturaDetay.Fatura_Fiyat = eyaz.eyazdll4.NULD(GELEN.XGrid1, i, "a_fiyat")
            Else
                xFaturaDetay.Fatura_Fiyat = eyaz.eyazdll4.NULD(GELEN.XGrid1, i, "a_fiyat") / (eyaz.eyazdll4.NULD(GELEN.XGrid1, i, "a_kdvoran") / 100 + 1)
            End If
            xFaturaDetay.Masref_Merkezi = 0
            xFaturaDetay.Masref_Yeri = 0
            xFaturaDetay.Satir_Aciklamasi = eyaz.eyazdll4.NULA(GELEN.XGrid1, i, "a_adi")
            xFaturaDetay.Satir_Doviz_Id = eyaz.eyazdll4.NULN(GELEN.XGrid1, i, "a_did")
            xFaturaDetay.Satir_Doviz_Kuru = eyaz.eyazdll4.NULD(GELEN.XGrid1, i, "a_dkur")
            xFaturaDetay.Satir_Durum_Tarihi = eyaz.eyazdll4.TTAR.TARIH
            xFaturaDetay.Satir_Durumu = ""
            xFaturaDetay.Satir_Genel_İskonto_Orani = eyaz.eyazdll4.NULD(GELEN.XGrid1, i, "a_giskoran")
            xFaturaDetay.Satir_Genel_İskonto_Tutari = 0
            xFaturaDetay.Satir_Iskonto_1_Oran = eyaz.eyazdll4.NULD(GELEN.XGrid1, i, "a_iskoran")
            xFaturaDetay.Satir_Iskonto_2_Oran = 0
            xFaturaDetay.Satir_Iskonto_3_Oran = 0
            xFaturaDetay.Satir_Iskonto_4_Oran = 0
            xFaturaDetay.Satir_Iskonto_5_Oran = 0
            xFaturaDetay.Satir_Iskonto_6_Oran = 0
            If RB_Fatura.Checked = True Then
                xFaturaDetay.Satir_Islem_Birim_Fiyati = eyaz.eyazdll4.NULD(GELEN.XGrid1, i, "a_fiyat")
            Else
                xFaturaDetay.Satir_Islem_Birim_Fiyati = eyaz.eyazdll4.NULD(GELEN.XGrid1, i, "a_fiyat") / (eyaz.eyazdll4.NULD(GELEN.XGrid1, i, "a_kdvoran") / 100 + 1)
            End If
            ' A return's lines were rung up with negative quantities; its document (12) holds
            ' the quantities returned.
            xFaturaDetay.Satir_Islem_Birim_Miktari = eyaz.eyazdll4.NULD(GELEN.XGrid1, i, "a_mik") * If(DTO = 12, -1, 1)
            xFaturaDetay.Satir_Islem_Birimi = eyaz.eyazdll4.NULA(GELEN.XGrid1, i, "a_birim")
            xFaturaDetay.Satir_Kdv_Orani = eyaz.eyazdll4.NULD(GELEN.XGrid1, i, "a_kdvoran")
            xFaturaDetay.Satir_Ozel_Iletisim_Vergi_Orani = 0
            xFaturaDetay.Satir_Ozel_Tuketim_Vergisi_Orani = 0
            xFaturaDetay.Satir_Personel_Id = eyaz.eyazdll4.NULN(GELEN.XGrid1, i, "perid")
            xFaturaDetay.Stok_Id = eyaz.eyazdll4.NULN(GELEN.XGrid1, i, "a_id")
            xFaturaDetay.Siparis_Turu = 0
            xFaturaDetay.Siparis_Id = 0
            xFaturaDetay.Siparis_Sira = 0
            xFaturaDetay.Bloke = 9
            ' Rows with a_paket = 1 are tagged SPK here and expanded into component lines once
            ' this line has been added.
            If eyaz.eyazdll4.NULD(GELEN.XGrid1, i, "a_paket") = 1 Then
                xFaturaDetay.Satir_ReferansTur = "SPK"
            End If
            xFatura.Fatura_Satir_Ekle(xFaturaDetay)

            ' Package expansion: the query reads the confirmed (a_kesin = 1) tree whose master
            ' a_cari_id equals this row's stock id. It returns each component with its unit price
            ' raised by its own sales VAT rate and its quantity multiplied by the package
            ' quantity. Example: a component listed with quantity 2, in a package sold 3 times,
            ' gives a_mik 6.
            If eyaz.eyazdll4.NULD(GELEN.XGrid1, i, "a_paket") = 1 Then
                IslemNo = "Select  Stok.a_id, " &
                "AgacDet.a_brmfiy * (1 + Stok.a_sakdvor / 100) AS fiyat, " &
                "Stok.a_adi, " &
                "AgacDet.a_mik * " & eyaz.eyazdll4.NULD(GELEN.XGrid1, i, "a_mik") & " as a_mik, " &
                "Stok.a_birim, " &
                "Stok.a_sakdvor" & vbCrLf &
                "                From " & eyaz.eyazdll4.KUL.tfrm & "01_uagacdet As AgacDet INNER Join" & vbCrLf &
                "                     " & eyaz.eyazdll4.KUL.tfrm & "stok As Stok On AgacDet.a_stok_id = Stok.a_id INNER Join" & vbCrLf &
                "                     " & eyaz.eyazdll4.KUL.tfrm & "01_uagacmas As Master On AgacDet.a_tur = Master.a_tur And AgacDet.a_id = Master.a_id" & vbCrLf &
                "                Where (Master.a_cari_id = " & eyaz.eyazdll4.NULN(GELEN.XGrid1, i, "a_id") & ") AND (Master.a_kesin = 1)"

                ' An empty result adds no component lines, and the package line itself stays on
                ' the invoice.
                Dim reca As System.Data.DataTable = eyaz.eyazdll4.SQL_TABLO(IslemNo, "T", False, False, False)

                For ARC = 0 To reca.Rows.Count - 1
                    xFaturaDetay = New eyaz.X_Fatura.Veri_Detay

                    xFaturaDetay.Depo_Id = DepoId
                    ' Component lines get Fatura_Cikti H, where grid lines get E. They take their
                    ' price and VAT rate from the query, use no currency and no discounts, and
                    ' keep the package row's staff id.
                    xFaturaDetay.Fatura_Cikti = "H"
                    xFaturaDetay.Satir_Sira_No = 0
                    xFaturaDetay.Satir_ReferansTur = "SPK"
                    xFaturaDetay.Fatura_Fiyat = eyaz.eyazdll4.NULD(reca, ARC, "fiyat")
                    xFaturaDetay.Masref_Merkezi = 0
                    xFaturaDetay.Masref_Yeri = 0
                    xFaturaDetay.Satir_Aciklamasi = eyaz.eyazdll4.NULA(reca, ARC, "a_adi")
                    xFaturaDetay.Satir_Doviz_Id = 0
                    xFaturaDetay.Satir_Doviz_Kuru = 1
                    xFaturaDetay.Satir_Durum_Tarihi = eyaz.eyazdll4.TTAR.TARIH
                    xFaturaDetay.Satir_Durumu = ""
                    xFaturaDetay.Satir_Genel_İskonto_Orani = 0
                    xFaturaDetay.Satir_Genel_İskonto_Tutari = 0
                    xFaturaDetay.Satir_Iskonto_1_Oran = 0
                    xFaturaDetay.Satir_Iskonto_2_Oran = 0
                    xFaturaDetay.Satir_Iskonto_3_Oran = 0
                    xFaturaDetay.Satir_Iskonto_4_Oran = 0
                    xFaturaDetay.Satir_Iskonto_5_Oran = 0
                    xFaturaDetay.Satir_Iskonto_6_Oran = 0
                    ' Links the component to its package through i + 1, the package row's
                    ' one-based position in the grid.
                    xFaturaDetay.Satir_Bagli_Satir_Id = i + 1
                    xFaturaDetay.Satir_Islem_Birim_Fiyati = eyaz.eyazdll4.NULD(reca, ARC, "fiyat")
                    xFaturaDetay.Satir_Islem_Birim_Miktari = eyaz.eyazdll4.NULD(reca, ARC, "a_mik")
                    xFaturaDetay.Satir_Islem_Birimi = eyaz.eyazdll4.NULA(reca, ARC, "a_birim")
                    xFaturaDetay.Satir_Kdv_Orani = eyaz.eyazdll4.NULD(reca, ARC, "a_sakdvor")
                    xFaturaDetay.Satir_Ozel_Iletisim_Vergi_Orani = 0
                    xFaturaDetay.Satir_Ozel_Tuketim_Vergisi_Orani = 0
                    xFaturaDetay.Satir_Personel_Id = eyaz.eyazdll4.NULN(GELEN.XGrid1, i, "perid")
                    xFaturaDetay.Stok_Id = eyaz.eyazdll4.NULN(reca, ARC, "a_id")
                    xFaturaDetay.Siparis_Turu = 0
                    xFaturaDetay.Siparis_Id = 0
                    xFaturaDetay.Siparis_Sira = 0
                    xFaturaDetay.Bloke = 9

                    xFatura.Fatura_Satir_Ekle(xFaturaDetay)
                Next ARC
                Fsayi += reca.Rows.Count
            End If
        Next i
        ' Fatura_Ekle returns the new invoice id; 0 means the insert failed, with the reason in
        ' Hata_text. The id is kept in DTS and, with DTO, identifies the invoice in every later
        ' query.
        DTS = xFatura.Fatura_Ekle
        If DTS = 0 Then
            eyaz.eyazdll4.MKUTU("Hata : " & xFatura.Hata_text, "T", "Uyarı")
            Tekrar = False
            Exit Sub
        End If

        ' The invoice must be approved before any payment is linked to it; a failure here stops
        ' before any voucher is written.
        If xFatura.Fatura_Onayla = False Then
            eyaz.eyazdll4.MKUTU("Hata : " & xFatura.Hata_text, "T", "Uyarı")
            Tekrar = False
            Exit Sub
        End If

        ' Serial and lot outflows are recorded only for sales, once the invoice id exists.
        If FormTur = "TAHSIL" Then Seri_Lot_Cikis_Ekle(DTO, DTS)

        ' Payments are posted only when CheckBox3 is unchecked, in this order: points (Tsayi6),
        ' cash entries from ListBox1, then up to two bank amounts. Each voucher that is created
        ' gets a faturakapat row numbered with the next a_sira for this invoice.
        If CheckBox3.Checked = False Then
            ' Points payment: a type 23 customer voucher is written for the Tsayi6 amount, with
            ' the invoice set as its place (FATURA, DTS, DTO). The next query uses that place to
            ' find the voucher by a_yertur and a_yerid.
            If Tsayi6.D_Deger <> 0 Then
                VTur = 23
                YGelir.T03_T_ID = Val(Label38.Tag)
                YGelir.T04_ISLEM_NO = "PÖ-" & VTurK
                YGelir.T05_BELGE_NO = "PÖ-" & VTurK
                YGelir.T06_REF_ID = Val(Label38.Tag)
                YGelir.T07_TARIH = eyaz.eyazdll4.TTAR.TAR
                YGelir.T08_ACK = VTurK & " Nolu Faturanın Puan İle Ödeme"
                YGelir.T09_MEBLA = Tsayi6.D_Deger
                YGelir.T10_YER = "FATURA"
                YGelir.T11_YER_ID = DTS
                YGelir.T12_YER_TUR = DTO

                If YGelir.CARI_EKLE(VTur) = True Then
                    IslemNo = ""
                    IslemNo = "SELECT a_id"
                    IslemNo &= " FROM " & eyaz.eyazdll4.KUL.tper & "nakitgc"
                    IslemNo &= " WHERE(a_yertur = " & DTO & ") AND (a_yerid = " & DTS & ")"
                    ' The voucher id is read back from nakitgc by invoice type and id, and the
                    ' customer balance is then updated by the points amount.
                    Dtt = eyaz.eyazdll4.SQL_TABLO(IslemNo, "T", False, False, False)
                    VTurK = eyaz.eyazdll4.NULN(Dtt, 0, "a_id")
                    eyaz.eyazdll4.BG.cari_guncelle(Val(Label38.Tag), Tsayi6.D_Deger, "A+")

                    IslemNo = ""
                    IslemNo = "SELECT MAX(a_sira) AS EB"
                    IslemNo &= " FROM " & eyaz.eyazdll4.KUL.tper & "faturakapat"
                    IslemNo &= " WHERE(a_ftur = " & DTO & ") AND (a_fid = " & DTS & ")"
                    Dtt = eyaz.eyazdll4.SQL_TABLO(IslemNo, "T", False, False, False)
                    ' Next sequence number for this invoice's faturakapat rows: the current
                    ' maximum plus one, so each link row gets its own a_sira. The same lookup is
                    ' repeated before each link insert below.
                    Sira = eyaz.eyazdll4.NULN(Dtt, 0, "EB") + 1

                    ' Link row for the points payment: a_etur 23 and a_eid point at the voucher,
                    ' and this is how the rollback further down finds and deletes it.
                    IslemNo = "INSERT INTO " & eyaz.eyazdll4.KUL.tper & "faturakapat (a_ftur, a_fid, a_sira, a_evrak, a_refid, a_etur, a_eid, a_cstur, a_masterid, a_cihazid, a_tarih, a_ack, a_tutar)"
                    IslemNo &= " VALUES "
                    IslemNo &= " ( "
                    IslemNo &= " " & DTO & ", "
                    IslemNo &= " " & DTS & ", "
                    IslemNo &= " " & Sira & ", "
                    IslemNo &= " N'Puan Tahsilat', "
                    IslemNo &= " " & Module1.LKASA1 & ", "
                    IslemNo &= " " & VTur & ", "
                    IslemNo &= " " & VTurK & ", "
                    IslemNo &= " '" & "" & "', "
                    IslemNo &= " " & 0 & ", "
                    IslemNo &= " " & 0 & ", "
                    IslemNo &= " '" & eyaz.eyazdll4.TTAR.TR2UK(eyaz.eyazdll4.TTAR.TARIH) & "' , "
                    IslemNo &= " N'Puan Tahsilat Fatura İçin', "
                    IslemNo &= " " & Tsayi6.D_Deger & " "
                    IslemNo &= " ) "
                    eyaz.eyazdll4.SQL_KOS(IslemNo, False)

                    IslemNo = ""
                    IslemNo = "SELECT MAX(a_sira) AS sira"
                    IslemNo &= " FROM " & eyaz.eyazdll4.KUL.tfrm & "puancari"
                    IslemNo &= " WHERE (a_cid = " & Val(Label38.Tag) & " ) AND (a_tip = 2)"
                    DTP = eyaz.eyazdll4.SQL_TABLO(IslemNo, "T", False, False, False)
                    ' Sequence for this customer's spend rows (a_tip 2) in puancari: the maximum
                    ' plus one, or 1 when the maximum is 0.
                    If DTP.Rows.Count > 0 Then Puansira = eyaz.eyazdll4.NULN(DTP, 0, "sira")
                    If Puansira = 0 Then
                        Puansira = 1
                    Else
                        Puansira += 1
                    End If
                    IslemNo = ""
                    IslemNo = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "puancari"
                    IslemNo &= " (a_cid, a_tip, a_sira, a_fattur, a_fatid, a_fattar, a_fattutar, a_fatodtur, a_kpuan, a_hpuan, a_kytl, a_hytl) "
                    IslemNo &= " Select "
                    IslemNo &= " " & Val(Label38.Tag) & " as a_cid,"
                    IslemNo &= " 2 as a_tip,"
                    IslemNo &= " " & Puansira & " as a_sira,"
                    IslemNo &= " " & DTO & " as a_fattur,"
                    IslemNo &= " " & DTS & " asa_fatid,"
                    IslemNo &= " N'" & eyaz.eyazdll4.TTAR.TR2UK(eyaz.eyazdll4.TTAR.TARIH) & "' as a_fattar,"
                    IslemNo &= " " & BTutar & " as a_fattutar,"
                    IslemNo &= " 0 as a_fatodtur,"
                    IslemNo &= " 0 as a_kpuan,"
                    ' Spent points are derived from the amount as Tsayi6 * PPUAN / PYTL. Example:
                    ' with PPUAN 100 and PYTL 1, a points payment of 5 is stored as 500 in a_hpuan
                    ' and 5 in a_hytl.
                    IslemNo &= " " & Tsayi6.D_Deger * PPUAN / PYTL & " as a_hpuan,"
                    IslemNo &= " 0 as a_kytl,"
                    IslemNo &= " " & Tsayi6.D_Deger & " as a_hytl;"
                    eyaz.eyazdll4.SQL_KOS(IslemNo, False)

                End If
            End If
            ' One cash voucher per ListBox1 entry: type 29 for sales and 30 otherwise, each with
            ' its own description and link text. VTurK is cleared first and passed in as the
            ' voucher id.
            For i = 0 To ListBox1.Items.Count - 1
                If FormTur = "TAHSIL" Then
                    VTur = 29
                    IslemNo = Label38.Text & " - " & Val(eyaz.eyazdll4.KUL.KOD) & "-" & DTS & " İşlem Nolu " & eyaz.eyazdll4.TTAR.TARIH & " tarihli satış faturası için"
                    Aciklama = "Kasa Tahsilat Fişi"
                    Puan_Yuzde = "Kasa Tahsilat Fatura İçin"
                Else
                    VTur = 30
                    IslemNo = Label38.Text & " - " & Val(eyaz.eyazdll4.KUL.KOD) & "-" & DTS & " İşlem Nolu " & eyaz.eyazdll4.TTAR.TARIH & " tarihli iade faturası için"
                    Aciklama = "Kasa Tediye Fişi"
                    Puan_Yuzde = "Kasa Tediye Fatura İçin"
                End If
                VTurK = 0

                Dim XKsD As New eyaz.XKasa_Dekontlari
                XKsD.V00_id = VTurK
                XKsD.V00_tur = VTur
                XKsD.V00_TurAdi = Aciklama

                XKsD.V01_Cari_Id = Val(Label38.Tag)
                XKsD.V01_Kasa_Id = Module1.LKASA1
                XKsD.V01_VKasa_Id = 0
                XKsD.V02_IslemNosu = ""
                XKsD.V03_BelgeNosu = ""
                XKsD.V04_RefId = Val(Label38.Tag)
                XKsD.V05_Tarihi = eyaz.eyazdll4.TTAR.TARIH
                XKsD.V05_VadeTarihi = eyaz.eyazdll4.TTAR.TARIH
                XKsD.V06_Aciklama = IslemNo

                ' Entries are read at fixed character positions: the amount from 32, the currency
                ' id from 41, the rate from 22 and the foreign amount from 12. The last entry also
                ' absorbs the remainder in L_Kalan, so change due reduces it. Example: a last
                ' entry of 200 with L_Kalan -20 is posted as 180, and at rate 1 its foreign amount
                ' also falls by 20.
                If i <> ListBox1.Items.Count - 1 Then
                    XKsD.V07_Tutar = Val(V_SIL(ListBox1.Items(i).ToString.Substring(32, 10).Trim))
                    XKsD.V11_Dovid = Val(ListBox1.Items(i).ToString.Substring(41, 20).Trim)
                    XKsD.V12_Dovkur = Val(V_SIL(ListBox1.Items(i).ToString.Substring(22, 10).Trim))
                    XKsD.V13_Dovtut = Val(V_SIL(ListBox1.Items(i).ToString.Substring(12, 10).Trim))
                Else
                    XKsD.V07_Tutar = Val(V_SIL(ListBox1.Items(i).ToString.Substring(32, 10).Trim)) + Val(V_SIL(L_Kalan.Text))
                    XKsD.V11_Dovid = Val(ListBox1.Items(i).ToString.Substring(41, 20).Trim)
                    XKsD.V12_Dovkur = Val(V_SIL(ListBox1.Items(i).ToString.Substring(22, 10).Trim))
                    XKsD.V13_Dovtut = Val(V_SIL(ListBox1.Items(i).ToString.Substring(12, 10).Trim)) + Val(V_SIL(L_Kalan.Text)) / Val(V_SIL(ListBox1.Items(i).ToString.Substring(22, 10).Trim))
                End If

                XKsD.V08_IslemYeri = "KASA"
                XKsD.V09_YerTur = 0
                XKsD.V10_YerId = 0
                XKsD.V14_MasMer = 0
                XKsD.V14_MasYer = 0
                XKsD.V15_SubeId = Module1.SUBE_LOCAL
                XKsD.V16_VardiyaId = genel.VARDIYAID
                XKsD.V20_CUser = Convert.ToInt32(eyaz.eyazdll4.KUL.KOD)
                ' Dekont_Ekle returns the new voucher id; a result of 0 leaves the entry without a
                ' link row, and the loop moves on.
                VTurK = XKsD.Dekont_Ekle(VTur)

                If VTurK <> 0 Then
                    IslemNo = ""
                    IslemNo = "SELECT MAX(a_sira) AS EB"
                    IslemNo &= " FROM " & eyaz.eyazdll4.KUL.tper & "faturakapat"
                    IslemNo &= " WHERE(a_ftur = " & DTO & ") AND (a_fid = " & DTS & ")"
                    Dtt = eyaz.eyazdll4.SQL_TABLO(IslemNo, "T", False, False, False)
                    Sira = eyaz.eyazdll4.NULN(Dtt, 0, "EB") + 1

                    IslemNo = "INSERT INTO " & eyaz.eyazdll4.KUL.tper & "faturakapat (a_ftur, a_fid, a_sira, a_evrak, a_refid, a_etur, a_eid, a_cstur, a_masterid, a_cihazid, a_tarih, a_ack, a_tutar)"
                    IslemNo &= " VALUES "
                    IslemNo &= " ( "
                    IslemNo &= " " & DTO & ", "
                    IslemNo &= " " & DTS & ", "
                    IslemNo &= " " & Sira & ", "
                    IslemNo &= " N'Kasa Tahsil', "
                    IslemNo &= " " & Module1.LKASA1 & ", "
                    IslemNo &= " " & VTur & ", "
                    IslemNo &= " " & VTurK & ", "
                    IslemNo &= " '" & "" & "', "
                    IslemNo &= " " & 0 & ", "
                    IslemNo &= " " & 0 & ", "
                    IslemNo &= " '" & eyaz.eyazdll4.TTAR.TR2UK(eyaz.eyazdll4.TTAR.TARIH) & "' , "
                    IslemNo &= " N'" & Puan_Yuzde & "', "

                    ' The link amount matches the voucher amount, including the remainder
                    ' adjustment on the last entry.
                    If i <> ListBox1.Items.Count - 1 Then
                        IslemNo &= " " & Val(V_SIL(ListBox1.Items(i).ToString.Substring(32, 10).Trim)) & " "
                    Else
                        IslemNo &= " " & Val(V_SIL(ListBox1.Items(i).ToString.Substring(32, 10).Trim)) + Val(V_SIL(L_Kalan.Text)) & " "
                    End If
                    IslemNo &= " ) "
                    eyaz.eyazdll4.SQL_KOS(IslemNo, False)
                End If
            Next
            ' Two bank slots: slot 0 reads Tsayi4 with account Label27 and installment choice
            ' Label59, and slot 1 reads Tsayi9 with Label46 and Label58. A slot whose amount is
            ' zero or negative is skipped with Continue For.
            For i = 0 To 1
                Dim TutarBanka As Integer = 0
                Dim BankaTut As Double = 0
                Select Case i
                    Case 0
                        If Tsayi4.D_Deger <= 0 Then Continue For
                        BankaTut = Tsayi4.D_Deger
                        TutarBanka = Val(Label27.Tag)
                        Tbs = Val(Label59.Tag)
                    Case 1
                        If Tsayi9.D_Deger <= 0 Then Continue For
                        BankaTut = Tsayi9.D_Deger
                        TutarBanka = Val(Label46.Tag)
                        Tbs = Val(Label58.Tag)
                End Select
                Dim Tip As String = ""
                ' Sales use bank voucher type 65 and other forms use type 74; the type also
                ' decides how the link rows are written below.
                If FormTur = "TAHSIL" Then
                    HTur = 65
                    Tip = "Kredi Kartı Satış Bankaya Yatan"
                    IslemNo = Label38.Text & " - " & Val(eyaz.eyazdll4.KUL.KOD) & " - " & DTS & " İşlem Nolu " & eyaz.eyazdll4.TTAR.TARIH & " tarihli satış faturası için"
                Else
                    HTur = 74
                    Tip = "Kredi Kartı Alış (Bankadan Ödeme)"
                    IslemNo = Label38.Text & " - " & Val(eyaz.eyazdll4.KUL.KOD) & "-" & DTS & " İşlem Nolu " & eyaz.eyazdll4.TTAR.TARIH & " tarihli iade faturası için"
                End If
                HTurK = 0
                'Vade Tarihi Bulalım
                Dim VadeTarihi As String = genel.Vade_Tahsil_TarihiBul(TutarBanka, eyaz.eyazdll4.TTAR.TARIH)
                Dim XBkD As New eyaz.XBanka_Dekontlari
                XBkD.V00_id = HTurK
                XBkD.V00_tur = HTur
                XBkD.V00_TurAdi = Tip
                XBkD.V01_Cari_Id = Val(Label38.Tag)
                XBkD.V01_Banka_Id = TutarBanka
                XBkD.V01_Kasa_Id = 0
                XBkD.V01_VBanka_Id = 0
                XBkD.V02_IslemNosu = ""
                XBkD.V03_BelgeNosu = ""
                XBkD.V04_RefId = Val(Label38.Tag)
                XBkD.V05_TahsilTarihi = eyaz.eyazdll4.TTAR.TARIH
                XBkD.V05_VadeTarihi = VadeTarihi
                XBkD.V05_Tarihi = eyaz.eyazdll4.TTAR.TARIH
                XBkD.V06_Aciklama = IslemNo
                XBkD.V07_Tutar = BankaTut
                XBkD.V08_IslemYeri = "BANKA"
                XBkD.V09_YerTur = 0
                XBkD.V10_YerId = 0
                XBkD.V11_Dovid = 0
                XBkD.V12_Dovkur = 1
                XBkD.V13_Dovtut = BankaTut
                XBkD.V14_MasMer = 0
                XBkD.V14_MasYer = 0
                XBkD.V15_SubeId = Module1.SUBE_LOCAL
                ' Tbs picks the draw type: -3 for another bank, -1 for a single payment, and any
                ' other value for installments.
                Select Case Tbs
                    Case -3
                        XBkD.V16_Cekim_Turu = "Diğer Banka"
                    Case -1
                        XBkD.V16_Cekim_Turu = "Tek"
                    Case Else
                        XBkD.V16_Cekim_Turu = "Taksit"
                End Select
                ' Each slot takes the installment count from its own choice (Tbs); a value of 0
                ' or less becomes 1.
                If Tbs > 0 Then
                    XBkD.V17_Cekim_Taksit = Tbs
                Else
                    XBkD.V17_Cekim_Taksit = 1
                End If
                XBkD.V18_Bloke = 1
                XBkD.V19_VardiyaId = genel.VARDIYAID
                XBkD.v26_CUser = Convert.ToInt32(eyaz.eyazdll4.KUL.KOD)
                ' Dekont_Ekle returns the master voucher id; nothing is linked when it is 0.
                HTurK = XBkD.Dekont_Ekle(HTur)
                If HTurK <> 0 Then
                    ' For card sales the link rows come from the nakitgc type 65 rows whose
                    ' a_kkt_mas is the new voucher. Each such row gets its own faturakapat row
                    ' with its own a_mebla, instead of one row for the whole amount.
                    If HTur = 65 Then  'Kredi Kartı
                        Dim DTR As New DataTable
                        Dim KKi As Integer = 0
                        IslemNo = ""
                        IslemNo = "Select a_tur, a_id, a_mebla"
                        IslemNo &= " FROM " & eyaz.eyazdll4.KUL.tper & "nakitgc"
                        IslemNo &= " WHERE a_tur=65 And a_kkt_mas=" & HTurK & ""
                        DTR = eyaz.eyazdll4.SQL_TABLO(IslemNo, "T", False, False, False)
                        For KKi = 0 To DTR.Rows.Count - 1
                            IslemNo = ""
                            IslemNo = "Select MAX(a_sira) As EB"
                            IslemNo &= " FROM " & eyaz.eyazdll4.KUL.tper & "faturakapat"
                            IslemNo &= " WHERE(a_ftur = " & DTO & ") And (a_fid = " & DTS & ")"
                            Dtt = eyaz.eyazdll4.SQL_TABLO(IslemNo, "T", False, False, False)
                            Sira = eyaz.eyazdll4.NULN(Dtt, 0, "EB") + 1

                            IslemNo = "INSERT INTO " & eyaz.eyazdll4.KUL.tper & "faturakapat (a_ftur, a_fid, a_sira, a_evrak, a_refid, a_etur, a_eid, a_cstur, a_masterid, a_cihazid, a_tarih, a_ack, a_tutar)"
                            IslemNo &= " VALUES "
                            IslemNo &= " ( "
                            IslemNo &= " " & DTO & ", "
                            IslemNo &= " " & DTS & ", "
                            IslemNo &= " " & Sira & ", "
                            IslemNo &= " N'Banka Tahsil', "
                            IslemNo &= " " & TutarBanka & ", "
                            IslemNo &= " " & HTur & ", "
                            IslemNo &= " " & eyaz.eyazdll4.NULN(DTR, KKi, "a_id") & ", "
                            IslemNo &= " '" & "" & "', "
                            IslemNo &= " " & 0 & ", "
                            IslemNo &= " " & 0 & ", "
                            IslemNo &= " '" & eyaz.eyazdll4.TTAR.TR2UK(eyaz.eyazdll4.TTAR.TARIH) & "' , "
                            IslemNo &= " N'Banka Tahsilat Fatura İçin', "
                            IslemNo &= " " & eyaz.eyazdll4.NULD(DTR, KKi, "a_mebla") & " "
                            IslemNo &= " ) "
                            eyaz.eyazdll4.SQL_KOS(IslemNo, False)
                        Next
                    Else
                        ' Type 74 gets a single link row for the whole slot amount, pointing at
                        ' the voucher itself.
                        IslemNo = ""
                        IslemNo = "Select MAX(a_sira) As EB"
                        IslemNo &= " FROM " & eyaz.eyazdll4.KUL.tper & "faturakapat"
                        IslemNo &= " WHERE(a_ftur = " & DTO & ") And (a_fid = " & DTS & ")"
                        Dtt = eyaz.eyazdll4.SQL_TABLO(IslemNo, "T", False, False, False)
                        Sira = eyaz.eyazdll4.NULN(Dtt, 0, "EB") + 1

                        IslemNo = "INSERT INTO " & eyaz.eyazdll4.KUL.tper & "faturakapat (a_ftur, a_fid, a_sira, a_evrak, a_refid, a_etur, a_eid, a_cstur, a_masterid, a_cihazid, a_tarih, a_ack, a_tutar)"
                        IslemNo &= " VALUES "
                        IslemNo &= " ( "
                        IslemNo &= " " & DTO & ", "
                        IslemNo &= " " & DTS & ", "
                        IslemNo &= " " & Sira & ", "
                        IslemNo &= " N'Banka Ödeme', "
                        IslemNo &= " " & TutarBanka & ", "
                        IslemNo &= " " & HTur & ", "
                        IslemNo &= " " & HTurK & ", "
                        IslemNo &= " '" & "" & "', "
                        IslemNo &= " " & 0 & ", "
                        IslemNo &= " " & 0 & ", "
                        IslemNo &= " '" & eyaz.eyazdll4.TTAR.TR2UK(eyaz.eyazdll4.TTAR.TARIH) & "' , "
                        IslemNo &= " N'Banka Ödemesi Fatura İçin', "
                        IslemNo &= " " & BankaTut & " "
                        IslemNo &= " ) "
                        eyaz.eyazdll4.SQL_KOS(IslemNo, False)
                    End If

                End If
            Next
        End If
        ' From here on DepoId carries the invoice id DTS into the print calls at the end.
        DepoId = DTS

        ' Points are earned only on sales paid through this screen (CheckBox3 unchecked), when
        ' PUAN is on and the customer id is not 1.
        If FormTur = "TAHSIL" Then
            If CheckBox3.Checked = False Then
                If PUAN = True Then
                    If Val(Label38.Tag) <> 1 Then
                        Dim RPuan As Double = 0
                        Dim RPTutar As Double = 0
                        Dim RPTurari As Double = 0
                        ' Each row earns a_net * the item's point rate / 100 * the customer's
                        ' a_puancarp multiplier. Example: a_net 200, a_puan 5 and multiplier 1
                        ' earn 10. An error in the product sets that row to 0, rows whose item has
                        ' no points add nothing, and the results accumulate in KPUAN.
                        For i = 0 To GELEN.XGrid1.Rows.Count - 1
                            IslemNo = "SELECT a_id, a_puan"
                            IslemNo &= " FROM " & eyaz.eyazdll4.KUL.tfrm & "stok"
                            IslemNo &= " WHERE (a_id = " & eyaz.eyazdll4.NULN(GELEN.XGrid1, i, "a_id") & ")"
                            DTP = eyaz.eyazdll4.SQL_TABLO(IslemNo, "T", False, False, False)
                            If DTP.Rows.Count > 0 Then RPuan = eyaz.eyazdll4.NULD(DTP, 0, "a_puan") Else RPuan = 0
                            If RPuan = 0 Then
                                RPTutar = 0
                            Else
                                RPTurari = eyaz.eyazdll4.VT_BILGI_Double(eyaz.eyazdll4.KUL.tfrm & "cari", "a_id", "a_puancarp", Val(Label38.Tag))
                                Try
                                    RPTutar = eyaz.eyazdll4.NULD(GELEN.XGrid1, i, "a_net") * RPuan / 100 * RPTurari
                                Catch EXP As Exception
                                    RPTutar = 0
                                End Try
                                KPUAN += RPTutar
                            End If
                        Next

                        IslemNo = ""
                        IslemNo = "SELECT MAX(a_sira) AS sira"
                        IslemNo &= " FROM " & eyaz.eyazdll4.KUL.tfrm & "puancari"
                        IslemNo &= " WHERE (a_cid = " & Val(Label38.Tag) & " ) AND (a_tip = 1)"
                        DTP = eyaz.eyazdll4.SQL_TABLO(IslemNo, "T", False, False, False)
                        ' Same numbering as for spent points, but over the customer's earn rows
                        ' (a_tip 1).
                        If DTP.Rows.Count > 0 Then Puansira = eyaz.eyazdll4.NULN(DTP, 0, "sira")
                        If Puansira = 0 Then
                            Puansira = 1
                        Else
                            Puansira += 1
                        End If
                        IslemNo = ""
                        IslemNo = "INSERT INTO " & eyaz.eyazdll4.KUL.tfrm & "puancari"
                        IslemNo &= " (a_cid, a_tip, a_sira, a_fattur, a_fatid, a_fattar, a_fattutar, a_fatodtur, a_kpuan, a_hpuan, a_kytl, a_hytl,a_bloke) "
                        IslemNo &= " Select "
                        IslemNo &= " " & Val(Label38.Tag) & " as a_cid,"
                        IslemNo &= " 1 as a_tip,"
                        IslemNo &= " " & Puansira & " as a_sira,"
                        IslemNo &= " " & Val(DTO) & " as a_fattur,"
                        IslemNo &= " " & Val(DTS) & " asa_fatid,"
                        IslemNo &= " N'" & eyaz.eyazdll4.TTAR.TR2UK(eyaz.eyazdll4.TTAR.TARIH) & "' as a_fattar,"
                        IslemNo &= " " & BTutar & " as a_fattutar,"
                        IslemNo &= " 0 as a_fatodtur,"
                        IslemNo &= " " & KPUAN & " as a_kpuan,"
                        IslemNo &= " 0 as a_hpuan,"
                        ' a_kytl turns the earned points back into money, the reverse of the spend
                        ' formula: 10 points with PPUAN 100 and PYTL 1 give 0.1. The row is
                        ' written with a_bloke 9.
                        IslemNo &= " " & KPUAN * PYTL / PPUAN & " as a_kytl,"
                        IslemNo &= " 0 as a_hytl,"
                        IslemNo &= " 9 as a_bloke;"
                        eyaz.eyazdll4.SQL_KOS(IslemNo, False)
                    End If
                End If
            End If
        End If
        ' Fiscal output runs only when CheckBox5 is checked, and PRM_KDVBAR chooses the route. Any
        ' value other than BARKOD, KDV or SPEEDY goes through YazarKasa.KasaIslem, with that value
        ' as the device code. FARE is called with 1 before the device work and with 0 after it.
        If CheckBox5.Checked Then
            eyaz.eyazdll4.FARE(Me, 1)
            Select Case Module1.PRM_KDVBAR
                Case "BARKOD"
                    Hugine_Yolla(DTO, DTS)
                Case "KDV"
                    SeriKasaYazdir(DTO, DTS)
                Case "SPEEDY"
                    Speedy_Yolla(DTO, DTS)
                Case Else
                    Dim YRazar As New YazarKasa.KasaIslem
                    YRazar.SQL = eyaz.eyazdll4.B_SQL
                    YRazar.tfrm = eyaz.eyazdll4.KUL.tfrm
                    YRazar.tper = eyaz.eyazdll4.KUL.tper
                    YRazar.Tur = DTO
                    YRazar.Id = DTS
                    YRazar.FisTur = RB_Fis.Checked
                    YRazar.KasaKod = Module1.PRM_KDVBAR
                    YRazar.Puan = Tsayi6.D_Deger

                    ' For returns (12), the stored _GP values and the seller name from Label52 are
                    ' also passed to the device.
                    If DTO = 12 Then
                        YRazar.GPAdres = _GPAdres
                        YRazar.GPAdSoyad = _GPAdSoyad
                        YRazar.GPSeriNo = _GPSeriNo
                        YRazar.GPSira = _GPSira
                        YRazar.GPUnvan = _GPUnvan
                        YRazar.GPSatici = Label52.Text
                        YRazar.GPStopaj = _GPStopaj
                    End If
                    ' FisKes returning False undoes the sale in dependency order. Vouchers are
                    ' found through this invoice's faturakapat rows, so they are deleted before
                    ' those rows. Then the rows themselves go, with the sale's points rows, and
                    ' the invoice is unapproved before it is deleted. Closing types 23 (points),
                    ' 29, 30, 65 and 74 (card refund) reach a voucher delete below.
                    If YRazar.FisKes = False Then
                        'Kapamaları Bulalım
                        Dim DTS1 As DataTable = eyaz.eyazdll4.SQL_TABLO("SELECT * FROM " & eyaz.eyazdll4.KUL.tper & "faturakapat WHERE a_fid = " & DTS & " AND a_ftur = " & DTO, "T", False, False, False)
                        Dim xKD As eyaz.XKasa_Dekontlari
                        Dim xHD As eyaz.XBanka_Dekontlari
                        For Dx As Integer = 0 To DTS1.Rows.Count - 1
                            Dim Ktür As Long = eyaz.eyazdll4.NULN(DTS1, Dx, "a_etur")
                            Select Case Ktür
                                Case 29, 30
                                    xKD = New eyaz.XKasa_Dekontlari
                                    xKD.Dekont_Sil(eyaz.eyazdll4.NULN(DTS1, Dx, "a_etur"), eyaz.eyazdll4.NULN(DTS1, Dx, "a_eid"))
                                Case 23
                                    ' Deleting the point voucher also takes back the customer's balance update.
                                    Call New eyaz.XCari.XCari_Hesap_Dekontlari().Dekont_Sil(23, eyaz.eyazdll4.NULN(DTS1, Dx, "a_eid"))
                                ' Bank vouchers: the nakitgc row is loaded first. If it has a card
                                ' master (a_kkt_mas), the type 23 voucher with that id is deleted
                                ' and then every type 65 row under that master; otherwise the bank
                                ' voucher is deleted only if Dekont_Bul finds it.
                                Case 65, 74
                                    Dim DTC As New DataTable
                                    IslemNo = ""
                                    IslemNo = "SELECT  a_tur, a_id, a_gc, a_kasa_id, a_cari_id, a_banka_id, a_personel_id, a_islemno, a_belgeno, a_ref_id, a_tarih, a_ack, a_mebla, a_odenen, a_yer, a_yerid, a_yertur, "
                                    IslemNo &= " a_odyer, a_odid, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime, a_bloke, a_did, a_dtut, a_dkur, mf_tur, mf_id, a_vtarih, a_tip, a_cka, a_ckasa_id,"
                                    IslemNo &= " a_masmer, a_masyer, a_sube_id, a_tektal, a_taksay, a_var_id, a_hplan_id, a_ttarih, mft_tur, mft_id, a_kkt_mas, a_kkt_komy"
                                    IslemNo &= " FROM " & eyaz.eyazdll4.KUL.tper & "nakitgc"
                                    IslemNo &= " WHERE (a_tur = " & eyaz.eyazdll4.NULN(DTS1, Dx, "a_etur") & ") AND (a_id = " & eyaz.eyazdll4.NULN(DTS1, Dx, "a_eid") & ")"
                                    DTC = eyaz.eyazdll4.SQL_TABLO_2005(eyaz.eyazdll4.B_SQL, IslemNo, "T", False, False, False, False)
                                    If eyaz.eyazdll4.NULN(DTC, 0, "a_kkt_mas") <> 0 Then
                                        Dim DTR As New DataTable
                                        Dim KKi As Integer = 0
                                        IslemNo = ""
                                        IslemNo = "SELECT a_tur, a_id, a_mebla"
                                        IslemNo &= " FROM " & eyaz.eyazdll4.KUL.tper & "nakitgc"
                                        IslemNo &= " WHERE a_tur=65 AND a_kkt_mas=" & eyaz.eyazdll4.NULN(DTC, 0, "a_kkt_mas") & ""
                                        DTR = eyaz.eyazdll4.SQL_TABLO(IslemNo, "T", False, False, False)
                                        Dim xC As New eyaz.XCari.XCari_Hesap_Dekontlari
                                        xC.Dekont_Sil(23, eyaz.eyazdll4.NULN(DTC, 0, "a_kkt_mas"))
                                        IslemNo = ""
                                        IslemNo = "DELETE "
                                        IslemNo &= " FROM " & eyaz.eyazdll4.KUL.tper & "nakitgc "
                                        IslemNo &= " WHERE a_tur= 65 AND a_kkt_mas=" & eyaz.eyazdll4.NULN(DTC, 0, "a_kkt_mas") & ""
                                        If eyaz.eyazdll4.SQL_KOS(IslemNo) Then
                                        End If
                                    Else
                                        xHD = New eyaz.XBanka_Dekontlari
                                        If xHD.Dekont_Bul(eyaz.eyazdll4.NULN(DTS1, Dx, "a_etur"), eyaz.eyazdll4.NULN(DTS1, Dx, "a_eid")) Then
                                            xHD.Dekont_Sil(eyaz.eyazdll4.NULN(DTS1, Dx, "a_etur"), eyaz.eyazdll4.NULN(DTS1, Dx, "a_eid"))
                                        End If
                                    End If
                            End Select
                        Next
                        ' With the vouchers gone, the link rows and every puancari row for this
                        ' invoice, both earned and spent, are deleted. The points delete passes
                        ' the type and id as parameters.
                        IslemNo = ""
                        IslemNo = "DELETE FROM " & eyaz.eyazdll4.KUL.tper & "faturakapat"
                        IslemNo &= " WHERE (a_ftur = " & DTO & ") AND (a_fid = " & DTS & ")"
                        eyaz.eyazdll4.SQL_KOS(IslemNo, False)
                        eyaz.eyazdll4.Tablo_Oku(eyaz.eyazdll4.B_SQL, "DELETE FROM " & eyaz.eyazdll4.KUL.tfrm & "puancari WHERE a_fattur = @p0 AND a_fatid = @p1", "T", DTO, DTS)
                        'Fatura Sil
                        xFatura.Fatura_Bul(DTO, DTS)
                        If xFatura.Fatura_OnayIptal = True Then

                            xFatura.Fatura_Bul(DTO, DTS)
                            xFatura.Fatura_Baslik.Her_Turlu_Sil = 1
                            xFatura.Fatura_Sil()
                        End If
                        ' Tag 0 tells the caller the sale was rolled back; the form hides and the
                        ' guard is released before returning.
                        Me.Tag = "0"
                        Me.Visible = False
                        Tekrar = False

                        Exit Sub
                    End If
            End Select
            eyaz.eyazdll4.FARE(Me, 0)
            'Yazdırıldığını Yaz
            IslemNo = ""
            ' After fiscal output, the print count on the invoice's stkhmas record is set to 1;
            ' this happens only on the CheckBox5 path.
            IslemNo = "UPDATE " & eyaz.eyazdll4.KUL.tper & "stkhmas"
            IslemNo &= " SET   "
            IslemNo &= " a_yazsay = 1   "
            IslemNo &= " WHERE (a_tur = " & DTO & ") AND (a_id = " & DTS & ")"
            eyaz.eyazdll4.SQL_KOS(IslemNo, False)
        End If

        Dim YazS As Integer = 0
        Dim FSira As Integer = 1
        Dim FAdet As Integer = 1
        ' Copy counts of zero or less are reset to 1 before printing, so each ticked printer
        ' prints at least one copy.
        If Dot_BS.L_Deger <= 0 Then Dot_BS.TextBox1.Text = "1"
        If Laz_BS.L_Deger <= 0 Then Laz_BS.TextBox1.Text = "1"
        ' Paper printing runs only when CheckBox1 is checked. Each copy is a separate Fatura_Bas
        ' call with the invoice type and id (held in DepoId), and dot-matrix copies are spaced by
        ' PRM_YAZ_BEKLE when more than one is printed.
        If CheckBox1.Checked = True Then
            If Dot_Bas.Checked Then
                For i = 1 To Dot_BS.L_Deger
                    genel.Fatura_Bas("Dot", DTO, DepoId, CheckBox2.Checked, CheckBox4.Checked, "FIS")
                    If Dot_BS.L_Deger > 1 Then System.Threading.Thread.Sleep(Module1.PRM_YAZ_BEKLE)
                Next
            End If
            If Laz_Bas.Checked Then
                For i = 1 To Laz_BS.L_Deger
                    genel.Fatura_Bas("Grafik", DTO, DepoId, CheckBox2.Checked, CheckBox4.Checked, "FIS")
                Next
            End If
        End If
        ' Tag 1 marks a completed sale, and clearing Tekrar here releases the guard for the next
        ' confirmation.
        Me.Tag = "1"
        Me.Visible = False
        Tekrar = False
        If FormTur = "TAHSIL" Then
            ' Sales also send T| to the second display when IkinciEkran is set.
            If IkinciEkran Then ekran2_gonder("T|")
        End If
    End Sub
End Class
