Imports System.Data.SqlClient
Imports System.Text
Imports eyaz.eyazdll4
''' <summary>
''' Shared helpers and global settings used across the application: parsing the connection string,
''' looking up prices in many modes, exchange rates, preset date filters, tax adjustment of prices,
''' reading machine and volume details, downloading the DLL, capturing and logging SQL errors,
''' printing invoices and loading user permissions. Most queries go through SQL_TABLO or SQL_KOS,
''' with table names built from the KUL.tfrm and KUL.tper prefixes, so B_SQL and those prefixes must
''' be set first; Fatura_Bas swaps them to the local ones for a while and then restores them.
''' FIYAT_BUL calls doviz_kuru to convert currency, and FiyatIsmi gives the labels for its mode
''' numbers. SQL_Hatalarini_Yakala polls X_SQL_HATASI into the shared SQL_RC list, and Log_Yaz
''' flushes that list to a file. Vol_Seri_Nosu produces the volume hash that Lisan_Aktivasyon
''' compares against the registry.
''' </summary>
Module genel
    Public SQL_TH As Threading.Thread
    Public TH_tbl As Threading.Thread
    ''' <summary>
    ''' Gates demo(): while this is False, demo returns False for every module name.
    ''' </summary>
    Public demo_mod As Boolean
    Public paket_mod As Integer

    ''' <summary>
    ''' ANSI kernel32 import used by Vol_Seri_Nosu. The serial number is the only numeric argument
    ''' declared ByRef, so it is the only number that comes back; the two StringBuilder buffers
    ''' receive the volume label and the file-system name.
    ''' </summary>
    Declare Function GetVolumeInformation Lib "kernel32" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, _
                                  ByVal lpVolumeNameBuffer As StringBuilder, ByVal nVolumeNameSize As Integer, _
                                  ByRef lpVolumeSerialNumber As Int32, ByVal lpMaximumComponentLength As Int32, _
                                  ByVal lpFileSystemFlags As Int32, ByVal lpFileSystemNameBuffer As StringBuilder, _
                                  ByVal nFileSystemNameSize As Int32) As Integer

    ''' <summary>
    ''' SQL errors gathered by SQL_Hatalarini_Yakala. Log_Yaz writes them to ERR.LOG once the list
    ''' passes 4096 entries, and the list is then cleared.
    ''' </summary>
    Public SQL_RC As New List(Of SQL_Hatalari)
    ''' <summary>
    ''' Pairs a tax rate with a barcode; SERI_KDV holds one of these per slot.
    ''' </summary>
    Public Structure Kdv_Kisim
        Dim Oran As Double
        Dim Barkod As String
    End Structure
    Public Efatura As Boolean = False
    Public OndegerFatura As Integer = 10

    Public SERI_KASA As Boolean = False
    Public SERI_PORT As String = "Com1"
    Public SERI_HIZ As Integer = 9600
    Public SERI_SURE As Integer = 500
    Public SERI_TUR As String = ""
    ''' <summary>
    ''' Declared with upper bound 10, so it has eleven slots, indexes 0 through 10.
    ''' </summary>
    Public SERI_KDV(10) As Kdv_Kisim
    Public ResimGoster As Boolean = False
    Public IkinciEkran As Boolean = False
    ''' <summary>
    ''' Display captions for grid columns, buttons and depot or account types, kept as module-level
    ''' strings so screens share one text.
    ''' </summary>
    Public XL_SatirSayisi As String = "Satır Sayısı"
    ''' <summary>
    ''' Shift record id that VardiyaKontrol looks up in the vardiya table; 0 means no shift has been
    ''' assigned yet.
    ''' </summary>
    Public VARDIYAID As Long = 0
    Public EVARDIYAID As Long = 0
    Public XL_TahsilatOzet As String = "Tahsilat Özet"
    Public XL_TahsilatDetay As String = "Tahsilat Detay"
    Public XL_UrunAdi As String = "Ürün Adı"
    Public XL_UrunKodu As String = "Ürün Kodu"
    Public XL_Marka As String = "Marka"
    Public XL_Model As String = "Model"
    Public LX_BANKATICARI As String = "Ticari Hesap"
    Public LX_BANKAKREDI As String = "Kredi Hesabı"
    Public LX_MUHANAHESAP As String = "Ana Hesap"
    Public LX_MUHTALIHESAP As String = "Tali Hesap"
    Public XL_ONAYLA As String = "&Onayla"
    Public XL_ONAYIPTAL As String = "&Onay İptal"
    Public XL_DEPOMERKEZ As String = "Merkez Depo"
    Public XL_DEPOREZERV As String = "Rezerve Depo"
    Public XL_DEPOTALI As String = "Tali Depo"
    Public XL_URUNBarkod As String = "Ürün Barkodu"
    Public XL_MusteriBarkod As String = "Müşteri Barkodu"
    Public XL_MusteriAdi As String = "Müşteri Adı"
    Public XL_UyeNumarasi As String = "Müşteri Kodu"
    Public XL_MusteriEmail As String = "Müşteri EMail"
    Public XL_MusteriCepNo As String = "Müşteri CepNo"
    Public Avery_berkel_Barek As String = ""
    Public Avery_berkel_Dosya As String = ""
    Public Avery_berkel_Tur As String = ""
    Public Digi_RM60_Barek As String = ""
    Public Digi_RM60_Dosya As String = ""
    Public Digi_RM60_Tur As String = ""

    ''' <summary>
    ''' Second-screen buffer; ekran2_gonder writes messages into MG.str at the MG.stryazsay
    ''' position.
    ''' </summary>
    Public MG As New Gosterge
    ''' <summary>
    ''' Builds "SQL_DB:&lt;server&gt;@&lt;catalog&gt;" from B_SQL by cutting out the text between
    ''' each key and the next semicolon. For example, "Data Source=SRV;Initial Catalog=DB1;…" gives
    ''' "SQL_DB:SRV@DB1".
    ''' </summary>
    Function SQL_DB_Bilgi() As String
        Dim BSQL, SQL_DB, SQL_Sonuc As String
        Dim P, Q As Long
        Dim DONEM As String
        BSQL = ""
        P = 0
        Q = 0
        SQL_DB = ""
        SQL_Sonuc = ""
        DONEM = ""
        BSQL = B_SQL
        Try
            ' "Data Source=" is 12 characters long, so the value starts at P+12 and its length is
            ' Q-P-12. If no ';' follows the value, Q is 0, Mid gets a negative length and throws,
            ' and the Try leaves SQL_DB empty.
            P = InStr(BSQL, "Data Source=")
            Q = InStr(P + 1, BSQL, ";", CompareMethod.Text)
            SQL_DB = Mid(BSQL, P + 12, Q - P - 12)
        Catch ex As Exception
        End Try
        Try
            ' The same cut for "Initial Catalog=", whose 16 characters explain the offset of 16. A
            ' failure leaves DONEM empty, so the result still ends with "@".
            P = InStr(BSQL, "Initial Catalog=")
            Q = InStr(P + 1, BSQL, ";", CompareMethod.Text)
            DONEM = Mid(BSQL, P + 16, Q - P - 16)
        Catch ex As Exception
        End Try
        SQL_Sonuc = "SQL_DB:" + SQL_DB + "@" + DONEM
        Return SQL_Sonuc
    End Function

    Sub Form_Giris(ByRef F As Form)
    End Sub

    Sub Form_Cikis(ByRef F As Form)
    End Sub

    ''' <summary>
    ''' Returns True only when KUL.PRM_Silme equals XL_Evet; otherwise it shows a warning and
    ''' returns False, so callers can simply stop on False.
    ''' </summary>
    Function Kayit_Silebilirmi(ByRef F As Form) As Boolean
        Kayit_Silebilirmi = False
        If KUL.PRM_Silme <> XL_Evet Then
            SORU("Uyarı", "Kayıt silme hakkınız yok.", "T")
            Kayit_Silebilirmi = False
            Exit Function
        End If
        Kayit_Silebilirmi = True
    End Function

    ''' <summary>
    ''' Returns the a_spsatis rate for currency ID on TARIH. If there is no rate on that date, it
    ''' uses the most recent earlier one. If there is none at all, it returns 1, so a price
    ''' multiplied by the result stays unchanged instead of dropping to zero.
    ''' </summary>
    Function doviz_kuru(ByVal ID As Long, ByVal TARIH As String) As Double
        Dim DOV As New DataTable

        doviz_kuru = 0
        ' An empty date means today's date as supplied by TTAR.TARIH().
        If TARIH = "" Then TARIH = TTAR.TARIH()

        Dim SQL As String = ""
        SQL = "SELECT a_tarih, a_did, a_mbalis, a_mbsatis, a_spalis, a_spsatis, a_x1alis, a_x1satis, a_x2alis, a_x2satis"
        SQL &= " FROM tbl_dovkur "
        SQL &= " WHERE (a_tarih = N'" & TTAR.TR2UK(TARIH) & "') AND (a_did = " & ID & ")"
        DOV = SQL_TABLO(SQL)

        doviz_kuru = NULD(DOV, 0, "a_spsatis")
        ' A stored rate of 0 counts the same as a missing row, so both lead to the search for an
        ' earlier date.
        If doviz_kuru = 0 Then
            SQL = ""
            SQL = "SELECT TOP 1 a_tarih, a_did, a_mbalis, a_mbsatis, a_spalis, a_spsatis, a_x1alis, a_x1satis, a_x2alis, a_x2satis"
            SQL &= " FROM tbl_dovkur"
            SQL &= " WHERE (a_tarih < N'" & TTAR.TR2UK(TARIH) & "') AND (a_did = " & ID & ")"
            ' TOP 1 together with descending date order picks the latest rate strictly before the
            ' requested date.
            SQL &= " ORDER BY a_tarih DESC"
            DOV = SQL_TABLO(SQL)

            If NULD(DOV, 0, "a_spsatis") <> 0 Then
                doviz_kuru = NULD(DOV, 0, "a_spsatis")
            Else
                doviz_kuru = 1
            End If
        End If
    End Function

    ''' <summary>
    ''' Opens the CARI_NOTLARI dialog for account C_ID when any note linked to that account's
    ''' movement headers has a_uyar = 1. When the user's PRM_Uyari is XL_Hayir, it skips the check
    ''' entirely.
    ''' </summary>
    Sub UYARI_KONTROL(ByVal C_ID As Long)
        Dim SQL_C, SQL_T As String
        Dim DTS As New DataTable
        If KUL.PRM_Uyari = XL_Hayir Then Exit Sub
        SQL_C = ""
        SQL_T = KUL.tper & "stkhmas"
        SQL_C = "SELECT " & SQL_T & ".a_cari_id, " & KUL.tper & "nots.a_uyar"
        SQL_C = SQL_C & " FROM " & SQL_T & " INNER JOIN"
        ' Notes are matched to movement headers on both a_tur and a_id, so a note belongs to one
        ' document of one type.
        SQL_C = SQL_C & " " & KUL.tper & "nots ON " & SQL_T & ".a_tur = " & KUL.tper & "nots.a_tur AND " & SQL_T & ".a_id = " & KUL.tper & "nots.a_id"
        SQL_C = SQL_C & " WHERE (" & SQL_T & ".a_cari_id = " & C_ID & ") AND (" & KUL.tper & "nots.a_uyar = 1)"
        DTS = SQL_TABLO(SQL_C)
        ' The dialog opens once, however many flagged notes match; the account id reaches it
        ' through the Tag of C_ID.
        If DTS.Rows.Count <> 0 Then
            Dim C As New CARI_NOTLARI
            C.C_ID.Tag = C_ID
            C.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Adds the bank's a_hesgun day count to the transaction date and moves a weekend result to the
    ''' following Monday. The result is returned as a short date string in the current culture.
    ''' </summary>
    Public Function Vade_Tahsil_TarihiBul(ByVal Bnk As Long, ByVal ISLTar As String) As String
        Dim Gun As Long = 0
        Dim Tar As Date = CDate(Nothing)
        ' A bank without a day count gives Val("") = 0, so only the weekend shift applies.
        Gun = Val(VT_BILGI(KUL.tfrm & "banka", "a_id", "a_hesgun", Bnk))

        Try
            ' An ISLTar that does not convert to a date is replaced by today.
            Tar = ISLTar
        Catch ex As Exception
            Tar = Date.Today
        End Try
        Tar = DateAdd(DateInterval.Day, Gun, Tar)

        ' Saturday gets 2 days and Sunday 1. For example, a Thursday plus 2 days lands on Saturday
        ' and becomes the next Monday.
        Select Case Tar.DayOfWeek
            Case DayOfWeek.Saturday : Tar = DateAdd(DateInterval.Day, 2, Tar)
            Case DayOfWeek.Sunday : Tar = DateAdd(DateInterval.Day, 1, Tar)
            Case Else : Tar = Tar
        End Select
        Return (Tar.ToShortDateString)
    End Function

    ''' <summary>
    ''' Returns True only when the shift row for VARDIYAID has a_durum "A" and a nonzero a_uid.
    ''' Status "K", any other status and an assigned-but-userless shift all return False.
    ''' </summary>
    Function VardiyaKontrol() As Boolean
        Dim SQL_C As String
        Dim DT As New DataTable

        SQL_C = ""
        SQL_C = "SELECT a_durum ,a_id,a_eid,a_uid"
        SQL_C = SQL_C & " FROM " & KUL.tfrm & "vardiya"
        SQL_C = SQL_C & " WHERE a_id=" & VARDIYAID
        ' Runs on B_SQL directly through SQL_TABLO_2005 rather than SQL_TABLO.
        DT = SQL_TABLO_2005(B_SQL, SQL_C)
        If NULA(DT, 0, "a_durum") = "K" Then
            Return False
        End If
        If NULA(DT, 0, "a_durum") = "A" Then
            If NULD(DT, 0, "a_uid") = 0 Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns a unit price for stock code SKOD by mode TUR: card prices, the latest movement
    ''' prices, averages, card or last prices raised by a_fcarp percent, net-of-tax prices, six
    ''' special prices, weighted averages and internet prices. Card-price modes can convert through
    ''' doviz_kuru on TARIH when doviz_cevrimi is set. Any mode with no matching row leaves the
    ''' result at 0.
    ''' </summary>
    Function FIYAT_BUL(ByVal TUR As String, ByVal SKOD As String, ByVal CARI As String, ByVal TARIH As String, ByVal doviz_cevrimi As Boolean) As Double
        Dim SQL As String
        Dim TTT As New DataTable
        Dim SID As Long
        Dim CID As Long
        Dim Toplam_Maliyet, Miktar As Double
        ' Single quotes are doubled so the code can sit inside an N'…' literal. Only the modes
        ' that read the stok card by a_kod use this value.
        Dim SKOD_SQL As String = Replace(SKOD, "'", "''")
        TUR = Trim(TUR)
        ' The movement-based modes filter on these numeric ids, not on the codes; an unknown stock
        ' or account code gives Val("") = 0.
        SID = Val(VT_BILGI(KUL.tfrm & "stok", "a_kod", "a_id", SKOD))
        CID = Val(VT_BILGI(KUL.tfrm & "cari", "a_kod", "a_id", CARI))
        FIYAT_BUL = 0
        ' TUR is a String. The quoted cases compare as text, while the bare-number cases from 12
        ' up compare after converting TUR to a number, so "12" matches Case 12.
        Select Case TUR
            ' Mode 0 is the card sale price. With conversion on and a nonzero a_sfkurid currency
            ' id, it is multiplied by that currency's rate for TARIH.
            Case "0"
                SQL = ""
                SQL = "SELECT a_kod, a_afkurid, a_sfkurid, a_sfiyat as Fiyat"
                SQL = SQL & " FROM " & KUL.tfrm & "stok"
                SQL = SQL & " WHERE (a_kod = N'" & SKOD_SQL & "')"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then
                    FIYAT_BUL = NULD(TTT, 0, "Fiyat")
                    If doviz_cevrimi Then
                        If NULN(TTT, 0, "a_sfkurid") <> 0 Then
                            FIYAT_BUL = FIYAT_BUL * doviz_kuru(NULN(TTT, 0, "a_sfkurid"), TARIH)
                        End If
                    End If
                End If
            ' Mode 1 is the card purchase price, converted through a_afkurid in the same way.
            Case "1"
                SQL = ""
                SQL = "SELECT a_kod, a_afkurid, a_sfkurid, a_afiyat as Fiyat"
                SQL = SQL & " FROM " & KUL.tfrm & "stok"
                SQL = SQL & " WHERE (a_kod = N'" & SKOD_SQL & "')"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then
                    FIYAT_BUL = NULD(TTT, 0, "Fiyat")
                    If doviz_cevrimi Then
                        If NULN(TTT, 0, "a_afkurid") <> 0 Then
                            FIYAT_BUL = FIYAT_BUL * doviz_kuru(NULN(TTT, 0, "a_afkurid"), TARIH)
                        End If
                    End If
                End If
            ' Mode 2 is the unit price of the newest movement line of types 10, 11, 40 or 41 for
            ' this stock, skipping zero prices. No currency conversion is applied.
            Case "2"
                SQL = ""
                SQL = "SELECT TOP 1 " & KUL.tper & "stkhdet.a_tarih AS TARIH, " & KUL.tper & "stkhdet.a_cari_id, " & KUL.tper & "stkhdet.a_stok_id, " & KUL.tper & "stkhdet.a_gc, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_brmfiy AS Fiyat, " & KUL.tfrm & "stok.a_fcarp, " & KUL.tfrm & "stok.a_afkurid, " & KUL.tfrm & "stok.a_sfkurid"
                SQL = SQL & " FROM " & KUL.tper & "stkhdet INNER JOIN"
                SQL = SQL & " " & KUL.tfrm & "stok ON " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
                SQL = SQL & " WHERE "
                SQL = SQL & " (" & KUL.tper & "stkhdet.a_stok_id = " & SID & ")"
                SQL = SQL & " AND (" & KUL.tper & "stkhdet.a_tur = 10 or " & KUL.tper & "stkhdet.a_tur = 11  or " & KUL.tper & "stkhdet.a_tur = 40  or " & KUL.tper & "stkhdet.a_tur = 41)"
                SQL = SQL & " AND (" & KUL.tper & "stkhdet.a_brmfiy <> 0)"
                SQL = SQL & " ORDER BY " & KUL.tper & "stkhdet.a_tarih DESC"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then FIYAT_BUL = NULD(TTT, 0, "Fiyat")
            ' Mode 3 is the same newest-line lookup over types 17, 54 and 43.
            Case "3"
                SQL = ""
                SQL = "SELECT TOP 1 " & KUL.tper & "stkhdet.a_tarih AS TARIH, " & KUL.tper & "stkhdet.a_cari_id, " & KUL.tper & "stkhdet.a_stok_id, " & KUL.tper & "stkhdet.a_gc, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_brmfiy AS Fiyat, " & KUL.tfrm & "stok.a_fcarp, " & KUL.tfrm & "stok.a_afkurid, " & KUL.tfrm & "stok.a_sfkurid"
                SQL = SQL & " FROM " & KUL.tper & "stkhdet INNER JOIN"
                SQL = SQL & " " & KUL.tfrm & "stok ON " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
                SQL = SQL & " WHERE "
                SQL = SQL & " (" & KUL.tper & "stkhdet.a_stok_id = " & SID & ")"
                SQL = SQL & " AND (" & KUL.tper & "stkhdet.a_tur = 17 or " & KUL.tper & "stkhdet.a_tur = 54  or " & KUL.tper & "stkhdet.a_tur = 43)"
                SQL = SQL & " AND (" & KUL.tper & "stkhdet.a_brmfiy <> 0)"
                SQL = SQL & " ORDER BY " & KUL.tper & "stkhdet.a_tarih DESC"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then FIYAT_BUL = NULD(TTT, 0, "Fiyat")
            ' Mode 4 restricts the newest-line search to a_gc = 'C' lines for this stock and this
            ' account (CID), of any type.
            Case "4"
                SQL = ""
                SQL = "SELECT TOP 1 " & KUL.tper & "stkhdet.a_tarih AS TARIH, " & KUL.tper & "stkhdet.a_cari_id, " & KUL.tper & "stkhdet.a_stok_id, " & KUL.tper & "stkhdet.a_gc, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_brmfiy AS Fiyat, " & KUL.tfrm & "stok.a_fcarp, " & KUL.tfrm & "stok.a_afkurid, " & KUL.tfrm & "stok.a_sfkurid"
                SQL = SQL & " FROM " & KUL.tper & "stkhdet INNER JOIN"
                SQL = SQL & " " & KUL.tfrm & "stok ON " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
                SQL = SQL & " WHERE (" & KUL.tper & "stkhdet.a_gc = N'C') AND (" & KUL.tper & "stkhdet.a_stok_id = " & SID & ") AND (" & KUL.tper & "stkhdet.a_cari_id = " & CID & ")"
                SQL = SQL & " AND (" & KUL.tper & "stkhdet.a_brmfiy <> 0)"
                SQL = SQL & " ORDER BY " & KUL.tper & "stkhdet.a_tarih DESC"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then FIYAT_BUL = NULD(TTT, 0, "Fiyat")
            ' Mode 5 is mode 4 with a_gc = 'G'.
            Case "5"
                SQL = ""
                SQL = "SELECT TOP 1 " & KUL.tper & "stkhdet.a_tarih AS TARIH, " & KUL.tper & "stkhdet.a_cari_id, " & KUL.tper & "stkhdet.a_stok_id, " & KUL.tper & "stkhdet.a_gc, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_brmfiy AS Fiyat, " & KUL.tfrm & "stok.a_fcarp, " & KUL.tfrm & "stok.a_afkurid, " & KUL.tfrm & "stok.a_sfkurid"
                SQL = SQL & " FROM " & KUL.tper & "stkhdet INNER JOIN"
                SQL = SQL & " " & KUL.tfrm & "stok ON " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
                SQL = SQL & " WHERE (" & KUL.tper & "stkhdet.a_gc = N'G') AND (" & KUL.tper & "stkhdet.a_stok_id = " & SID & ") AND (" & KUL.tper & "stkhdet.a_cari_id = " & CID & ")"
                SQL = SQL & " AND (" & KUL.tper & "stkhdet.a_brmfiy <> 0)"
                SQL = SQL & " ORDER BY " & KUL.tper & "stkhdet.a_tarih DESC"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then FIYAT_BUL = NULD(TTT, 0, "Fiyat")

            ' Mode 6 divides the sum of a_brmfiy by the number of lines, over a_gc = 'C' lines of
            ' the listed types. This is a plain average per line, not weighted by quantity.
            Case "6"
                SQL = ""
                SQL = "SELECT a_gc, a_stok_id, COUNT(a_gc) AS adet"
                SQL = SQL & " FROM " & KUL.tper & "stkhdet"
                SQL &= " Where ("
                SQL &= " a_tur = 10 or "
                SQL &= " a_tur = 11 or "
                SQL &= " a_tur = 14 or "
                SQL &= " a_tur = 16 or "
                SQL &= " a_tur = 16 or "
                SQL &= " a_tur = 70 or "
                SQL &= " a_tur = 75 or "
                SQL &= " a_tur = 40 or "
                SQL &= " a_tur = 41 or "
                SQL &= " a_tur = 42 ) "
                SQL = SQL & " GROUP BY a_gc, a_stok_id"
                SQL = SQL & " HAVING (a_gc = N'C') AND (a_stok_id = " & SID & ")"
                TTT = SQL_TABLO(SQL)
                ' The second query runs only when lines exist, so Miktar is at least 1 whenever it
                ' is used as a divisor.
                If TTT.Rows.Count > 0 Then
                    Miktar = NULD(TTT, 0, "adet")
                    SQL = ""
                    SQL = "SELECT a_gc, a_stok_id, SUM(a_brmfiy) AS toplam"
                    SQL = SQL & " FROM " & KUL.tper & "stkhdet"
                    SQL &= " Where ("
                    SQL &= " a_tur = 10 or "
                    SQL &= " a_tur = 11 or "
                    SQL &= " a_tur = 14 or "
                    SQL &= " a_tur = 16 or "
                    SQL &= " a_tur = 16 or "
                    SQL &= " a_tur = 70 or "
                    SQL &= " a_tur = 75 or "
                    SQL &= " a_tur = 40 or "
                    SQL &= " a_tur = 41 or "
                    SQL &= " a_tur = 42 ) "
                    SQL = SQL & " GROUP BY a_stok_id, a_gc"
                    SQL = SQL & " HAVING (a_gc = N'C') AND (a_stok_id = " & SID & ")"
                    TTT = SQL_TABLO(SQL)
                    If TTT.Rows.Count > 0 Then
                        Toplam_Maliyet = NULD(TTT, 0, "toplam")
                        ' For example, three lines priced 10, 12 and 14 give 36 / 3 = 12.
                        FIYAT_BUL = Toplam_Maliyet / Miktar
                    End If
                End If


            ' Mode 7 is the same per-line average over a_gc = 'G' lines and its own list of types.
            Case "7"
                SQL = ""
                SQL = "SELECT a_gc, a_stok_id, COUNT(a_gc) AS adet"
                SQL = SQL & " FROM " & KUL.tper & "stkhdet"
                SQL &= " Where ("
                SQL &= " a_tur = 17 or "
                SQL &= " a_tur = 18 or "
                SQL &= " a_tur = 19 or "
                SQL &= " a_tur = 21 or "
                SQL &= " a_tur = 22 or "
                SQL &= " a_tur = 54 or "
                SQL &= " a_tur = 71 or "
                SQL &= " a_tur = 43 or "
                SQL &= " a_tur = 44 ) "
                SQL = SQL & " GROUP BY a_gc, a_stok_id"
                SQL = SQL & " HAVING (a_gc = N'G') AND (a_stok_id = " & SID & ")"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then
                    Miktar = NULD(TTT, 0, "adet")
                    SQL = ""
                    SQL = "SELECT a_gc, a_stok_id, SUM(a_brmfiy) AS toplam"
                    SQL = SQL & " FROM " & KUL.tper & "stkhdet"
                    SQL &= " Where ("
                    SQL &= " a_tur = 17 or "
                    SQL &= " a_tur = 18 or "
                    SQL &= " a_tur = 19 or "
                    SQL &= " a_tur = 21 or "
                    SQL &= " a_tur = 22 or "
                    SQL &= " a_tur = 54 or "
                    SQL &= " a_tur = 71 or "
                    SQL &= " a_tur = 43 or "
                    SQL &= " a_tur = 44 ) "
                    SQL = SQL & " GROUP BY a_stok_id, a_gc"
                    SQL = SQL & " HAVING (a_gc = N'G') AND (a_stok_id = " & SID & ")"
                    TTT = SQL_TABLO(SQL)
                    If TTT.Rows.Count > 0 Then
                        Toplam_Maliyet = NULD(TTT, 0, "toplam")
                        FIYAT_BUL = Toplam_Maliyet / Miktar
                    End If
                End If

            ' Mode 8 is the card sale price raised by a_fcarp percent, then optionally converted.
            ' For example, price 100 with a_fcarp 20 gives 100 + 100/100*20 = 120.
            Case "8"
                SQL = ""
                SQL = "SELECT a_kod, a_fcarp, a_afkurid, a_sfkurid, a_sfiyat as Fiyat"
                SQL = SQL & " FROM " & KUL.tfrm & "stok"
                SQL = SQL & " WHERE (a_kod = N'" & SKOD_SQL & "')"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then
                    FIYAT_BUL = NULD(TTT, 0, "Fiyat") + NULD(TTT, 0, "Fiyat") / 100 * NULN(TTT, 0, "a_fcarp")
                    If doviz_cevrimi Then
                        If NULN(TTT, 0, "a_sfkurid") <> 0 Then
                            FIYAT_BUL = FIYAT_BUL * doviz_kuru(NULN(TTT, 0, "a_sfkurid"), TARIH)
                        End If
                    End If
                End If
            ' Mode 9 raises the card purchase price by a_fcarp percent and converts through
            ' a_afkurid.
            Case "9"
                SQL = ""
                SQL = "SELECT a_kod, a_fcarp, a_afkurid, a_sfkurid, a_afiyat as Fiyat"
                SQL = SQL & " FROM " & KUL.tfrm & "stok"
                SQL = SQL & " WHERE (a_kod = N'" & SKOD_SQL & "')"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then
                    FIYAT_BUL = NULD(TTT, 0, "Fiyat") + NULD(TTT, 0, "Fiyat") / 100 * NULN(TTT, 0, "a_fcarp")
                    If doviz_cevrimi Then
                        If NULN(TTT, 0, "a_afkurid") <> 0 Then
                            FIYAT_BUL = FIYAT_BUL * doviz_kuru(NULN(TTT, 0, "a_afkurid"), TARIH)
                        End If
                    End If
                End If
            ' Mode 10 applies the a_fcarp percent of the stock card to the mode-2 newest line
            ' price, without currency conversion.
            Case "10"
                SQL = ""
                SQL = "SELECT TOP 1 " & KUL.tper & "stkhdet.a_tarih AS TARIH, " & KUL.tper & "stkhdet.a_cari_id, " & KUL.tper & "stkhdet.a_stok_id, " & KUL.tper & "stkhdet.a_gc, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_brmfiy AS Fiyat, " & KUL.tfrm & "stok.a_fcarp, " & KUL.tfrm & "stok.a_afkurid, " & KUL.tfrm & "stok.a_sfkurid"
                SQL = SQL & " FROM " & KUL.tper & "stkhdet INNER JOIN"
                SQL = SQL & " " & KUL.tfrm & "stok ON " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
                SQL = SQL & " WHERE "
                SQL = SQL & " (" & KUL.tper & "stkhdet.a_stok_id = " & SID & ")"
                SQL = SQL & " AND (" & KUL.tper & "stkhdet.a_tur = 10 or " & KUL.tper & "stkhdet.a_tur = 11  or " & KUL.tper & "stkhdet.a_tur = 40  or " & KUL.tper & "stkhdet.a_tur = 41)"
                SQL = SQL & " AND (" & KUL.tper & "stkhdet.a_brmfiy <> 0)"
                SQL = SQL & " ORDER BY " & KUL.tper & "stkhdet.a_tarih DESC"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then FIYAT_BUL = NULD(TTT, 0, "Fiyat") + NULD(TTT, 0, "Fiyat") / 100 * NULN(TTT, 0, "a_fcarp")
            ' Mode 11 applies the a_fcarp percent to the mode-3 newest line price.
            Case "11"
                SQL = ""
                SQL = "SELECT TOP 1 " & KUL.tper & "stkhdet.a_tarih AS TARIH, " & KUL.tper & "stkhdet.a_cari_id, " & KUL.tper & "stkhdet.a_stok_id, " & KUL.tper & "stkhdet.a_gc, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_brmfiy AS Fiyat, " & KUL.tfrm & "stok.a_fcarp, " & KUL.tfrm & "stok.a_afkurid, " & KUL.tfrm & "stok.a_sfkurid"
                SQL = SQL & " FROM " & KUL.tper & "stkhdet INNER JOIN"
                SQL = SQL & " " & KUL.tfrm & "stok ON " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
                SQL = SQL & " WHERE "
                SQL = SQL & " (" & KUL.tper & "stkhdet.a_stok_id = " & SID & ")"
                SQL = SQL & " AND (" & KUL.tper & "stkhdet.a_tur = 17 or " & KUL.tper & "stkhdet.a_tur = 54  or " & KUL.tper & "stkhdet.a_tur = 43)"
                SQL = SQL & " AND (" & KUL.tper & "stkhdet.a_brmfiy <> 0)"
                SQL = SQL & " ORDER BY " & KUL.tper & "stkhdet.a_tarih DESC"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then FIYAT_BUL = NULD(TTT, 0, "Fiyat") + NULD(TTT, 0, "Fiyat") / 100 * NULN(TTT, 0, "a_fcarp")
            ' Modes 12 to 15 return a net unit price from the newest line: (a_tutar - a_kdvtut) /
            ' a_mik. For example, 236 - 36 = 200 over a quantity of 2 gives 100. The line filters
            ' match modes 2 to 5.
            Case 12
                SQL = ""
                SQL = "SELECT TOP 1 " & KUL.tper & "stkhdet.a_tarih AS TARIH, " & KUL.tper & "stkhdet.a_cari_id, " & KUL.tper & "stkhdet.a_stok_id, " & KUL.tper & "stkhdet.a_gc, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_brmfiy AS Fiyat, " & KUL.tfrm & "stok.a_fcarp, " & KUL.tfrm & "stok.a_afkurid, " & KUL.tfrm & "stok.a_sfkurid, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_tutar AS Tutar, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_kdvtut AS Kdvsi, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_mik AS Miktar"
                SQL = SQL & " FROM " & KUL.tper & "stkhdet INNER JOIN"
                SQL = SQL & " " & KUL.tfrm & "stok ON " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
                SQL = SQL & " WHERE "
                SQL = SQL & " (" & KUL.tper & "stkhdet.a_stok_id = " & SID & ")"
                SQL = SQL & " AND (" & KUL.tper & "stkhdet.a_tur = 10 or " & KUL.tper & "stkhdet.a_tur = 11  or " & KUL.tper & "stkhdet.a_tur = 40  or " & KUL.tper & "stkhdet.a_tur = 41)"
                SQL = SQL & " AND (" & KUL.tper & "stkhdet.a_brmfiy <> 0)"
                SQL = SQL & " ORDER BY " & KUL.tper & "stkhdet.a_tarih DESC"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then FIYAT_BUL = ((NULD(TTT, 0, "Tutar") - NULD(TTT, 0, "Kdvsi")) / NULD(TTT, 0, "Miktar"))
            ' Mode 13 computes the net unit price over the mode-3 line types.
            Case 13
                SQL = ""
                SQL = "SELECT TOP 1 " & KUL.tper & "stkhdet.a_tarih AS TARIH, " & KUL.tper & "stkhdet.a_cari_id, " & KUL.tper & "stkhdet.a_stok_id, " & KUL.tper & "stkhdet.a_gc, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_brmfiy AS Fiyat, " & KUL.tfrm & "stok.a_fcarp, " & KUL.tfrm & "stok.a_afkurid, " & KUL.tfrm & "stok.a_sfkurid, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_tutar AS Tutar, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_kdvtut AS Kdvsi, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_mik AS Miktar"
                SQL = SQL & " FROM " & KUL.tper & "stkhdet INNER JOIN"
                SQL = SQL & " " & KUL.tfrm & "stok ON " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
                SQL = SQL & " WHERE "
                SQL = SQL & " (" & KUL.tper & "stkhdet.a_stok_id = " & SID & ")"
                SQL = SQL & " AND (" & KUL.tper & "stkhdet.a_tur = 17 or " & KUL.tper & "stkhdet.a_tur = 54  or " & KUL.tper & "stkhdet.a_tur = 43)"
                SQL = SQL & " AND (" & KUL.tper & "stkhdet.a_brmfiy <> 0)"
                SQL = SQL & " ORDER BY " & KUL.tper & "stkhdet.a_tarih DESC"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then FIYAT_BUL = ((NULD(TTT, 0, "Tutar") - NULD(TTT, 0, "Kdvsi")) / NULD(TTT, 0, "Miktar"))
            ' Mode 14 computes the net unit price for the account, a_gc = 'C'.
            Case 14
                SQL = ""
                SQL = "SELECT TOP 1 " & KUL.tper & "stkhdet.a_tarih AS TARIH, " & KUL.tper & "stkhdet.a_cari_id, " & KUL.tper & "stkhdet.a_stok_id, " & KUL.tper & "stkhdet.a_gc, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_brmfiy AS Fiyat, " & KUL.tfrm & "stok.a_fcarp, " & KUL.tfrm & "stok.a_afkurid, " & KUL.tfrm & "stok.a_sfkurid, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_tutar AS Tutar, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_kdvtut AS Kdvsi, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_mik AS Miktar"
                SQL = SQL & " FROM " & KUL.tper & "stkhdet INNER JOIN"
                SQL = SQL & " " & KUL.tfrm & "stok ON " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
                SQL = SQL & " WHERE (" & KUL.tper & "stkhdet.a_gc = N'C') AND (" & KUL.tper & "stkhdet.a_stok_id = " & SID & ") AND (" & KUL.tper & "stkhdet.a_cari_id = " & CID & ")"
                SQL = SQL & " AND (" & KUL.tper & "stkhdet.a_brmfiy <> 0)"
                SQL = SQL & " ORDER BY " & KUL.tper & "stkhdet.a_tarih DESC"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then FIYAT_BUL = ((NULD(TTT, 0, "Tutar") - NULD(TTT, 0, "Kdvsi")) / NULD(TTT, 0, "Miktar"))
            ' Mode 15 computes the net unit price for the account, a_gc = 'G'.
            Case 15
                SQL = ""
                SQL = "SELECT TOP 1 " & KUL.tper & "stkhdet.a_tarih AS TARIH, " & KUL.tper & "stkhdet.a_cari_id, " & KUL.tper & "stkhdet.a_stok_id, " & KUL.tper & "stkhdet.a_gc, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_brmfiy AS Fiyat, " & KUL.tfrm & "stok.a_fcarp, " & KUL.tfrm & "stok.a_afkurid, " & KUL.tfrm & "stok.a_sfkurid, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_tutar AS Tutar, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_kdvtut AS Kdvsi, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_mik AS Miktar"
                SQL = SQL & " FROM " & KUL.tper & "stkhdet INNER JOIN"
                SQL = SQL & " " & KUL.tfrm & "stok ON " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
                SQL = SQL & " WHERE (" & KUL.tper & "stkhdet.a_gc = N'G') AND (" & KUL.tper & "stkhdet.a_stok_id = " & SID & ") AND (" & KUL.tper & "stkhdet.a_cari_id = " & CID & ")"
                SQL = SQL & " AND (" & KUL.tper & "stkhdet.a_brmfiy <> 0)"
                SQL = SQL & " ORDER BY " & KUL.tper & "stkhdet.a_tarih DESC"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then FIYAT_BUL = ((NULD(TTT, 0, "Tutar") - NULD(TTT, 0, "Kdvsi")) / NULD(TTT, 0, "Miktar"))

            ' Modes 16 to 21 read special prices a_ofiyat1 to a_ofiyat6 in order. Each price
            ' converts through its own a_ofkurid column of the same number.
            Case 16
                SQL = ""
                SQL = "SELECT a_kod, a_ofiyat1, a_ofiyat2, a_ofiyat3, a_ofiyat4, a_ofiyat5, a_ofiyat6, a_ofkurid1, a_ofkurid2, a_ofkurid3, a_ofkurid4, a_ofkurid5, a_ofkurid6"
                SQL = SQL & " FROM " & KUL.tfrm & "stok"
                SQL = SQL & " WHERE (a_kod = N'" & SKOD_SQL & "')"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then
                    FIYAT_BUL = NULD(TTT, 0, "a_ofiyat1")
                    If doviz_cevrimi Then
                        If NULN(TTT, 0, "a_ofkurid1") <> 0 Then
                            FIYAT_BUL = FIYAT_BUL * doviz_kuru(NULN(TTT, 0, "a_ofkurid1"), TARIH)
                        End If
                    End If
                End If
            Case 17
                SQL = ""
                SQL = "SELECT a_kod, a_ofiyat1, a_ofiyat2, a_ofiyat3, a_ofiyat4, a_ofiyat5, a_ofiyat6, a_ofkurid1, a_ofkurid2, a_ofkurid3, a_ofkurid4, a_ofkurid5, a_ofkurid6"
                SQL = SQL & " FROM " & KUL.tfrm & "stok"
                SQL = SQL & " WHERE (a_kod = N'" & SKOD_SQL & "')"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then
                    FIYAT_BUL = NULD(TTT, 0, "a_ofiyat2")
                    If doviz_cevrimi Then
                        If NULN(TTT, 0, "a_ofkurid2") <> 0 Then
                            FIYAT_BUL = FIYAT_BUL * doviz_kuru(NULN(TTT, 0, "a_ofkurid2"), TARIH)
                        End If
                    End If
                End If
            Case 18
                SQL = ""
                SQL = "SELECT a_kod, a_ofiyat1, a_ofiyat2, a_ofiyat3, a_ofiyat4, a_ofiyat5, a_ofiyat6, a_ofkurid1, a_ofkurid2, a_ofkurid3, a_ofkurid4, a_ofkurid5, a_ofkurid6"
                SQL = SQL & " FROM " & KUL.tfrm & "stok"
                SQL = SQL & " WHERE (a_kod = N'" & SKOD_SQL & "')"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then
                    FIYAT_BUL = NULD(TTT, 0, "a_ofiyat3")
                    If doviz_cevrimi Then
                        If NULN(TTT, 0, "a_ofkurid3") <> 0 Then
                            FIYAT_BUL = FIYAT_BUL * doviz_kuru(NULN(TTT, 0, "a_ofkurid3"), TARIH)
                        End If
                    End If
                End If
            Case 19
                SQL = ""
                SQL = "SELECT a_kod, a_ofiyat1, a_ofiyat2, a_ofiyat3, a_ofiyat4, a_ofiyat5, a_ofiyat6, a_ofkurid1, a_ofkurid2, a_ofkurid3, a_ofkurid4, a_ofkurid5, a_ofkurid6"
                SQL = SQL & " FROM " & KUL.tfrm & "stok"
                SQL = SQL & " WHERE (a_kod = N'" & SKOD_SQL & "')"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then
                    FIYAT_BUL = NULD(TTT, 0, "a_ofiyat4")
                    If doviz_cevrimi Then
                        If NULN(TTT, 0, "a_ofkurid4") <> 0 Then
                            FIYAT_BUL = FIYAT_BUL * doviz_kuru(NULN(TTT, 0, "a_ofkurid4"), TARIH)
                        End If
                    End If
                End If
            Case 20
                SQL = ""
                SQL = "SELECT a_kod, a_ofiyat1, a_ofiyat2, a_ofiyat3, a_ofiyat4, a_ofiyat5, a_ofiyat6, a_ofkurid1, a_ofkurid2, a_ofkurid3, a_ofkurid4, a_ofkurid5, a_ofkurid6"
                SQL = SQL & " FROM " & KUL.tfrm & "stok"
                SQL = SQL & " WHERE (a_kod = N'" & SKOD_SQL & "')"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then
                    FIYAT_BUL = NULD(TTT, 0, "a_ofiyat5")
                    If doviz_cevrimi Then
                        If NULN(TTT, 0, "a_ofkurid5") <> 0 Then
                            FIYAT_BUL = FIYAT_BUL * doviz_kuru(NULN(TTT, 0, "a_ofkurid5"), TARIH)
                        End If
                    End If
                End If
            Case 21
                SQL = ""
                SQL = "SELECT a_kod, a_ofiyat1, a_ofiyat2, a_ofiyat3, a_ofiyat4, a_ofiyat5, a_ofiyat6, a_ofkurid1, a_ofkurid2, a_ofkurid3, a_ofkurid4, a_ofkurid5, a_ofkurid6"
                SQL = SQL & " FROM " & KUL.tfrm & "stok"
                SQL = SQL & " WHERE (a_kod = N'" & SKOD_SQL & "')"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then
                    FIYAT_BUL = NULD(TTT, 0, "a_ofiyat6")
                    If doviz_cevrimi Then
                        If NULN(TTT, 0, "a_ofkurid6") <> 0 Then
                            FIYAT_BUL = FIYAT_BUL * doviz_kuru(NULN(TTT, 0, "a_ofkurid6"), TARIH)
                        End If
                    End If
                End If
            ' Mode 22 is a weighted average without tax: the total of (a_tutar - a_kdvtut) over
            ' the total a_mik. It covers movement types whose maxid row has a_deger = 1, excluding
            ' types 49 and 50.
            Case 22
                SQL = ""
                SQL = "SELECT SUM(" & KUL.tper & "stkhdet.a_mik) AS top_mik, SUM(" & KUL.tper & "stkhdet.a_tutar - " & KUL.tper & "stkhdet.a_kdvtut) AS top_tut"
                SQL = SQL & " FROM " & KUL.tper & "stkhdet INNER JOIN"
                SQL = SQL & " " & KUL.tper & "maxid ON " & KUL.tper & "stkhdet.a_tur = " & KUL.tper & "maxid.a_id"
                SQL = SQL & " WHERE (" & KUL.tper & "maxid.a_deger = 1) "
                SQL = SQL & " AND (" & KUL.tper & "stkhdet.a_tur <> 49 AND " & KUL.tper & "stkhdet.a_tur <> 50) "
                SQL = SQL & " AND (" & KUL.tper & "stkhdet.a_stok_id = " & SID & ")"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then
                    ' An aggregate query returns one row even when nothing matches, so the
                    ' zero-quantity guard is what prevents a division by zero.
                    If NULD(TTT, 0, "top_mik") <> 0 Then
                        FIYAT_BUL = (NULD(TTT, 0, "top_tut") / NULD(TTT, 0, "top_mik"))
                    Else
                        FIYAT_BUL = 0
                    End If
                End If
            ' Mode 23 is the same weighted average for types with a_deger = -1.
            Case 23
                SQL = ""
                SQL = "SELECT SUM(" & KUL.tper & "stkhdet.a_mik) AS top_mik, SUM(" & KUL.tper & "stkhdet.a_tutar - " & KUL.tper & "stkhdet.a_kdvtut) AS top_tut"
                SQL = SQL & " FROM " & KUL.tper & "stkhdet INNER JOIN"
                SQL = SQL & " " & KUL.tper & "maxid ON " & KUL.tper & "stkhdet.a_tur = " & KUL.tper & "maxid.a_id"
                SQL = SQL & " WHERE (" & KUL.tper & "maxid.a_deger = -1) "
                SQL = SQL & " AND (" & KUL.tper & "stkhdet.a_tur <> 49 AND " & KUL.tper & "stkhdet.a_tur <> 50) "
                SQL = SQL & " AND (" & KUL.tper & "stkhdet.a_stok_id = " & SID & ")"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then
                    If NULD(TTT, 0, "top_mik") <> 0 Then
                        FIYAT_BUL = (NULD(TTT, 0, "top_tut") / NULD(TTT, 0, "top_mik"))
                    Else
                        FIYAT_BUL = 0
                    End If
                End If
            ' Modes 24 and 25 repeat 22 and 23 but sum a_tutar including tax. For example, totals
            ' of 590 over 5 units give 118.
            Case 24
                SQL = ""
                SQL = "SELECT SUM(" & KUL.tper & "stkhdet.a_mik) AS top_mik, SUM(" & KUL.tper & "stkhdet.a_tutar) AS top_tut"
                SQL = SQL & " FROM " & KUL.tper & "stkhdet INNER JOIN"
                SQL = SQL & " " & KUL.tper & "maxid ON " & KUL.tper & "stkhdet.a_tur = " & KUL.tper & "maxid.a_id"
                SQL = SQL & " WHERE (" & KUL.tper & "maxid.a_deger = 1) "
                SQL = SQL & " AND (" & KUL.tper & "stkhdet.a_tur <> 49 AND " & KUL.tper & "stkhdet.a_tur <> 50) "
                SQL = SQL & " AND (" & KUL.tper & "stkhdet.a_stok_id = " & SID & ")"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then
                    If NULD(TTT, 0, "top_mik") <> 0 Then
                        FIYAT_BUL = (NULD(TTT, 0, "top_tut") / NULD(TTT, 0, "top_mik"))
                    Else
                        FIYAT_BUL = 0
                    End If
                End If
            Case 25
                SQL = ""
                SQL = "SELECT SUM(" & KUL.tper & "stkhdet.a_mik) AS top_mik, SUM(" & KUL.tper & "stkhdet.a_tutar) AS top_tut"
                SQL = SQL & " FROM " & KUL.tper & "stkhdet INNER JOIN"
                SQL = SQL & " " & KUL.tper & "maxid ON " & KUL.tper & "stkhdet.a_tur = " & KUL.tper & "maxid.a_id"
                SQL = SQL & " WHERE (" & KUL.tper & "maxid.a_deger = -1) "
                SQL = SQL & " AND (" & KUL.tper & "stkhdet.a_tur <> 49 AND " & KUL.tper & "stkhdet.a_tur <> 50) "
                SQL = SQL & " AND (" & KUL.tper & "stkhdet.a_stok_id = " & SID & ")"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then
                    If NULD(TTT, 0, "top_mik") <> 0 Then
                        FIYAT_BUL = (NULD(TTT, 0, "top_tut") / NULD(TTT, 0, "top_mik"))
                    Else
                        FIYAT_BUL = 0
                    End If
                End If
            ' Mode 26 is the internet cash price, converted through a_pesfkurid.
            Case 26
                SQL = ""
                SQL = "SELECT a_kod, a_pesfkurid, a_vadfkurid, a_intpfiyat as Fiyat"
                SQL = SQL & " FROM " & KUL.tfrm & "stok"
                SQL = SQL & " WHERE (a_kod = N'" & SKOD_SQL & "')"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then
                    FIYAT_BUL = NULD(TTT, 0, "Fiyat")
                    If doviz_cevrimi Then
                        If NULN(TTT, 0, "a_pesfkurid") <> 0 Then
                            FIYAT_BUL = FIYAT_BUL * doviz_kuru(NULN(TTT, 0, "a_pesfkurid"), TARIH)
                        End If
                    End If
                End If
            ' Mode 27 is the internet term price, converted through a_vadfkurid.
            Case 27
                SQL = ""
                SQL = "SELECT a_kod, a_pesfkurid, a_vadfkurid, a_intvfiyat as Fiyat"
                SQL = SQL & " FROM " & KUL.tfrm & "stok"
                SQL = SQL & " WHERE (a_kod = N'" & SKOD_SQL & "')"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then
                    FIYAT_BUL = NULD(TTT, 0, "Fiyat")
                    If doviz_cevrimi Then
                        If NULN(TTT, 0, "a_vadfkurid") <> 0 Then
                            FIYAT_BUL = FIYAT_BUL * doviz_kuru(NULN(TTT, 0, "a_vadfkurid"), TARIH)
                        End If
                    End If
                End If
            ' Mode 36 takes the mode-13 net unit price and adds the line's own tax rate a_kdv. For
            ' example, net 100 at rate 18 gives 100/100*18 + 100 = 118.
            Case 36
                SQL = ""
                SQL = "SELECT TOP 1 " & KUL.tper & "stkhdet.a_tarih AS TARIH, " & KUL.tper & "stkhdet.a_cari_id, " & KUL.tper & "stkhdet.a_stok_id, " & KUL.tper & "stkhdet.a_gc, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_brmfiy AS Fiyat, " & KUL.tfrm & "stok.a_fcarp, " & KUL.tfrm & "stok.a_afkurid, " & KUL.tfrm & "stok.a_sfkurid, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_tutar AS Tutar, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_kdvtut AS Kdvsi, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_kdv AS Kdvor, "
                SQL = SQL & " " & KUL.tper & "stkhdet.a_mik AS Miktar"
                SQL = SQL & " FROM " & KUL.tper & "stkhdet INNER JOIN"
                SQL = SQL & " " & KUL.tfrm & "stok ON " & KUL.tper & "stkhdet.a_stok_id = " & KUL.tfrm & "stok.a_id"
                SQL = SQL & " WHERE "
                SQL = SQL & " (" & KUL.tper & "stkhdet.a_stok_id = " & SID & ")"
                SQL = SQL & " AND (" & KUL.tper & "stkhdet.a_tur = 17 or " & KUL.tper & "stkhdet.a_tur = 54  or " & KUL.tper & "stkhdet.a_tur = 43)"
                SQL = SQL & " AND (" & KUL.tper & "stkhdet.a_brmfiy <> 0)"
                SQL = SQL & " ORDER BY " & KUL.tper & "stkhdet.a_tarih DESC"
                TTT = SQL_TABLO(SQL)
                If TTT.Rows.Count > 0 Then
                    FIYAT_BUL = ((NULD(TTT, 0, "Tutar") - NULD(TTT, 0, "Kdvsi")) / NULD(TTT, 0, "Miktar"))
                    FIYAT_BUL = FIYAT_BUL / 100 * NULD(TTT, 0, "Kdvor") + FIYAT_BUL
                End If
        End Select
    End Function

    ''' <summary>
    ''' Builds a default date for form Form_Adi from the user's saved filter row. Nosu selects value
    ''' set 1 or 2. The result starts from a base date (today, year start or end, month start or
    ''' end) and is then shifted by a count in days, weeks, months or years. With no saved row, an
    ''' unknown Nosu or an unknown base name, it returns today.
    ''' </summary>
    Public Function TARIH_FILTE_OKU(ByVal Nosu As Integer, ByVal Form_Adi As String) As String
        Dim SQL As String = ""
        Dim DTP As New DataTable

        Dim TL_Baslangic As String = ""
        Dim TL_Bitis As String = ""
        Dim BS_Fonksiyon As String = ""
        Dim BS_GunSay As Integer = 0

        SQL = "SELECT  a_id, a_projeadi, a_formadi, a_user, a_deger1, a_fonks1, a_sabit1, a_deger2, a_fonks2, a_sabit2"
        SQL &= " FROM tbl_TarFil"
        ' The row is keyed by a fixed project name, the form name with quotes doubled, and the
        ' numeric user code.
        SQL &= " WHERE (a_projeadi = N'T-SET_ML') AND (a_formadi = N'" & Replace(Form_Adi, "'", "''") & "') AND (a_user = " & Val(KUL.KOD) & ")"
        DTP = SQL_TABLO(SQL)

        If DTP.Rows.Count = 0 Then
            Return TTAR.TARIH()
        End If

        Select Case Nosu
            Case 1
                TL_Baslangic = NULA(DTP, 0, "a_deger1")
                BS_Fonksiyon = NULA(DTP, 0, "a_fonks1")
                BS_GunSay = NULN(DTP, 0, "a_sabit1")
            Case 2
                TL_Baslangic = NULA(DTP, 0, "a_deger2")
                BS_Fonksiyon = NULA(DTP, 0, "a_fonks2")
                BS_GunSay = NULN(DTP, 0, "a_sabit2")
            Case Else
                Return TTAR.TARIH()
        End Select

        ''sabit degere gore ay yil ayarlamasi
        Select Case TL_Baslangic
            ' The base choice is matched against its exact stored label, including the leading
            ' number.
            Case "01 Bugün" : TARIH_FILTE_OKU = TTAR.TARIH()
            Case "02 Yılın Başı" : TARIH_FILTE_OKU = "01.01." & Now.Year
            Case "03 Yılın Sonu" : TARIH_FILTE_OKU = "31.12." & Now.Year
            Case "04 Ayın Başı" : TARIH_FILTE_OKU = "01." & TTAR.S_AY(TTAR.TARIH()) & "." & Now.Year
            ' The month-end day comes from TTAR.AY_SONU_BUL for the current month and year, and
            ' the month part from TTAR.S_AY of today.
            Case "05 Ayın Sonu" : TARIH_FILTE_OKU = TTAR.AY_SONU_BUL(Now.Month, Now.Year) & "." & TTAR.S_AY(TTAR.TARIH()) & "." & Now.Year
            Case Else : Return TTAR.TARIH()
        End Select

        ''fonksiyon
        Select Case BS_Fonksiyon
            ' DateAdd returns a Date, which is stored back into the String result in the current
            ' culture's format. For example, base month start with "-Gün" and a count of 1 gives
            ' the last day of the previous month.
            Case "+Gün" : TARIH_FILTE_OKU = DateAdd(DateInterval.Day, BS_GunSay, CDate(TARIH_FILTE_OKU))
            Case "-Gün" : TARIH_FILTE_OKU = DateAdd(DateInterval.Day, BS_GunSay * -1, CDate(TARIH_FILTE_OKU))
            Case "+Hafta" : TARIH_FILTE_OKU = DateAdd(DateInterval.Day, BS_GunSay * 7, CDate(TARIH_FILTE_OKU))
            Case "-Hafta" : TARIH_FILTE_OKU = DateAdd(DateInterval.Day, BS_GunSay * 7 * -1, CDate(TARIH_FILTE_OKU))
            Case "+Ay" : TARIH_FILTE_OKU = DateAdd(DateInterval.Month, BS_GunSay, CDate(TARIH_FILTE_OKU))
            Case "-Ay" : TARIH_FILTE_OKU = DateAdd(DateInterval.Month, BS_GunSay * -1, CDate(TARIH_FILTE_OKU))
            Case "+Yıl" : TARIH_FILTE_OKU = DateAdd(DateInterval.Year, BS_GunSay, CDate(TARIH_FILTE_OKU))
            Case "-Yıl" : TARIH_FILTE_OKU = DateAdd(DateInterval.Year, BS_GunSay * -1, CDate(TARIH_FILTE_OKU))
            ' An empty or unknown shift name returns the base date unchanged.
            Case Else : Return TARIH_FILTE_OKU
        End Select
    End Function

    ''' <summary>
    ''' Labels for the FIYAT_BUL mode numbers, using the same numbering. An Integer Tur matches the
    ''' quoted cases after conversion, and an unknown mode gives "".
    ''' </summary>
    Public Function FiyatIsmi(ByVal Tur As Integer) As String
        Select Case Tur
            Case "0" : Return ("Kart Satış Fiyatı")
            Case "1" : Return ("Kart Alış Fiyatı")
            Case "2" : Return ("Stok Son Satış Fiyatı")
            Case "3" : Return ("Stok Son Alış Fiyatı")
            Case "4" : Return ("Cariye Stok Son Satış Fiyatı")
            Case "5" : Return ("Cariden Stok Son Alış Fiyatı")
            Case "6" : Return ("Ortalama Satış Fiyatı")
            Case "7" : Return ("Ortalama Alış Fiyatı")
            Case "8" : Return ("Satış Fiyatı +  % Çarpan")
            Case "9" : Return ("Alış Fiyatı +  % Çarpan")
            Case "10" : Return ("Son Satış Fiyatı +  % Çarpan")
            Case "11" : Return ("Son Alış Fiyatı +  % Çarpan")
            Case 12 : Return ("Stok Son Satış Net Fiyat")
            Case 13 : Return ("Stok Son Alış Net Fiyat")
            Case 14 : Return ("Cariye Stok Son Satış Net Fiyatı")
            Case 15 : Return ("Cariden Stok Son Alış Net Fiyatı")
            Case 16 : Return ("Özel Fiyat 1")
            Case 17 : Return ("Özel Fiyat 2")
            Case 18 : Return ("Özel Fiyat 3")
            Case 19 : Return ("Özel Fiyat 4")
            Case 20 : Return ("Özel Fiyat 5")
            Case 21 : Return ("Özel Fiyat 6")
            Case 22 : Return ("22 Ortalama Alış Birim Fiyat Kdvsiz")
            Case 23 : Return ("23 Ortalama Satış Birim Fiyat Kdvsiz")
            Case 24 : Return ("24 Ortalama Alış Birim Fiyat Kdvli")
            Case 25 : Return ("25 Ortalama Satış Birim Fiyat Kdvli")
            Case 26 : Return ("26 İnternet Peşin Fiyatı")
            Case 27 : Return ("27 İnternet Vadeli Fiyatı")
            Case 36 : Return ("Stok Son Alış Net Fiyat Kdv li")

            Case Else : Return ("")
        End Select
    End Function

    ''' <summary>
    ''' Adjusts Fiyat by the card tax rate S08_sakdvor according to the movement type and the card's
    ''' S23_kdvdh flag. One group of types removes tax from a "D" price, another adds tax to an "H"
    ''' price, and every other combination returns Fiyat unchanged.
    ''' </summary>
    Function Fiyat_Vergi(ByVal Tur As Long, ByVal Fiyat As Double, ByVal St As STOK_BILGI) As Double
        Dim HHF As Double = 0
        Dim KDF As Double = 0
        HHF = Fiyat
        Select Case Tur
            Case 11, 13 To 21, 33, 34, 41 To 44, 69 To 71, 75, 87
                Select Case St.SKART.S23_kdvdh
                    Case "D"
                        ' Removing an included rate: 118 at rate 18 gives 118 / 1.18 = 100.
                        HHF = Fiyat / (1 + CDbl(St.SKART.S08_sakdvor) / 100)
                        Fiyat_Vergi = HHF
                    Case "H"
                        Fiyat_Vergi = Fiyat
                    Case Else
                        Fiyat_Vergi = Fiyat
                End Select
            Case 10, 12, 40, 54
                Select Case St.SKART.S23_kdvdh
                    Case "D"
                        Fiyat_Vergi = Fiyat
                    Case "H"
                        ' Adding the rate: 100 at rate 18 gives 100 * 1.18 = 118.
                        HHF = Fiyat * (1 + CDbl(St.SKART.S08_sakdvor) / 100)
                        Fiyat_Vergi = HHF
                    Case Else
                        Fiyat_Vergi = Fiyat
                End Select
            Case 22, 88
                Fiyat_Vergi = Fiyat
                ' HHF still holds Fiyat here, so types 22 and 88 also return the price unchanged.
                Return HHF
            Case Else
                Fiyat_Vergi = Fiyat
        End Select
        Return Fiyat_Vergi
    End Function

    ''' <summary>
    ''' Returns "major.minor.build" read from the file version of the running assembly's file.
    ''' </summary>
    Function PVersiyon() As String
        Dim Verno As Integer = 0
        Dim Verno1 As Integer = 0
        Dim Verno2 As Integer = 0
        Dim VersionNumber As String = ""
        Verno = Diagnostics.FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FileMajorPart
        Verno1 = Diagnostics.FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FileMinorPart
        Verno2 = Diagnostics.FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).FileBuildPart
        VersionNumber = Diagnostics.FileVersionInfo.GetVersionInfo(Reflection.Assembly.GetExecutingAssembly.Location).ProductVersion

        Return CStr(Verno) & "." & CStr(Verno1) & "." & CStr(Verno2)
    End Function

    ''' <summary>
    ''' Returns True only in demo mode for "SATIS" once the stkcmas table holds more than 20 rows.
    ''' Every other path ends without a Return and gives the default False.
    ''' </summary>
    Function demo(ByVal modul As String) As Boolean
        Dim SQL As String
        Dim DT As New DataTable
        If demo_mod = False Then
            Return False
        End If
        Select Case modul
            Case "SATIS"
                SQL = ""
                SQL = "SELECT COUNT(a_id) AS adet  FROM   " & KUL.tper & "stkcmas"
                DT = SQL_TABLO(SQL)
                If NULN(DT, 0, "adet") > 20 Then Return True
        End Select

    End Function
    ''' <summary>
    ''' Fixed lookup from each integer 0 through 255 to another integer. Any value outside the
    ''' listed cases leaves the function at its Integer default of 0.
    ''' </summary>
    Function cevrim(ByVal G As Integer) As Integer

        Select Case G
            Case 0 : cevrim = 0
            Case 1 : cevrim = 105
            Case 10 : cevrim = 10
            Case 13 : cevrim = 13
            Case 41 : cevrim = 123
            Case 15 : cevrim = 81
            Case 11 : cevrim = 201
            Case 12 : cevrim = 134
            Case 14 : cevrim = 212
            Case 16 : cevrim = 50
            Case 17 : cevrim = 113
            Case 18 : cevrim = 147
            Case 19 : cevrim = 171
            Case 2 : cevrim = 177
            Case 20 : cevrim = 209
            Case 21 : cevrim = 241
            Case 22 : cevrim = 52
            Case 23 : cevrim = 40
            Case 24 : cevrim = 210
            Case 25 : cevrim = 15
            Case 26 : cevrim = 204
            Case 27 : cevrim = 215
            Case 28 : cevrim = 100
            Case 29 : cevrim = 82
            Case 3 : cevrim = 35
            Case 30 : cevrim = 191
            Case 31 : cevrim = 133
            Case 32 : cevrim = 135
            Case 33 : cevrim = 29
            Case 34 : cevrim = 117
            Case 35 : cevrim = 184
            Case 36 : cevrim = 107
            Case 37 : cevrim = 195
            Case 38 : cevrim = 139
            Case 39 : cevrim = 142
            Case 4 : cevrim = 25
            Case 40 : cevrim = 16
            Case 42 : cevrim = 3
            Case 43 : cevrim = 188
            Case 44 : cevrim = 51
            Case 45 : cevrim = 221
            Case 46 : cevrim = 234
            Case 47 : cevrim = 206
            Case 48 : cevrim = 186
            Case 49 : cevrim = 12
            Case 5 : cevrim = 128
            Case 50 : cevrim = 59
            Case 51 : cevrim = 192
            Case 52 : cevrim = 112
            Case 53 : cevrim = 130
            Case 54 : cevrim = 232
            Case 55 : cevrim = 151
            Case 56 : cevrim = 182
            Case 57 : cevrim = 163
            Case 58 : cevrim = 27
            Case 59 : cevrim = 148
            Case 6 : cevrim = 62
            Case 60 : cevrim = 89
            Case 61 : cevrim = 26
            Case 62 : cevrim = 216
            Case 63 : cevrim = 83
            Case 64 : cevrim = 20
            Case 65 : cevrim = 96
            Case 66 : cevrim = 247
            Case 67 : cevrim = 126
            Case 68 : cevrim = 150
            Case 69 : cevrim = 6
            Case 7 : cevrim = 129
            Case 70 : cevrim = 222
            Case 71 : cevrim = 74
            Case 72 : cevrim = 169
            Case 73 : cevrim = 131
            Case 74 : cevrim = 63
            Case 75 : cevrim = 193
            Case 76 : cevrim = 235
            Case 77 : cevrim = 86
            Case 78 : cevrim = 78
            Case 79 : cevrim = 207
            Case 8 : cevrim = 213
            Case 80 : cevrim = 233
            Case 81 : cevrim = 253
            Case 82 : cevrim = 239
            Case 83 : cevrim = 1
            Case 84 : cevrim = 205
            Case 85 : cevrim = 69
            Case 86 : cevrim = 87
            Case 87 : cevrim = 5
            Case 88 : cevrim = 248
            Case 89 : cevrim = 122
            Case 9 : cevrim = 84
            Case 90 : cevrim = 246
            Case 91 : cevrim = 223
            Case 92 : cevrim = 224
            Case 93 : cevrim = 97
            Case 94 : cevrim = 91
            Case 95 : cevrim = 44
            Case 96 : cevrim = 102
            Case 97 : cevrim = 178
            Case 98 : cevrim = 198
            Case 99 : cevrim = 118
            Case 100 : cevrim = 85
            Case 101 : cevrim = 146
            Case 102 : cevrim = 136
            Case 103 : cevrim = 70
            Case 104 : cevrim = 219
            Case 105 : cevrim = 160
            Case 106 : cevrim = 227
            Case 107 : cevrim = 214
            Case 108 : cevrim = 161
            Case 109 : cevrim = 33
            Case 110 : cevrim = 66
            Case 111 : cevrim = 144
            Case 112 : cevrim = 30
            Case 113 : cevrim = 37
            Case 114 : cevrim = 73
            Case 115 : cevrim = 108
            Case 116 : cevrim = 190
            Case 117 : cevrim = 111
            Case 118 : cevrim = 196
            Case 119 : cevrim = 240
            Case 120 : cevrim = 243
            Case 121 : cevrim = 79
            Case 122 : cevrim = 8
            Case 123 : cevrim = 200
            Case 124 : cevrim = 208
            Case 125 : cevrim = 157
            Case 126 : cevrim = 125
            Case 127 : cevrim = 114
            Case 128 : cevrim = 138
            Case 129 : cevrim = 61
            Case 130 : cevrim = 152
            Case 131 : cevrim = 172
            Case 132 : cevrim = 173
            Case 133 : cevrim = 183
            Case 134 : cevrim = 176
            Case 135 : cevrim = 11
            Case 136 : cevrim = 254
            Case 137 : cevrim = 47
            Case 138 : cevrim = 143
            Case 139 : cevrim = 17
            Case 140 : cevrim = 71
            Case 141 : cevrim = 92
            Case 142 : cevrim = 217
            Case 143 : cevrim = 149
            Case 144 : cevrim = 181
            Case 145 : cevrim = 65
            Case 146 : cevrim = 255
            Case 147 : cevrim = 48
            Case 148 : cevrim = 53
            Case 149 : cevrim = 90
            Case 150 : cevrim = 57
            Case 151 : cevrim = 228
            Case 152 : cevrim = 22
            Case 153 : cevrim = 252
            Case 154 : cevrim = 249
            Case 155 : cevrim = 75
            Case 156 : cevrim = 38
            Case 157 : cevrim = 14
            Case 158 : cevrim = 80
            Case 159 : cevrim = 211
            Case 160 : cevrim = 202
            Case 161 : cevrim = 162
            Case 162 : cevrim = 24
            Case 163 : cevrim = 42
            Case 164 : cevrim = 120
            Case 165 : cevrim = 187
            Case 166 : cevrim = 127
            Case 167 : cevrim = 21
            Case 168 : cevrim = 115
            Case 169 : cevrim = 225
            Case 170 : cevrim = 244
            Case 171 : cevrim = 94
            Case 172 : cevrim = 189
            Case 173 : cevrim = 116
            Case 174 : cevrim = 64
            Case 175 : cevrim = 95
            Case 176 : cevrim = 49
            Case 177 : cevrim = 39
            Case 178 : cevrim = 170
            Case 179 : cevrim = 43
            Case 180 : cevrim = 18
            Case 181 : cevrim = 76
            Case 182 : cevrim = 237
            Case 183 : cevrim = 93
            Case 184 : cevrim = 197
            Case 185 : cevrim = 55
            Case 186 : cevrim = 101
            Case 187 : cevrim = 124
            Case 188 : cevrim = 179
            Case 189 : cevrim = 229
            Case 190 : cevrim = 28
            Case 191 : cevrim = 194
            Case 192 : cevrim = 140
            Case 193 : cevrim = 174
            Case 194 : cevrim = 230
            Case 195 : cevrim = 238
            Case 196 : cevrim = 158
            Case 197 : cevrim = 231
            Case 198 : cevrim = 34
            Case 199 : cevrim = 242
            Case 200 : cevrim = 185
            Case 201 : cevrim = 141
            Case 202 : cevrim = 167
            Case 203 : cevrim = 245
            Case 204 : cevrim = 236
            Case 205 : cevrim = 164
            Case 206 : cevrim = 156
            Case 207 : cevrim = 145
            Case 208 : cevrim = 218
            Case 209 : cevrim = 137
            Case 210 : cevrim = 7
            Case 211 : cevrim = 109
            Case 212 : cevrim = 58
            Case 213 : cevrim = 132
            Case 214 : cevrim = 2
            Case 215 : cevrim = 4
            Case 216 : cevrim = 98
            Case 217 : cevrim = 199
            Case 218 : cevrim = 32
            Case 219 : cevrim = 88
            Case 220 : cevrim = 106
            Case 221 : cevrim = 110
            Case 222 : cevrim = 226
            Case 223 : cevrim = 203
            Case 224 : cevrim = 67
            Case 225 : cevrim = 45
            Case 226 : cevrim = 166
            Case 227 : cevrim = 9
            Case 228 : cevrim = 23
            Case 229 : cevrim = 121
            Case 230 : cevrim = 175
            Case 231 : cevrim = 46
            Case 232 : cevrim = 41
            Case 233 : cevrim = 250
            Case 234 : cevrim = 99
            Case 235 : cevrim = 168
            Case 236 : cevrim = 180
            Case 237 : cevrim = 56
            Case 238 : cevrim = 36
            Case 239 : cevrim = 153
            Case 240 : cevrim = 54
            Case 241 : cevrim = 68
            Case 242 : cevrim = 165
            Case 243 : cevrim = 31
            Case 244 : cevrim = 159
            Case 245 : cevrim = 77
            Case 246 : cevrim = 154
            Case 247 : cevrim = 60
            Case 248 : cevrim = 103
            Case 249 : cevrim = 119
            Case 250 : cevrim = 155
            Case 251 : cevrim = 251
            Case 252 : cevrim = 72
            Case 253 : cevrim = 19
            Case 254 : cevrim = 220
            Case 255 : cevrim = 104
        End Select
    End Function

    ''' <summary>
    ''' Collects machine details into one newline-separated string: system directory, machine name,
    ''' drives, CPU registry values, BIOS and video BIOS values, and the OS version. Each read has
    ''' its own Try, so a failing item is simply left out and the rest still appear.
    ''' </summary>
    Function Reg_Oku() As String
        Dim MSG As String = ""

        Try
            MSG = Environment.SystemDirectory.ToString
        Catch ex As Exception
        End Try

        Try
            MSG &= vbNewLine & Environment.MachineName.ToString
        Catch ex As Exception
        End Try

        Try
            Dim LogicalDrives As String() = Environment.GetLogicalDrives
            MSG &= vbNewLine & String.Join(", ", LogicalDrives)
        Catch ex As Exception
        End Try

        Dim RegKey As Microsoft.Win32.RegistryKey
        RegKey = Microsoft.Win32.Registry.LocalMachine

        Try
            ' RegKey is replaced by the CPU subkey, so the following GetValue calls read from that
            ' key.
            RegKey = RegKey.OpenSubKey("HARDWARE\\DESCRIPTION\\System\\CentralProcessor\\0")
            MSG = MSG & vbNewLine & RegKey.GetValue("ProcessorNameString")
        Catch ex As Exception
        End Try

        Try
            MSG = MSG & vbNewLine & RegKey.GetValue("~MHz")
        Catch ex As Exception
        End Try

        Try
            MSG = MSG & vbNewLine & RegKey.GetValue("Identifier")
        Catch ex As Exception
        End Try

        Try
            MSG = MSG & vbNewLine & RegKey.GetValue("Update Status")
        Catch ex As Exception
        End Try

        Try
            MSG = MSG & vbNewLine & RegKey.GetValue("VendorIdentifier")
        Catch ex As Exception
        End Try

        ' This subkey is opened outside any Try; the individual reads below are each guarded.
        Dim RegKey1 As Microsoft.Win32.RegistryKey
        RegKey1 = Microsoft.Win32.Registry.LocalMachine
        RegKey1 = RegKey1.OpenSubKey("HARDWARE\\DESCRIPTION\\System")

        Try
            MSG = MSG & vbNewLine & RegKey1.GetValue("SystemBiosDate")
        Catch ex As Exception
        End Try

        Try
            ' The BIOS version values are joined with ", " so the string stays on one line.
            MSG = MSG & vbNewLine & String.Join(", ", RegKey1.GetValue("SystemBiosVersion"))
        Catch ex As Exception
        End Try

        Try
            MSG = MSG & vbNewLine & RegKey1.GetValue("VideoBiosDate")
        Catch ex As Exception
        End Try

        Try
            MSG = MSG & vbNewLine & String.Join(", ", RegKey1.GetValue("VideoBiosVersion"))
        Catch ex As Exception
        End Try

        Try
            MSG = MSG & vbNewLine & Environment.OSVersion.ToString
        Catch ex As Exception
        End Try

        ' Single quotes are doubled so the text can be placed inside a SQL string literal.
        MSG = MSG.Replace("'", "''")
        Return MSG
    End Function
    ''' <summary>
    ''' Result of Vol_Seri_Nosu: the volume label, the serial as text after the offset is added, and
    ''' the MD5_Hesapla hash of that text.
    ''' </summary>
    Public Class Vol_Bilgi
        Public Vol_Adi As String
        Public Vol_Nosu As String
        Public Vol_Md5 As String
    End Class
    ''' <summary>
    ''' Reads the volume serial of the drive the executable runs from and returns it in a Vol_Bilgi
    ''' together with its hash and the volume label.
    ''' </summary>
    Function Vol_Seri_Nosu() As Vol_Bilgi
        Dim VL As String
        Dim VL_Ad As New Vol_Bilgi
        VL = ""

        VL = Application.ExecutablePath
        ' Only the first character of the executable path is kept, taken as the drive letter, and
        ' used below as "<letter>:\".
        VL = Mid(VL, 1, 1)

        Dim bindy As Int32
        Dim MaxUzunluk As Int32
        Dim SYStemtype As Int32
        Dim clBuffer As New StringBuilder(260)
        Dim clBuffer1 As New StringBuilder(260)

        GetVolumeInformation(VL & ":\", clBuffer, 260, bindy, MaxUzunluk, SYStemtype, clBuffer1, 260)
        ' A fixed offset is added before the serial becomes text, so Vol_Nosu and Vol_Md5 are
        ' derived from the shifted number. Changing the offset changes every hash compared in
        ' Lisan_Aktivasyon.
        bindy = bindy + 1453
        VL_Ad.Vol_Nosu = bindy.ToString
        VL_Ad.Vol_Md5 = MD5_Hesapla(VL_Ad.Vol_Nosu)
        VL_Ad.Vol_Adi = clBuffer.ToString
        Return VL_Ad
    End Function
    ''' <summary>
    ''' Returns True when the registry "Terminal" value equals the Vol_Md5 of the current drive. A
    ''' missing key or value raises inside the Try and returns False.
    ''' </summary>
    Function Lisan_Aktivasyon() As Boolean
        Dim RegKey As Microsoft.Win32.RegistryKey
        Dim KOD, PAW, VN, TES As String
        Dim VLD As New Vol_Bilgi
        Dim VM As Integer = 0

        RegKey = Microsoft.Win32.Registry.LocalMachine
        KOD = ""
        PAW = ""
        VN = ""
        TES = ""

        Try
            RegKey = RegKey.OpenSubKey("SOFTWARE\\E-YAZ\\TELNEVIK")
            KOD = RegKey.GetValue("Lisans_Kodu")
            PAW = RegKey.GetValue("Lisans_Sifre")
            VN = RegKey.GetValue("Terminal")
            TES = RegKey.GetValue("Tescil")
        Catch ex As Exception
            Return False
        End Try
        VLD = Vol_Seri_Nosu()
        ' The result depends only on this comparison with the Terminal value.
        If VLD.Vol_Md5 <> VN Then
            Return False
        End If
        Return True
    End Function

    Function X_EXE_Yolu() As String
        X_EXE_Yolu = ""
        Dim Yl As String = ""
        Dim I As Integer = 0
        Dim K As Integer = 0

        Yl = Application.ExecutablePath
        K = Len(Yl)
        For I = K To 1 Step -1
            If Mid(Yl, I, 1) = "\" Then
                Exit For
            End If
        Next
        Yl = Mid(Yl, 1, I)
        X_EXE_Yolu = Yl
    End Function

    ''' <summary>
    ''' Replaces eyazdll4.dll next to the executable. It removes any old archive or temp file,
    ''' downloads a new archive, renames the current DLL to .tmp and starts winrar to extract the
    ''' archive there. The program must be restarted afterwards.
    ''' </summary>
    Public Sub DLL_Download()
        Cursor.Current = Cursors.WaitCursor
        Dim TWC As System.Net.WebClient
        Dim Dosya_Yolu As String = ""
        Dosya_Yolu = X_EXE_Yolu()

        ' Kill raises when the file is absent; the empty Catch lets a first run continue.
        Try
            Kill(Dosya_Yolu & "eyazdll4.rar")
        Catch ex As Exception
        End Try

        Try
            Kill(Dosya_Yolu & "eyazdll4.tmp")
        Catch ex As Exception
        End Try

        TWC = New System.Net.WebClient
        Try
            TWC.DownloadFile("https://updates.example/dosyalar/eyazdll4.rar", Dosya_Yolu & "eyazdll4.rar")
        Catch Ex As System.Net.WebException
            MsgBox(Ex.Message)
            Exit Sub
        End Try
        ' The loaded DLL is renamed out of the way so the extracted copy can take its name.
        Rename(Dosya_Yolu & "eyazdll4.dll", Dosya_Yolu & "eyazdll4.tmp")
        Try
            ' Builds the extraction target argument as a quoted folder; an empty path adds no
            ' target.
            Dim Hedef As String = If(Dosya_Yolu = "", "", " """ & Dosya_Yolu & "\""")
            ' Process.Start returns without waiting, so the final message can appear while
            ' extraction is still running.
            Process.Start("winrar.exe", " x """ & Dosya_Yolu & "eyazdll4.rar""" & Hedef)
        Catch ex As Exception
            MsgBox("HATA : " & ex.Message)
            Exit Sub
        End Try
        Cursor.Current = Cursors.Default
        MessageBox.Show("Dll İnternetten İndirildi. Programı Yeniden Çalıştırınız.", "eyazdll4.dll Güncellemesi")
    End Sub

    ''' <summary>
    ''' Returns the connection string with any password replaced by asterisks, for logging. A string
    ''' that SqlConnectionStringBuilder cannot parse gives "".
    ''' </summary>
    Function Sifresiz_Baglanti(ByVal Baglanti As String) As String
        Try
            Dim SB As New SqlConnectionStringBuilder(Baglanti)
            If SB.Password <> "" Then SB.Password = "*****"
            Return SB.ConnectionString
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Appends every SQL_RC entry to ERR.LOG in the current directory: time, message, masked
    ''' connection and statement, between BEGIN and END marker lines.
    ''' </summary>
    Sub Log_Yaz()
        Dim I As Long = 0
        Dim ID As Integer = 0
        ' FreeFile supplies an unused file number for FileOpen in append mode, so earlier log
        ' content is kept.
        ID = FreeFile()
        FileOpen(ID, "ERR.LOG", OpenMode.Append)

        For I = 0 To SQL_RC.Count - 1
            WriteLine(ID, "<BEGIN>----------------------------------------------------------------------------------------------------")
            WriteLine(ID, SQL_RC.Item(I).Hata_Zaman)
            WriteLine(ID, SQL_RC.Item(I).Hata_Metni)
            WriteLine(ID, Sifresiz_Baglanti(SQL_RC.Item(I).Hata_SQL_Baglantisi))
            WriteLine(ID, SQL_RC.Item(I).Hata_SQL_Cumlesi)
            WriteLine(ID, "<END>----------------------------------------------------------------------------------------------------")
        Next
        FileClose(ID)
    End Sub
    ''' <summary>
    ''' Endless polling loop, so it must run on its own thread. Every 100 ms it copies the error in
    ''' X_SQL_HATASI into SQL_RC.
    ''' </summary>
    Sub SQL_Hatalarini_Yakala()
        While True
            ' Above 4096 entries the list is written to the log and emptied, which caps its size.
            If SQL_RC.Count > 4096 Then
                Log_Yaz()
                SQL_RC.Clear()
            End If
            Dim X As New SQL_Hatalari
            X.Temizle()
            X.Hata_Id = X_SQL_HATASI.Hata_Id
            X.Hata_Kodu = X_SQL_HATASI.Hata_Kodu
            X.Hata_Metni = X_SQL_HATASI.Hata_Metni
            X.Hata_Zaman = X_SQL_HATASI.Hata_Zaman
            X.Hata_SQL_Baglantisi = X_SQL_HATASI.Hata_SQL_Baglantisi
            X.Hata_SQL_Cumlesi = X_SQL_HATASI.Hata_SQL_Cumlesi
            X.Hata_SQL_Hata_SYNC = X_SQL_HATASI.Hata_SQL_Hata_SYNC
            ' Only errors with both a sync value and a connection string are recorded.
            If X.Hata_SQL_Hata_SYNC <> "" And X.Hata_SQL_Baglantisi <> "" Then
                If SQL_RC.Count = 0 Then
                    SQL_RC.Add(X)
                    X_SQL_HATASI.Temizle()
                Else
                    ' A repeat of the last recorded sync value is skipped, and X_SQL_HATASI is
                    ' then not cleared either. The same error polled again is therefore not added
                    ' twice.
                    If X.Hata_SQL_Hata_SYNC <> SQL_RC.Item(SQL_RC.Count - 1).Hata_SQL_Hata_SYNC Then
                        SQL_RC.Add(X)
                        X_SQL_HATASI.Temizle()
                    End If
                End If
            End If

            Threading.Thread.Sleep(100)
        End While
    End Sub
    ''' <summary>
    ''' Prints document TUR/ID. "Dot" sends it to MAT.YAZDIR with sfatyaz.bat; "Grafik" fills a
    ''' report from the fis.sql or bfis.sql template and shows it through FR_Goster. In ONLINE mode,
    ''' a "FIS" print runs against the local connection and prefixes, which are restored at
    ''' Baglanti_Geri.
    ''' </summary>
    Sub Fatura_Bas(ByVal CIKTI_TURU As String, ByVal TUR As Long, ByVal ID As Long, ByVal Sat_Birlestir As Boolean, ByVal Direk_Yazdir As Boolean, ByVal FIS_RAPOR As String)
        Dim MAT As New sinifmatbu
        Dim SQL As String = ""
        Dim DT As New DataTable
        Dim DTR As New DataTable
        Dim DTR1 As New DataTable
        Dim CARIID As Long = 0
        Dim DTS As New DataTable
        Dim SHID As Long = 0

        Dim Durum As Integer = 0
        Dim SAY As Long = 0

        Dim DTH, DTR2 As New DataTable
        Dim SQL_C, SQL_T, SQL_W As String
        Dim Gc, XSORGU As String
        Dim B_T_SQL, B_T_FISLER, B_T_STOKLAR As String

        B_T_SQL = ""
        B_T_FISLER = ""
        B_T_STOKLAR = ""

        SQL_C = ""
        SQL_T = ""
        SQL_W = ""
        Gc = ""
        XSORGU = ""

        ' The online connection and prefixes are saved first so that Baglanti_Geri can put them
        ' back.
        If B_DURUM = "ONLINE" Then
            B_T_SQL = B_SQL
            B_T_FISLER = KUL.tfrm
            B_T_STOKLAR = KUL.tper

            If FIS_RAPOR = "FIS" Then
                B_SQL = L_SQL
                KUL.tfrm = KUL.tfrm_L
                KUL.tper = KUL.tper_L
            End If
        End If

        ' Sets a list caption and a 'C' or 'G' letter for each document type; unknown types get
        ' the purchase caption and an empty letter.
        Select Case TUR

            Case 10, 75, 70, 11
                XSORGU = "Gönderilen Ürünlerin Listesi"
                Gc = "C"

            Case 12, 13
                XSORGU = "Gönderilen İade Ürünlerin Listesi"
                Gc = "G"

            Case 14
                XSORGU = "Gönderilen Hizmet Listesi"
                Gc = "C"

            Case 15
                XSORGU = "Gönderilen Proforma Listesi"
                Gc = "C"

            Case 16
                XSORGU = "Gönderilen Fiyat Farkı Listesi"
                Gc = "C"

            Case 17
                XSORGU = "Alınan Ürünlerin Listesi"
                Gc = "G"

            Case 18
                XSORGU = "Alınan Hizmet Listesi"
                Gc = "G"

            Case 19
                XSORGU = "Alınan Proforma Listesi"
                Gc = "G"

            Case 20
                XSORGU = "Alınan İade Listesi"
                Gc = "C"

            Case 21
                XSORGU = "Alınan Fiyat Farkı Listesi"
                Gc = "G"

            Case 22
                XSORGU = "Alınan Müstahsil Listesi"
                Gc = "G"

            Case Else
                XSORGU = "Alınan Ürünlerin Listesi"
        End Select

        SQL = ""
        SQL = "SELECT a_tur, a_id, a_yazsay, a_cari_id"
        SQL = SQL & " FROM " & KUL.tper & "stkhmas"
        SQL = SQL & " WHERE (a_tur = " & TUR & ") AND (a_id = " & ID & ")"
        ' The current print count a_yazsay is read here so the update below can add one to it.
        DT = SQL_TABLO(SQL, "T", False, False, False)
        CARIID = NULN(DT, 0, "a_cari_id")

        ' Every call counts as one print, whichever output type follows.
        SQL = "Update " & KUL.tper & "stkhmas"
        SQL = SQL & " SET a_yazsay = " & NULN(DT, 0, "a_yazsay") + 1
        SQL = SQL & " WHERE (a_tur = " & TUR & ") AND (a_id = " & ID & ")"
        SQL_KOS(SQL, False)


        ' With merging on, MAT and the template choice (bfis.sql) both use merged lines.
        If Sat_Birlestir = True Then MAT.satir_birlestir = True
        If CIKTI_TURU = "Dot" Then
            MAT.YAZDIR(TUR, ID, "sfatyaz.bat")
        End If

        If CIKTI_TURU = "Grafik" Then
            If Sat_Birlestir Then
                If VAR_MI("bfis.sql") Then
                    SQL = System.IO.File.ReadAllText("bfis.sql")
                    ' The longer prefix "tbl_001_01_" must be replaced before "tbl_001_", because
                    ' the shorter one is its beginning and would otherwise rewrite part of it.
                    SQL = SQL.Replace("tbl_001_01_", KUL.tper)
                    SQL = SQL.Replace("tbl_001_", KUL.tfrm)
                    SQL = SQL.Replace("<#01fisturu#>", TUR)
                    SQL = SQL.Replace("<#02fisnosu#>", ID)
                Else
                    MKUTU("Tasarım SQL Cümlesi Bulunamadı", "T", "Uyarı")
                    GoTo Baglanti_Geri
                End If
            Else
                If VAR_MI("fis.sql") Then
                    SQL = System.IO.File.ReadAllText("fis.sql")
                    SQL = SQL.Replace("tbl_001_01_", KUL.tper)
                    SQL = SQL.Replace("tbl_001_", KUL.tfrm)
                    SQL = SQL.Replace("<#01fisturu#>", TUR)
                    SQL = SQL.Replace("<#02fisnosu#>", ID)
                Else
                    MKUTU("Tasarım SQL Cümlesi Bulunamadı", "T", "Uyarı")
                    GoTo Baglanti_Geri
                End If
            End If

            ' The same query fills two tables, passed to the report as R_VERI and R_VERI1.
            DTS = SQL_TABLO(SQL, "VERI", True, True, True)
            DTR = SQL_TABLO(SQL, "VERI", True, True, True)
            Dim R As New FR_Goster
            R.R_TUR = "DATA1"
            R.R_DOSYA = "r_fat_sat_10.frx"
            R.R_VERI = DTS
            R.R_VERI1 = DTR
            R.R_SQL = ""
            ' R_YAZDIR is set to the opposite of Direk_Yazdir.
            If Direk_Yazdir = False Then
                R.R_YAZDIR = True
            Else
                R.R_YAZDIR = False
            End If
            Try
                R.Show()
            Catch ex As Exception
            End Try
        End If
        ' A missing template SQL file comes here too, so the connection is put back either way.
Baglanti_Geri:
        ' In ONLINE mode the saved values are always put back; when FIS_RAPOR was not "FIS" they
        ' were never changed, so this reassigns the same values.
        If B_DURUM = "ONLINE" Then
            B_SQL = B_T_SQL
            KUL.tfrm = B_T_FISLER
            KUL.tper = B_T_STOKLAR
        End If

    End Sub

    ''' <summary>
    ''' Fills KUL from the tbl_user row with a_id = 1 on CONSTR, then sets KUL.YETSUBE to the ids of
    ''' the branches linked to that user. KulFirma is the table prefix for the personnel, branch and
    ''' branch-user tables.
    ''' </summary>
    Public Sub Kul_Yetki_Yukle(ByVal CONSTR As String, ByVal KulFirma As String)
        Dim SQL As String
        Dim DT, DT1, DT2 As New DataTable
        SQL = "Select a_id, a_kod, a_adi, a_sifre, a_perid  "
        SQL &= " From tbl_user "
        SQL &= " Where a_id = 1"
        DT = SQL_TABLO(CONSTR, SQL, "T", False, False, False)
        KUL.KOD = NULN(DT, 0, "a_id")
        KUL.ADI = NULA(DT, 0, "a_adi")
        KUL.PERSONEL_ID = NULN(DT, 0, "a_perid")
        ' The personnel name is looked up by the user's a_perid in the personnel table under
        ' KulFirma.
        KUL.PERSONEL_ADI = VT_BILGI(KulFirma & "personel", "a_id", "a_adi", NULN(DT, 0, "a_perid"))
        SQL = ""
        SQL = "SELECT   Sube.a_id, Sube.a_adi"
        SQL = SQL & " FROM " & KulFirma & "sube_kul AS SubeKul INNER JOIN"
        SQL = SQL & " " & KulFirma & "sube AS Sube ON SubeKul.a_subeid = Sube.a_id"
        SQL = SQL & " WHERE SubeKul.a_userid=" & KUL.KOD
        SQL = SQL & " ORDER BY a_id"
        DT = SQL_TABLO(CONSTR, SQL, "T", False, False, False)
        ' Starting from "0" keeps the list non-empty. For example, branches 2 and 5 give "0,2,5",
        ' and a user with no branches gets "0".
        KUL.YETSUBE = "0"
        For I As Integer = 0 To DT.Rows.Count - 1
            KUL.YETSUBE &= "," & NULA(DT, I, "a_id")
        Next
    End Sub

    ''' <summary>
    ''' Queues MSG for the second screen by writing it at MG.stryazsay and advancing that index; it
    ''' does nothing unless IkinciEkran is True.
    ''' </summary>
    Sub ekran2_gonder(ByVal MSG As String)
        If IkinciEkran = True Then
            MG.str(MG.stryazsay) = MSG
            MG.stryazsay += 1
        End If
    End Sub
    ''' <summary>
    ''' Returns True when any open form's type name equals Frm's name. Only the short name is
    ''' compared, so same-named types in different namespaces also match.
    ''' </summary>
    Function IsFormOpen(ByVal Frm As Type) As Boolean
        For Each F As Form In Application.OpenForms
            If F.GetType.Name = Frm.Name Then
                Return True
            End If
        Next
        Return False
    End Function
End Module
