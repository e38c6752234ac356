' Saves an installment plan from the TAKSIT form. After checking the down-payment settings and
' grid rows, it posts a type-10 invoice built from the lines of the GELEN form's grid. The
' returned invoice id, together with Label3.Tag and FTUR.Tag, then keys the caritaksit summary
' row, the due-date fields of the related master tables and the per-installment takdet rows. When
' nothing has been paid yet, it also creates or corrects a late-charge receipt tagged
' TVF-<type>/<id> and replaces the down-payment cash or bank receipt tagged TPK-<type>/<id>. Every
' statement is built as text and run through SQL_TABLO or SQL_KOS, with SQL_METIN doubling quotes
' in the date strings.
Imports eyaz.eyazdll4
Partial Public Class TAKSIT

    ''' <summary>
    ''' Runs top to bottom and leaves with Exit Sub on each failed check. No statement writes
    ''' anything before Fatura_Ekle, so a rejected check leaves the database untouched. Sonuc is set
    ''' and the form hidden only at the end of the branch where nothing has been paid yet.
    ''' </summary>
    Private Sub B_KAYIT_Click(sender As Object, e As EventArgs) Handles B_KAYIT.Click

        Dim SQLCMD As String = ""
        ' SAT is reused as the row index of all three grid loops, and its value after the
        ' validation loop is read on its own.
        Dim SAT As Integer = 0
        ' ESN is the next a_sira number handed out when a partly paid plan is rebuilt.
        Dim ESN As Long = 0
        Dim TR2 As New TERS_ISLEM
        Dim AYTB As New DataTable
        Dim ODTB As New DataTable
        Dim NKTB As New DataTable
        Dim VFSAY As Long = 0

        ' ACB holds the invoice id returned by Fatura_Ekle; zero means the invoice was not added.
        Dim ACB As Long = 0


        ' With no down payment, the payment-type and account checks are skipped, because no
        ' receipt will be made for it.
        If TN_Pesin.D_Deger = 0 Then GoTo XC
        ' Index 0 means no type was chosen, 1 a cash register and 2 a bank. For 1 and 2, the
        ' chosen account id is kept in L_BanKas.Tag and must be nonzero.
        Select Case ComboBox2.SelectedIndex


            Case 0
                MKUTU("Peşinat Türü Belirtilmemiş", "T", "Uyarı")
                ComboBox2.Focus()
                Exit Sub

            Case 1
                If Val(L_BanKas.Tag) = 0 Then
                    MKUTU("Peşinat Kasası Belirtilmemiş", "T", "Uyarı")
                    BT_Bul.Focus()
                    Exit Sub
                End If
            Case 2
                If Val(L_BanKas.Tag) = 0 Then
                    MKUTU("Peşinat Bankası Belirtilmemiş", "T", "Uyarı")
                    BT_Bul.Focus()
                    Exit Sub
                End If
        End Select


XC:
        ' Every installment must carry a nonzero debt; a single zero row stops the save.
        For SAT = 0 To XGrid1.RowCount - 1
            If XGrid1.X_NULD(SAT, "a_borcu") = 0 Then
                Call SORU("Uyarı", "Taksit tutarı 0 olan satırlar var. Planı tekrar kontrol ediniz.", "T")
                TN_TakSay.Focus()
                Exit Sub
            End If
        Next


        ' A For loop leaves its counter one past the last index, so after three rows SAT is 3.
        ' Only an empty grid, whose loop never runs, leaves it at 0.
        If SAT = 0 Then
            Call SORU("Uyarı", "Taksit Oluşturulmamış.Kayıt Yapılamaz.", "T")
            TN_TakSay.Focus()
            Exit Sub
        End If

        ' Debt total minus down payment plus late charge must equal the installment total, e.g.
        ' 1000 - 200 + 50 = 850. Any other sum asks before going on, and answering no cancels the
        ' save.
        If Val(V_SIL(L_BORC_TOPLAMI.Text)) - TN_Pesin.D_Deger + Val(V_SIL(L_Vade_Farki.Text)) <> Val(V_SIL(L_Tak_Top.Text)) Then
            If SORU("Dikkat", "Taksit Toplamı ile Toplamları dengesiz. Kaydı Bu şekilde Saklamak İstiyor musunuz ?", "HE") = XL_Hayir Then
                TN_TakSay.Focus()
                Exit Sub
            End If
        End If


        ' Forces the count box to 1 when it reads zero, because the per-installment amount below
        ' divides by TN_TakSay.L_Deger.
        If TN_TakSay.L_Deger = 0 Then TN_TakSay.TextBox1.Text = "1"
        Dim BLG As New eyaz.X_Fatura
        Dim BL As New eyaz.X_Fatura.Veri_Detay
        ' Type 10 is used both as the invoice type and as Islem_Yeri_Tur.
        Dim FAT_TUR As Long = 10

        '======================== Kesilecek Fatura Bilgileri
        BLG.Fatura_Baslik.Fatura_Turu = FAT_TUR
        BLG.Fatura_Baslik.Acik_Kapali = "A"
        BLG.Fatura_Baslik.Aciklaması = ""
        BLG.Fatura_Baslik.Adres_Id = 0
        BLG.Fatura_Baslik.Belge_Nosu = ""
        ' The invoice customer comes from GELEN.Label6.Tag, while the caritaksit and takdet rows
        ' below use this form's Label3.Tag.
        BLG.Fatura_Baslik.Cari_Id = Val(GELEN.Label6.Tag)
        BLG.Fatura_Baslik.Cikti_Turu = "E"
        BLG.Fatura_Baslik.Depo_Id = DEPO_MERKEZ
        BLG.Fatura_Baslik.Depo_Id_Ters = 0
        BLG.Fatura_Baslik.Doviz_Id = 0
        BLG.Fatura_Baslik.Doviz_Kuru = 1
        BLG.Fatura_Baslik.Fatura_Baglantisi = 0
        BLG.Fatura_Baslik.Fatura_Cari_Adi = ""
        BLG.Fatura_Baslik.Fatura_Cari_AdresSat1 = ""
        BLG.Fatura_Baslik.Fatura_Cari_AdresSat2 = ""
        BLG.Fatura_Baslik.Fatura_Cari_VergiDairesi = ""
        BLG.Fatura_Baslik.Fatura_Cari_VergiNo = ""
        BLG.Fatura_Baslik.Fatura_Grup_Turu = 0
        BLG.Fatura_Baslik.Fiyat_Listesi_Id = 0
        BLG.Fatura_Baslik.Genel_Iskontosu = 0
        BLG.Fatura_Baslik.Irsaliye_Nosu = ""
        BLG.Fatura_Baslik.Irsaliye_Tarihi = eyaz.eyazdll4.TTAR.TARIH
        BLG.Fatura_Baslik.Islem_Nosu = ""
        BLG.Fatura_Baslik.Islem_Yeri = "FATURA"
        BLG.Fatura_Baslik.Islem_Yeri_Id = 0
        BLG.Fatura_Baslik.Islem_Yeri_Tur = FAT_TUR
        BLG.Fatura_Baslik.Kapama_Taksit_Sayisi = 0
        BLG.Fatura_Baslik.Kapama_Turu = 1
        BLG.Fatura_Baslik.Kapama_Yeri = 0
        BLG.Fatura_Baslik.Kdv_Tevkifat_Orani = 0
        BLG.Fatura_Baslik.Komisyon_Tutari = 0
        BLG.Fatura_Baslik.Ozel_Iletisim_Vergi_Orani = 0
        BLG.Fatura_Baslik.Komisyon_Tutari = 0
        BLG.Fatura_Baslik.Personel_Id = 0
        BLG.Fatura_Baslik.Puan_Kapama_Taksit_Sayisi = 0
        BLG.Fatura_Baslik.Puan_Kapama_Turu = 0
        BLG.Fatura_Baslik.Puan_Kapama_Yeri = 0
        BLG.Fatura_Baslik.Siparis_Nosu = ""
        BLG.Fatura_Baslik.Sube_Id = KUL.ID_SUBE
        BLG.Fatura_Baslik.Tarihi = eyaz.eyazdll4.TTAR.TARIH
        BLG.Fatura_Baslik.Vade_Tarihi = eyaz.eyazdll4.TTAR.TARIH
        BLG.Fatura_Baslik.Vardiya_Id = 0
        ' Adds one invoice line per row of the GELEN grid, carrying its price, first discount
        ' rate, quantity, unit, VAT rate and stock id. All other discount and tax rates stay zero
        ' and the currency rate is 1.
        For SAT = 0 To GELEN.XGrid1.RowCount - 1 ' Satırlar Toplama
            BL = New eyaz.X_Fatura.Veri_Detay
            BL.Depo_Id = DEPO_MERKEZ
            BL.Fatura_Cikti = "E"
            BL.Fatura_Fiyat = NULD(GELEN.XGrid1, SAT, "a_fiyat")
            BL.Masref_Merkezi = 0
            BL.Masref_Yeri = 0
            BL.Satir_Aciklamasi = NULA(GELEN.XGrid1, SAT, "a_adi")
            BL.Satir_Doviz_Id = 0
            BL.Satir_Doviz_Kuru = 1
            BL.Satir_Durum_Tarihi = eyaz.eyazdll4.TTAR.TARIH
            BL.Satir_Durumu = ""
            BL.Satir_Genel_İskonto_Orani = 0
            BL.Satir_Genel_İskonto_Tutari = 0
            BL.Satir_Iskonto_1_Oran = NULD(GELEN.XGrid1, SAT, "a_iskoran")
            BL.Satir_Iskonto_2_Oran = 0
            BL.Satir_Iskonto_3_Oran = 0
            BL.Satir_Iskonto_4_Oran = 0
            BL.Satir_Iskonto_5_Oran = 0
            BL.Satir_Iskonto_6_Oran = 0
            BL.Satir_Islem_Birim_Fiyati = NULD(GELEN.XGrid1, SAT, "a_fiyat")
            BL.Satir_Islem_Birim_Miktari = NULD(GELEN.XGrid1, SAT, "a_mik")
            BL.Satir_Islem_Birimi = NULA(GELEN.XGrid1, SAT, "a_birim")
            BL.Satir_Kdv_Orani = NULD(GELEN.XGrid1, SAT, "a_kdvoran")
            BL.Satir_Ozel_Iletisim_Vergi_Orani = 0
            BL.Satir_Ozel_Tuketim_Vergisi_Orani = 0
            BL.Satir_Personel_Id = 1
            BL.Stok_Id = NULN(GELEN.XGrid1, SAT, "a_id")
            BLG.Fatura_Satirlari.Add(BL)
        Next
        ' ''CARİ TAKSİT KESME TİCARİ
        ACB = BLG.Fatura_Ekle
        ' A zero id shows Hata_text and saves nothing further. Otherwise the invoice is confirmed
        ' and its id becomes the record key in K_ID, which every statement below reads back
        ' through Val(K_ID.Tag).
        If ACB = 0 Then
            MKUTU("Hata : " & BLG.Hata_text, "T", "Uyarı")
        Else
            BLG.Fatura_Onayla()
            K_ID.Text = ACB
            K_ID.Tag = ACB

            ' The summary row in caritaksit is keyed by customer, type and id. It is updated when
            ' present and inserted otherwise, so repeated saves keep one row.
            SQLCMD = "SELECT   a_cari_id, a_tur, a_id, a_tarih, a_tutar, a_taksay, a_taktut"
            SQLCMD += " FROM " & KUL.tfrm & "caritaksit"
            SQLCMD += " WHERE (a_cari_id = " & Val(Label3.Tag) & ") AND (a_tur = " & Val(FTUR.Tag) & ") AND (a_id = " & Val(K_ID.Tag) & ")"
            AYTB = SQL_TABLO(SQLCMD, "T", False, False, False)


            If AYTB.Rows.Count = 0 Then
                SQLCMD = ""
                SQLCMD = "INSERT INTO " & KUL.tfrm & "caritaksit (a_cari_id, a_tur, a_id, a_tarih, a_tutar, a_taksay, a_taktut)"
                SQLCMD += " VALUES "
                SQLCMD += " ( "
                SQLCMD += " " & Val(Label3.Tag) & ", "
                SQLCMD += " " & Val(FTUR.Tag) & ", "
                SQLCMD += " " & Val(K_ID.Tag) & ", "
                SQLCMD += " N'" & SQL_METIN(TbTarih1.TarihUk) & "', "
                SQLCMD += " " & Val(V_SIL(L_BORC_TOPLAMI.Text)) & ", "
                SQLCMD += " " & TN_TakSay.L_Deger & ", "
                ' The per-installment amount is the full debt total divided by the count, e.g.
                ' 1200 over 4 gives 300. The down payment and late charge are not taken out here.
                SQLCMD += " " & Val(V_SIL(L_BORC_TOPLAMI.Text)) / TN_TakSay.L_Deger & " "
                SQLCMD += " ) "
                SQL_KOS(SQLCMD, False)
            Else
                SQLCMD = ""
                SQLCMD = "UPDATE " & KUL.tfrm & "caritaksit "
                SQLCMD += " SET "
                SQLCMD += " a_tarih  = N'" & SQL_METIN(TbTarih1.TarihUk) & "', "
                SQLCMD += " a_tutar  = " & Val(V_SIL(L_BORC_TOPLAMI.Text)) & ", "
                SQLCMD += " a_taksay = " & TN_TakSay.L_Deger & ", "
                SQLCMD += " a_taktut = " & Val(V_SIL(L_BORC_TOPLAMI.Text)) / TN_TakSay.L_Deger & " "
                SQLCMD += " WHERE "
                SQLCMD += " a_cari_id = " & Val(Label3.Tag) & " "
                SQLCMD += " and a_tur = " & Val(FTUR.Tag) & " "
                SQLCMD += " and  a_id = " & Val(K_ID.Tag) & " "
                SQL_KOS(SQLCMD, False)
            End If

            '========================CARİ RAPORU İÇİN VADE GÜNCELLETME
            If Val(L_ORT_VGUN.Text) <> 0 Then

                If L_ORT_VTAR.Text <> "../../...." Then

                    ' The type picks the tables to update: 33 and 34 go to sipmas, 23 and 24 go to
                    ' nakitgc, and any other type goes to all three of stkgmas, stkcmas and
                    ' stkhmas.
                    Select Case (Val(FTUR.Tag))
                        Case 33, 34
                            SQLCMD = ""
                            SQLCMD = "Update " & KUL.tper & "sipmas"
                            SQLCMD += " SET a_vadetarihi = " & TTAR.Deger_Oku(L_ORT_VTAR.Text) & ""
                            SQLCMD += " WHERE (a_tur = " & Val(FTUR.Tag) & ") AND (a_id = " & Val(K_ID.Tag) & ")"
                            SQL_KOS(SQLCMD, False)
                        Case = 23, 24
                            SQLCMD = ""
                            SQLCMD = "UPDATE " & KUL.tper & "nakitgc"
                            SQLCMD += " SET a_vtarih = " & TTAR.Deger_Oku(L_ORT_VTAR.Text) & ""
                            SQLCMD += " WHERE (a_tur = " & Val(FTUR.Tag) & ") AND (a_id = " & Val(K_ID.Tag) & ")"
                            SQL_KOS(SQLCMD, False)

                        Case Else

                            SQLCMD = ""
                            SQLCMD = "Update " & KUL.tper & "stkgmas"
                            SQLCMD += " SET a_vadetarihi = " & TTAR.Deger_Oku(L_ORT_VTAR.Text) & ""
                            SQLCMD += " WHERE (a_tur = " & Val(FTUR.Tag) & ") AND (a_id = " & Val(K_ID.Tag) & ")"
                            SQL_KOS(SQLCMD, False)

                            SQLCMD = ""
                            SQLCMD = "Update " & KUL.tper & "stkcmas"
                            SQLCMD += " SET a_vadetarihi = " & TTAR.Deger_Oku(L_ORT_VTAR.Text) & ""
                            SQLCMD += " WHERE (a_tur = " & Val(FTUR.Tag) & ") AND (a_id = " & Val(K_ID.Tag) & ")"
                            SQL_KOS(SQLCMD, False)

                            SQLCMD = ""
                            SQLCMD = "Update " & KUL.tper & "stkhmas"
                            SQLCMD += " SET a_vadetarihi = " & TTAR.Deger_Oku(L_ORT_VTAR.Text) & ""
                            SQLCMD += " WHERE (a_tur = " & Val(FTUR.Tag) & ") AND (a_id = " & Val(K_ID.Tag) & ")"
                            SQL_KOS(SQLCMD, False)
                    End Select

                End If

            End If

            ' A nonzero paid total means some installments are already paid. In that case those
            ' rows are kept and only the unpaid ones are rebuilt; otherwise the whole plan is
            ' written fresh.
            If Val(V_SIL(L_Odeme_Top.Text)) <> 0 Then
                SQLCMD = ""
                ' Removes only rows with a_odenen = 0, so paid installments keep their rows and
                ' sequence numbers.
                SQLCMD = "DELETE FROM " & KUL.tper & "takdet"
                SQLCMD += " WHERE "
                SQLCMD += " (a_tur = " & Val(FTUR.Tag) & ") AND "
                SQLCMD += " (a_id = " & Val(K_ID.Tag) & ") AND "
                SQLCMD += " (a_odenen = " & 0 & ")"
                SQL_KOS(SQLCMD)
                SQLCMD = ""
                ' New rows continue numbering after the highest kept a_sira; e.g. kept rows 0 and
                ' 1 give a maximum of 1, so numbering starts at 2.
                SQLCMD = "SELECT MAX(a_sira) AS EB"
                SQLCMD += " FROM " & KUL.tper & "takdet"
                SQLCMD += " WHERE (a_tur = " & Val(FTUR.Tag) & ") AND (a_id = " & Val(K_ID.Tag) & ")"
                ODTB = SQL_TABLO(SQLCMD, "T", False, False, False)
                ESN = NULN(ODTB, 0, "EB") + 1
                For SAT = 0 To XGrid1.RowCount - 1
                    ' Grid rows that already show a payment are skipped, since their takdet rows
                    ' survived the delete.
                    If NULD(XGrid1, SAT, "a_odenen") <> 0 Then GoTo XX
                    SQLCMD = ""
                    SQLCMD = "INSERT INTO " & KUL.tper & "takdet"
                    SQLCMD += " (a_tur, a_id, a_sira, a_cari, a_tbtarih, a_tutar, a_pesinat, a_gun, a_ttarih, a_borcu, a_odenen, a_kalan, a_otarih, a_vadefark,a_sube_id)"
                    SQLCMD += " VALUES("
                    SQLCMD += Val(FTUR.Tag) & ", "
                    SQLCMD += Val(K_ID.Tag) & ", "
                    SQLCMD += ESN & ", "
                    SQLCMD += Val(Label3.Tag) & ", "
                    SQLCMD += "'" & SQL_METIN(TTAR.TR2UK(TbTarih1.TextBox1.Text)) & "', "
                    SQLCMD += Val(V_SIL(L_BORC_TOPLAMI.Text)) & ","
                    SQLCMD += TN_Pesin.D_Deger & ","
                    SQLCMD += XGrid1.X_NULN(SAT, "a_gun") & ","
                    SQLCMD += "'" & SQL_METIN(TTAR.TR2UK(XGrid1.X_NULA(SAT, "a_ttarih"))) & "',"
                    ' Each new row starts fully unpaid: a_odenen is 0, a_kalan equals a_borcu, and
                    ' the payment date is set to the due date.
                    SQLCMD += XGrid1.X_NULD(SAT, "a_borcu") & ","
                    SQLCMD += 0 & ","
                    SQLCMD += XGrid1.X_NULD(SAT, "a_borcu") & ","
                    SQLCMD += "'" & SQL_METIN(TTAR.TR2UK(XGrid1.X_NULA(SAT, "a_ttarih"))) & "',"
                    SQLCMD += Val(V_SIL(L_Vade_Farki.Text)) & ","
                    ' The branch id is written only in this rebuild path, and a zero label value
                    ' becomes SQL NULL.
                    If Val(LBL_SUBEID.Text) <> 0 Then
                        SQLCMD &= " " & Val(LBL_SUBEID.Text) & ")"
                    Else
                        SQLCMD &= " NULL)"
                    End If

                    SQL_KOS(SQLCMD, False)
                    ESN = ESN + 1
XX:
                Next SAT

                ' This path ends here. The late-charge and down-payment receipts are left as they
                ' are, Sonuc is not set and the form stays visible.
                Call SORU("Bilgi", "Eski Taksitli ödeme planı revize edildi", "T")
                TN_TakSay.Focus()
            Else
                For SAT = 0 To XGrid1.RowCount - 1

                    SQLCMD = ""
                    SQLCMD = "INSERT INTO " & KUL.tper & "takdet"
                    SQLCMD += " (a_tur, a_id, a_sira, a_cari, a_tbtarih, a_tutar, a_pesinat, a_gun, a_ttarih, a_borcu, a_odenen, a_kalan, a_otarih, a_vadefark)"
                    SQLCMD += " VALUES("
                    SQLCMD += Val(FTUR.Tag) & ", "
                    SQLCMD += Val(K_ID.Tag) & ", "
                    ' In a fresh plan, the sequence number is the zero-based grid row index.
                    SQLCMD += SAT & ", "
                    SQLCMD += Val(Label3.Tag) & ", "
                    SQLCMD += "'" & SQL_METIN(TTAR.TR2UK(TbTarih1.TextBox1.Text)) & "', "
                    SQLCMD += Val(V_SIL(L_BORC_TOPLAMI.Text)) & ","
                    SQLCMD += TN_Pesin.D_Deger & ","
                    SQLCMD += XGrid1.X_NULN(SAT, "a_gun") & ","
                    SQLCMD += "'" & SQL_METIN(TTAR.TR2UK(XGrid1.X_NULA(SAT, "a_ttarih"))) & "',"
                    SQLCMD += XGrid1.X_NULD(SAT, "a_borcu") & ","
                    SQLCMD += 0 & ","
                    SQLCMD += XGrid1.X_NULD(SAT, "a_borcu") & ","
                    SQLCMD += "'" & SQL_METIN(TTAR.TR2UK(XGrid1.X_NULA(SAT, "a_ttarih"))) & "',"
                    SQLCMD += Val(V_SIL(L_Vade_Farki.Text)) & ")"
                    SQL_KOS(SQLCMD, False)

                Next SAT

                ' L_Vade_Farki.Tag holds the late charge last posted. A receipt is written only
                ' when one of the two values is nonzero and they differ. E.g. saving 50 over a tag
                ' of 0 posts a receipt, saving 50 again does nothing, and changing it to 70
                ' corrects the receipt.
                If Val(V_SIL(L_Vade_Farki.Text)) <> 0 Or Val(V_SIL(L_Vade_Farki.Tag)) <> 0 Then
                    If Val(V_SIL(L_Vade_Farki.Text)) <> Val(V_SIL(L_Vade_Farki.Tag)) Then

                        ' The late-charge receipt is looked up by its a_yer tag TVF-<type>/<id>
                        ' with type 24, the same tag that V08_IslemYeri sets below.
                        SQLCMD = "SELECT     a_tur, a_id, a_yer, a_yertur, a_yerid"
                        SQLCMD += " FROM " & KUL.tper & "nakitgc"
                        SQLCMD += " WHERE (a_yer = N'TVF-" & Val(FTUR.Tag) & "/" & Val(K_ID.Tag) & "') AND (a_tur = 24)"

                        NKTB = SQL_TABLO(SQLCMD, "T", False, False, False)
                        Dim BZXCARI As New eyaz.XCari.XCari_Hesap_Dekontlari
                        ' Only the first returned row is used. If Dekont_Bul finds that receipt,
                        ' it is corrected in place with Dekont_Duzelt; otherwise a new type-24
                        ' receipt with the same fields is added.
                        If BZXCARI.Dekont_Bul(NULN(NKTB, 0, "a_tur"), NULN(NKTB, 0, "a_id")) = True Then
                            BZXCARI.V01_Cari_Id = eyaz.eyazdll4.VT_BILGI(eyaz.eyazdll4.KUL.tfrm & "cari", "a_kod", "a_id", Label3.Text)
                            BZXCARI.V02_IslemNosu = ""
                            BZXCARI.V03_BelgeNosu = ""
                            BZXCARI.V04_RefId = 0
                            BZXCARI.V05_Tarihi = TbTarih1.TextBox1.Text
                            BZXCARI.V06_Aciklama = Label3.Text & " Nolu Müşterinin," & K_ID.Text & " İşlem Nolu," & BELGENO & " Belge Nolu," & FTUR.Text & "nın Vade Farkı"
                            BZXCARI.V07_Tutar = Val(V_SIL(L_Vade_Farki.Text))
                            BZXCARI.V08_IslemYeri = "TVF-" & Val(FTUR.Tag) & "/" & Val(K_ID.Tag)
                            BZXCARI.V09_YerTur = 0
                            BZXCARI.V10_YerId = 0
                            BZXCARI.V11_Dovid = 0
                            BZXCARI.V12_Dovkur = 1
                            BZXCARI.V13_Dovtut = Val(V_SIL(L_Vade_Farki.Text))
                            BZXCARI.V14_MasMer = 0
                            BZXCARI.V14_MasYer = 0
                            BZXCARI.V15_SubeId = eyaz.eyazdll4.KUL.ID_SUBE
                            BZXCARI.V16_VadeTarihi = TbTarih1.TextBox1.Text
                            BZXCARI.Dekont_Duzelt(NULN(NKTB, 0, "a_tur"), NULN(NKTB, 0, "a_id"))
                        Else
                            BZXCARI.V01_Cari_Id = eyaz.eyazdll4.VT_BILGI(eyaz.eyazdll4.KUL.tfrm & "cari", "a_kod", "a_id", Label3.Text)
                            BZXCARI.V02_IslemNosu = ""
                            BZXCARI.V03_BelgeNosu = ""
                            BZXCARI.V04_RefId = 0
                            BZXCARI.V05_Tarihi = TbTarih1.TextBox1.Text
                            BZXCARI.V06_Aciklama = Label3.Text & " Nolu Müşterinin," & K_ID.Text & " İşlem Nolu," & BELGENO & " Belge Nolu," & FTUR.Text & "nın Vade Farkı"
                            BZXCARI.V07_Tutar = Val(V_SIL(L_Vade_Farki.Text))
                            BZXCARI.V08_IslemYeri = "TVF-" & Val(FTUR.Tag) & "/" & Val(K_ID.Tag)
                            BZXCARI.V09_YerTur = 0
                            BZXCARI.V10_YerId = 0
                            BZXCARI.V11_Dovid = 0
                            BZXCARI.V12_Dovkur = 1
                            BZXCARI.V13_Dovtut = Val(V_SIL(L_Vade_Farki.Text))
                            BZXCARI.V14_MasMer = 0
                            BZXCARI.V14_MasYer = 0
                            BZXCARI.V15_SubeId = eyaz.eyazdll4.KUL.ID_SUBE
                            BZXCARI.V16_VadeTarihi = TbTarih1.TextBox1.Text
                            BZXCARI.Dekont_Ekle(24)
                        End If
                        ' Remembering the posted amount lets the next save skip the receipt when
                        ' the charge has not changed.
                        L_Vade_Farki.Tag = L_Vade_Farki.Text
                    End If

                End If


                ' Down-payment receipts are handled only while the payment-type box is enabled.
                ' The first receipt tagged TPK-<type>/<id> with type 29 or 65 is deleted, through
                ' the class matching that type, before a new one is made.
                If ComboBox2.Enabled = True Then
                    SQLCMD = "Select a_tur, a_id, a_tarih, a_kasa_id, a_banka_id"
                    SQLCMD += " FROM " & KUL.tper & "nakitgc"
                    SQLCMD += " WHERE (a_yer = N'TPK-" & Val(FTUR.Tag) & "/" & Val(K_ID.Tag) & "') AND (a_tur IN(29,65))"

                    NKTB = SQL_TABLO(SQLCMD, "T", False, False, False)
                    If NKTB.Rows.Count > 0 Then


                        If NULN(NKTB, 0, "a_tur") = 29 Then
                            Dim BBEL As New eyaz.XKasa_Dekontlari
                            BBEL.Dekont_Sil(NULN(NKTB, 0, "a_tur"), NULN(NKTB, 0, "a_id"))
                        End If
                        If NULN(NKTB, 0, "a_tur") = 65 Then
                            Dim BBEL As New eyaz.XBanka_Dekontlari
                            BBEL.Dekont_Sil(NULN(NKTB, 0, "a_tur"), NULN(NKTB, 0, "a_id"))
                        End If
                    End If


                    ' With no down payment, the old receipt stays deleted and no new one is added.
                    If TN_Pesin.D_Deger = 0 Then GoTo XX1

                    Select Case ComboBox2.SelectedIndex


                        Case 0

                        ' Makes a type-29 receipt for the down payment, dated from TbTarih2 and
                        ' tagged TPK-<type>/<id>, so that a later save can find and delete it.
                        Case 1
                            Dim BBEL As New eyaz.XKasa_Dekontlari
                            BBEL.V01_Cari_Id = eyaz.eyazdll4.VT_BILGI(eyaz.eyazdll4.KUL.tfrm & "cari", "a_kod", "a_id", Me.Label3.Text)
                            BBEL.V01_Kasa_Id = Val(L_BanKas.Tag)
                            BBEL.V02_IslemNosu = ""
                            BBEL.V03_BelgeNosu = ""
                            BBEL.V04_RefId = 0
                            BBEL.V05_Tarihi = TbTarih2.TextBox1.Text
                            BBEL.V06_Aciklama = Label3.Text & " " & Label5.Text & " " & TbTarih2.TextBox1.Text & " Başlangıç Tarihli Taksidin Peşinat Ödemesi"
                            BBEL.V07_Tutar = TN_Pesin.D_Deger
                            BBEL.V08_IslemYeri = "TPK-" & Val(FTUR.Tag) & "/" & Val(K_ID.Tag)
                            BBEL.V09_YerTur = 0
                            BBEL.V10_YerId = 0
                            BBEL.V11_Dovid = 0
                            BBEL.V12_Dovkur = 1
                            BBEL.V13_Dovtut = TN_Pesin.D_Deger
                            BBEL.V14_MasMer = 0
                            BBEL.V14_MasYer = 0
                            BBEL.V15_SubeId = eyaz.eyazdll4.KUL.ID_SUBE
                            BBEL.Dekont_Ekle(29)

                        ' Unlike the type-29 case, this type-65 receipt also sets the reference id
                        ' to the customer id and records a single-installment "Tek" charge.
                        Case 2

                            Dim BBEL As New eyaz.XBanka_Dekontlari
                            BBEL.V01_Cari_Id = eyaz.eyazdll4.VT_BILGI(eyaz.eyazdll4.KUL.tfrm & "cari", "a_kod", "a_id", Me.Label3.Text)
                            BBEL.V01_Banka_Id = Val(L_BanKas.Tag)
                            BBEL.V02_IslemNosu = ""
                            BBEL.V03_BelgeNosu = ""
                            BBEL.V04_RefId = BBEL.V01_Cari_Id
                            BBEL.V05_Tarihi = TbTarih2.TextBox1.Text
                            BBEL.V06_Aciklama = Label3.Text & " " & Label5.Text & " " & TbTarih2.TextBox1.Text & " Başlangıç Tarihli Taksidin Peşinat Ödemesi"
                            BBEL.V07_Tutar = TN_Pesin.D_Deger
                            BBEL.V08_IslemYeri = "TPK-" & Val(FTUR.Tag) & "/" & Val(K_ID.Tag)
                            BBEL.V09_YerTur = 0
                            BBEL.V10_YerId = 0
                            BBEL.V11_Dovid = 0
                            BBEL.V12_Dovkur = 1
                            BBEL.V13_Dovtut = TN_Pesin.D_Deger
                            BBEL.V14_MasMer = 0
                            BBEL.V14_MasYer = 0
                            BBEL.V15_SubeId = eyaz.eyazdll4.KUL.ID_SUBE
                            BBEL.V16_Cekim_Turu = "Tek"
                            BBEL.V17_Cekim_Taksit = 1
                            BBEL.Dekont_Ekle(65)
                    End Select
XX1:
                End If
                ' Sonuc is set to True and the form hidden only on this path.
                Call SORU("Bilgi", "Taksitli ödeme planı kaydedildi", "T")
                TN_TakSay.Focus()
                Sonuc = True
                Me.Visible = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal by doubling each quote, e.g. a'b becomes
    ''' a''b. A value that CStr turns into Nothing yields an empty string instead.
    ''' </summary>
    Private Shared Function SQL_METIN(ByVal deger As Object) As String
        Dim metin As String = CStr(deger)
        If metin Is Nothing Then Return ""
        Return metin.Replace("'", "''")
    End Function

End Class
