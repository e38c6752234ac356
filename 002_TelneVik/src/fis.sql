SELECT MAS.a_kod AS fisno, CARI.a_adi AS cari, DET.a_ack AS urun, DET.a_mik AS miktar, DET.a_tutar AS tutar, MAS.a_tuttop AS toplam
FROM tbl_001_01_stkhmas AS MAS INNER JOIN tbl_001_01_stkhdet AS DET ON DET.a_tur = MAS.a_tur AND DET.a_id = MAS.a_id
LEFT OUTER JOIN tbl_001_cari AS CARI ON CARI.a_id = MAS.a_cari_id
WHERE MAS.a_tur = <#01fisturu#> AND MAS.a_id = <#02fisnosu#> AND DET.a_refsira IS NULL
ORDER BY DET.a_sira
