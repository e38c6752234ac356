' The business objects against the real MariaDB (stubs/SqlServer/mariadb.sh) and its seed data.
' Balances and stock are compared before and after, so the tests can run again on the same data.
Public Class NesneTests

    Public Sub New()
        ' xUnit builds a new instance for each Fact, so every test starts with this connection and
        ' these table prefixes; the raw SQL in the tests names the tbl_001_ and tbl_001_01_ tables
        ' directly, so the prefixes must match them.
        B_SQL = "Data Source=127.0.0.1;Initial Catalog=telnevik;Persist Security Info=True;User ID=telnevik;Password=telnevik"
        KUL.tfrm = "tbl_001_" : KUL.tper = "tbl_001_01_" : KUL.KOD = "1"
    End Sub

    ''' <summary>
    ''' Reads the first row's column D as a Double, so every query passed here aliases its single
    ''' value as D.
    ''' </summary>
    Private Shared Function Deger(ByVal SQL As String) As Double
        Return NULD(SQL_TABLO(SQL), 0, "D")
    End Function

    ' A sale to Ayşe Kaya (3): 5 × 12 with 10% line discount, 1 × 60 with 10% general discount, both
    ' prices with 20% VAT. Net 50 - 5 = 45 and 50 - 5 = 45, VAT 9 each, total 108.
    Private Shared Function Satis(ByVal CARI As Long, ByVal MIK2 As Double) As X_Fatura
        ' Builds a type 10 invoice for warehouse 1 and branch 1, dated and due today.
        ' RiskLimit_Kontrol = 1 is what lets Fatura_Ekle refuse an over-limit customer in the risk
        ' test.
        Dim F As New X_Fatura
        F.Fatura_Baslik.Fatura_Turu = 10 : F.Fatura_Baslik.Cari_Id = CARI : F.Fatura_Baslik.Depo_Id = 1 : F.Fatura_Baslik.Sube_Id = 1
        F.Fatura_Baslik.Tarihi = TTAR.TARIH : F.Fatura_Baslik.Vade_Tarihi = TTAR.TARIH : F.Fatura_Baslik.RiskLimit_Kontrol = 1
        F.Fatura_Baslik.Efatura = EFatura_Kontrol(TTAR.TARIH, CARI, "FATURA")
        ' The first line goes through Fatura_Satir_Ekle and the second straight into
        ' Fatura_Satirlari, so Fatura_Ekle is tested with lines added both ways.
        F.Fatura_Satir_Ekle(New X_Fatura.Veri_Detay With {.Stok_Id = 3, .Satir_Islem_Birim_Fiyati = 12, .Satir_Islem_Birim_Miktari = 5, .Satir_Kdv_Orani = 20, .Satir_Iskonto_1_Oran = 10})
        ' MIK2 sets only this line's quantity: 1 gives the 108 total, and 100 pushes the invoice
        ' past a risk limit.
        F.Fatura_Satirlari.Add(New X_Fatura.Veri_Detay With {.Stok_Id = 4, .Satir_Islem_Birim_Fiyati = 60, .Satir_Islem_Birim_Miktari = MIK2, .Satir_Kdv_Orani = 20, .Satir_Genel_İskonto_Orani = 10})
        Return F
    End Function

    <Fact>
    Public Sub Fatura_Ekle_Toplamlari_Ve_KDV_yi_Yazar()
        Dim F As X_Fatura = Satis(3, 1)
        ' Fatura_Ekle returns the new invoice id, or 0 when it refuses, as the risk test shows.
        Dim ID As Long = F.Fatura_Ekle()
        Assert.NotEqual(0L, ID)
        Dim M As DataTable = SQL_TABLO("SELECT * FROM tbl_001_01_stkhmas WHERE a_tur = 10 AND a_id = " & ID)
        ' Prices include VAT, so 60 becomes 50 net, 45 after the 10% discount, and 54 with VAT.
        ' Each line comes to 54, so the total is 54 + 54 = 108 and the VAT is 9 + 9 = 18.
        Assert.Equal(108.0, NULD(M, 0, "a_tuttop"), 6)
        Assert.Equal(18.0, NULD(M, 0, "a_kdvtop"), 6)
        ' The line discount (a_isktop) and the general discount (a_giskonto) are kept apart, 5
        ' each, not summed.
        Assert.Equal(5.0, NULD(M, 0, "a_isktop"), 6)
        Assert.Equal(5.0, NULD(M, 0, "a_giskonto"), 6)
        Assert.Equal("C", NULA(M, 0, "a_gc"))
        ' ORDER BY a_sira keeps the rows in the order they were added, so row 0 is the item 3
        ' line.
        Dim D As DataTable = SQL_TABLO("SELECT * FROM tbl_001_01_stkhdet WHERE a_tur = 10 AND a_id = " & ID & " ORDER BY a_sira")
        Assert.Equal(2, D.Rows.Count)
        ' a_tutar is the line amount with VAT: 45 net + 9 VAT.
        Assert.Equal(54.0, NULD(D, 0, "a_tutar"), 6)
        Assert.Equal(9.0, NULD(D, 1, "a_kdvtut"), 6)
        Assert.Equal(3L, NULN(D, 0, "a_cari_id"))
        ' Not posted until approved.
        Assert.Equal(0.0, Deger("SELECT a_kesin AS D FROM tbl_001_01_stkcmas WHERE a_tur = 10 AND a_id = " & ID))
        ' The invoice is reloaded by type and id, and Her_Turlu_Sil is set on the header just
        ' loaded before Fatura_Sil.
        Assert.True(F.Fatura_Bul(10, ID))
        F.Fatura_Baslik.Her_Turlu_Sil = 1
        Assert.True(F.Fatura_Sil())
        ' Deleting the invoice also removes its detail rows.
        Assert.Equal(0, SQL_TABLO("SELECT a_id FROM tbl_001_01_stkhdet WHERE a_tur = 10 AND a_id = " & ID).Rows.Count)
    End Sub

    ' Approval takes the stock out and makes the customer owe the total; the checkout's undo
    ' (OnayIptal, then Sil) puts both back.
    <Fact>
    Public Sub Onay_Stok_Ve_Bakiye_Isler_Iptal_Geri_Alir()
        ' Each balance is read before the test, and every later assert is relative to it, so the
        ' seed data can change between runs.
        Dim KALAN As Double = Deger("SELECT a_kalan AS D FROM tbl_001_stok WHERE a_id = 3")
        Dim DEPO As Double = Deger("SELECT a_kalan AS D FROM tbl_001_stokdeg WHERE a_ambid = 1 AND a_id = 3")
        Dim BORC As Double = Deger("SELECT a_bbakiye AS D FROM tbl_001_cari WHERE a_id = 3")
        Dim F As X_Fatura = Satis(3, 1)
        Dim ID As Long = F.Fatura_Ekle()
        Assert.True(F.Fatura_Onayla())
        ' Only the first line is item 3, with quantity 5, so approval takes 5 out of both the
        ' total and warehouse 1 stock.
        Assert.Equal(KALAN - 5, Deger("SELECT a_kalan AS D FROM tbl_001_stok WHERE a_id = 3"), 6)
        Assert.Equal(DEPO - 5, Deger("SELECT a_kalan AS D FROM tbl_001_stokdeg WHERE a_ambid = 1 AND a_id = 3"), 6)
        ' The customer's debit rises by the invoice total with VAT (108), not by the net amount.
        Assert.Equal(BORC + 108, Deger("SELECT a_bbakiye AS D FROM tbl_001_cari WHERE a_id = 3"), 6)
        Assert.Equal(1.0, Deger("SELECT a_kesin AS D FROM tbl_001_01_stkcmas WHERE a_tur = 10 AND a_id = " & ID))
        ' An approved invoice is deleted only with Her_Turlu_Sil.
        Assert.True(F.Fatura_Bul(10, ID))
        ' Without Her_Turlu_Sil, an approved invoice cannot be deleted, so Fatura_Sil returns
        ' False.
        Assert.False(F.Fatura_Sil())
        Assert.True(F.Fatura_OnayIptal())
        ' After the approval is undone, the invoice is loaded again before the forced delete.
        Assert.True(F.Fatura_Bul(10, ID))
        F.Fatura_Baslik.Her_Turlu_Sil = 1
        Assert.True(F.Fatura_Sil())
        ' After the approval is undone and the invoice deleted, stock and debit are back to their
        ' starting values.
        Assert.Equal(KALAN, Deger("SELECT a_kalan AS D FROM tbl_001_stok WHERE a_id = 3"), 6)
        Assert.Equal(BORC, Deger("SELECT a_bbakiye AS D FROM tbl_001_cari WHERE a_id = 3"), 6)
        Assert.Equal(0, SQL_TABLO("SELECT a_id FROM tbl_001_01_stkcmas WHERE a_tur = 10 AND a_id = " & ID).Rows.Count)
    End Sub

    ' Ahmet Yılmaz (2) may owe 5000: 100 × 60 is refused and nothing is written.
    <Fact>
    Public Sub Fatura_Ekle_Risk_Limitinde_0_Ve_Neden()
        ' The header row count is taken first, to prove the refused invoice writes nothing.
        Dim SAYI As Double = Deger("SELECT COUNT(1) AS D FROM tbl_001_01_stkhmas")
        ' With quantity 100, the second line is 6000 gross, which is 5000 net, 4500 after the
        ' discount and 5400 with VAT. With the first line's 54 the invoice comes to 5454, over the
        ' 5000 limit.
        Dim F As X_Fatura = Satis(2, 100)
        Assert.Equal(0L, F.Fatura_Ekle())
        ' On refusal, the reason is left in Hata_text.
        Assert.Contains("risk limiti", F.Hata_text)
        Assert.Equal(SAYI, Deger("SELECT COUNT(1) AS D FROM tbl_001_01_stkhmas"))
        ' An unknown customer is refused too.
        Assert.Equal(0L, Satis(99999, 1).Fatura_Ekle())
    End Sub

    ' A collection puts 100 into till 1 and on the customer's credit; deleting it takes both back.
    <Fact>
    Public Sub Kasa_Dekontu_Kasa_Ve_Cari_Bakiyesini_Oynatir()
        Dim KASA As Double = Deger("SELECT a_bbakiye AS D FROM tbl_001_kasa WHERE a_id = 1")
        Dim ALACAK As Double = Deger("SELECT a_abakiye AS D FROM tbl_001_cari WHERE a_id = 3")
        ' Cash receipt on till 1 for customer 3. The foreign amount equals the amount at rate 1.
        Dim K As New XKasa_Dekontlari With {.V01_Cari_Id = 3, .V01_Kasa_Id = 1, .V04_RefId = 3, .V05_Tarihi = TTAR.TARIH, .V07_Tutar = 100, .V08_IslemYeri = "KASA", .V12_Dovkur = 1, .V13_Dovtut = 100}
        ' 29 is the voucher type that Dekont_Ekle, Dekont_Bul and Dekont_Sil all receive.
        Dim ID As Long = K.Dekont_Ekle(29)
        Assert.NotEqual(0L, ID)
        Assert.Equal(KASA + 100, Deger("SELECT a_bbakiye AS D FROM tbl_001_kasa WHERE a_id = 1"), 6)
        Assert.Equal(ALACAK + 100, Deger("SELECT a_abakiye AS D FROM tbl_001_cari WHERE a_id = 3"), 6)
        ' A fresh object loads the saved voucher, so the checked values come from the database and
        ' not from K.
        Dim B As New XKasa_Dekontlari
        Assert.True(B.Dekont_Bul(29, ID))
        Assert.Equal("Kasa Tahsilat Fişi", B.V00_TurAdi)
        Assert.Equal(100.0, B.V07_Tutar)
        ' Deleting by type and id reverses both balance changes.
        Assert.True(B.Dekont_Sil(29, ID))
        Assert.Equal(KASA, Deger("SELECT a_bbakiye AS D FROM tbl_001_kasa WHERE a_id = 1"), 6)
        Assert.Equal(ALACAK, Deger("SELECT a_abakiye AS D FROM tbl_001_cari WHERE a_id = 3"), 6)
    End Sub

    ' A card sale of 100 in 3 instalments: 3 bank rows under one a_kkt_mas (33.33, 33.33, 33.34,
    ' a month apart), the bank's balance up 100 and the customer's credit voucher 23 of 100.
    <Fact>
    Public Sub Banka_Dekontu_Taksitleri_Ve_Bakiyeyi_Yazar()
        Dim BANKA As Double = Deger("SELECT a_bbakiye AS D FROM tbl_001_banka WHERE a_id = 1")
        Dim ALACAK As Double = Deger("SELECT a_abakiye AS D FROM tbl_001_cari WHERE a_id = 3")
        ' The dates are fixed dd.MM.yyyy strings. "Taksit" with V17_Cekim_Taksit = 3 splits the
        ' amount into three bank rows.
        Dim K As New XBanka_Dekontlari With {.V01_Cari_Id = 3, .V01_Banka_Id = 1, .V05_Tarihi = "14.12.2026", .V05_VadeTarihi = "15.12.2026",
            .V07_Tutar = 100, .V13_Dovtut = 100, .V16_Cekim_Turu = "Taksit", .V17_Cekim_Taksit = 3, .V18_Bloke = 1}
        ' The returned id is the master that each instalment row points to through a_kkt_mas. It
        ' is also the id of the type 23 credit voucher.
        Dim MAS As Long = K.Dekont_Ekle(65)
        Assert.NotEqual(0L, MAS)
        Dim DT As DataTable = SQL_TABLO("SELECT a_mebla, a_vtarih, a_kasa_id FROM tbl_001_01_nakitgc WHERE a_tur = 65 AND a_kkt_mas = " & MAS & " ORDER BY a_id")
        Assert.Equal(3, DT.Rows.Count)
        ' No till on a card row: YazarKasa would take it as cash.
        Assert.Equal("", NULA(DT, 0, "a_kasa_id"))
        ' 100 / 3 is rounded to 33.33 for the first two rows, and the last row takes the rest: 100
        ' - 66.66 = 33.34.
        Assert.Equal(33.34, NULD(DT, 2, "a_mebla"), 6)
        ' The third instalment is due two months after the 15.12.2026 due date.
        Assert.Equal("15.02.2027", TTAR.KTAR(DT.Rows(2)("a_vtarih")))
        Assert.Equal(BANKA + 100, Deger("SELECT a_bbakiye AS D FROM tbl_001_banka WHERE a_id = 1"), 6)
        Assert.Equal(ALACAK + 100, Deger("SELECT a_abakiye AS D FROM tbl_001_cari WHERE a_id = 3"), 6)
        Assert.Equal(100.0, Deger("SELECT a_mebla AS D FROM tbl_001_01_nakitgc WHERE a_tur = 23 AND a_id = " & MAS))
        ' Deleting one card row deletes the whole sale.
        Assert.True(New XBanka_Dekontlari().Dekont_Sil(65, MAS + 1))
        ' The count covers both the instalment rows and the type 23 voucher.
        Assert.Equal(0.0, Deger("SELECT COUNT(1) AS D FROM tbl_001_01_nakitgc WHERE a_kkt_mas = " & MAS & " OR (a_tur = 23 AND a_id = " & MAS & ")"))
        Assert.Equal(BANKA, Deger("SELECT a_bbakiye AS D FROM tbl_001_banka WHERE a_id = 1"), 6)
        Assert.Equal(ALACAK, Deger("SELECT a_abakiye AS D FROM tbl_001_cari WHERE a_id = 3"), 6)
    End Sub

    <Fact>
    Public Sub ST_KART_Barkod_Id_Ve_Bulamaz()
        ' BUL with a barcode string fills the shared ST_KART.SKART, and S99_Nerede_Buldun names
        ' the column that matched.
        Assert.True(ST_KART.BUL("8690000000036"))
        Assert.Equal(3L, ST_KART.SKART.S00_id)
        Assert.Equal("a_barkod", ST_KART.SKART.S99_Nerede_Buldun)
        Assert.Equal(20.0, ST_KART.SKART.S08_sakdvor)
        Assert.Equal(1.0, ST_KART.SKART.S98_Carpan)
        ' A numeric argument looks the item up by a_id.
        Assert.True(ST_KART.BUL(1))
        Assert.Equal("Ekmek", ST_KART.SKART.S02_adi)
        Assert.Equal("a_id", ST_KART.SKART.S99_Nerede_Buldun)
        ' A miss returns False and resets S00_id to 0, so a stale item is not left behind.
        Assert.False(ST_KART.BUL("0000000000000"))
        Assert.Equal(0L, ST_KART.SKART.S00_id)
    End Sub

    ' Ahmet Yılmaz (2) has price list 1 (bread 9 with 5% off); Ayşe Kaya (3) gets the card price 10.
    <Fact>
    Public Sub X_Fiyat_Getir_Liste_Ve_Kart_Fiyati()
        ' Loads item 1 into ST_KART, which is passed as Fil_STB.
        ST_KART.BUL(1)
        Dim P As New X_Fiyat_Bilgi With {.Fil_AL_SAT = "SAT", .Fil_Tur = 10, .Fil_Cari_Id = 2, .Fil_Sube_Id = 1, .Fil_Isl_Tarih = TTAR.TARIH, .Fil_STB = ST_KART}
        P.X_Fiyat_Getir()
        Assert.Equal(9.0, P.RET_Fiyat)
        Assert.Equal(5.0, P.RET_Isk1)
        Assert.Equal(1.0, P.RET_DovizKur)
        ' The same object is reused with only the customer changed. The discount drops back to 0,
        ' so the previous result is not carried over.
        P.Fil_Cari_Id = 3
        P.X_Fiyat_Getir()
        Assert.Equal(10.0, P.RET_Fiyat)
        Assert.Equal(0.0, P.RET_Isk1)
    End Sub

    ' The report's own WHERE stays, the criteria go in before ORDER BY; a "Pasif" row is skipped.
    <Fact>
    Public Sub Kosul_Uret_Kriterleri_WHERE_e_Ekler()
        ' Rows left by an earlier failed run are removed before inserting.
        SQL_KOS("DELETE FROM TBL_FR_RAPOR WHERE a_id = 9001")
        SQL_KOS("DELETE FROM TBL_FR_RAPKR WHERE a_id = 9001")
        ' Doubled quotes put N'Aktif' inside the stored SQL. Item 3 passes the report's own WHERE
        ' through its OR clause.
        SQL_KOS("INSERT INTO TBL_FR_RAPOR (a_id, a_adi, a_sql) VALUES (9001, N'Test', N'SELECT a_id, a_adi FROM @tfrm@stok WHERE a_akpas = N''Aktif'' OR a_id = 3 ORDER BY a_id')")
        ' Three criteria: name like "e", sale price between 10 and 20, and a "Pasif" row that must
        ' be ignored.
        SQL_KOS("INSERT INTO TBL_FR_RAPKR (a_id, a_sira, a_tur, a_adi, a_kos, a_deg1, a_deg2, a_bag) VALUES" &
            " (9001, 1, N'System.String', N'@tfrm@stok.a_adi', N'Benzer', N'e', N'', N'Ve')," &
            " (9001, 2, N'System.Double', N'@tfrm@stok.a_sfiyat', N'Aralık', N'10', N'20', N'Ve')," &
            " (9001, 3, N'System.Int32', N'@tfrm@stok.a_id', N'Pasif', N'1', N'', N'Ve')")
        ' Kosul_Uret builds the SQL for report 9001, and SQL_Donusum processes it before it runs.
        Dim DT As DataTable = SQL_TABLO(SQL_Donusum(Kosul_Uret(9001, 0)))
        Assert.Equal(2, DT.Rows.Count)
        Assert.Equal("Ekmek", NULA(DT, 0, "a_adi"))
        Assert.Equal("Maden Suyu", NULA(DT, 1, "a_adi"))
        SQL_KOS("DELETE FROM TBL_FR_RAPOR WHERE a_id = 9001")
        SQL_KOS("DELETE FROM TBL_FR_RAPKR WHERE a_id = 9001")
    End Sub
End Class
