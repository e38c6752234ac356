-- Small seed data: firm 001 with period 01, one branch, till, bank and depot, a few stock items
-- with barcodes and VAT rates, a few customers (one with a price list), and the user to log in with
-- (code admin, password 1234; the program compares tbl_user.a_sifre as plain text). Active records
-- carry a_akpas 'Aktif'; stock group fields left empty are '' as the back office leaves them.
-- Schema version 1 (eyazdll4's DB_VER) is recorded, so the login does not start an upgrade.

INSERT INTO tbl_firma (a_id, a_kod, a_adi, a_efatura) VALUES (1, '001', 'Deneme Mağazası', 0);
INSERT INTO tbl_user (a_id, a_kod, a_adi, a_sifre, a_perid, a_grpid) VALUES (1, 'admin', 'Yönetici', '1234', 1, 1);
INSERT INTO tbl_user_grp (a_id, a_tur) VALUES (1, 1);
INSERT INTO tbl_userfrm (a_perid, a_userid) VALUES (1, 1);
INSERT INTO trans_dbver (a_modul, a_nosu) VALUES ('T-SET', 1);
INSERT INTO tbl_dbver (a_modul, a_nosu) VALUES ('T-SET', 1);

INSERT INTO tbl_001_sube (a_id, a_adi, a_cari_id) VALUES (1, 'Merkez Şube', 1);
INSERT INTO tbl_001_sube_kul (a_subeid, a_userid) VALUES (1, 1);
INSERT INTO tbl_001_kasa (a_id, a_kod, a_adi, a_sube_id) VALUES (1, 'K01', 'Merkez Kasa', 1);
INSERT INTO tbl_001_sube_kasa (a_subeid, a_kasaid) VALUES (1, 1);
INSERT INTO tbl_001_banka (a_id, a_kod, a_adi, a_hesgun) VALUES (1, '062', 'Deneme Bankası', 1);
INSERT INTO tbl_001_sube_banka (a_subeid, a_bankaid) VALUES (1, 1);
INSERT INTO tbl_001_bankatakor (a_bankaid, a_taksay) VALUES (1, 3), (1, 6);
INSERT INTO tbl_001_ambar (a_id, a_adi, a_negatif_izin) VALUES (1, 'Merkez Depo', 1);
INSERT INTO tbl_001_personel (a_id, a_kod, a_adi, a_statu) VALUES (1, 'P01', 'Ali Kasiyer', 'Aktif');
INSERT INTO tbl_001_maxid (a_tur, a_id, a_max) VALUES ('KART', 1, 4);

-- A currency's name is the central bank's code: the rates screen (DOVIZFIY) takes a fetched rate
-- by the name. The lira has id 0, the a_did the program writes for "no currency".
INSERT INTO tbl_doviz (a_id, a_kod, a_adi) VALUES (0, 'TL', 'Türk Lirası'), (2, 'EUR', 'EUR'), (3, 'USD', 'USD');
INSERT INTO tbl_dovkur (a_tarih, a_did, a_mbsatis, a_spsatis, a_x1satis, a_x2satis) VALUES
  ('2026-01-02', 2, 36.5, 36.6, 36.6, 36.6), ('2026-01-02', 3, 31.2, 31.3, 31.3, 31.3);
INSERT INTO tbl_kdvkisim (a_id, a_kod, a_adi, a_oran, a_key) VALUES (1, '1', 'KDV %1', 1, 1), (2, '2', 'KDV %10', 10, 2), (3, '3', 'KDV %20', 20, 3);
-- Türkiye has the id the customer card selects by default (Info_1: 217).
INSERT INTO tbl_ulke (a_id, a_kod, a_adi) VALUES (217, 'TR', 'Türkiye');
INSERT INTO tbl_sehir (a_id, a_adi, a_sira, a_ulke) VALUES (1, 'İstanbul', 1, 217), (2, 'Ankara', 2, 217);

INSERT INTO tbl_001_stoktur (a_id, a_kod, a_adi) VALUES (1, 'G01', 'Gıda'), (2, 'G02', 'İçecek');
INSERT INTO tbl_001_stoktur1 (a_id, a_gid, a_kod, a_adi) VALUES (1, 1, 'G0101', 'Süt Ürünleri');
INSERT INTO jet_grup (a_sube_id, a_grup_id) VALUES (1, 1), (1, 2);
INSERT INTO tbl_001_stok (a_id, a_tur, a_kod, a_adi, a_barkod, a_birim, a_grup1, a_grup2, a_grup3, a_grup4, a_akpas, a_ykasa,
  a_sfiyat, a_afiyat, a_sakdvor, a_alkdvor, a_fcarp, a_1brmcar, a_2brmcar, a_giren, a_cikan, a_kalan) VALUES
  (1, 'STOK', 'S001', 'Ekmek', '8690000000012', 'ADET', 'Gıda', '', '', '', 'Aktif', '1', 10, 7, 1, 1, 1, 1, 1, 100, 0, 100),
  (2, 'STOK', 'S002', 'Süt 1 L', '8690000000029', 'ADET', 'Gıda', 'Süt Ürünleri', '', '', 'Aktif', '1', 35, 28, 1, 1, 1, 1, 1, 50, 0, 50),
  (3, 'STOK', 'S003', 'Maden Suyu', '8690000000036', 'ADET', 'İçecek', '', '', '', 'Aktif', '2', 15, 10, 20, 20, 1, 1, 1, 80, 0, 80),
  (4, 'STOK', 'S004', 'Defter', '8690000000043', 'ADET', '', '', '', '', 'Aktif', '3', 60, 40, 20, 20, 1, 1, 1, 20, 0, 20);
INSERT INTO tbl_001_stokdeg (a_ambid, a_id, a_giren, a_cikan, a_kalan) VALUES (1, 1, 100, 0, 100), (1, 2, 50, 0, 50), (1, 3, 80, 0, 80), (1, 4, 20, 0, 20);

INSERT INTO tbl_001_cari (a_id, a_kod, a_adi, a_unvan1, a_akpas, a_puancarp, a_risklim, a_fadres1, a_fsehir, a_fulke, a_ftel) VALUES
  (1, 'C001', 'Peşin Müşteri', 'Peşin Müşteri', 'Aktif', 1, 0, '', 'İstanbul', 217, ''),
  (2, 'C002', 'Ahmet Yılmaz', 'Ahmet Yılmaz', 'Aktif', 1, 5000, 'Atatürk Cad. 1', 'İstanbul', 217, '02120000001'),
  (3, 'C003', 'Ayşe Kaya', 'Ayşe Kaya', 'Aktif', 1, 5000, 'Cumhuriyet Sok. 2', 'Ankara', 217, '03120000002'),
  (4, 'C004', 'Mehmet Demir', 'Mehmet Demir', 'Aktif', 1, 50, 'İnönü Cad. 4', 'İstanbul', 217, '02120000004');
-- The walk-in card carries the identity number a shop's walk-in card carries, so an invoice to
-- a walk-in customer (the default document) can be printed on the register.
UPDATE tbl_001_cari SET a_tckimlik = '11111111111' WHERE a_id = 1;
-- Mehmet Demir buys on account and owes 40 of his limit of 50; his risk mode 2 refuses a sale
-- that reaches the limit.
UPDATE tbl_001_cari SET a_risk = 2, a_bakiye = 40, a_bbakiye = 40, a_bakiyetur = 'B' WHERE a_id = 4;

-- Price list 1: Ahmet Yılmaz's sale prices at every branch, with a discount on bread.
INSERT INTO tbl_001_fiyatliste (a_id, a_adi, a_alsat, a_sube_id) VALUES (1, 'Bayi Fiyatları', 'SAT', 0);
INSERT INTO tbl_001_fiyatlistedet (a_lid, a_sid, a_fiyat, a_isk1) VALUES (1, 1, 9, 5), (1, 2, 32, 0);
UPDATE tbl_001_cari SET a_fliste = 1 WHERE a_id = 2;

INSERT INTO tbl_001_01_maxid (a_id, a_adi, a_deger) VALUES (10, 'Satış Faturası', 0), (12, 'Satış İade Faturası', 0), (15, 'Gönderilen Proforma', 0),
  (23, 'Cari Alacak Dekontu', 0), (24, 'Cari Borç Dekontu', 0), (28, 'Banka Tediye Fişi', 0), (29, 'Kasa Tahsilat Fişi', 0), (30, 'Kasa Tediye Fişi', 0),
  (65, 'Kredi Kartı Satış Bankaya Yatan', 0), (70, 'Perakende Satış Fişi', 0), (72, 'Kasa Virman Fişi', 0),
  (73, 'Taksit Tahsilat Dekontu', 0), (74, 'Kredi Kartı Alış (Bankadan Ödeme)', 0);

INSERT INTO l_sozluk (a_code, a_turkce, a_english, a_german) VALUES (1, 'Uyarı', 'Warning', 'Warnung'),
  (2, 'Bilgi', 'Information', 'Information'), (3, 'Kullanıcı Adı', 'User Name', 'Benutzername');

-- The fiscal register's payment routes (YazarKasa.KasaIslem goes by a bank code's first three
-- letters): a card bank with its BKM id after "bnk", and an "other" payment (hdy). An invoice
-- printed on the register needs the customer's TCKN or VKN.
INSERT INTO tbl_001_banka (a_id, a_kod, a_adi, a_hesgun) VALUES (2, 'bnk101', 'POS Bankası', 1), (3, 'hdy01', 'Hediye Çeki', 1);
UPDATE tbl_001_cari SET a_tckimlik = '12345678901' WHERE a_id = 3;
-- The customer card reads and writes the identity number in kimlik (type 2).
INSERT INTO tbl_001_kimlik (a_id, a_tur, a_tckimlik) VALUES (1, 2, '11111111111'), (3, 2, '12345678901');

-- Loyalty points are on (psis.a_durum 5478520): one point is worth 1 TL, bread earns 10 % of its
-- amount in points, and Ayşe Kaya has 5 points from an earlier sale.
INSERT INTO tbl_001_psis (a_durum, a_puan, a_ytl, a_puanyer) VALUES ('5478520', 1, 1, 0);
UPDATE tbl_001_stok SET a_puan = 10 WHERE a_id = 1;
INSERT INTO tbl_001_puancari (a_cid, a_tip, a_sira, a_fattur, a_fatid, a_fattar, a_fattutar, a_fatodtur, a_kpuan, a_hpuan, a_kytl, a_hytl, a_bloke)
  VALUES (3, 1, 1, 70, 0, '2026-01-02', 50, 0, 5, 0, 5, 0, 9);

-- Printed receipts (dot matrix): the receipt, invoice, return and quotation print the rows of
-- fis.sql (a file next to the program; Bfis.sql with merged lines) in a plain 40-column layout:
-- number and date, customer, one line per item (name, quantity, amount), total.
UPDATE tbl_001_01_maxid SET a_sablon = 'fis.sql' WHERE a_id IN (10, 12, 15, 70);
INSERT INTO tbl_001_fisdiz (a_id, a_bolum, a_satir, a_sutun, a_uzunluk, a_yasla, a_tip, a_alan, a_eboy, a_egen, a_efont, a_sifir, a_kurus, a_ssonu) VALUES
  (70, 'A', 1, 1, 20, 'SOL', 'Metin', 'fisno', 0, 40, '0', 0, 2, 0), (70, 'A', 1, 21, 20, 'SAG', 'Tarih', 'Tarih', 0, 40, '0', 0, 2, 0),
  (70, 'A', 2, 1, 40, 'SOL', 'Metin', 'cari', 0, 40, '0', 0, 2, 0),
  (70, 'B', 4, 1, 20, 'SOL', 'Metin', 'urun', 0, 40, '0', 0, 2, 0), (70, 'B', 4, 21, 5, 'SAG', 'Sayı', 'miktar', 0, 40, '0', 0, 2, 0),
  (70, 'B', 4, 26, 15, 'SAG', 'Para', 'tutar', 0, 40, '0', 0, 2, 0),
  (70, 'C', 6, 1, 20, 'SOL', 'Metin', 'Toplam:', 0, 40, '0', 0, 2, 0), (70, 'C', 6, 21, 20, 'SAG', 'Para', 'toplam', 0, 40, '0', 0, 2, 0);
INSERT INTO tbl_001_fisdiz (a_id, a_bolum, a_satir, a_sutun, a_uzunluk, a_yasla, a_tip, a_alan, a_eboy, a_egen, a_efont, a_sifir, a_kurus, a_ssonu)
  SELECT T.a_id, a_bolum, a_satir, a_sutun, a_uzunluk, a_yasla, a_tip, a_alan, a_eboy, a_egen, a_efont, a_sifir, a_kurus, a_ssonu
  FROM tbl_001_fisdiz CROSS JOIN (SELECT 10 AS a_id UNION SELECT 12 UNION SELECT 15) AS T WHERE tbl_001_fisdiz.a_id = 70;
-- The instalment receipt (TAKSIT_ODE's Dekont, type 73) prints taksit.sql over the payments it
-- puts in tbl_gtaktahsil: date and customer, one line per instalment (due date, debt, paid, left),
-- the total paid.
UPDATE tbl_001_01_maxid SET a_sablon = 'taksit.sql' WHERE a_id = 73;
INSERT INTO tbl_001_fisdiz (a_id, a_bolum, a_satir, a_sutun, a_uzunluk, a_yasla, a_tip, a_alan, a_eboy, a_egen, a_efont, a_sifir, a_kurus, a_ssonu) VALUES
  (73, 'A', 1, 1, 20, 'SOL', 'Metin', 'Taksit Tahsilatı', 0, 40, '0', 0, 2, 0), (73, 'A', 1, 21, 20, 'SAG', 'Tarih', 'Tarih', 0, 40, '0', 0, 2, 0),
  (73, 'A', 2, 1, 40, 'SOL', 'Metin', 'cari', 0, 40, '0', 0, 2, 0),
  (73, 'B', 4, 1, 10, 'SOL', 'Metin', 'vade', 0, 40, '0', 0, 2, 0), (73, 'B', 4, 11, 10, 'SAG', 'Para', 'borc', 0, 40, '0', 0, 2, 0),
  (73, 'B', 4, 21, 10, 'SAG', 'Para', 'odenen', 0, 40, '0', 0, 2, 0), (73, 'B', 4, 31, 10, 'SAG', 'Para', 'kalan', 0, 40, '0', 0, 2, 0),
  (73, 'C', 6, 1, 20, 'SOL', 'Metin', 'Toplam:', 0, 40, '0', 0, 2, 0), (73, 'C', 6, 21, 20, 'SAG', 'Para', 'toplam', 0, 40, '0', 0, 2, 0);

-- Shifts: the branch's shift closes by transferring its cash to the head office's main till (no
-- branch of its own; the branch's till picker lists it).
INSERT INTO tbl_001_kasa (a_id, a_kod, a_adi, a_sube_id) VALUES (2, 'K00', 'Şirket Kasası', 0);
INSERT INTO tbl_001_sube_kasa (a_subeid, a_kasaid) VALUES (1, 2);

-- A saved report (Raporlar's Kayıtlı Raporlar): the stock list, with one criterion, the first
-- group equal to Gıda, which Fr_Kriter edits.
INSERT INTO tbl_fr_rapor (a_id, a_adi, a_fadi, a_file, a_g1_id, a_g2_id, a_sql) VALUES
  (1, 'Stok Listesi', 'Stok Listesi', 'r_stok.frx', 0, 0, 'SELECT a_kod, a_adi, a_grup1, a_sfiyat, a_kalan FROM @tfrm@stok ORDER BY a_kod');
INSERT INTO tbl_fr_rapkr (a_id, a_sira, a_tur, a_sanal, a_adi, a_kos, a_deg1, a_deg2, a_bag, a_bsql) VALUES
  (1, 1, 'System.String', 'Grup', 'a_grup1', 'Eşit', 'Gıda', '', 'Ve', '');
