' Saves the sale on this form into the local database as an invoice and returns the new invoice
' id, or 0 when the invoice is not added. If an overall discount was entered, it first spreads
' that discount over the grid rows and recomputes each row's tax and net amount. It makes sure the
' customer and every stock card exist, fills an X_Fatura header with one detail per grid row, then
' adds and approves it. Unless CheckBox3 is checked, it then records a points payment, cash
' receipts from ListBox1 and up to two card payments, and links each one to the invoice through
' faturakapat rows. Last, it writes the points earned into puancari.
Imports eyaz
Imports eyaz.eyazdll4

Partial Public Class Tahsilat
    Inherits Form

    ''' <summary>
    ''' The result is assigned only at the end of the success path, so any failure to add the
    ''' invoice returns the Long default of 0.
    ''' </summary>
    Function Off_Line_Kaydet() As Long
        Dim DT As New DataTable
        Dim NO As Long = 0
        ' Set again below: 10 when RB_Fatura is checked, otherwise 70. The same value is used as
        ' the invoice type in the header and in every faturakapat and puancari row.
        Dim FT As Long = 10 'Faturanın Type
        Dim FID As Long = 0 'Faturanın perakende fatura ID
        Dim MID As Long = 0 'Elden TAhsilat tutarı eklendiğinde otomatik oluşacak
        ' ETUR and EID are reused by each payment block. The points block sets ETUR to 23, and the
        ' cash loop sets it back to 29 for each item.
        Dim ETUR As Long = 29 'Elden TAhsilat Kasa için 29
        Dim EID As Long = 0 'Elden fazlasıyla alınan faturaların perakende fişinden başka bir evrak ID sı Security getirmediğimiz için
        Dim BNKTUR As Long = 65 'bankaya para yatırma tipi Banka Tahsilat tipi 65
        Dim BNKMID As Long = 0
        Dim ACK As String = ""
        Dim DT_L As New DataTable
        Dim SNO As Long = 0
        ' One counter is shared by every grid and list loop in the method. Each loop resets it in
        ' its own For statement.
        Dim A As Integer = 0 'SAYAÇ
        Dim ISK_ORN As String = "0"
        Dim ISK_TTUT As Double = 0
        Dim NET_TUT As Double = 0
        Dim KDV_TUT As Double = 0
        Dim M_KDV_TUT As Double = 0
        Dim G_ISK_TUT As Double = 0
        Dim M_G_ISK_TUT As Double = 0
        Dim GISK_TUT As Double = 0
        Dim ISK_KON_TUT As Double = 0
        Dim FTHOPNET As Double = 0
        Dim FTHOPISK As Double = 0
        Dim FTHOPGISK As Double = 0
        Dim FTHOPKDV As Double = 0
        Dim DT_CAHA As New DataTable
        Dim STOK_ID As Long = 0
        Dim PRSID As Long = 0
        Dim STOK_MIK As Double = 0

        'bankaya yatacak fatura tutarını getir.
        Dim BNKTUT As String = ""
        ' Holds the next a_sira for a puancari row. It is computed separately before the
        ' spent-points insert and before the earned-points insert.
        Dim PUAN_SIRA As Long = 0 'hangi sıradan isleme acacagız


        'kaydetten atılan sql verilerini tutacak geçici kutu
        Dim B As String = ""
        Dim FR As String = ""
        Dim VT As String = ""

        ' Keeps the current connection string and table prefixes, then swaps in the local ones.
        ' Every statement below that is built from KUL.tfrm or KUL.tper uses the _L prefixes. The
        ' kept values are put back at the end, whether or not the invoice is saved.
        B = eyazdll4.B_SQL
        eyazdll4.B_SQL = eyazdll4.L_SQL
        FR = eyazdll4.KUL.tfrm
        VT = eyazdll4.KUL.tper
        eyazdll4.KUL.tfrm = eyazdll4.KUL.tfrm_L
        eyazdll4.KUL.tper = eyazdll4.KUL.tper_L
        'YENİ YAZAR KASA FİŞ KESİMİ BAŞI **************************************************************
        '*************************************************************************************************************************************************

        Dim YZR_FIS_VR As New TERS_ISLEM
        Dim AL As Double

        '*************************************************************************************************************************************************
        '*************************************************************************************************************************************************
        'YENİ YAZAR KASA FİŞ KESİMİ SONU**************************************************************

        ' ana paket için sabit type lar ataması yapılıyor.

        AL = Tsayi7.D_Deger
        If AL <> 0 Then
            For A = 0 To GELEN.XGrid1.Rows.Count - 1
                ' GELEN.SW is true only while this row's cells are being rewritten, and it is
                ' cleared again at the end of each pass.
                GELEN.SW = True
                ' The rate is written into a_giskoran first and read back two lines below. From
                ' here on, G_ISK_TUT holds a rate and not an amount.
                GELEN.XGrid1.GridView1.SetRowCellValue(A, "a_giskoran", AL * 100 / Val(V_SIL(L_Tutar.Tag)))
                ISK_TTUT = NULD(GELEN.XGrid1, A, "a_tutarkdvsiz")
                G_ISK_TUT = NULD(GELEN.XGrid1, A, "a_giskoran")
                ISK_ORN = NULD(GELEN.XGrid1, A, "a_kdvoran")
                ' The tax rate is padded to two characters, so "8" becomes "08". Val reads both
                ' forms as the same number, so the tax computed below does not change.
                If Len(ISK_ORN) < 2 Then
                    ISK_ORN = "0" + ISK_ORN
                End If
                ' Worked row: a_tutarkdvsiz 100 at rate 5 gives a_gisktut 5 and a net of 95. With
                ' a_kdvoran 18, a_kdvtut is 17.1 and a_net is 112.1 after rounding to two
                ' decimals.
                NET_TUT = ISK_TTUT / 100 * G_ISK_TUT
                GELEN.XGrid1.GridView1.SetRowCellValue(A, "a_gisktut", kurus(NET_TUT, 2))
                NET_TUT = ISK_TTUT - NET_TUT
                KDV_TUT = NET_TUT / 100 * Val(ISK_ORN)
                GELEN.XGrid1.GridView1.SetRowCellValue(A, "a_kdvtut", KDV_TUT)
                NET_TUT = NET_TUT + KDV_TUT
                NET_TUT = kurus(NET_TUT, 2)
                GELEN.XGrid1.GridView1.SetRowCellValue(A, "a_net", NET_TUT)
                ' The invoice total is the sum of the rounded row nets, so it can differ by cents
                ' from a total that is rounded only once.
                FTHOPNET = FTHOPNET + NET_TUT
                GELEN.SW = False
            Next
        Else
            ' The FTHOP totals are summed here. When an overall discount is applied only FTHOPNET
            ' is summed, in the loop above, and it is written to puancari as a_fattutar.
            For A = 0 To GELEN.XGrid1.Rows.Count - 1
                ' With no overall discount, the row values already in the grid are used as they
                ' stand and no cell is rewritten.
                FTHOPNET = FTHOPNET + NULD(GELEN.XGrid1, A, "a_net")
                FTHOPISK = FTHOPISK + NULD(GELEN.XGrid1, A, "a_isktut")
                FTHOPGISK = FTHOPGISK + NULD(GELEN.XGrid1, A, "a_gisktut")
                FTHOPKDV = FTHOPKDV + NULD(GELEN.XGrid1, A, "a_kdvtut")
            Next
            'PARA ÜSTÜ YOK ÖDEME SIFIR OLACAKSA AL. O JSAMAN MÜŞTERİYİ PARA ÜSTÜ İADESİ VAR OLARAK OLŞTURUYOR YAZAR
        End If

        ' The invoice header refers to the customer id in GELEN.Label6.Tag, so a customer card is
        ' added locally when lookup by that id finds none.
        Dim CRDCRT As New CCARD
        CRDCRT.BUL_ID(Val(GELEN.Label6.Tag))
        If CRDCRT.BULDUK_MU = False Then
            CariKart_Ekle(Val(GELEN.Label6.Tag))
        End If

        'ana paket için sabit type lar ataması yapılıyor.
        STOK_ID = DEPO_LOCAL
        'ana paket için sabit type lar ataması yapılıyor.
        'Faturanın Type ı ayarlanıyor
        If RB_Fatura.Checked = True Then
            ' This choice also decides each row's price and tax below. Type 10 keeps the grid
            ' price and tax rate. Type 70 takes the tax out of the price and sets the tax rate to
            ' 0.
            FT = 10
        Else
            FT = 70
        End If

        ' FID stays 0 unless Fatura_Ekle returns an id, and the whole payment section depends on
        ' it being nonzero.
        FID = 0
        ' FTR collects the header and every detail row in memory. Nothing is stored until
        ' Fatura_Ekle is called after the row loop.
        Dim FTR As New X_Fatura
        Dim FTST As New X_Fatura.Veri_Detay

        '***********************************************************
        FTR.Fatura_Baslik.Fatura_Turu = FT  ' 10 satis 11 fiyat farkı
        ' Only the customer id is set on the invoice. The name, address and tax fields are left
        ' empty.
        FTR.Fatura_Baslik.Acik_Kapali = "A"
        FTR.Fatura_Baslik.Aciklaması = TIRNAK(TextBox2.Metin.Text)
        FTR.Fatura_Baslik.Adres_Id = 0
        FTR.Fatura_Baslik.Belge_Nosu = "" 'belge
        FTR.Fatura_Baslik.Islem_Nosu = "" 'islem
        FTR.Fatura_Baslik.Cari_Id = Val(GELEN.Label6.Tag)
        FTR.Fatura_Baslik.Cikti_Turu = "E"
        FTR.Fatura_Baslik.Depo_Id = STOK_ID
        FTR.Fatura_Baslik.Depo_Id_Ters = 0
        FTR.Fatura_Baslik.Doviz_Id = 0
        FTR.Fatura_Baslik.Doviz_Kuru = 1
        FTR.Fatura_Baslik.Fatura_Baglantisi = 0
        FTR.Fatura_Baslik.Fatura_Cari_Adi = "" '  kartta var ancak kartta değişirse oradakini yazıyor adres vergi no gönder.
        FTR.Fatura_Baslik.Fatura_Cari_AdresSat1 = "" '  kartta var ancak kartta değişirse oradakini yazıyor adres vergi no gönder.
        FTR.Fatura_Baslik.Fatura_Cari_AdresSat2 = "" '  kartta var ancak kartta değişirse oradakini yazıyor adres vergi no gönder.
        FTR.Fatura_Baslik.Fatura_Cari_VergiDairesi = "" '  kartta var ancak kartta değişirse oradakini yazıyor adres vergi no gönder.
        FTR.Fatura_Baslik.Fatura_Cari_VergiNo = "" '  kartta var ancak kartta değişirse oradakini yazıyor adres vergi no gönder.
        FTR.Fatura_Baslik.Fatura_Grup_Turu = 0
        FTR.Fatura_Baslik.Fiyat_Listesi_Id = 0
        FTR.Fatura_Baslik.Genel_Iskontosu = 0
        FTR.Fatura_Baslik.Irsaliye_Nosu = ""
        ' The invoice date, the due date and the waybill date all take the same TTAR.TARIH value.
        FTR.Fatura_Baslik.Irsaliye_Tarihi = TTAR.TARIH
        FTR.Fatura_Baslik.Islem_Yeri = "FATURA"
        FTR.Fatura_Baslik.Islem_Yeri_Id = 0
        FTR.Fatura_Baslik.Islem_Yeri_Tur = FT
        FTR.Fatura_Baslik.Kapama_Taksit_Sayisi = 0
        FTR.Fatura_Baslik.Kapama_Turu = 1
        FTR.Fatura_Baslik.Kapama_Yeri = 0
        FTR.Fatura_Baslik.Kdv_Tevkifat_Orani = 0
        FTR.Fatura_Baslik.Komisyon_Tutari = 0
        FTR.Fatura_Baslik.Ozel_Iletisim_Vergi_Orani = 0
        FTR.Fatura_Baslik.Komisyon_Tutari = 0
        FTR.Fatura_Baslik.Personel_Id = 0
        FTR.Fatura_Baslik.Puan_Kapama_Taksit_Sayisi = 0 'yoksa bunlara gerek yok.
        FTR.Fatura_Baslik.Puan_Kapama_Turu = 0
        FTR.Fatura_Baslik.Puan_Kapama_Yeri = 0
        FTR.Fatura_Baslik.Siparis_Nosu = ""
        FTR.Fatura_Baslik.Sube_Id = Module1.SUBE_LOCAL
        FTR.Fatura_Baslik.Tarihi = TTAR.TARIH
        FTR.Fatura_Baslik.Vade_Tarihi = TTAR.TARIH
        FTR.Fatura_Baslik.Vardiya_Id = VARDIYAID
        FTR.Fatura_Baslik.Bloke = 0
        FTR.Fatura_Baslik.RiskLimit_Kontrol = 1
        '***********************************************************
        '***********************************************************
        For A = 0 To GELEN.XGrid1.Rows.Count - 1
            ' A stock card is added for any grid code that lookup by a_kod does not find, so each
            ' detail row points at an existing card.
            If ST_KART.BUL(NULA(GELEN.XGrid1, A, "a_kod")) = False Then
                Stok_Ekle(NULA(GELEN.XGrid1, A, "a_kod"))
            End If
            ' Each grid row is built in a new Veri_Detay and handed to Fatura_Satir_Ekle at the
            ' end of the pass.
            FTST = New X_Fatura.Veri_Detay
            FTST.Depo_Id = STOK_ID
            FTST.Fatura_Cikti = "E"
            If RB_Fatura.Checked = True Then
                FTST.Fatura_Fiyat = NULD(GELEN.XGrid1, A, "a_fiyat")
            Else
                ' For type 70 the price is taken net of tax. Example: a_fiyat 118 with a_kdvoran
                ' 18 gives 118 / 1.18 = 100.
                FTST.Fatura_Fiyat = NULD(GELEN.XGrid1, A, "a_fiyat") / ((NULD(GELEN.XGrid1, A, "a_kdvoran") / 100) + 1)
            End If
            FTST.Masref_Merkezi = 0
            FTST.Masref_Yeri = 0
            FTST.Satir_Aciklamasi = NULA(GELEN.XGrid1, A, "a_adi")
            FTST.Satir_Doviz_Id = 0
            FTST.Satir_Doviz_Kuru = 1
            FTST.Satir_Durum_Tarihi = TTAR.TARIH
            FTST.Satir_Durumu = ""
            ' When an overall discount was applied, this is the rate written into the grid in the
            ' first loop. Otherwise it is whatever the grid already held.
            FTST.Satir_Genel_İskonto_Orani = NULD(GELEN.XGrid1, A, "a_giskoran")
            FTST.Satir_Genel_İskonto_Tutari = 0
            FTST.Satir_Iskonto_1_Oran = NULD(GELEN.XGrid1, A, "a_iskoran")
            FTST.Satir_Iskonto_2_Oran = 0
            FTST.Satir_Iskonto_3_Oran = 0
            FTST.Satir_Iskonto_4_Oran = 0
            FTST.Satir_Iskonto_5_Oran = 0
            FTST.Satir_Iskonto_6_Oran = 0
            If RB_Fatura.Checked = True Then
                FTST.Satir_Islem_Birim_Fiyati = NULD(GELEN.XGrid1, A, "a_fiyat")
            Else
                FTST.Satir_Islem_Birim_Fiyati = NULD(GELEN.XGrid1, A, "a_fiyat") / ((NULD(GELEN.XGrid1, A, "a_kdvoran") / 100) + 1)
            End If
            FTST.Satir_Islem_Birim_Miktari = NULD(GELEN.XGrid1, A, "a_mik")
            FTST.Satir_Islem_Birimi = NULA(GELEN.XGrid1, A, "a_birim")
            If RB_Fatura.Checked = True Then
                FTST.Satir_Kdv_Orani = NULD(GELEN.XGrid1, A, "a_kdvoran")
            Else
                ' The tax was already removed from the price above, so type 70 rows carry a tax
                ' rate of 0.
                FTST.Satir_Kdv_Orani = 0
            End If
            FTST.Satir_Ozel_Iletisim_Vergi_Orani = 0
            FTST.Satir_Ozel_Tuketim_Vergisi_Orani = 0
            FTST.Satir_Personel_Id = NULN(GELEN.XGrid1, A, "perid")
            ' The stock id comes from the grid's a_id column, not from the card lookup by a_kod
            ' above.
            FTST.Stok_Id = NULN(GELEN.XGrid1, A, "a_id")
            FTST.Siparis_Turu = 0
            FTST.Siparis_Id = 0
            FTST.Siparis_Sira = 0
            FTST.Bloke = 0
            FTR.Fatura_Satir_Ekle(FTST)
        Next
        '****************************************************
        FID = FTR.Fatura_Ekle
        If FID = 0 Then
            ' On failure only the message is shown. No payment or points rows are written, and the
            ' return value stays 0.
            MKUTU("Hata : " + FTR.Hata_text, "T", "Uyarı")
        Else
            ' The invoice is approved, and its serial/lot exits are recorded, before any payment
            ' is linked to it.
            FTR.Fatura_Onayla()
            '****************************************************  
            Seri_Lot_Cikis_Ekle(FT, FID)

            'aşağıdaki eğer kısmına girersek puan harcayarak işlem yapıyordur.
            If CheckBox3.Checked = False Then


                ' Tsayi6 holds the amount paid with points. This block runs only when that amount
                ' is nonzero.
                If Tsayi6.D_Deger <> 0 Then 'tsayi6 puan harcamaya ayrılan alan

                    ' *************************************************************
                    ' burada harcanan puanlar ile  YAPILAN TAHSİLAT FATURASI VAR ACIK HESAPTA
                    ' burada tüm odenen TL KAPATMA TABLOSUNA KAPTILIYOR kasa olarak OLARAK KAPATILIYOR.
                    '**************************************************************
                    ETUR = 23 ' Elden Tahsilat satış faturası varsa ve açık fatura varsa açığıda kapatıyoruz.
                    ' EID takes its value from TSAY.MAX_FIS_CH for type 23. It is used both in the
                    ' record's numbers and as a_eid in the link row.
                    EID = TSAY.MAX_FIS_CH(ETUR, 1)
                    YZR_FIS_VR.T03_T_ID = Val(GELEN.Label6.Tag)
                    ' Both the transaction number and the document number are "PÖ-" followed by
                    ' EID.
                    YZR_FIS_VR.T04_ISLEM_NO = "PÖ" & "-" & EID
                    YZR_FIS_VR.T05_BELGE_NO = "PÖ" & "-" & EID
                    YZR_FIS_VR.T06_REF_ID = Val(GELEN.Label6.Tag)
                    YZR_FIS_VR.T07_TARIH = TTAR.TAR
                    YZR_FIS_VR.T08_ACK = EID & " Nolu Faturanın Puan İle Ödeme"
                    YZR_FIS_VR.T09_MEBLA = Tsayi6.D_Deger
                    YZR_FIS_VR.T10_YER = "FATURA"
                    YZR_FIS_VR.T11_YER_ID = FID
                    YZR_FIS_VR.T12_YER_TUR = FT
                    ' The customer is updated and both link rows are written only when CARI_EKLE
                    ' reports success for type 23.
                    If YZR_FIS_VR.CARI_EKLE(ETUR) = True Then


                        BG.cari_guncelle(Val(GELEN.Label6.Tag), Tsayi6.D_Deger, "A+")

                        'CARİ KARTA YAZIM YAPILDI KARTIN EVRAKLARININ BAĞLANTILARINA İŞLENİYOR.
                        ACK = ""
                        ' A faturakapat row is numbered with the next a_sira for this invoice, one
                        ' above the highest stored for the same a_ftur and a_fid. Example: stored
                        ' rows 1 and 2 give 3. Every link insert in this method first runs this
                        ' same query.
                        ACK = "SELECT MAX(a_sira) AS EB"
                        ACK = ACK + " FROM " + KUL.tper + "faturakapat"
                        ACK = ACK & " WHERE(a_ftur = " & FT & ") AND (a_fid = " & FID.ToString & ")"
                        DT = SQL_TABLO(ACK, "T", False, False, False)
                        NO = NULN(DT, 0, "EB") + 1
                        ACK = "INSERT INTO " + KUL.tper + "faturakapat (a_ftur, a_fid, a_sira, a_evrak, a_refid, a_etur, a_eid, a_cstur, a_masterid, a_cihazid, a_tarih, a_ack, a_tutar)"
                        ACK += " VALUES "
                        ACK += " ( "
                        ACK = ACK & " " & FT & ", "
                        ACK = ACK + " " + FID.ToString + ", "
                        ACK = ACK + " " + NO.ToString + ", "
                        ACK += " N'Puan Tahsilat', "
                        ' For points and cash links, a_refid is the local cash box LKASA1. The
                        ' card links below use the bank id instead.
                        ACK = ACK + " " + LKASA1.ToString + ", "
                        ACK = ACK + " " + ETUR.ToString + ", "
                        ACK = ACK + " " + EID.ToString + ", "
                        ACK = ACK + " '" + "" + "', "
                        ACK = ACK & " " & 0 & ", "
                        ACK = ACK & " " & 0 & ", "
                        ACK = ACK + " '" + TTAR.TR2UK(TTAR.TARIH) + "' , "
                        ACK += " N'Puan Tahsilat Fatura İçin', "
                        ACK = ACK & " " & Tsayi6.D_Deger & " "
                        ACK += " ) "
                        SQL_KOS(ACK)

                        'puan ile satış işlemini puan kart tablarına yaz.

                        ACK = ""
                        ' Spent-points rows use a_tip 2 and are numbered within the customer. The
                        ' earned-points insert further down uses a_tip 1 with its own numbering.
                        ACK = "SELECT MAX(a_sira) AS sira"
                        ACK = ACK + " FROM " + KUL.tfrm + "puancari"
                        ACK = ACK & " WHERE (a_cid = " & Val(GELEN.Label6.Tag) & " ) AND (a_tip = 2)"
                        DT_L = SQL_TABLO(ACK, "T", False, False, False)
                        If DT_L.Rows.Count > 0 Then
                            PUAN_SIRA = NULN(DT_L, 0, "sira")
                        End If
                        ' A missing or zero maximum starts the numbering at 1. Otherwise the next
                        ' number is used.
                        If PUAN_SIRA = 0 Then
                            PUAN_SIRA = 1
                        Else
                            PUAN_SIRA = PUAN_SIRA + 1
                        End If
                        ACK = ""
                        ACK = "INSERT INTO " + KUL.tfrm + "puancari"
                        ACK += " (a_cid, a_tip, a_sira, a_fattur, a_fatid, a_fattar, a_fattutar, a_fatodtur, a_kpuan, a_hpuan, a_kytl, a_hytl) "
                        ACK += " Select "
                        ACK = ACK & " " & Val(GELEN.Label6.Tag) & " as a_cid,"
                        ACK += " 2 as a_tip,"
                        ACK = ACK + " " + PUAN_SIRA.ToString + " as a_sira,"
                        ACK = ACK & " " & FT & " as a_fattur,"
                        ACK = ACK + " " + FID.ToString + " asa_fatid,"
                        ACK = ACK + " N'" + TTAR.TR2UK(TTAR.TARIH) + "' as a_fattar,"
                        ACK = ACK & " " & FTHOPNET & " as a_fattutar,"
                        ACK += " 0 as a_fatodtur,"
                        ACK += " 0 as a_kpuan,"
                        ' The money paid is turned into points as amount × PPUAN / PYTL. Example:
                        ' PPUAN 100 and PYTL 1 make a 5 payment 500 points.
                        ACK = ACK & " " & (Tsayi6.D_Deger * PPUAN / PYTL) & " as a_hpuan,"
                        ACK += " 0 as a_kytl,"
                        ACK = ACK & " " & Tsayi6.D_Deger & " as a_hytl;"
                        SQL_KOS(ACK)
                    End If


                End If


                ' Each ListBox1 item is one cash payment in fixed-width text. An item shorter than
                ' 61 characters makes Substring throw.
                For A = 0 To ListBox1.Items.Count - 1
                    ' ETUR goes back to 29 on each item, because the points block may have left it
                    ' at 23. EID is cleared so each receipt starts as a new one.
                    ETUR = 29 'Elden Tahsilat
                    EID = 0
                    Dim EKAS1 As New XKasa_Dekontlari
                    EKAS1.V00_id = EID
                    EKAS1.V00_tur = ETUR
                    EKAS1.V00_TurAdi = "Kasa Tahsilat Fişi"
                    EKAS1.V01_Cari_Id = Val(GELEN.Label6.Tag)
                    EKAS1.V01_Kasa_Id = LKASA1
                    EKAS1.V01_VKasa_Id = 0
                    EKAS1.V02_IslemNosu = ""
                    EKAS1.V03_BelgeNosu = ""
                    EKAS1.V04_RefId = Val(GELEN.Label6.Tag)
                    EKAS1.V05_Tarihi = TTAR.TARIH
                    EKAS1.V05_VadeTarihi = TTAR.TARIH
                    EKAS1.V06_Aciklama = Label38.Text & " - " & Val(KUL.KOD) & "-" & FID.ToString & " İşlem Nolu " & TTAR.TARIH & " tarihli satış faturası için"
                    ' The amount comes from characters 32–41. The foreign currency amount is at
                    ' 12–21, the rate at 22–31 and the currency id from 41 on.
                    EKAS1.V07_Tutar = Val(V_SIL(ListBox1.Items(A).ToString.Substring(32, 10).Trim))
                    EKAS1.V08_IslemYeri = "KASA"
                    EKAS1.V09_YerTur = 0
                    EKAS1.V10_YerId = 0
                    EKAS1.V11_Dovid = Val(ListBox1.Items(A).ToString.Substring(41, 20).Trim)
                    EKAS1.V12_Dovkur = Val(V_SIL(ListBox1.Items(A).ToString.Substring(22, 10).Trim))
                    EKAS1.V13_Dovtut = Val(V_SIL(ListBox1.Items(A).ToString.Substring(12, 10).Trim))
                    EKAS1.V14_MasMer = 0
                    EKAS1.V14_MasYer = 0
                    EKAS1.V15_SubeId = Module1.SUBE_LOCAL
                    EKAS1.V16_VardiyaId = VARDIYAID
                    ' Dekont_Ekle returns the new receipt id. When it returns 0, that item is not
                    ' linked to the invoice.
                    EID = EKAS1.Dekont_Ekle(ETUR)
                    If EID <> 0 Then

                        'CARİ KARTA YAZIM YAPILDI KARTIN EVRAKLARININ BAĞLANTILARINA İŞLENİYOR.
                        ACK = ""
                        ACK = "SELECT MAX(a_sira) AS EB"
                        ACK = ACK + " FROM " + KUL.tper + "faturakapat"
                        ACK = ACK & " WHERE(a_ftur = " & FT & ") AND (a_fid = " & FID.ToString & ")"
                        DT = SQL_TABLO(ACK, "T", False, False, False)
                        NO = NULN(DT, 0, "EB") + 1
                        ACK = "INSERT INTO " + KUL.tper + "faturakapat (a_ftur, a_fid, a_sira, a_evrak, a_refid, a_etur, a_eid, a_cstur, a_masterid, a_cihazid, a_tarih, a_ack, a_tutar)"
                        ACK += " VALUES "
                        ACK += " ( "
                        ACK = ACK & " " & FT & ", "
                        ACK = ACK + " " + FID.ToString + ", "
                        ACK = ACK + " " + NO.ToString + ", "
                        ACK += " N'Kasa Tahsil', "
                        ACK = ACK + " " + LKASA1.ToString + ", "
                        ACK = ACK + " " + ETUR.ToString + ", "
                        ACK = ACK + " " + EID.ToString + ", "
                        ACK = ACK + " '" + "" + "', "
                        ACK = ACK & " " & 0 & ", "
                        ACK = ACK & " " & 0 & ", "
                        ACK = ACK + " '" + TTAR.TR2UK(TTAR.TARIH) + "' , "
                        ACK += " N'Kasa Tahsilat Fatura İçin', "
                        ' The link amount is read again from the same columns as V07_Tutar, so the
                        ' receipt and its link carry the same value.
                        ACK = ACK & " " & Val(V_SIL(ListBox1.Items(A).ToString.Substring(32, 10).Trim)) & " "
                        ACK += " ) "
                        SQL_KOS(ACK)
                    End If
                Next
                ' The first card payment uses the amount in Tsayi4 and the bank in Label27.Tag.
                ' The second, below, uses Tsayi9 and Label46.Tag.
                If Tsayi4.D_Deger <> 0 Then
                    BNKTUR = 65
                    BNKMID = 0
                    ' The due date comes from Vade_Tahsil_TarihiBul for this bank and today's
                    ' date, is kept in BNKTUT and is written as V05_VadeTarihi.
                    BNKTUT = genel.Vade_Tahsil_TarihiBul(Val(Label27.Tag), TTAR.TARIH)  ' bankaya yattığında vade tarihi alıyoruz.
                    Dim BNKTAH_GO As New XBanka_Dekontlari
                    BNKTAH_GO.V00_id = BNKMID
                    BNKTAH_GO.V00_tur = BNKTUR
                    BNKTAH_GO.V00_TurAdi = "Kredi Kartı Satış Bankaya Yatan"
                    BNKTAH_GO.V01_Cari_Id = Val(GELEN.Label6.Tag)
                    BNKTAH_GO.V01_Banka_Id = Val(Label27.Tag)
                    BNKTAH_GO.V01_Kasa_Id = 0
                    BNKTAH_GO.V01_VBanka_Id = 0
                    BNKTAH_GO.V02_IslemNosu = ""
                    BNKTAH_GO.V03_BelgeNosu = ""
                    BNKTAH_GO.V04_RefId = Val(GELEN.Label6.Tag)
                    BNKTAH_GO.V05_TahsilTarihi = TTAR.TARIH
                    BNKTAH_GO.V05_VadeTarihi = BNKTUT
                    BNKTAH_GO.V05_Tarihi = TTAR.TARIH
                    BNKTAH_GO.V06_Aciklama = Label38.Text & " - " & Val(KUL.KOD) & "-" & FID.ToString & " İşlem Nolu " & TTAR.TARIH & " tarihli satış faturası için"
                    BNKTAH_GO.V07_Tutar = Tsayi4.D_Deger
                    BNKTAH_GO.V08_IslemYeri = "BANKA"
                    BNKTAH_GO.V09_YerTur = 0
                    BNKTAH_GO.V10_YerId = 0
                    BNKTAH_GO.V11_Dovid = 0
                    BNKTAH_GO.V12_Dovkur = 1
                    BNKTAH_GO.V13_Dovtut = Tsayi4.D_Deger
                    BNKTAH_GO.V14_MasMer = 0
                    BNKTAH_GO.V14_MasYer = 0
                    BNKTAH_GO.V15_SubeId = Module1.SUBE_LOCAL
                    ' Label59.Tag picks the charge kind: -1 gives "Tek", -3 gives "Diğer Banka",
                    ' and any other value, including 0, gives "Taksit".
                    Select Case Val(Label59.Tag)
                        Case = -1
                            BNKTAH_GO.V16_Cekim_Turu = "Tek"
                        Case = -3
                            BNKTAH_GO.V16_Cekim_Turu = "Diğer Banka"
                        Case Else
                            BNKTAH_GO.V16_Cekim_Turu = "Taksit"

                    End Select

                    ' The installment count is the tag when it is positive, otherwise 1. Example:
                    ' tag 3 gives 3 installments, and tag -1 gives 1.
                    If Val(Label59.Tag) > 0 Then
                        BNKTAH_GO.V17_Cekim_Taksit = Val(Label59.Tag)
                    Else
                        BNKTAH_GO.V17_Cekim_Taksit = 1
                    End If
                    BNKTAH_GO.V18_Bloke = 1
                    BNKTAH_GO.V19_VardiyaId = VARDIYAID
                    ' BNKMID is the id of the new bank record. It is used below to find the
                    ' nakitgc rows whose a_kkt_mas matches it.
                    BNKMID = BNKTAH_GO.Dekont_Ekle(BNKTUR)
                    If BNKMID <> 0 Then
                        Dim BANKAYATAN As New DataTable
                        Dim A1 As Integer = 0
                        ACK = ""
                        ' One faturakapat row is written for each type-65 nakitgc row tied to this
                        ' record. Each link carries that row's a_id and a_mebla, not the Tsayi4
                        ' amount.
                        ACK = "SELECT a_tur, a_id, a_mebla"
                        ACK = ACK + " FROM " + KUL.tper + "nakitgc"
                        ACK = ACK + " WHERE a_tur=65 AND a_kkt_mas=" + BNKMID.ToString + ""

                        BANKAYATAN = SQL_TABLO(ACK, "T", False, False, False)

                        For A1 = 0 To BANKAYATAN.Rows.Count - 1
                            'CARİ KARTA YAZIM YAPILDI KARTIN EVRAKLARININ BAĞLANTILARINA İŞLENİYOR.
                            ACK = ""
                            ACK = "SELECT MAX(a_sira) AS EB"
                            ACK = ACK + " FROM " + KUL.tper + "faturakapat"
                            ACK = ACK & " WHERE(a_ftur = " & FT & ") AND (a_fid = " & FID.ToString & ")"
                            DT = SQL_TABLO(ACK, "T", False, False, False)
                            NO = NULN(DT, 0, "EB") + 1
                            ACK = "INSERT INTO " + KUL.tper + "faturakapat (a_ftur, a_fid, a_sira, a_evrak, a_refid, a_etur, a_eid, a_cstur, a_masterid, a_cihazid, a_tarih, a_ack, a_tutar)"
                            ACK += " VALUES "
                            ACK += " ( "
                            ACK = ACK & " " & FT & ", "
                            ACK = ACK + " " + FID.ToString + ", "
                            ACK = ACK + " " + NO.ToString + ", "
                            ACK += " N'Banka Tahsil', "
                            ' For card links, a_refid is the bank id from Label27.Tag instead of
                            ' the cash box.
                            ACK = ACK & " " & Val(Label27.Tag) & ", "
                            ACK = ACK + " " + BNKTUR.ToString + ", "
                            ACK = ACK + " " + NULN(BANKAYATAN, A1, "a_id").ToString + ", "
                            ACK = ACK + " '" + "" + "', "
                            ACK = ACK & " " & 0 & ", "
                            ACK = ACK & " " & 0 & ", "
                            ACK = ACK + " '" + TTAR.TR2UK(TTAR.TARIH) + "' , "
                            ACK += " N'Banka Tahsilat Fatura İçin', "
                            ACK = ACK & " " & NULD(BANKAYATAN, A1, "a_mebla") & " "
                            ACK += " ) "
                            SQL_KOS(ACK)
                        Next
                    End If

                End If

                ' Built the same way as the first card block. Both read Label59.Tag for the charge
                ' kind and installment count.
                If Tsayi9.D_Deger <> 0 Then
                    BNKTUR = 65
                    BNKMID = 0
                    BNKTUT = genel.Vade_Tahsil_TarihiBul(Val(Label46.Tag), TTAR.TARIH)  ' bankaya yattığında vade tarihi alıyoruz.
                    Dim BNKTAH_GO As New XBanka_Dekontlari
                    BNKTAH_GO.V00_id = BNKMID
                    BNKTAH_GO.V00_tur = BNKTUR
                    BNKTAH_GO.V00_TurAdi = "Kredi Kartı Satış Bankaya Yatan"
                    BNKTAH_GO.V01_Cari_Id = Val(GELEN.Label6.Tag)
                    BNKTAH_GO.V01_Banka_Id = Val(Label46.Tag)
                    BNKTAH_GO.V01_Kasa_Id = 0
                    BNKTAH_GO.V01_VBanka_Id = 0
                    BNKTAH_GO.V02_IslemNosu = ""
                    BNKTAH_GO.V03_BelgeNosu = ""
                    BNKTAH_GO.V04_RefId = Val(GELEN.Label6.Tag)
                    BNKTAH_GO.V05_TahsilTarihi = TTAR.TARIH
                    BNKTAH_GO.V05_VadeTarihi = BNKTUT
                    BNKTAH_GO.V05_Tarihi = TTAR.TARIH
                    BNKTAH_GO.V06_Aciklama = Label38.Text & " - " & Val(KUL.KOD) & "-" & FID.ToString & " İşlem Nolu " & TTAR.TARIH & " tarihli satış faturası için"
                    BNKTAH_GO.V07_Tutar = Tsayi9.D_Deger
                    BNKTAH_GO.V08_IslemYeri = "BANKA"
                    BNKTAH_GO.V09_YerTur = 0
                    BNKTAH_GO.V10_YerId = 0
                    BNKTAH_GO.V11_Dovid = 0
                    BNKTAH_GO.V12_Dovkur = 1
                    BNKTAH_GO.V13_Dovtut = Tsayi9.D_Deger
                    BNKTAH_GO.V14_MasMer = 0
                    BNKTAH_GO.V14_MasYer = 0
                    BNKTAH_GO.V15_SubeId = Module1.SUBE_LOCAL
                    Select Case Val(Label59.Tag)
                        Case = -1
                            BNKTAH_GO.V16_Cekim_Turu = "Tek"
                        Case = -3
                            BNKTAH_GO.V16_Cekim_Turu = "Diğer Banka"
                        Case Else
                            BNKTAH_GO.V16_Cekim_Turu = "Taksit"

                    End Select


                    If Val(Label59.Tag) > 0 Then
                        BNKTAH_GO.V17_Cekim_Taksit = Val(Label59.Tag)
                    Else
                        BNKTAH_GO.V17_Cekim_Taksit = 1
                    End If

                    BNKTAH_GO.V18_Bloke = 1
                    BNKTAH_GO.V19_VardiyaId = VARDIYAID
                    BNKMID = BNKTAH_GO.Dekont_Ekle(BNKTUR)
                    If BNKMID <> 0 Then
                        Dim BANKAYATAN As New DataTable
                        Dim A1 As Integer = 0
                        ACK = ""
                        ACK = "SELECT a_tur, a_id, a_mebla"
                        ACK = ACK + " FROM " + KUL.tper + "nakitgc"
                        ACK = ACK + " WHERE a_tur=65 AND a_kkt_mas=" + BNKMID.ToString + ""

                        BANKAYATAN = SQL_TABLO(ACK, "T", False, False, False)

                        For A1 = 0 To BANKAYATAN.Rows.Count - 1
                            'CARİ KARTA YAZIM YAPILDI KARTIN EVRAKLARININ BAĞLANTILARINA İŞLENİYOR.
                            ACK = ""
                            ACK = "SELECT MAX(a_sira) AS EB"
                            ACK = ACK + " FROM " + KUL.tper + "faturakapat"
                            ACK = ACK & " WHERE(a_ftur = " & FT & ") AND (a_fid = " & FID.ToString & ")"
                            DT = SQL_TABLO(ACK, "T", False, False, False)
                            NO = NULN(DT, 0, "EB") + 1
                            ACK = "INSERT INTO " + KUL.tper + "faturakapat (a_ftur, a_fid, a_sira, a_evrak, a_refid, a_etur, a_eid, a_cstur, a_masterid, a_cihazid, a_tarih, a_ack, a_tutar)"
                            ACK += " VALUES "
                            ACK += " ( "
                            ACK = ACK & " " & FT & ", "
                            ACK = ACK + " " + FID.ToString + ", "
                            ACK = ACK + " " + NO.ToString + ", "
                            ACK += " N'Banka Tahsil', "
                            ACK = ACK & " " & Val(Label46.Tag) & ", "
                            ACK = ACK + " " + BNKTUR.ToString + ", "
                            ACK = ACK + " " + NULN(BANKAYATAN, A1, "a_id").ToString + ", "
                            ACK = ACK + " '" + "" + "', "
                            ACK = ACK & " " & 0 & ", "
                            ACK = ACK & " " & 0 & ", "
                            ACK = ACK + " '" + TTAR.TR2UK(TTAR.TARIH) + "' , "
                            ACK += " N'Banka Tahsilat Fatura İçin', "
                            ACK = ACK & " " & NULD(BANKAYATAN, A1, "a_mebla") & " "
                            ACK += " ) "
                            SQL_KOS(ACK)
                        Next
                    End If

                End If

            End If

            ' Earned points are recorded only when CheckBox3 is unchecked and the PUAN setting is
            ' on.
            If CheckBox3.Checked = False Then
                If PUAN Then 'PUAN SİSTEMİ UYGULANIYORSA
                    Dim SPUAN As Double = 0


                    ' No earned-points row is written when the customer id is 1.
                    If Val(GELEN.Label6.Tag) <> 1 Then ' NORMAL MÜŞTERİ


                        Dim SPUAN_YZ As Double = 0
                        Dim SPUAN_CR As Double = 0
                        'HESAPLAMA HER SATIR İÇİN GEÇİCİLER TEMİZLENİP YAPILACAK HER SATIRIN STOK KARTINA BAKILACAK PUAN İÇİN
                        ' STOK KARTINDA PUAN VARSA CARI KARTIN PUAN YÜZDESİ KULLANILARAK PUAN HESABI YAPILACAK. 
                        ' FATURA ICIN SATIR SATIR PUAN HESABI YAPILACAK. FATURA BITTIKTEN SONRA PUAN TABLOLARINDA FATURA ID VE PUAN YAZILARAK ISLEM YAPILMIS OLACAK

                        For A = 0 To GELEN.XGrid1.Rows.Count - 1


                            ' Each grid row's stock a_puan is read by its a_id. A missing card
                            ' counts as 0.
                            ACK = "SELECT a_id, a_puan"
                            ACK = ACK + " FROM " + KUL.tfrm + "stok"
                            ACK = ACK & " WHERE (a_id = " & NULN(GELEN.XGrid1, A, "a_id") & ")"
                            DT_L = SQL_TABLO(ACK, "T", False, False, False)


                            If DT_L.Rows.Count > 0 Then
                                SPUAN_YZ = NULD(DT_L, 0, "a_puan")
                            Else
                                SPUAN_YZ = 0
                            End If

                            ' Rows whose stock a_puan is 0 earn nothing, and the customer
                            ' multiplier is not read for them.
                            If SPUAN_YZ = 0 Then ' PUAN SİSTEMİ AÇIK OLSA BİLE BURADA PUAN KONTROL EDİLİYOR YAZAR Eİ
                                SPUAN_CR = 0
                            Else
                                SPUAN = VT_BILGI_Double(KUL.tfrm + "cari", "a_id", "a_puancarp", Val(GELEN.Label6.Tag)) 'carinin puanını aldık cari kartın.
                                Try
                                    ' Earned points are a_net × stock a_puan / 100 × the
                                    ' customer's a_puancarp. Example: 112.1 × 10 / 100 × 1 =
                                    ' 11.21. If the calculation throws, the row counts as 0.
                                    SPUAN_CR = NULD(GELEN.XGrid1, A, "a_net") * SPUAN_YZ / 100 * SPUAN 'kazanılan puan hesaplandı
                                Catch ex As Exception
                                    SPUAN_CR = 0
                                End Try
                                ' KPUAN is not declared in this method, so the sum adds to
                                ' whatever value it already holds.
                                KPUAN = KPUAN + SPUAN_CR
                            End If
                        Next
                        ACK = ""
                        ACK = "SELECT MAX(a_sira) AS sira"
                        ACK = ACK + " FROM " + KUL.tfrm + "puancari"
                        ACK = ACK & " WHERE (a_cid = " & Val(GELEN.Label6.Tag) & " ) AND (a_tip = 1)"
                        DT_L = SQL_TABLO(ACK, "T", False, False, False)
                        If DT_L.Rows.Count > 0 Then
                            PUAN_SIRA = NULN(DT_L, 0, "sira")
                        End If
                        If PUAN_SIRA = 0 Then
                            PUAN_SIRA = 1
                        Else
                            PUAN_SIRA = PUAN_SIRA + 1
                        End If
                        ACK = ""
                        ACK = "INSERT INTO " + KUL.tfrm + "puancari"
                        ACK += " (a_cid, a_tip, a_sira, a_fattur, a_fatid, a_fattar, a_fattutar, a_fatodtur, a_kpuan, a_hpuan, a_kytl, a_hytl,a_bloke) "
                        ACK += " Select "
                        ACK = ACK & " " & Val(GELEN.Label6.Tag) & " as a_cid,"
                        ACK += " 1 as a_tip,"
                        ACK = ACK + " " + PUAN_SIRA.ToString + " as a_sira,"
                        ACK = ACK & " " & Val(FT) & " as a_fattur,"
                        ACK = ACK & " " & Val(FID) & " asa_fatid,"
                        ACK = ACK + " N'" + TTAR.TR2UK(TTAR.TARIH) + "' as a_fattar,"
                        ACK = ACK & " " & FTHOPNET & " as a_fattutar,"
                        ACK += " 0 as a_fatodtur,"
                        ' The earned points and their money value, KPUAN × PYTL / PPUAN, are
                        ' stored in one row. This is the inverse of the spending conversion above.
                        ACK = ACK & " " & KPUAN & " as a_kpuan,"
                        ACK += " 0 as a_hpuan,"
                        ACK = ACK & " " & (KPUAN * PYTL / PPUAN) & " as a_kytl,"
                        ACK += " 0 as a_hytl,"
                        ACK += " 9 as a_bloke;"
                        SQL_KOS(ACK)

                    End If
                End If
            End If

            ' The invoice id is returned only on the success path, after every payment and points
            ' row has been attempted.
            Off_Line_Kaydet = FID
        End If
        eyazdll4.B_SQL = B
        eyazdll4.KUL.tfrm = FR
        eyazdll4.KUL.tper = VT
    End Function

End Class
