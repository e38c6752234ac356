-- TelneVik database schema for MariaDB (loaded by stubs/SqlServer/mariadb.sh into a new database).
-- Every table and column the program and eyazdll4's business objects read or write. Prefixes: tbl_001_ = firm 001 (KUL.tfrm),
-- tbl_001_01_ = firm 001, period 01 (KUL.tper); the others are shared by all firms.
-- Amounts are DOUBLE (default 0), ids INT, codes and names VARCHAR, dates DATE (date and time where
-- the program writes a time). Tables the program creates itself exist already here; its CREATE
-- TABLE then fails quietly, as the code expects.

CREATE TABLE jet_grup (a_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY, a_grup_id INT, a_sube_id INT);
CREATE TABLE jet_hatalog (a_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY, a_barkod VARCHAR(100), a_subeid INT,
  a_userid INT, a_zaman DATETIME);
CREATE TABLE jet_kaylog (a_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY, a_cdate DATETIME DEFAULT
  CURRENT_TIMESTAMP, a_fiyat DOUBLE DEFAULT 0, a_master_id INT, a_miktar DOUBLE DEFAULT 0, a_stok_id INT,
  a_userid INT);
CREATE TABLE jet_ozellik (a_id INT, a_fontadi VARCHAR(100), a_fontebat VARCHAR(100), a_fonthiza VARCHAR(100),
  a_fontstil VARCHAR(100), a_sat INT, a_stokid INT, a_sut INT, a_userid INT, a_yazirenk VARCHAR(100),
  a_zeminrenk VARCHAR(100), PRIMARY KEY (a_userid, a_id, a_sat, a_sut));
CREATE TABLE jet_yetki_user (a_acfat INT, a_aktar INT, a_bankasec INT, a_brmfiy INT, a_hsat INT, a_indir INT,
  a_odeme INT, a_rapor INT, a_tahsilat INT, a_tanim INT, a_topdeg INT, a_userid INT, a_vrapor INT, PRIMARY KEY
  (a_userid));
CREATE TABLE l_analiz (a_id INT, a_alanadi VARCHAR(50), a_fontadi VARCHAR(200), a_formadi VARCHAR(50),
  a_nesneadi VARCHAR(100), a_nesnetext VARCHAR(200), a_nesnetur VARCHAR(100), a_proje VARCHAR(10), PRIMARY KEY
  (a_proje, a_formadi, a_nesnetur, a_nesneadi, a_alanadi));
CREATE TABLE l_lisan (a_id INT, a_alanadi VARCHAR(50), a_formadi VARCHAR(50), a_nesneadi VARCHAR(100),
  a_nesnetext VARCHAR(200), a_nesnetur VARCHAR(100), a_proje VARCHAR(10), PRIMARY KEY (a_proje, a_formadi,
  a_nesnetur, a_nesneadi, a_alanadi));
CREATE TABLE l_sozluk (a_arapca VARCHAR(200), a_azeri VARCHAR(200), a_cince VARCHAR(200), a_code INT,
  a_english VARCHAR(200), a_farsca VARCHAR(200), a_flameng VARCHAR(200), a_french VARCHAR(200), a_german
  VARCHAR(200), a_ispanyol VARCHAR(200), a_italyan VARCHAR(200), a_japonca VARCHAR(200), a_russian
  VARCHAR(200), a_turkce VARCHAR(200), PRIMARY KEY (a_code));
CREATE TABLE tbl_001_01_faturakapat (a_ack VARCHAR(100), a_cihazid INT, a_cstur VARCHAR(100), a_eid INT,
  a_etur INT, a_evrak VARCHAR(100), a_fid INT, a_ftur INT, a_masterid INT, a_refid INT, a_sira INT, a_tarih
  DATE, a_tutar DOUBLE DEFAULT 0);
CREATE TABLE tbl_001_01_maxid (a_id INT, a_adi VARCHAR(100), a_deger INT, a_sablon VARCHAR(100));
CREATE TABLE tbl_001_01_nakitgc (a_id INT, a_tur INT, a_ack VARCHAR(100), a_banka_id INT, a_belgeno
  VARCHAR(100), a_bloke INT, a_cari_id INT, a_cdate DATE, a_cka VARCHAR(100), a_ckasa_id INT, a_ctime
  VARCHAR(100), a_cuser INT, a_did INT, a_dkur DOUBLE DEFAULT 0, a_dtut DOUBLE DEFAULT 0, a_gc VARCHAR(100),
  a_hplan_id INT, a_islemno VARCHAR(100), a_kasa_id INT, a_kkt_komy VARCHAR(100), a_kkt_mas INT, a_masmer
  VARCHAR(100), a_masyer VARCHAR(100), a_mdate DATE, a_mebla DOUBLE DEFAULT 0, a_mtime VARCHAR(100), a_muser
  INT, a_odenen DOUBLE DEFAULT 0, a_odid INT, a_odyer VARCHAR(100), a_personel_id INT, a_ref_id INT, a_sube_id
  INT, a_taksay INT, a_tarih DATE, a_tektal VARCHAR(100), a_tip VARCHAR(100), a_ttarih DATE, a_var_id INT,
  a_vtarih DATE, a_yer VARCHAR(100), a_yerid INT, a_yertur INT, mf_id INT, mf_tur VARCHAR(100), mft_id INT,
  mft_tur VARCHAR(100), PRIMARY KEY (a_tur, a_id));
CREATE TABLE tbl_001_01_nots (a_id INT, a_tur INT, a_not TEXT, a_uyar INT);
CREATE TABLE tbl_001_01_sipdet (a_id INT, a_tur INT, a_ack VARCHAR(100), a_ambar_id INT, a_brmfiy DOUBLE
  DEFAULT 0, a_isk DOUBLE DEFAULT 0, a_isktut DOUBLE DEFAULT 0, a_kdv DOUBLE DEFAULT 0, a_kdvtut DOUBLE
  DEFAULT 0, a_mik DOUBLE DEFAULT 0, a_stok_id INT, a_tel VARCHAR(100), a_tutar DOUBLE DEFAULT 0);
CREATE TABLE tbl_001_01_sipmas (a_id INT, a_tur INT, a_ack VARCHAR(100), a_ambar_id INT, a_bno VARCHAR(100),
  a_cari_id INT, a_giskonto DOUBLE DEFAULT 0, a_is_ambsek VARCHAR(100), a_is_naksek VARCHAR(100), a_is_odesek
  VARCHAR(100), a_is_sevsek VARCHAR(100), a_isktop DOUBLE DEFAULT 0, a_kdvtop DOUBLE DEFAULT 0, a_kod
  VARCHAR(100), a_tarih DATE, a_teslim DATE, a_tuttop DOUBLE DEFAULT 0, a_vadetarihi DATE);
CREATE TABLE tbl_001_01_stkcmas (a_id INT, a_tur INT, a_kesin INT, a_sube_id INT, a_tarih DATE, a_vadetarihi
  DATE, a_var_id INT);
CREATE TABLE tbl_001_01_stkgmas (a_id INT, a_tur INT, a_vadetarihi DATE);
CREATE TABLE tbl_001_01_stkhdet (a_id INT, a_tur INT, a_ack VARCHAR(100), a_ambar_id INT, a_brmfiy DOUBLE
  DEFAULT 0, a_cari_id INT, a_gc VARCHAR(100), a_gsisko DOUBLE DEFAULT 0, a_isk DOUBLE DEFAULT 0, a_isk1
  DOUBLE DEFAULT 0, a_isk2 DOUBLE DEFAULT 0, a_isk3 DOUBLE DEFAULT 0, a_isk4 DOUBLE DEFAULT 0, a_isk5 DOUBLE
  DEFAULT 0, a_isktut DOUBLE DEFAULT 0, a_kdv DOUBLE DEFAULT 0, a_kdvtut DOUBLE DEFAULT 0, a_mik DOUBLE
  DEFAULT 0, a_refsira INT, a_sira INT, a_stok_id INT, a_tarih DATE, a_tutar DOUBLE DEFAULT 0);
CREATE TABLE tbl_001_01_stkhmas (a_id INT, a_tur INT, a_ack VARCHAR(100), a_ambar_id INT, a_bno VARCHAR(100),
  a_cari_id INT, a_ctime VARCHAR(100), a_cuser INT, a_gc VARCHAR(100), a_giskonto DOUBLE DEFAULT 0, a_isktop
  DOUBLE DEFAULT 0, a_kdvtop DOUBLE DEFAULT 0, a_kod VARCHAR(100), a_sube_id INT, a_tarih DATE, a_tuttop
  DOUBLE DEFAULT 0, a_vadetarihi DATE, a_var_id INT, a_yazsay INT, a_efatura INT, PRIMARY KEY (a_tur, a_id));
CREATE TABLE tbl_001_01_takdet (a_id INT, a_tur INT, a_ack VARCHAR(100), a_borcu DOUBLE DEFAULT 0, a_cari INT,
  a_fisno INT, a_gun INT, a_kalan DOUBLE DEFAULT 0, a_odenen DOUBLE DEFAULT 0, a_odetur VARCHAR(100), a_otarih
  DATE, a_pesinat DOUBLE DEFAULT 0, a_sira INT, a_sube_id INT, a_tbtarih DATE, a_ttarih DATE, a_tutar DOUBLE
  DEFAULT 0, a_vadefark DOUBLE DEFAULT 0);
CREATE TABLE tbl_001_01_takdetode (a_id INT, a_tur INT, a_ack VARCHAR(100), a_cid INT, a_ctur INT, a_odenen
  DOUBLE DEFAULT 0, a_odetur VARCHAR(100), a_oid INT, a_osira INT, a_otarih DATE, a_otur INT, a_sira INT,
  a_ttarih DATE, a_tutar DOUBLE DEFAULT 0);
CREATE TABLE tbl_001_01_uagacdet (a_id INT, a_tur INT, a_brmfiy DOUBLE DEFAULT 0, a_mik DOUBLE DEFAULT 0,
  a_stok_id INT);
CREATE TABLE tbl_001_01_uagacmas (a_id INT, a_tur INT, a_ack VARCHAR(100), a_cari_id INT, a_kesin INT,
  a_pakettur VARCHAR(100), a_sipadi VARCHAR(100), a_tuttop DOUBLE DEFAULT 0);
CREATE TABLE tbl_001_ajanda (a_tur INT, a_id INT, a_anahtar VARCHAR(100), a_durum INT, a_metin TEXT, a_tarih DATE,
  a_tip INT, a_userid INT);
CREATE TABLE tbl_001_ambar (a_id INT, a_adi VARCHAR(100), a_negatif_izin INT, PRIMARY KEY (a_id));
CREATE TABLE tbl_001_banka (a_id INT, a_adi VARCHAR(100), a_hesgun INT, a_kod VARCHAR(100), a_abakiye DOUBLE
  DEFAULT 0, a_bbakiye DOUBLE DEFAULT 0, a_bakiye DOUBLE DEFAULT 0, a_bakiyetur VARCHAR(1), PRIMARY KEY (a_id));
CREATE TABLE tbl_001_bankatakor (a_bankaid INT, a_taksay INT);
CREATE TABLE tbl_001_bordro (a_id INT, a_tur VARCHAR(100), a_cariid INT);
CREATE TABLE tbl_001_bordrodetay (a_tur VARCHAR(100), a_durum VARCHAR(100), a_masterid INT, a_tutar DOUBLE
  DEFAULT 0);
CREATE TABLE tbl_001_cari (a_id INT, a_aadi VARCHAR(100), a_abakiye DOUBLE DEFAULT 0, a_ack VARCHAR(100),
  a_ack2 VARCHAR(100), a_adi VARCHAR(100), a_akpas VARCHAR(100), a_aon INT, a_aonk INT, a_ayvadeor INT,
  a_bakiye DOUBLE DEFAULT 0, a_bakiyetur VARCHAR(100), a_barkod VARCHAR(100), a_bbakiye DOUBLE DEFAULT 0,
  a_bloke INT, a_cdate DATE, a_ctime VARCHAR(100), a_cuser INT, a_dalacak DOUBLE DEFAULT 0, a_dalacakvadetar
  DATE, a_dborc DOUBLE DEFAULT 0, a_dborcvadetar DATE, a_efatkontrol INT, a_fadres1 VARCHAR(100), a_fadres2
  VARCHAR(100), a_fadres3 VARCHAR(100), a_femail VARCHAR(100), a_ffax VARCHAR(100), a_fgsm VARCHAR(100),
  a_fgsm2 VARCHAR(100), a_fistel1 VARCHAR(100), a_fistel2 VARCHAR(100), a_fpkod VARCHAR(100), a_fsehir
  VARCHAR(100), a_ftel VARCHAR(100), a_fulke INT, a_fweb VARCHAR(100), a_grup1 VARCHAR(100), a_grup2
  VARCHAR(100), a_grup3 VARCHAR(100), a_hgrp VARCHAR(100), a_hpid INT, a_hpidsat INT, a_htur VARCHAR(100),
  a_ilgili VARCHAR(100), a_iskmeb DOUBLE DEFAULT 0, a_iskoran DOUBLE DEFAULT 0, a_issicaltar DATE, a_issicno
  VARCHAR(100), a_kef1_adi VARCHAR(100), a_kef1_adr1 VARCHAR(100), a_kef1_adr2 VARCHAR(100), a_kef1_adr3
  VARCHAR(100), a_kef1_ana VARCHAR(100), a_kef1_baba VARCHAR(100), a_kef1_dtar DATE, a_kef1_dyer VARCHAR(100),
  a_kef1_gsm VARCHAR(100), a_kef1_tck VARCHAR(100), a_kef1_tlf VARCHAR(100), a_kef2_adi VARCHAR(100),
  a_kef2_adr1 VARCHAR(100), a_kef2_adr2 VARCHAR(100), a_kef2_adr3 VARCHAR(100), a_kef2_ana VARCHAR(100),
  a_kef2_baba VARCHAR(100), a_kef2_dtar DATE, a_kef2_dyer VARCHAR(100), a_kef2_gsm VARCHAR(100), a_kef2_tck
  VARCHAR(100), a_kef2_tlf VARCHAR(100), a_kod VARCHAR(100), a_mdate DATE, a_mtime VARCHAR(100), a_muser INT,
  a_ogrup1 VARCHAR(100), a_ogrup2 VARCHAR(100), a_ogrup3 VARCHAR(100), a_ogrup4 VARCHAR(100), a_perid INT,
  a_puan DOUBLE DEFAULT 0, a_puancarp DOUBLE DEFAULT 0, a_risk DOUBLE DEFAULT 0, a_risklim DOUBLE DEFAULT 0,
  a_sadres1 VARCHAR(100), a_sadres2 VARCHAR(100), a_sadres3 VARCHAR(100), a_semail VARCHAR(100), a_seviye INT,
  a_sevnot VARCHAR(100), a_sfax VARCHAR(100), a_sgsm VARCHAR(100), a_son INT, a_sonk INT, a_spkod
  VARCHAR(100), a_ssehir VARCHAR(100), a_stel VARCHAR(100), a_subeid INT, a_sulke INT, a_sweb VARCHAR(100),
  a_tckimlik VARCHAR(100), a_unvan1 VARCHAR(100), a_unvan2 VARCHAR(100), a_vd VARCHAR(100), a_vguna INT,
  a_vguns INT, a_vn VARCHAR(100), a_icra INT DEFAULT 0, a_fliste INT, PRIMARY KEY (a_id));
CREATE TABLE tbl_001_cari_islkon (a_id INT, a_cari_id INT, a_kesin INT, a_key INT, a_max_id INT);
CREATE TABLE tbl_001_carihg (a_adi VARCHAR(100), a_oran DOUBLE DEFAULT 0);
CREATE TABLE tbl_001_caritaksit (a_id INT, a_tur INT, a_cari_id INT, a_taksay INT, a_taktut VARCHAR(100),
  a_tarih DATE, a_tutar DOUBLE DEFAULT 0);
CREATE TABLE tbl_001_fisdiz (a_id INT, a_alan VARCHAR(100), a_bolum VARCHAR(100), a_eboy INT, a_efont
  VARCHAR(100), a_egen INT, a_kurus INT, a_satir INT, a_sifir INT, a_ssonu INT, a_sutun INT, a_tip
  VARCHAR(100), a_uzunluk INT, a_yasla VARCHAR(100));
CREATE TABLE tbl_001_fiyatliste (a_id INT, a_adi VARCHAR(100), a_alsat VARCHAR(3), a_btarih DATE, a_starih DATE,
  a_sube_id INT, PRIMARY KEY (a_id));
CREATE TABLE tbl_001_fiyatlistedet (a_lid INT, a_sid INT, a_did INT DEFAULT 0, a_fiyat DOUBLE DEFAULT 0, a_isk1 DOUBLE
  DEFAULT 0, PRIMARY KEY (a_lid, a_sid));
CREATE TABLE tbl_001_kasa (a_id INT, a_adi VARCHAR(100), a_kod VARCHAR(100), a_sube_id INT, a_abakiye DOUBLE
  DEFAULT 0, a_bbakiye DOUBLE DEFAULT 0, a_bakiye DOUBLE DEFAULT 0, a_bakiyetur VARCHAR(1), PRIMARY KEY (a_id));
CREATE TABLE tbl_001_kimlik (a_id INT, a_tur INT, a_aile VARCHAR(100), a_ana VARCHAR(100), a_baba
  VARCHAR(100), a_cilt VARCHAR(100), a_dini VARCHAR(100), a_dogtar DATE, a_dogyer VARCHAR(100), a_ilce
  VARCHAR(100), a_ili VARCHAR(100), a_kangr VARCHAR(100), a_kutuk VARCHAR(100), a_mahalle VARCHAR(100),
  a_serino VARCHAR(100), a_tckimlik VARCHAR(100), a_uyruk VARCHAR(100), PRIMARY KEY (a_id, a_tur));
CREATE TABLE tbl_001_maxid (a_id INT, a_tur VARCHAR(100), a_max INT);
CREATE TABLE tbl_001_personel (a_id INT, a_adi VARCHAR(100), a_kod VARCHAR(100), a_statu VARCHAR(100), PRIMARY
  KEY (a_id));
CREATE TABLE tbl_001_psis (a_durum VARCHAR(100), a_puan DOUBLE DEFAULT 0, a_puanyer DOUBLE DEFAULT 0, a_ytl
  DOUBLE DEFAULT 0);
CREATE TABLE tbl_001_puancari (a_bloke INT, a_cid INT, a_fatid INT, a_fatodtur INT, a_fattar DATE, a_fattur
  INT, a_fattutar DOUBLE DEFAULT 0, a_hpuan DOUBLE DEFAULT 0, a_hytl DOUBLE DEFAULT 0, a_kpuan DOUBLE DEFAULT
  0, a_kytl DOUBLE DEFAULT 0, a_sira INT, a_tip INT);
CREATE TABLE tbl_001_stok (a_id INT, a_tur VARCHAR(100), a_1birim VARCHAR(100), a_1brmbar VARCHAR(100), a_1brmcar
  DOUBLE DEFAULT 0, a_1brmfiy DOUBLE DEFAULT 0, a_1brmkurid INT, a_2birim VARCHAR(100), a_2brmbar
  VARCHAR(100), a_2brmcar DOUBLE DEFAULT 0, a_2brmfiy DOUBLE DEFAULT 0, a_2brmkurid INT, a_aadi VARCHAR(100),
  a_acik VARCHAR(100), a_adi VARCHAR(100), a_afiyat DOUBLE DEFAULT 0, a_afkurid INT, a_afliste VARCHAR(100),
  a_aisk VARCHAR(100), a_akpas VARCHAR(100), a_alkdvor DOUBLE DEFAULT 0, a_aon INT, a_barkod VARCHAR(100),
  a_bartip VARCHAR(100), a_bilgi20 VARCHAR(100), a_birim VARCHAR(100), a_bloke INT, a_bresim VARCHAR(100),
  a_cdate DATE, a_cikan DOUBLE DEFAULT 0, a_ctime VARCHAR(100), a_cuser INT, a_eadi VARCHAR(100), a_ekod
  VARCHAR(100), a_fcarp DOUBLE DEFAULT 0, a_flkul VARCHAR(100), a_giren DOUBLE DEFAULT 0, a_grup1
  VARCHAR(100), a_grup2 VARCHAR(100), a_grup3 VARCHAR(100), a_grup4 VARCHAR(100), a_grup5 VARCHAR(100),
  a_grup6 VARCHAR(100), a_intpfiyat DOUBLE DEFAULT 0, a_intvfiyat DOUBLE DEFAULT 0, a_kalan DOUBLE DEFAULT 0,
  a_kod VARCHAR(100), a_kresim VARCHAR(100), a_mailkgilkc VARCHAR(100), a_mailkgilkctar DATE, a_malim
  VARCHAR(100), a_malim_iade VARCHAR(100), a_malim_indirim VARCHAR(100), a_marka VARCHAR(100), a_masongilkc
  VARCHAR(100), a_masongilkctar DATE, a_mauretim VARCHAR(100), a_mauretimtar DATE, a_mayuragort VARCHAR(100),
  a_mayuragorttar DATE, a_mdate DATE, a_mdiger_cikis VARCHAR(100), a_mdiger_giris VARCHAR(100), a_mfire
  VARCHAR(100), a_model VARCHAR(100), a_msarf VARCHAR(100), a_msatis DOUBLE DEFAULT 0, a_msatis_iade DOUBLE
  DEFAULT 0, a_msatis_indirim DOUBLE DEFAULT 0, a_mtime VARCHAR(100), a_muretim_giris VARCHAR(100), a_muser
  INT, a_ofiyat1 DOUBLE DEFAULT 0, a_ofiyat2 DOUBLE DEFAULT 0, a_ofiyat3 DOUBLE DEFAULT 0, a_ofiyat4 DOUBLE
  DEFAULT 0, a_ofiyat5 DOUBLE DEFAULT 0, a_ofiyat6 DOUBLE DEFAULT 0, a_ofkurid1 INT, a_ofkurid2 INT,
  a_ofkurid3 INT, a_ofkurid4 INT, a_ofkurid5 INT, a_ofkurid6 INT, a_oivy VARCHAR(100), a_okod VARCHAR(100),
  a_otvid VARCHAR(100), a_pesfkurid INT, a_puan DOUBLE DEFAULT 0, a_raf VARCHAR(100), a_resim VARCHAR(100),
  a_sakdvor DOUBLE DEFAULT 0, a_sfiyat DOUBLE DEFAULT 0, a_sfkurid INT, a_sfliste VARCHAR(100), a_sisk
  VARCHAR(100), a_son INT, a_tplu INT, a_vadfkurid INT, a_xagir VARCHAR(100), a_xboy VARCHAR(100), a_xen
  VARCHAR(100), a_xrenk VARCHAR(100), a_xursur VARCHAR(100), a_xyuk VARCHAR(100), a_yayinevi VARCHAR(100),
  a_yazar INT, a_ykasa INT, a_kdvdh VARCHAR(1) DEFAULT 'D', a_selo INT DEFAULT 0, a_reftip VARCHAR(1), PRIMARY
  KEY (a_id));
CREATE TABLE tbl_001_stokdeg (a_id INT, a_ambid INT, a_cikan DOUBLE DEFAULT 0, a_giren DOUBLE DEFAULT 0,
  a_kalan DOUBLE DEFAULT 0);
CREATE TABLE tbl_001_stokfd (a_id INT, a_e1brmfiy DOUBLE DEFAULT 0, a_e2brmfiy DOUBLE DEFAULT 0, a_eofiyat1
  DOUBLE DEFAULT 0, a_eofiyat2 DOUBLE DEFAULT 0, a_eofiyat3 DOUBLE DEFAULT 0, a_eofiyat4 DOUBLE DEFAULT 0,
  a_eofiyat5 DOUBLE DEFAULT 0, a_eofiyat6 DOUBLE DEFAULT 0, a_esfiyat DOUBLE DEFAULT 0, a_sid INT, a_y1brmfiy
  DOUBLE DEFAULT 0, a_y2brmfiy DOUBLE DEFAULT 0, a_yofiyat1 DOUBLE DEFAULT 0, a_yofiyat2 DOUBLE DEFAULT 0,
  a_yofiyat3 DOUBLE DEFAULT 0, a_yofiyat4 DOUBLE DEFAULT 0, a_yofiyat5 DOUBLE DEFAULT 0, a_yofiyat6 DOUBLE
  DEFAULT 0, a_ysfiyat DOUBLE DEFAULT 0);
CREATE TABLE tbl_001_stoklot (a_bcarp DOUBLE DEFAULT 0, a_bfiyat DOUBLE DEFAULT 0, a_lotadi VARCHAR(100), a_sid INT);
CREATE TABLE tbl_001_stokparti (a_id INT, a_tur INT, a_ack VARCHAR(100), a_cikan DOUBLE DEFAULT 0, a_giren
  DOUBLE DEFAULT 0, a_lotno VARCHAR(100), a_partino VARCHAR(100), a_sira INT, a_stok_id INT);
CREATE TABLE tbl_001_stoktur (a_id INT, a_adi VARCHAR(100), a_kod VARCHAR(100), a_resim VARCHAR(255));
CREATE TABLE tbl_001_stoktur1 (a_id INT, a_adi VARCHAR(100), a_gid INT, a_kod VARCHAR(100), a_resim VARCHAR(255));
CREATE TABLE tbl_001_stoktur2 (a_id INT, a_adi VARCHAR(100), a_gid INT, a_gid1 INT, a_kod VARCHAR(100), a_resim
  VARCHAR(255));
CREATE TABLE tbl_001_stoktur3 (a_id INT, a_adi VARCHAR(100), a_gid INT, a_gid1 INT, a_gid2 INT, a_kod
  VARCHAR(100), a_resim VARCHAR(255));
CREATE TABLE tbl_001_sube (a_id INT, a_adi VARCHAR(100), a_cari_id INT, PRIMARY KEY (a_id));
CREATE TABLE tbl_001_sube_banka (a_bankaid INT, a_subeid INT);
CREATE TABLE tbl_001_sube_kasa (a_kasaid INT, a_subeid INT);
CREATE TABLE tbl_001_sube_kul (a_subeid INT, a_userid INT);
CREATE TABLE tbl_001_vardiya (a_id INT, a_atarih DATETIME, a_durum VARCHAR(100), a_eid INT, a_ktarih DATETIME,
  a_uid INT, a_yid INT, PRIMARY KEY (a_id));
CREATE TABLE tbl_001_vardiyaacilis (a_acilisbtutar DOUBLE DEFAULT 0, a_acilisftutar DOUBLE DEFAULT 0,
  a_acilisgtutar DOUBLE DEFAULT 0, a_kasa_id INT, a_var_id INT, PRIMARY KEY (a_var_id, a_kasa_id));
CREATE TABLE tbl_001_vardiyakapanis (a_acilisgtutar DOUBLE DEFAULT 0, a_dkasa_id INT, a_fark DOUBLE DEFAULT 0,
  a_gonderilentutar DOUBLE DEFAULT 0, a_hkalantutar DOUBLE DEFAULT 0, a_islemtutar DOUBLE DEFAULT 0,
  a_kalantutar DOUBLE DEFAULT 0, a_kapanisgtutar DOUBLE DEFAULT 0, a_kasa_id INT, a_mevcuttutar DOUBLE DEFAULT
  0, a_var_id INT, PRIMARY KEY (a_var_id, a_kasa_id));
CREATE TABLE tbl_dbver (a_modul VARCHAR(100), a_nosu INT);
CREATE TABLE tbl_dgv_col_set (a_colname VARCHAR(50), a_dgvname VARCHAR(50), a_form VARCHAR(50), a_genislik
  INT, a_proje VARCHAR(50), a_sira INT, a_userid INT, PRIMARY KEY (a_proje, a_form, a_dgvname, a_colname,
  a_userid));
CREATE TABLE tbl_doviz (a_id INT, a_adi VARCHAR(100), a_kod VARCHAR(100));
CREATE TABLE tbl_dovkur (a_did INT, a_mbalis DOUBLE DEFAULT 0, a_mbsatis DOUBLE DEFAULT 0, a_spalis DOUBLE
  DEFAULT 0, a_spsatis DOUBLE DEFAULT 0, a_tarih DATE, a_x1alis DOUBLE DEFAULT 0, a_x1satis DOUBLE DEFAULT 0,
  a_x2alis DOUBLE DEFAULT 0, a_x2satis DOUBLE DEFAULT 0);
CREATE TABLE tbl_firma (a_id INT, a_adi VARCHAR(100), a_efatura INT, a_kod VARCHAR(100), a_yetkili VARCHAR(100),
  a_tel VARCHAR(100), PRIMARY KEY (a_id));
CREATE TABLE tbl_fr_rapkr (a_id INT, a_tur VARCHAR(100), a_adi VARCHAR(100), a_bag VARCHAR(100), a_bsql TEXT,
  a_deg1 VARCHAR(100), a_deg2 VARCHAR(100), a_kos VARCHAR(100), a_sanal VARCHAR(100), a_sira INT);
CREATE TABLE tbl_fr_rapor (a_id INT, a_adi VARCHAR(100), a_fadi VARCHAR(100), a_file VARCHAR(100), a_g1_id
  INT, a_g2_id INT, a_sql TEXT);
CREATE TABLE tbl_gtaktahsil (a_id INT, a_tur INT, a_ack VARCHAR(100), a_borcu DOUBLE DEFAULT 0, a_cid INT,
  a_eborc DOUBLE DEFAULT 0, a_fid INT, a_fisno INT, a_gun INT, a_kalan DOUBLE DEFAULT 0, a_kid VARCHAR(100),
  a_odeme DOUBLE DEFAULT 0, a_odenen DOUBLE DEFAULT 0, a_odetur VARCHAR(100), a_otarih DATE, a_sira INT,
  a_sodenen DOUBLE DEFAULT 0, a_t1 VARCHAR(100), a_t10 VARCHAR(100), a_t100 VARCHAR(100), a_t11 VARCHAR(100),
  a_t12 VARCHAR(100), a_t13 VARCHAR(100), a_t14 VARCHAR(100), a_t15 VARCHAR(100), a_t16 VARCHAR(100), a_t17
  VARCHAR(100), a_t18 VARCHAR(100), a_t19 VARCHAR(100), a_t2 VARCHAR(100), a_t20 VARCHAR(100), a_t21
  VARCHAR(100), a_t22 VARCHAR(100), a_t23 VARCHAR(100), a_t24 VARCHAR(100), a_t25 VARCHAR(100), a_t26
  VARCHAR(100), a_t27 VARCHAR(100), a_t28 VARCHAR(100), a_t29 VARCHAR(100), a_t3 VARCHAR(100), a_t30
  VARCHAR(100), a_t31 VARCHAR(100), a_t32 VARCHAR(100), a_t33 VARCHAR(100), a_t34 VARCHAR(100), a_t35
  VARCHAR(100), a_t36 VARCHAR(100), a_t37 VARCHAR(100), a_t38 VARCHAR(100), a_t39 VARCHAR(100), a_t4
  VARCHAR(100), a_t40 VARCHAR(100), a_t41 VARCHAR(100), a_t42 VARCHAR(100), a_t43 VARCHAR(100), a_t44
  VARCHAR(100), a_t45 VARCHAR(100), a_t46 VARCHAR(100), a_t47 VARCHAR(100), a_t48 VARCHAR(100), a_t49
  VARCHAR(100), a_t5 VARCHAR(100), a_t50 VARCHAR(100), a_t51 VARCHAR(100), a_t52 VARCHAR(100), a_t53
  VARCHAR(100), a_t54 VARCHAR(100), a_t55 VARCHAR(100), a_t56 VARCHAR(100), a_t57 VARCHAR(100), a_t58
  VARCHAR(100), a_t59 VARCHAR(100), a_t6 VARCHAR(100), a_t60 VARCHAR(100), a_t61 VARCHAR(100), a_t62
  VARCHAR(100), a_t63 VARCHAR(100), a_t64 VARCHAR(100), a_t65 VARCHAR(100), a_t66 VARCHAR(100), a_t67
  VARCHAR(100), a_t68 VARCHAR(100), a_t69 VARCHAR(100), a_t7 VARCHAR(100), a_t70 VARCHAR(100), a_t71
  VARCHAR(100), a_t72 VARCHAR(100), a_t73 VARCHAR(100), a_t74 VARCHAR(100), a_t75 VARCHAR(100), a_t76
  VARCHAR(100), a_t77 VARCHAR(100), a_t78 VARCHAR(100), a_t79 VARCHAR(100), a_t8 VARCHAR(100), a_t80
  VARCHAR(100), a_t81 VARCHAR(100), a_t82 VARCHAR(100), a_t83 VARCHAR(100), a_t84 VARCHAR(100), a_t85
  VARCHAR(100), a_t86 VARCHAR(100), a_t87 VARCHAR(100), a_t88 VARCHAR(100), a_t89 VARCHAR(100), a_t9
  VARCHAR(100), a_t90 VARCHAR(100), a_t91 VARCHAR(100), a_t92 VARCHAR(100), a_t93 VARCHAR(100), a_t94
  VARCHAR(100), a_t95 VARCHAR(100), a_t96 VARCHAR(100), a_t97 VARCHAR(100), a_t98 VARCHAR(100), a_t99
  VARCHAR(100), a_tarih DATE, a_tkalan DOUBLE DEFAULT 0, a_topode DOUBLE DEFAULT 0, a_ttarih DATE, a_user
  INT);
CREATE TABLE tbl_ilce (a_id INT, a_adi VARCHAR(100), a_bid INT, a_sira INT);
CREATE TABLE tbl_kdvkisim (a_id INT, a_adi VARCHAR(100), a_cdate DATE, a_cuser INT, a_key INT, a_kod
  VARCHAR(100), a_mdate DATE, a_muser INT, a_oran DOUBLE DEFAULT 0);
CREATE TABLE tbl_parametre (a_deger VARCHAR(100), a_prmadi VARCHAR(100), a_prmid VARCHAR(100), a_userid INT);
CREATE TABLE tbl_sehir (a_id INT, a_adi VARCHAR(100), a_sira INT, a_ulke INT);
CREATE TABLE tbl_sillog (a_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY, a_alan VARCHAR(100), a_belgeno
  VARCHAR(100), a_islem VARCHAR(100), a_islemno VARCHAR(100), a_kid INT, a_neden TEXT, a_tur INT, a_turadi
  VARCHAR(100), a_userid INT, a_zaman DATETIME);
CREATE TABLE tbl_tarfil (a_id INT, a_deger1 VARCHAR(100), a_deger2 VARCHAR(100), a_fonks1 VARCHAR(100),
  a_fonks2 VARCHAR(100), a_formadi VARCHAR(100), a_projeadi VARCHAR(100), a_sabit1 VARCHAR(100), a_sabit2
  VARCHAR(100), a_user INT);
CREATE TABLE tbl_ulke (a_id INT, a_adi VARCHAR(100), a_kod VARCHAR(100));
CREATE TABLE tbl_user (a_id INT, a_adi VARCHAR(100), a_grpid INT, a_kod VARCHAR(100), a_perid INT, a_sifre
  VARCHAR(100), PRIMARY KEY (a_id));
CREATE TABLE tbl_user_grp (a_id INT, a_tur INT);
CREATE TABLE tbl_userfrm (a_perid INT, a_userid INT);
CREATE TABLE trans_dbver (a_modul VARCHAR(100), a_nosu INT);
