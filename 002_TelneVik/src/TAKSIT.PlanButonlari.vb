' Implements the button and input handlers of the installment-plan form: deleting a plan with its
' linked vouchers, printing it, removing unpaid rows, computing a maturity difference and opening
' the re-installment panel. Every query is filtered by the document type in FTUR.Tag and the
' document id in K_ID.Tag, both read through Val. Each table name is built from a prefix (KUL.tper
' or KUL.tfrm) plus a base name. The delete handler works in a fixed order: it checks payments,
' checks the bank voucher, asks for confirmation, deletes the plan rows and then removes the
' linked vouchers, the ajanda entry and the average maturity before closing the form.
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports eyaz.eyazdll4
Partial Public Class TAKSIT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the whole plan. Deletion is refused when any payment is recorded or when the linked
    ''' bank voucher does not have V18_Bloke equal to 1.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click 'TAKSIT_PLANINI SIL
        Dim SQLSTR As String
        Dim T_Tur, T_ID As Long
        Dim dr1 As DataTable = New DataTable

        ' V_SIL removes the display formatting before Val reads the number. Any nonzero paid total
        ' stops the handler before anything is queried or deleted.
        If Val(V_SIL(L_Odeme_Top.Text)) <> 0 Then
            SORU("Uyarı", "Ödeme yapılmış plan silinemez. Önce ödemeleri iptal edin.", "T")
            Exit Sub

        End If

        ' Vouchers are linked to the plan through the text in a_yer, "TPK-" followed by the type
        ' and id. For example, type 33 and id 1200 give "TPK-33/1200". Only the first matching row
        ' is used.
        SQLSTR = "Select a_tur, a_id, a_tarih, a_kasa_id, a_banka_id"
        SQLSTR = SQLSTR + " FROM " + KUL.tper + "nakitgc"
        SQLSTR = SQLSTR + " WHERE (a_yer = N'" + "TPK-" & Val(FTUR.Tag) & "/" & Val(K_ID.Tag) & "') AND (a_tur IN(29,65))"
        dr1 = SQL_TABLO(SQLSTR, "T", False, False, False)
        If dr1.Rows.Count > 0 Then
            T_Tur = NULN(dr1, 0, "a_tur") 'Taksit-tahsilat
            T_ID = NULN(dr1, 0, "a_id")


            ' Only a bank voucher (type 65) is inspected here. A cash voucher (type 29) passes
            ' straight on to the confirmation.
            If T_Tur = 65 Then
                Dim BnkList1 As New eyaz.XBanka_Dekontlari

                If BnkList1.Dekont_Bul(T_Tur, T_ID) Then
                    If BnkList1.V18_Bloke <> 1 Then
                        MKUTU("Tahsilatı Yapılan Banka İşlemi Silinemez.", "T", "Bilgi") : Exit Sub
                    End If
                End If
            End If
        End If
        ' The confirmation comes after all checks, so answering anything other than XL_Evet leaves
        ' the database untouched.
        If SORU("Uyarı", "Satışa bağlanan taksit planı tamamen silinecektir.", "HE") <> XL_Evet Then Exit Sub
        SQLSTR = ""
        SQLSTR = "DELETE FROM " + KUL.tper + "takdet"
        SQLSTR = SQLSTR + " WHERE (a_tur = " & Val(FTUR.Tag) & ") AND (a_id = " & Val(K_ID.Tag) & ")"

        ' The remaining deletions run only when deleting the takdet rows succeeded. Otherwise the
        ' failure message is shown and the form stays open.
        If SQL_KOS(SQLSTR, False) = True Then

            SQLSTR = ""
            SQLSTR = "DELETE FROM " + KUL.tfrm + "caritaksit"
            SQLSTR = SQLSTR + " WHERE (a_tur = " & Val(FTUR.Tag) & ") AND (a_id = " & Val(K_ID.Tag) & ")"
            ' The remaining steps follow whatever this statement returns.
            SQL_KOS(SQLSTR, False)

            'ilgili dekontları sil
            SQLSTR = "Select a_tur, a_id, a_tarih, a_kasa_id, a_banka_id"
            SQLSTR = SQLSTR + " FROM " + KUL.tper + "nakitgc"
            SQLSTR = SQLSTR + " WHERE (a_yer = N'" + "TPK-" & Val(FTUR.Tag) & "/" & Val(K_ID.Tag) & "') AND (a_tur IN(29,65))"
            dr1 = SQL_TABLO(SQLSTR, "T", False, False, False)
            If dr1.Rows.Count > 0 Then
                T_Tur = NULN(dr1, 0, "a_tur") 'Taksit-tahsilat
                T_ID = NULN(dr1, 0, "a_id")
                If T_Tur = 29 Then 'Kasa dekonuyse
                    Dim KsList1 As New eyaz.XKasa_Dekontlari
                    KsList1.Dekont_Sil(T_Tur, T_ID)
                End If
                If T_Tur = 65 Then 'banka dekonuyse
                    Dim BnkList1 As New eyaz.XBanka_Dekontlari
                    BnkList1.Dekont_Sil(T_Tur, T_ID)
                End If
            End If

            'vade farkı cari var ise
            SQLSTR = "Select a_tur, a_id, a_kasa_id"
            SQLSTR = SQLSTR + " FROM " + KUL.tper + "nakitgc"
            SQLSTR = SQLSTR + " WHERE (a_yer = N'" + "TVF-" & Val(FTUR.Tag) & "/" & Val(K_ID.Tag) & "') AND (a_tur = 24)"
            dr1 = SQL_TABLO(SQLSTR, "T", False, False, False)


            If dr1.Rows.Count > 0 Then
                T_Tur = NULN(dr1, 0, "a_tur")
                T_ID = NULN(dr1, 0, "a_id")
                Dim bylFrm As New Eyaz.XCari.XCari_Hesap_Dekontlari
                bylFrm.Dekont_Sil(T_Tur, T_ID)

            End If

            ' The ajanda entry and the average maturity are updated only after all deletions have
            ' run.
            Ajanda_Kayit_Sil(CInt(Val(FTUR.Tag)), CInt(Val(K_ID.Tag))) 'Ajanda Taksit Kaydını sil
            Call Ortalama_Vade_Hesapla()

            SORU("Uyarı", "Kayıt silindi", "T")
            ' Disposing the form ends the session, so no other handler runs against the deleted
            ' plan.
            Me.Dispose()
        Else
            SORU("Uyarı", "Kayıt silinemedi lütfen tekrar deneyin", "T")
        End If



    End Sub

    ''' <summary>
    ''' Prints the plan. dr1 holds the plan rows joined to the customer, with the firm name as a
    ''' literal column. Type 24 prints dr1 alone. Every other type also loads the document lines
    ''' into dr2 and prints both.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click 'BASKI
        Dim SQLsorgu As String
        Dim dr1 As DataTable = New DataTable
        Dim dr2 As DataTable = New DataTable

        SQLsorgu = ""
        SQLsorgu = "SELECT N'" + KUL.FIRMA + "' AS Firma, Takdet.a_tur, Takdet.a_id, Takdet.a_sira AS Sira, Takdet.a_tbtarih AS TaksitBasTarihi,"
        SQLsorgu = SQLsorgu + " Takdet.a_tutar AS BorcTutari, Takdet.a_pesinat AS Pesinat, Takdet.a_odenen AS OdenenTutar, Cari.a_adi AS CariAdi, "
        SQLsorgu = SQLsorgu + " Takdet.a_gun AS VadeGun, Takdet.a_ttarih AS TaksitTarihi, Takdet.a_borcu AS TaksitTutari, Takdet.a_otarih AS TaksitOdemeTar, "
        SQLsorgu = SQLsorgu + " Takdet.a_odetur, Takdet.a_kalan AS TaksitKalan, Takdet.a_ack AS Aciklama, N'Cari Hesap Borç Dekontu' AS a_belgetur,"
        SQLsorgu = SQLsorgu + " Cari.a_kod AS CariKod, Cari.a_ffax AS CariFax, Cari.a_fgsm AS CariGsm, "
        SQLsorgu = SQLsorgu + " Cari.a_fadres1 AS CariAdres1, Cari.a_fadres2 AS CariAdres2, Cari.a_fadres3 AS CariAdres3, Cari.a_ftel AS CariTel, "
        SQLsorgu = SQLsorgu + " Cari.a_fsehir AS CariSehir, Cari.a_vn AS CariVNo, Cari.a_vd AS CariVD"

        ' The INNER JOIN keeps only plan rows whose a_cari matches a cari record.
        SQLsorgu = SQLsorgu + " FROM " + KUL.tper + "takdet AS Takdet INNER JOIN"
        SQLsorgu = SQLsorgu + " " + KUL.tfrm + "cari AS Cari ON Takdet.a_cari = Cari.a_id"

        SQLsorgu = SQLsorgu + " WHERE (Takdet.a_tur = " & Val(FTUR.Tag) & ") AND (Takdet.a_id = " & Val(K_ID.Tag) & ")"
        ' Rows are sorted by a_sira so the report lists installments in plan order.
        SQLsorgu = SQLsorgu + " ORDER BY a_sira"

        dr1 = SQL_TABLO(SQLsorgu, "VERI", True, True, True)

        Dim FR_G As New FR_Goster

        ' For type 24 the single-table report is shown and the handler returns early, so no dr2 is
        ' built.
        If Val(FTUR.Tag) = 24 Then ' CARI BORÇ TAKSİT
            FR_G.R_TUR = "DATA"
            FR_G.R_DOSYA = "r_taksit.frx"
            FR_G.R_VERI = dr1
            FR_G.R_SQL = ""
            FR_G.ShowDialog()
            FARE(Me, 0)
            TextBox2.Focus()
            Exit Sub
        End If
        If Val(FTUR.Tag) = 33 Then ' SATIŞ TAKSİTİ
            SQLsorgu = ""
            SQLsorgu = "SELECT  " + _
            "sipmas.a_tur, sipmas.a_id, sipmas.a_kod AS BelgeKodu, sipmas.a_bno AS BelgeNo, sipmas.a_ack AS BelgeAciklama, sipmas.a_tarih AS BelgeTarih, " + _
            " sipmas.a_teslim AS SipTeslimTar, sipmas.a_giskonto AS GenelIskontoOrani, sipmas.a_is_odesek AS OdemeSekli, sipmas.a_is_sevsek AS SevkSekli, " + _
            " sipmas.a_is_ambsek AS SevkDeposu, sipmas.a_is_naksek AS NakliyeSekli, sipmas.a_isktop AS IskontoTop, sipmas.a_kdvtop AS Kdvtop, " + _
            " sipmas.a_tuttop AS TutarTop, cari.a_kod AS CariKodu, cari.a_adi AS CariAdi, stok.a_kod AS StokKodu, stok.a_adi AS StokAdi, stok.a_birim AS StokBirim, " + _
            " sipdet.a_mik AS StokMiktar, sipdet.a_brmfiy AS StokBrmFiy, sipdet.a_kdv AS StokKdv, sipdet.a_kdvtut AS StokKdvTut, sipdet.a_isk AS StokIskOr, " + _
            " sipdet.a_isktut AS StokIskTut, sipdet.a_tutar AS StokTutar, maxid.a_adi AS EvrakAdi, sipdet.a_ack AS StokAciklama, sipdet.a_tel AS a_kalem_tel, " + _
            " cari.a_fadres1 AS CariAdres1, cari.a_fadres2 AS CariAdres2, cari.a_fadres3 AS CariAdres3, cari.a_ftel AS CariTel, cari.a_ffax AS CariFax, cari.a_fgsm AS CariGsm, " + _
            " cari.a_fsehir AS CariSehir, cari.a_vn AS CariVNo, cari.a_vd AS CariVD, cari.a_htur AS CariHesapTuru, cari.a_hgrp AS CariHesapGrp, cari.a_aadi AS CariAlternatifAdi, " + _
            " cari.a_ilgili AS CariIlgili, Ambar1.a_adi AS Fis_Depo_Adi, Ambar2.a_adi AS Satir_Depo_Adi, 0 AS StokIskOr1, 0 AS StokIskOr2, 0 AS StokIskOr3, 0 AS StokIskOr4, " + _
            " 0 AS StokIskOr5 , Kimlik.a_tckimlik AS TCKimlikNo, Kimlik.a_serino AS KimlikSeriNo, Kimlik.a_baba AS BabaAdi, Kimlik.a_ana AS AnneAdi, " + _
            " Kimlik.a_dogyer AS DogumYeri, Kimlik.a_dogtar AS DogumTarihi, Kimlik.a_kangr AS Kangrubu, Kimlik.a_dini AS Dini, Kimlik.a_uyruk AS Uyruk, Kimlik.a_ili AS Ili, " + _
            " Kimlik.a_ilce AS Ilcesi, Kimlik.a_mahalle AS Mahalle, Kimlik.a_cilt AS CiltNo, Kimlik.a_aile AS AileNo, Kimlik.a_kutuk AS KutukNo, Cari.a_kef1_tck AS Kefil1TCKimlikNo, " + _
            " Cari.a_kef1_adi AS Kefil1Adi, Cari.a_kef1_tlf AS Kefil1Telefon, Cari.a_kef1_gsm AS Kefil1Gsm, Cari.a_kef1_adr1 AS Kefil1Adres1, Cari.a_kef1_adr2 AS Kefil1Adres2, " + _
            " Cari.a_kef1_adr3 AS Kefil1Adres3, Cari.a_kef1_baba AS Kefil1BabaAdi, Cari.a_kef1_ana AS Kefil1AnneAdi, Cari.a_kef1_dyer AS Kefil1DogumYeri, " + _
            " Cari.a_kef1_dtar AS Kefil1DogumTarihi, Cari.a_kef2_tck AS Kefil2TCKimlikNo, Cari.a_kef2_adi AS Kefil2Adi, Cari.a_kef2_tlf AS Kefil2Telefon, " + _
            " Cari.a_kef2_gsm AS Kefil2Gsm, Cari.a_kef2_adr1 AS Kefil2Adres1, Cari.a_kef2_adr2 AS Kefil2Adres2, Cari.a_kef2_adr3 AS Kefil2Adres3, " + _
            " Cari.a_kef2_baba AS Kefil2BabaAdi, Cari.a_kef2_ana AS Kefil2AnneAdi, Cari.a_kef2_dyer AS Kefil2DogumYeri, Cari.a_kef2_dtar AS Kefil2DogumTarihi"

            ' Type 33 reads its header from sipmas and its lines from sipdet. The discount columns
            ' StokIskOr1 to StokIskOr5 are returned as zeros here.
            SQLsorgu = SQLsorgu + " FROM " + KUL.tper + "sipmas AS sipmas INNER JOIN"
            SQLsorgu = SQLsorgu + " " + KUL.tper + "sipdet AS sipdet ON sipmas.a_tur = sipdet.a_tur AND sipmas.a_id = sipdet.a_id INNER JOIN"
            SQLsorgu = SQLsorgu + " " + KUL.tfrm + "cari AS cari ON sipmas.a_cari_id = cari.a_id INNER JOIN"
            SQLsorgu = SQLsorgu + " " + KUL.tfrm + "stok AS stok ON sipdet.a_stok_id = stok.a_id INNER JOIN"
            ' maxid is joined on the document type to supply EvrakAdi, the document name.
            SQLsorgu = SQLsorgu + " " + KUL.tper + "maxid AS maxid ON sipmas.a_tur = maxid.a_id INNER JOIN"
            SQLsorgu = SQLsorgu + " " + KUL.tfrm + "ambar AS Ambar1 ON sipmas.a_ambar_id = Ambar1.a_id INNER JOIN"
            SQLsorgu = SQLsorgu + " " + KUL.tfrm + "ambar AS Ambar2 ON sipdet.a_ambar_id = Ambar2.a_id LEFT OUTER JOIN"
            SQLsorgu = SQLsorgu + " " + KUL.tper + "nots AS nots ON sipmas.a_tur = nots.a_tur AND sipmas.a_id = nots.a_id LEFT OUTER JOIN"
            SQLsorgu = SQLsorgu + " " + KUL.tfrm + "kimlik AS Kimlik ON sipmas.a_cari_id = Kimlik.a_id AND Kimlik.a_tur=2"
            ' Kimlik.a_tur=2 sits in the join, not in WHERE. A document whose customer has no
            ' kimlik row with a_tur 2 therefore still yields its rows in dr2.
            SQLsorgu = SQLsorgu + " WHERE (sipmas.a_tur = " & Val(FTUR.Tag) & ") AND (sipmas.a_id = " & Val(K_ID.Tag) & ")"

            dr2 = SQL_TABLO(SQLsorgu, "VERI", True, True, True)
        Else
            SQLsorgu = ""
            ' This branch reads stkhmas and stkhdet. Empty literals stand in for columns those
            ' tables lack, so both branches give dr2 the same column names for r_taksit2.frx.
            SQLsorgu = "SELECT     HMas.a_tur, HMas.a_id, HMas.a_kod AS BelgeKodu, HMas.a_bno AS BelgeNo, HMas.a_ack AS BelgeAciklama, HMas.a_tarih AS BelgeTarih, '' AS SipTeslimTar, "
            SQLsorgu = SQLsorgu + " HMas.a_giskonto AS GenelIskontoOrani, '' AS OdemeSekli, '' AS SevkSekli, Ambar.a_adi AS SevkDeposu, '' AS NakliyeSekli, HMas.a_isktop AS IskontoTop, "
            SQLsorgu = SQLsorgu + " HMas.a_kdvtop AS Kdvtop, HMas.a_tuttop AS TutarTop, Cari.a_kod AS CariKodu, Cari.a_adi AS CariAdi, Stok.a_kod AS StokKodu, Stok.a_adi AS StokAdi, "
            SQLsorgu = SQLsorgu + " Stok.a_birim AS StokBirim, HDet.a_mik AS StokMiktar, HDet.a_brmfiy AS StokBrmFiy, HDet.a_kdv AS StokKdv, HDet.a_kdvtut AS StokKdvTut, HDet.a_isk AS StokIskOr, "
            SQLsorgu = SQLsorgu + " HDet.a_isktut AS StokIskTut, HDet.a_tutar AS StokTutar, Maxid.a_adi AS EvrakAdi, HDet.a_ack AS StokAciklama, '' AS a_kalem_tel, Cari.a_fadres1 AS CariAdres1, "
            SQLsorgu = SQLsorgu + " Cari.a_fadres2 AS CariAdres2, Cari.a_fadres3 AS CariAdres3, Cari.a_ftel AS CariTel, Cari.a_ffax AS CariFax, Cari.a_fgsm AS CariGsm, Cari.a_vn AS CariVNo, "
            SQLsorgu = SQLsorgu + " Cari.a_vd AS CariVD, Cari.a_htur AS CariHesapTuru, Cari.a_hgrp AS CariHesapGrp, Cari.a_aadi AS CariAlternatifAdi, Cari.a_fsehir AS CariSehir, Cari.a_ilgili AS CariIlgili,"
            SQLsorgu = SQLsorgu + " Ambar2.a_adi AS Satir_Depo_Adi, HDet.a_isk1 AS StokIskOr1, HDet.a_isk2 AS StokIskOr2, HDet.a_isk3 AS StokIskOr3, HDet.a_isk4 AS StokIskOr4, "
            SQLsorgu = SQLsorgu + " HDet.a_isk5 AS StokIskOr5, Kimlik.a_tckimlik AS TCKimlikNo, Kimlik.a_serino AS KimlikSeriNo, Kimlik.a_baba AS BabaAdi, Kimlik.a_ana AS AnneAdi, "
            SQLsorgu = SQLsorgu + " Kimlik.a_dogyer AS DogumYeri, Kimlik.a_dogtar AS DogumTarihi, Kimlik.a_kangr AS Kangrubu, Kimlik.a_dini AS Dini, Kimlik.a_uyruk AS Uyruk, Kimlik.a_ili AS Ili, "
            SQLsorgu = SQLsorgu + " Kimlik.a_ilce AS Ilcesi, Kimlik.a_mahalle AS Mahalle, Kimlik.a_cilt AS CiltNo, Kimlik.a_aile AS AileNo, Kimlik.a_kutuk AS KutukNo, Cari.a_kef1_tck AS Kefil1TCKimlikNo, "
            SQLsorgu = SQLsorgu + " Cari.a_kef1_adi AS Kefil1Adi, Cari.a_kef1_tlf AS Kefil1Telefon, Cari.a_kef1_gsm AS Kefil1Gsm, Cari.a_kef1_adr1 AS Kefil1Adres1, Cari.a_kef1_adr2 AS Kefil1Adres2, "
            SQLsorgu = SQLsorgu + " Cari.a_kef1_adr3 AS Kefil1Adres3, Cari.a_kef1_baba AS Kefil1BabaAdi, Cari.a_kef1_ana AS Kefil1AnneAdi, Cari.a_kef1_dyer AS Kefil1DogumYeri, "
            SQLsorgu = SQLsorgu + " Cari.a_kef1_dtar AS Kefil1DogumTarihi, Cari.a_kef2_tck AS Kefil2TCKimlikNo, Cari.a_kef2_adi AS Kefil2Adi, Cari.a_kef2_tlf AS Kefil2Telefon, "
            SQLsorgu = SQLsorgu + " Cari.a_kef2_gsm AS Kefil2Gsm, Cari.a_kef2_adr1 AS Kefil2Adres1, Cari.a_kef2_adr2 AS Kefil2Adres2, Cari.a_kef2_adr3 AS Kefil2Adres3, "
            SQLsorgu = SQLsorgu + " Cari.a_kef2_baba AS Kefil2BabaAdi, Cari.a_kef2_ana AS Kefil2AnneAdi, Cari.a_kef2_dyer AS Kefil2DogumYeri, Cari.a_kef2_dtar AS Kefil2DogumTarihi"
            SQLsorgu = SQLsorgu + " FROM " + KUL.tper + "stkhmas AS HMas INNER JOIN"
            ' Header and lines are matched on a_gc as well as on type and id.
            SQLsorgu = SQLsorgu + " " + KUL.tper + "stkhdet AS HDet ON HMas.a_gc = HDet.a_gc AND HMas.a_tur = HDet.a_tur AND HMas.a_id = HDet.a_id INNER JOIN"
            SQLsorgu = SQLsorgu + " " + KUL.tfrm + "ambar AS Ambar ON HMas.a_ambar_id = Ambar.a_id INNER JOIN"
            SQLsorgu = SQLsorgu + " " + KUL.tfrm + "cari AS Cari ON HMas.a_cari_id = Cari.a_id INNER JOIN"
            SQLsorgu = SQLsorgu + " " + KUL.tfrm + "stok AS Stok ON HDet.a_stok_id = Stok.a_id INNER JOIN"
            SQLsorgu = SQLsorgu + " " + KUL.tper + "maxid AS Maxid ON HMas.a_tur = Maxid.a_id INNER JOIN"
            SQLsorgu = SQLsorgu + " " + KUL.tfrm + "ambar AS Ambar2 ON HDet.a_ambar_id = Ambar2.a_id LEFT OUTER JOIN"
            ' Kimlik is outer-joined with a_tur 2 in the join condition, as in the other branch,
            ' so customers without identity data still print.
            SQLsorgu = SQLsorgu + " " + KUL.tfrm + "kimlik AS Kimlik ON HMas.a_cari_id = Kimlik.a_id AND Kimlik.a_tur=2"
            SQLsorgu = SQLsorgu + " WHERE (HMas.a_tur = " & Val(FTUR.Tag) & ") AND (HMas.a_id = " & Val(K_ID.Tag) & ")"
            dr2 = SQL_TABLO(SQLsorgu, "VERI", True, True, True)
        End If
        ' The plan rows and the document lines go to the report as two data sets.
        FR_G.R_TUR = "DATA2"
        FR_G.R_DOSYA = "r_taksit2.frx"
        FR_G.R_VERI = dr1
        FR_G.R_VERI1 = dr2
        FR_G.R_SQL = ""

        FR_G.ShowDialog()
        FARE(Me, 0)
        ' After the report dialog closes, focus returns to TextBox2.
        TextBox2.Focus()

    End Sub


    ''' <summary>
    ''' Removes the selected grid rows whose a_odenen is 0. Selected rows with a payment stay.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click ' SEÇİLİ ÖDEME SATIRINI SİL
        Dim i As Integer


        Try
            ' The loop runs from the last row down, because DeleteRow shifts the rows below it.
            ' Going upward would skip rows or address the wrong ones.
            For i = XGrid1.RowCount - 1 To 0 Step -1
                If XGrid1.Rows(i).Selected = True Then
                    If XGrid1.X_NULD(i, "a_odenen") = 0 Then
                        CType(XGrid1.GridView1, DevExpress.XtraGrid.Views.Grid.GridView).DeleteRow(i)

                    End If
                End If
            Next

        Catch ex As Exception

        End Try

        ' Totals are recalculated from whatever rows remain.
        Call Toplam_Hesapla()

    End Sub


    Private Sub TextBox6_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox6.TextChanged

    End Sub

    ''' <summary>
    ''' filtre_s decides which keys reach the box. Enter is swallowed and moves focus to
    ''' L_Vade_Farki, which fires this box's LostFocus calculation.
    ''' </summary>
    Private Sub TextBox6_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox6.KeyPress
        If Not filtre_s(TextBox6, e.KeyChar) Then e.Handled = True
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            L_Vade_Farki.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Computes the maturity difference as a percentage of the debt left after the down payment.
    ''' </summary>
    Private Sub TextBox6_LostFocus(sender As System.Object, e As System.EventArgs) Handles TextBox6.LostFocus
        Dim dVade_Farkı As Double
        Dim tutar As Double
        Dim vftutar As Double
        Dim veren As Double
        tutar = Val(V_SIL(L_BORC_TOPLAMI.Text))
        veren = TN_Pesin.D_Deger()
        vftutar = Val(V_SIL(TextBox6.Text))


        ' For example, a debt of 10,000 with a down payment of 2,000 and a rate of 5 gives (8,000
        ' / 100) × 5 = 400, shown as "400.00".
        dVade_Farkı = ((tutar - veren) / 100) * vftutar
        L_Vade_Farki.Text = Format(dVade_Farkı, "###,###.00")

    End Sub

    Private Sub Label19_LostFocus(sender As System.Object, e As System.EventArgs) Handles L_Vade_Farki.LostFocus
        ' Re-applies the two-decimal format to an amount typed straight into the label.
        L_Vade_Farki.Text = Format(Val(V_SIL(L_Vade_Farki.Text)), "###,###.00")

    End Sub

    ''' <summary>
    ''' Opens the re-installment panel only when some debt remains.
    ''' </summary>
    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click 'TAKSİTLENDİRME YAP
        ' The remaining debt is the total minus the payments minus the down payment. For example,
        ' 10,000 − 3,000 − 2,000 = 5,000.
        Label21.Text = Val(V_SIL(L_BORC_TOPLAMI.Text)) - Val(V_SIL(L_Odeme_Top.Text)) - TN_Pesin.D_Deger()
        Label21.Text = Format(Val(Label21.Text), "###,###.00")

        ' A zero remainder is formatted with no integer digits, and Val of that text is 0, so the
        ' check still catches it.
        If Val(Label21.Text) = 0 Then
            SORU("Uyarı", "Kalan borç tutarı 0 (sıfır) olduğundan borç yeniden taksitlendirilemez.", "T")
            TN_TakSay.Focus()
            Exit Sub
        End If
        GroupBox1.Visible = True
        ' The first date box of the panel is filled with TTAR.TARIH() before the panel is brought
        ' to the front.
        Ttextbox1.TextBox1.Text = TTAR.TARIH()
        GroupBox1.BringToFront()

    End Sub

    ''' <summary>
    ''' Hides the re-installment panel and leaves the current plan as it was.
    ''' </summary>
    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click 'YENİDEN TAKSİTLENDİR İPTAL
        GroupBox1.Visible = False

    End Sub


End Class
