SELECT CARI.a_adi AS cari, TT.a_ttarih AS vade, TT.a_borcu AS borc, TT.a_odenen AS odenen, TT.a_kalan AS kalan, TT.a_topode AS toplam
FROM tbl_gtaktahsil AS TT LEFT OUTER JOIN tbl_001_cari AS CARI ON CARI.a_id = TT.a_cid
WHERE TT.a_tur = <#01fisturu#> AND TT.a_id = <#02fisnosu#>
ORDER BY TT.a_sira
