''' <summary>
''' Sends one stored document, picked by Tur and Id, to a cash register. FisKes checks the inputs
''' and uses KasaKod to choose between itemised and department-only mode, then hands off to
''' SybenoGonder. SybenoGonder reads the document's lines and its recorded payments with two SQL
''' queries. It calls FaturaKes or GiderPusulasi when needed, adds the lines and settles each
''' payment row on the device. It then pays any remainder in cash. The public properties must be set
''' before FisKes runs, and SybenoGonder can clear FisTur and repeat its whole pass.
''' </summary>
Public Class KasaIslem
    Public Property Tur As Integer
    Public Property Id As Integer
    Public Property SQL As String
    Public Property KasaKod As String
    ''' <summary>
    ''' Set by FisKes just before SybenoGonder runs. True makes the line query group by item name
    ''' and barcode, and sends each line's real quantity and an 18-character name. False groups by
    ''' a_ykasa and a_birim, and sends quantity 1 with no name. Calling SybenoGonder directly uses
    ''' whatever value was last set, which is False on a new object.
    ''' </summary>
    Private _StokAdi_KisimKod As Boolean

    ''' <summary>
    ''' Prefix put in front of the stok, cari and banka table names in the queries; tper is put in
    ''' front of stkhdet, stkhmas, faturakapat and nakitgc in the same way.
    ''' </summary>
    Public Property tfrm As String
    Public Property tper As String
    ''' <summary>
    ''' When nonzero, passed to sybenoKasa.IndirimUygula after the lines are accepted, and
    ''' subtracted from both running totals, so the final cash remainder shrinks by the same amount.
    ''' </summary>
    Public Property Puan As Double
    ''' <summary>
    ''' When False, SybenoGonder takes the FaturaKes/GiderPusulasi branch, which first demands a
    ''' TCKN or VKN on the buyer. It is read there through its backing field _fisTur. It is set to
    ''' False when the device reports code 2067 and the user agrees, after which the pass repeats.
    ''' </summary>
    Public Property FisTur As Boolean
    ''' <summary>
    ''' GPSeriNo through GPStopaj go to sybenoKasa.GiderPusulasi whenever Tur is 12, in the order
    ''' GPAdSoyad, GPAdres, GPUnvan, GPSatici, GPSeriNo, GPSira, GPStopaj.
    ''' </summary>
    Public Property GPSeriNo As String
    Public Property GPSira As String
    Public Property GPUnvan As String
    Public Property GPAdres As String
    Public Property GPAdSoyad As String
    Public Property GPSatici As String
    Public Property GPStopaj As UInt16

    ''' <summary>
    ''' Returns False without touching the device when Tur or Id is 0 or when SQL or KasaKod is
    ''' empty. A KasaKod other than the two handled codes also yields False, but it still reaches
    ''' the lines that hide the waiting form.
    ''' </summary>
    Public Function FisKes() As Boolean
        FisKes = False
        Dim sonuc As Boolean = False
        'KASA MODELLERI
        If Tur = 0 Or Id = 0 Or SQL = "" Or KasaKod = "" Then Return FisKes
        ' SYBENOSTOKADI sends item names and quantities. SYBENOKDV sends department totals
        ' only. Any other code returns False.
        Select Case KasaKod
            Case "SYBENOKDV"
                _StokAdi_KisimKod = False
                sonuc = SybenoGonder()
            Case "SYBENOSTOKADI"
                _StokAdi_KisimKod = True
                sonuc = SybenoGonder()
        End Select
        ' The waiting form is hidden and stopped after the device work, whatever SybenoGonder
        ' returned; the early input check above returns before reaching this.
        ObnoVio.WaitingForm.IsVisible = False
        ObnoVio.WaitingForm.StopX()

        Return sonuc

    End Function

    ''' <summary>
    ''' Returns True when the lines and all payments went through, or when the Z-number check ends
    ''' the method with a message. Returns False as soon as a query, device step or dialog fails.
    ''' The While loop runs once in the normal case. It repeats only when the device answers code
    ''' 2067 and the user agrees to switch to the FaturaKes branch.
    ''' </summary>
    Public Function SybenoGonder() As Boolean
        ' Donuscode is shared by the payment lambdas below, so each card row reads the result of
        ' its own device call from it.
        Dim satisDonusKodu As ObnoVio.SybenoDonusKodu
        Dim Donuscode As ObnoVio.SybenoDonusKodu
        Dim cpbb As Boolean
        Dim tefb As Boolean
        Dim bb As Integer
        Dim NTIadeGerekli As Boolean
        Dim hidayetAdisyon As Boolean
        ' Payment rows of the document, one per a_sira, bank and kasa group. They are filled
        ' inside the loop and used after it, where the first row absorbs any rounding difference.
        Dim lastReportNeed As DataTable
        Dim itt As Integer
        ' Starts as the sum of line totals, then loses Puan and every payment, ending as the gap
        ' that is moved onto the first payment row.
        Dim ToplamSatirTutar As Double
        ' Sum of the 2-decimal prices actually sent to the device; the final cash remainder ytutar
        ' is derived from it.
        Dim toplamtutar As Double

        ' Each pass rebuilds every query and table from scratch, so a repeat after code 2067
        ' rereads the document and reconnects if needed.
        While True
            Dim kur(100, 2) As Double
            Dim satirsayisi As Integer = 0
            Dim sozlesmeid As String = ""
            Dim kisimid As Integer = 0
            Dim dtberikmas As DataTable = New DataTable
            Dim sorgu As String = ""
            Dim bno As String = ""
            Dim reshstNO As String = ""

            Dim CariKimlik As String = String.Empty
            ObnoVio.SybenoGenel.WindowsMessageBoxKullan = True

            ' Me.SQL is handed to eyaz.eyazdll4.B_SQL before any query in the pass runs.
            eyaz.eyazdll4.B_SQL = Me.SQL
            'Cihaz bağlı kontrolü yapılacak
            If Not sybenoKasa.IsBaglandi Then
                ' A nonzero result from CihazaBaglan ends the method with False; zero lets the
                ' pass continue.
                If (sybenoKasa.CihazaBaglan = 0) Then

                Else
                    Return False
                End If
            End If

            Dim sql2 As String

            ' Itemised mode: one row per item name, barcode, unit, barcode type and a_ykasa, with
            ' a_tutar rounded to 2 decimals and a_tutar2 to 5.
            If Me._StokAdi_KisimKod Then
                sql2 = vbNewLine
                sql2 = "SELECT MAS.a_bno AS BelgeNo,Stok.a_ykasa,stok.a_adi,stok.a_barkod,stok.a_birim,stok.a_bartip,  SUM(DET.a_mik) AS adet,"
                ' For Tur 70, a_brmfiy is taken before VAT: quantity times price times each
                ' discount factor (1 - rate/100) times (1 + a_kdv/100). Example: quantity 3 at 10
                ' with a_isk 10 and a_kdv 20 gives 3 × 10 × 0.9 × 1.2 = 32.4.
                If Tur = 70 Then
                    sql2 &= " ROUND(SUM(DET.a_mik * a_brmfiy * (1 - (a_isk / 100)) * (1 - (a_isk1 / 100)) * (1 - (a_isk2 / 100)) * (1 - (a_isk3 / 100)) * (1 - (a_isk4 / 100)) * (1 - (a_isk5 / 100)) * (1 - (a_gsisko / 100)) * (1 + (a_kdv / 100))),2) as a_tutar," & vbNewLine
                    sql2 &= " ROUND(SUM(DET.a_mik * a_brmfiy * (1 - (a_isk / 100)) * (1 - (a_isk1 / 100)) * (1 - (a_isk2 / 100)) * (1 - (a_isk3 / 100)) * (1 - (a_isk4 / 100)) * (1 - (a_isk5 / 100)) * (1 - (a_gsisko / 100)) * (1 + (a_kdv / 100))),5) as a_tutar2" & vbNewLine
                Else
                    ' Other types first strip VAT from a_brmfiy, then apply the discounts and add
                    ' VAT back. Example: quantity 3 at 10 with a_isk 10 and a_kdv 20 gives 3 × (10
                    ' / 1.2) × 0.9 × 1.2 = 27.
                    sql2 &= " ROUND(SUM(DET.a_mik * (a_brmfiy / (1 + (a_kdv / 100)) * (1 - (a_isk / 100)) * (1 - (a_isk1 / 100)) * (1 - (a_isk2 / 100)) * (1 - (a_isk3 / 100)) * (1 - (a_isk4 / 100)) * (1 - (a_isk5 / 100)) * (1 - (a_gsisko / 100)) * (1 + (a_kdv / 100)))),2) as a_tutar," & vbNewLine
                    sql2 &= " ROUND(SUM(DET.a_mik * (a_brmfiy / (1 + (a_kdv / 100)) * (1 - (a_isk / 100)) * (1 - (a_isk1 / 100)) * (1 - (a_isk2 / 100)) * (1 - (a_isk3 / 100)) * (1 - (a_isk4 / 100)) * (1 - (a_isk5 / 100)) * (1 - (a_gsisko / 100)) * (1 + (a_kdv / 100)))),5) as a_tutar2" & vbNewLine
                End If

                sql2 &= ",Cari.a_tckimlik AS CariTCKN,Cari.a_vn AS CariVKN , Cari.a_efatkontrol AS Efatura" & vbNewLine
                sql2 &= " FROM   " & vbNewLine
                sql2 &= " " & tper & "stkhdet AS DET INNER JOIN " & vbNewLine
                sql2 &= " " & tper & "stkhmas AS MAS ON DET.a_id = MAS.a_id AND DET.a_tur = MAS.a_tur INNER JOIN " & vbNewLine
                sql2 &= " " & tfrm & "stok AS Stok ON DET.a_stok_id = Stok.a_id INNER JOIN " & vbNewLine
                sql2 &= " " & tfrm & "cari AS Cari ON DET.a_cari_id = Cari.a_id" & vbNewLine
                ' Only lines of this Tur and Id with a null a_refsira are read. The HAVING clause
                ' then drops groups whose DET.a_tutar sum is zero or negative.
                sql2 &= " WHERE  (DET.a_tur = " & Me.Tur & ") AND (DET.a_id = " & Me.Id & ") AND (DET.a_refsira IS NULL)" & vbNewLine
                sql2 &= " GROUP BY Stok.a_ykasa,Stok.a_adi,stok.a_barkod,stok.a_birim,stok.a_bartip,MAS.a_bno,Cari.a_tckimlik,Cari.a_vn , Cari.a_efatkontrol " & vbNewLine
                sql2 &= " HAVING (SUM(DET.a_tutar) > 0)" & vbNewLine

            Else
                ' Department mode: name, barcode and barcode type come back as empty strings, and
                ' rows group only by a_ykasa and a_birim. All lines of one department and unit
                ' therefore merge into one row, with both amounts rounded to 5 decimals.
                sql2 = vbNewLine
                sql2 = "SELECT MAS.a_bno AS BelgeNo,Stok.a_ykasa,'' as a_adi,'' as a_barkod,stok.a_birim,'' as a_bartip, SUM(DET.a_mik) AS adet,"
                If Tur = 70 Then
                    sql2 &= " ROUND(SUM(DET.a_mik * a_brmfiy * (1 - (a_isk / 100)) * (1 - (a_isk1 / 100)) * (1 - (a_isk2 / 100)) * (1 - (a_isk3 / 100)) * (1 - (a_isk4 / 100)) * (1 - (a_isk5 / 100)) * (1 - (a_gsisko / 100)) * (1 + (a_kdv / 100))),5) as a_tutar," & vbNewLine
                    sql2 &= " ROUND(SUM(DET.a_mik * a_brmfiy * (1 - (a_isk / 100)) * (1 - (a_isk1 / 100)) * (1 - (a_isk2 / 100)) * (1 - (a_isk3 / 100)) * (1 - (a_isk4 / 100)) * (1 - (a_isk5 / 100)) * (1 - (a_gsisko / 100)) * (1 + (a_kdv / 100))),5) as a_tutar2" & vbNewLine
                Else
                    sql2 &= " ROUND(SUM(DET.a_mik * (a_brmfiy / (1 + (a_kdv / 100)) * (1 - (a_isk / 100)) * (1 - (a_isk1 / 100)) * (1 - (a_isk2 / 100)) * (1 - (a_isk3 / 100)) * (1 - (a_isk4 / 100)) * (1 - (a_isk5 / 100)) * (1 - (a_gsisko / 100)) * (1 + (a_kdv / 100)))),5) as a_tutar," & vbNewLine
                    sql2 &= " ROUND(SUM(DET.a_mik * (a_brmfiy / (1 + (a_kdv / 100)) * (1 - (a_isk / 100)) * (1 - (a_isk1 / 100)) * (1 - (a_isk2 / 100)) * (1 - (a_isk3 / 100)) * (1 - (a_isk4 / 100)) * (1 - (a_isk5 / 100)) * (1 - (a_gsisko / 100)) * (1 + (a_kdv / 100)))),5) as a_tutar2" & vbNewLine
                End If

                sql2 &= ",Cari.a_tckimlik AS CariTCKN,Cari.a_vn AS CariVKN , Cari.a_efatkontrol AS Efatura " & vbNewLine
                sql2 &= " FROM   " & vbNewLine
                sql2 &= " " & tper & "stkhdet AS DET INNER JOIN " & vbNewLine
                sql2 &= " " & tper & "stkhmas AS MAS ON DET.a_id = MAS.a_id AND DET.a_tur = MAS.a_tur INNER JOIN " & vbNewLine
                sql2 &= " " & tfrm & "stok AS Stok ON DET.a_stok_id = Stok.a_id INNER JOIN " & vbNewLine
                sql2 &= " " & tfrm & "cari AS Cari ON DET.a_cari_id = Cari.a_id" & vbNewLine
                sql2 &= " WHERE  (DET.a_tur = " & Me.Tur & ") AND (DET.a_id = " & Me.Id & ") AND (DET.a_refsira IS NULL) " & vbNewLine
                sql2 &= " GROUP BY MAS.a_bno,Stok.a_ykasa,stok.a_birim,Cari.a_tckimlik,Cari.a_vn , Cari.a_efatkontrol " & vbNewLine
                sql2 &= " HAVING (SUM(DET.a_tutar) > 0)" & vbNewLine
            End If

            ' Later reads from this table go by the aliases above (BelgeNo, adet, a_tutar,
            ' a_tutar2, CariTCKN, CariVKN, Efatura), so renaming one breaks those reads.
            dtberikmas = eyaz.eyazdll4.SQL_TABLO(sql2, "T", False, False, False)
            ToplamSatirTutar = 0
            Dim ToplamSatirTutar2 As Double = 0
            Dim hatali As Boolean = False

            ' Both totals run over every returned row, including rows later skipped for a
            ' non-positive a_tutar.
            For i As Integer = 0 To dtberikmas.Rows.Count - 1
                ToplamSatirTutar += eyaz.eyazdll4.NULD(dtberikmas, i, "a_tutar")
                ToplamSatirTutar2 += eyaz.eyazdll4.NULD(dtberikmas, i, "a_tutar2")
            Next

            ' When the 2-decimal amounts do not add up to the 5-decimal total, the 5-decimal
            ' figures are used for the total and, through hatali, for each line's price. Example:
            ' two lines of 1.004 give 1.00 + 1.00 = 2.00 against 2.008, so the total becomes
            ' 2.008.
            If ToplamSatirTutar2 <> ToplamSatirTutar Then ToplamSatirTutar = ToplamSatirTutar2 : hatali = True

            sorgu = ""

            Try
                ' Reads the payments tied to this document. It takes faturakapat rows for this Tur
                ' and Id, excluding a_etur 23, joins them to nakitgc and sums them per a_sira,
                ' bank and kasa. The bank name and code are added when a bank is set.
                Dim sql4 As String = vbTab & "SELECT  " & vbNewLine
                sql4 &= vbTab & "FKPT.a_sira, NGC.a_banka_id,NGC.a_kasa_id,COUNT(1) AS hareketSayisi ,ROUND(SUM(NGC.a_mebla),2) AS a_tutar,BNK.a_adi AS BankaAdi,BNK.a_kod AS BankaKodu  " & vbNewLine
                sql4 &= vbTab & "FROM " & tper & "faturakapat AS FKPT  " & vbNewLine
                sql4 &= vbTab & "INNER JOIN " & tper & "nakitgc AS NGC  " & vbNewLine
                sql4 &= vbTab & vbTab & "ON NGC.a_id = FKPT.a_eid AND NGC.a_tur =  FKPT.a_etur " & vbNewLine
                sql4 &= vbTab & "LEFT OUTER JOIN " & tfrm & "banka AS BNK  " & vbNewLine
                sql4 &= vbTab & vbTab & "ON NGC.a_banka_id = BNK.a_id " & vbNewLine
                sql4 &= vbTab & "WHERE " & vbNewLine
                sql4 &= vbTab & " FKPT.a_etur <> 23 AND FKPT.a_ftur = " & Tur.ToString & " And a_fid = " & Id.ToString & vbNewLine
                sql4 &= vbTab & "GROUP BY  " & vbNewLine
                sql4 &= vbTab & vbTab & "FKPT.a_sira,NGC.a_banka_id,NGC.a_kasa_id,BNK.a_adi,BNK.a_kod " & vbNewLine

                lastReportNeed = eyaz.eyazdll4.SQL_TABLO_2005(sql4)
                Dim kr As List(Of DataRow)
                ' A DBNull a_banka_id becomes an empty string through ToString, so the length test
                ' keeps only rows that have a bank.
                kr = lastReportNeed.AsEnumerable().ToList().Where(Function(sr) sr.Item("a_banka_id").ToString() IsNot Nothing And sr.Item("a_banka_id").ToString().Length > 0).ToList
                Dim bankaodemevar As Boolean = False
                kr.ForEach(Sub(st)
                               ' The first three characters of BankaKodu, lower-cased, pick the
                               ' handling. YemekCeki is called at most once even when several rows
                               ' start with yck. A code shorter than three characters makes
                               ' Substring throw, and the Catch below turns that into a message
                               ' and False.
                               If st.Item("BankaKodu").ToString().Substring(0, 3).ToLower() = "yck" Then
                                   If bankaodemevar = False Then
                                       sybenoKasa.YemekCeki()
                                       bankaodemevar = True
                                   End If
                               Else

                               End If
                           End Sub)
            Catch ex As Exception
                ' Any failure in the payment query or the loop above shows the exception text and
                ' stops with False before anything is sent as a line.
                eyaz.eyazdll4.MKUTU(ex.Message, "T", "Hata")
                Return False
            End Try


            Dim ct As Integer = 0
            ' Reset on every pass; only the Z-number check below sets it True, and that path
            ' returns at once.
            NTIadeGerekli = False
            ' Only a return (Tur 12) whose first payment row has a bank asks for the Z number. An
            ' empty or non-numeric entry repeats the prompt.
            If Me.Tur = 12 And eyaz.eyazdll4.NULD(lastReportNeed, 0, "a_banka_id") > 0 Then 'Pos varsa ZNO lazım
                ' The typed number is compared with the first value from ZBilgisi. With 41 there,
                ' entering 42 continues, 41 or 43 and above return True after the refund-by-card
                ' message, and 40 or lower returns False.
                Dim zetno As List(Of Integer) = sybenoKasa.ZBilgisi()
                Do
                    Dim ZNO As String = InputBox("Lütfen fişin altındaki ZNO(Başında 0 olmadan) girin:", "Metin Girişi")
                    Dim znoSayi As Integer
                    If Integer.TryParse(ZNO, znoSayi) Then
                        If zetno(0) + 1 = znoSayi Then
                            NTIadeGerekli = False
                        Else
                            If zetno(0) <= znoSayi Then
                                NTIadeGerekli = True
                                eyaz.eyazdll4.MKUTU("Gün sonu alınmış. İade işlemi yapılması gerek. İade faturası oluşturuldu. POS üzerinden kart ile iade yapınız!", "T", "BİLGİ")
                                Return True
                            Else
                                eyaz.eyazdll4.MKUTU("Hatalı Giriş Yapıldı!", "T", "BİLGİ")
                                Return False
                            End If
                        End If
                        Exit Do
                    Else
                        eyaz.eyazdll4.MKUTU("Lütfen ZNO girişi yapın.", "T", "BİLGİ")
                    End If
                Loop
            End If

            'EArsiv faturası kesilecekse
            If Not _fisTur And (Not NTIadeGerekli) Then
                'VKN ve TCKN boşsa hata ver
                If Trim(eyaz.eyazdll4.NULA(dtberikmas, 0, "CariTCKN")) = String.Empty And Trim(eyaz.eyazdll4.NULA(dtberikmas, 0, "CariVKN")) = String.Empty Then
                    ' _fisTur is the backing field of the FisTur auto-property, so this branch
                    ' runs when FisTur is False. The TCKN and VKN are read from the first line row
                    ' only.
                    eyaz.eyazdll4.MKUTU("TCKN ve VKN alanlarının ikisi birden boş olamaz. Cari bilgilerini kontrol edip tahsilatı tekrar yapın !", "T", "Hata")
                    Return False
                End If

                Dim sonfatura As Byte
                sonfatura = 0

                ' sonfatura stays 0 when the company's FIRMA_EFatura is not positive. Otherwise it
                ' is 1 for a buyer whose Efatura value is 1 or 3, and 2 for any other value. It
                ' becomes the first argument of FaturaKes.
                If Convert.ToByte(eyaz.eyazdll4.KUL.FIRMA_EFatura) > 0 Then

                    If eyaz.eyazdll4.NULN(dtberikmas, 0, "Efatura") = 1 Or eyaz.eyazdll4.NULN(dtberikmas, 0, "Efatura") = 3 Then
                        sonfatura = 1
                    Else
                        sonfatura = 2
                    End If

                End If

                ' For Tur 12, ct becomes 1 and is later passed to SybenoUrunEkle for every line.
                ' Other types call FaturaKes with the document number and the buyer's IDs instead.
                If Tur = 12 Then
                    ct = 1
                    sybenoKasa.GiderPusulasi(GPAdSoyad, GPAdres, GPUnvan, GPSatici, GPSeriNo, GPSira, GPStopaj)
                Else
                    sybenoKasa.FaturaKes(sonfatura, eyaz.eyazdll4.NULA(dtberikmas, 0, "BelgeNo"), eyaz.eyazdll4.NULA(dtberikmas, 0, "CariTCKN"), eyaz.eyazdll4.NULA(dtberikmas, 0, "CariVKN"), 0)
                End If
            Else
                ' With FisTur True, only Tur 12 still calls GiderPusulasi; other types go straight
                ' to the item lines.
                If Tur = 12 And (Not NTIadeGerekli) Then
                    ct = 1
                    sybenoKasa.GiderPusulasi(GPAdSoyad, GPAdres, GPUnvan, GPSatici, GPSeriNo, GPSira, GPStopaj)
                End If
            End If

            toplamtutar = 0
            Dim fistable As DataTable
            fistable = New DataTable

            If Not NTIadeGerekli Then

                ' Columns that SybenoUrunEkle fills and Satis uses; after Satis, each row's Data
                ' text is searched for a bracketed code.
                fistable.Columns.Add("Line", GetType(Integer))
                fistable.Columns.Add("Command", GetType(String))
                fistable.Columns.Add("Data", GetType(String))
                fistable.Columns.Add("Result", GetType(String))

                Dim urun As String
                Dim elNo As Integer
                Dim fiyat As Double
                Dim adet As Double
                Dim sbrmK As String
                Dim iadeselect As ObnoVio.SybenoUrunBirim

                For i As Integer = 0 To dtberikmas.Rows.Count - 1
                    ' Lines with a zero or negative a_tutar are skipped. This test is on the row's
                    ' amount, while the query's HAVING tests the sum of DET.a_tutar.
                    If eyaz.eyazdll4.NULD(dtberikmas, i, "a_tutar") > 0 Then

                        fiyat = 0

                        If hatali Then
                            fiyat = eyaz.eyazdll4.NULD(dtberikmas, i, "a_tutar2")
                        Else
                            fiyat = eyaz.eyazdll4.NULD(dtberikmas, i, "a_tutar")
                        End If

                        elNo = eyaz.eyazdll4.NULN(dtberikmas, i, "a_ykasa")
                        adet = eyaz.eyazdll4.NULD(dtberikmas, i, "adet")
                        ' Padding to 18 characters and then taking the first 18 fixes every name
                        ' at exactly 18 characters, cutting longer ones; in department mode the
                        ' name is blank.
                        urun = eyaz.eyazdll4.NULA(dtberikmas, i, "a_adi").PadRight(18, " "c)
                        sbrmK = eyaz.eyazdll4.NULA(dtberikmas, i, "a_sbrm")

                        ' Quantities of one or more are sent by weight when the barcode type is
                        ' TERAZİ or the unit is KG, KİLOGRAM or KİLO, and by piece otherwise.
                        ' Quantities below one use Detay whatever the unit.
                        If adet >= 1 Then
                            If eyaz.eyazdll4.NULA(dtberikmas, i, "a_bartip") = "TERAZİ" Or eyaz.eyazdll4.NULA(dtberikmas, i, "a_birim") = "KG" Or eyaz.eyazdll4.NULA(dtberikmas, i, "a_birim") = "KİLOGRAM" Or eyaz.eyazdll4.NULA(dtberikmas, i, "a_birim") = "KİLO" Then
                                iadeselect = ObnoVio.SybenoUrunBirim.KG
                            Else
                                iadeselect = ObnoVio.SybenoUrunBirim.Adet
                            End If
                        ElseIf adet < 1 Then
                            iadeselect = ObnoVio.SybenoUrunBirim.Detay
                        End If
                        urun = urun.Substring(0, 18)
                        ' The price sent and added to toplamtutar is rounded to 2 decimals;
                        ' Math.Round rounds midpoints to even by default.
                        fiyat = Math.Round(fiyat, 2)

                        toplamtutar += fiyat

                        ' In department mode the device gets quantity 1 and no name, so each line
                        ' carries only the department number elNo and the amount.
                        sybenoKasa.SybenoUrunEkle(fistable, fiyat, ct, eyaz.eyazdll4.MyIf(_StokAdi_KisimKod, adet, 1), elNo, iadeselect, eyaz.eyazdll4.MyIf(_StokAdi_KisimKod, urun, Nothing), "", ObnoVio.ECurrency.TRY)

                    End If
                Next
            End If

            ' Tur 12 never calls Satis: the loop ends here and the method goes on to the discount
            ' and refund steps.
            If Tur = 12 Then Exit While

            satisDonusKodu = sybenoKasa.Satis(fistable)

            ' MesajAliminda and YaziciMesgul return False without cancelling; any other failure
            ' cancels the receipt first.
            If Not satisDonusKodu = ObnoVio.SybenoDonusKodu.Basarili Then
                If satisDonusKodu = ObnoVio.SybenoDonusKodu.MesajAliminda Then
                    Return False
                ElseIf satisDonusKodu = ObnoVio.SybenoDonusKodu.YaziciMesgul Then
                    eyaz.eyazdll4.MKUTU("Yazarkasa Meşgul yeniden deneyin.", "T", "Bilgi")
                    Return False
                Else
                    sybenoKasa.FisIptal()
                    Return False
                End If
            End If

            Dim intgerVal As Int32
            intgerVal = 0
            ' Finds the first row whose Data holds a nonzero integer between '[' and the next ']'.
            ' A row without brackets leaves strdata at "0". Example: 'x[2067]y' gives 2067.
            For i As Integer = 0 To fistable.Rows.Count - 1
                Dim strdata As String
                strdata = "0"
                Try
                    Dim hamVeri As String = eyaz.eyazdll4.NULA(fistable, i, "Data")
                    hamVeri = hamVeri.Substring(hamVeri.IndexOf("[") + 1, hamVeri.Length - hamVeri.IndexOf("[") - 1)
                    strdata = hamVeri.Substring(0, hamVeri.IndexOf("]"))
                Catch
                End Try
                Dim jValue As Integer
                jValue = Convert.ToInt32(strdata)
                If Not jValue = 0 Then intgerVal = jValue : Exit For
            Next
            If intgerVal <> 0 Then
                ' Code 2067 cancels the receipt and asks the user. Yes sets FisTur to False and
                ' repeats the pass through the FaturaKes branch, and No returns False. Any other
                ' nonzero code, or none at all, ends the loop and moves on to payments.
                If intgerVal = 2067 Then
                    Dim dialog1 As String
                    dialog1 = eyaz.eyazdll4.MKUTU("Fiş Limiti aşılıyor. Faturalı işleme geçmek ister misiniz?", "EH", "Bilgi")
                    sybenoKasa.FisIptal()
                    If dialog1 = eyaz.eyazdll4.XL_Evet Then
                        _fisTur = False
                    Else
                        Return False
                    End If
                Else
                    Exit While
                End If
            Else
                Exit While
            End If
        End While

        ' Runs after the lines are on the device and before any payment, so the discount is
        ' applied to the whole receipt.
        If Me.Puan <> 0 Then
            sybenoKasa.IndirimUygula(Me.Puan)

            ToplamSatirTutar -= Me.Puan
            toplamtutar -= Me.Puan
        End If

        Dim yemekCekiAlinacak As Double = 0
        Dim satir As Integer = 0
        ' Every payment row counts here, bank and kasa alike, so ytutar is what remains beyond the
        ' recorded payments and is paid in cash at the end. Example: 100.00 sent with payments of
        ' 60 gives ytutar 40, while payments of 100 give 0 and no final cash step.
        For satir = 0 To lastReportNeed.Rows.Count - 1
            ToplamSatirTutar -= eyaz.eyazdll4.NULD(lastReportNeed, satir, "a_tutar")
            yemekCekiAlinacak += eyaz.eyazdll4.NULD(lastReportNeed, satir, "a_tutar")
        Next

        toplamtutar = Math.Round(toplamtutar, 2)

        Dim ytutar As Double = toplamtutar - yemekCekiAlinacak

        ToplamSatirTutar = Math.Round(ToplamSatirTutar, 5)
        ToplamSatirTutar = ToplamSatirTutar * -1

        ' After the negation, ToplamSatirTutar holds payments minus lines, so subtracting it moves
        ' the difference onto the first payment row. Example: lines of 100.004 and payments of 60
        ' + 40 give -0.004, and row 0 becomes 60.004. Rows(0) throws when the document has no
        ' payment rows.
        lastReportNeed.Rows(0).Item("a_tutar") = lastReportNeed.Rows(0).Item("a_tutar") - ToplamSatirTutar

        ' tefb records whether the card step succeeded; each row overwrites it, and False makes
        ' the method return before any cash step. cpbb True skips the card step for a row. bb
        ' counts the rows handled so far, and the card failure branches check it: a failure on the
        ' first counted row only cancels the receipt.
        tefb = True
        Dim kartodeme As List(Of DataRow)
        kartodeme = lastReportNeed.AsEnumerable().ToList().Where(Function(sr) sr.Item("a_banka_id") IsNot Nothing AndAlso sr.Item("a_banka_id").ToString().Length > 0).ToList
        cpbb = False
        bb = 0
        hidayetAdisyon = False
        kartodeme.ForEach(Sub(st)
                              Select Case st("BankaKodu").ToString().Substring(0, 3).ToLower()
                                  ' Rows coded hdy go through DigerIade or DigerOdeme. The Return
                                  ' leaves only this lambda call, so the row is neither counted in
                                  ' bb nor sent through the card step.
                                  Case "hdy"
                                      If Me.Tur = 12 Then
                                          sybenoKasa.DigerIade(st("a_tutar"),
                                                                       ObnoVio.EPaymentTypes.PointOfSales,
                                                                       ObnoVio.EPaymentSubtypes.PointOfSales_Others,
                                                                       ObnoVio.ECurrency.TRY)
                                      Else
                                          sybenoKasa.DigerOdeme(st("a_tutar"),
                                                                       ObnoVio.EPaymentTypes.PointOfSale,
                                                                       ObnoVio.EPaymentSubtypes.PointOfSale_Others,
                                                                       ObnoVio.ECurrency.TRY)
                                      End If
                                      Return

                                  Case "yck"

                                      ' Rows coded yck are closed with YemekCekiKapat and skip the
                                      ' card step. A KullanıcıİptalEtti result cancels the receipt
                                      ' and marks the pass as failed.
                                      Donuscode = sybenoKasa.YemekCekiKapat(st("a_tutar"), sybenoKasa, False, 0, ObnoVio.ECurrency.TRY)
                                      Select Case Donuscode
                                          Case ObnoVio.SybenoDonusKodu.KullanıcıİptalEtti
                                              sybenoKasa.FisIptal()
                                              cpbb = True
                                              tefb = False
                                          Case Else
                                              cpbb = True
                                      End Select
                                  Case "bnk"
                                      ' The three leading characters are cut off the stored code
                                      ' so the rest can be turned into the number passed to the
                                      ' card calls below. Such rows, and rows with any other code,
                                      ' go through the card step.
                                      st("BankaKodu") = st("BankaKodu").ToString().Substring(3, st("BankaKodu").ToString().Length - 3)
                                      cpbb = False
                                  Case Else
                                      cpbb = False
                              End Select
                              bb = bb + 1
                              If cpbb = False Then
                                  If Me.Tur = 12 Then
                                      ' For Tur 12 the card amount is reversed through
                                      ' FisKrediKartiIptalY, with BankaKodu converted to a 16-bit
                                      ' number.
                                      ObnoVio.WaitingForm.BodyText = String.Format("{1} seçiminiz için {2} TRY iade bekleniyor.{0} Bekleyen işlemler pos cihazından tamamlanmalıdır. ", Environment.NewLine, st("BankaAdi"), st("a_tutar"))
                                      ObnoVio.WaitingForm.IsVisible = True
                                      If Not NTIadeGerekli Then
                                          NTIadeGerekli = False
                                          eyaz.eyazdll4.MKUTU("Gün sonu alınmamış. İptal işlemi yapılacak.", "T", "BİLGİ")
                                          Donuscode = sybenoKasa.FisKrediKartiIptalY(0, st("a_tutar"), sybenoKasa, ObnoVio.ECurrency.TRY, True, Convert.ToInt16(st("BankaKodu")))
                                      End If


                                      Select Case Donuscode
                                          Case ObnoVio.SybenoDonusKodu.Basarili
                                              hidayetAdisyon = True
                                              ObnoVio.WaitingForm.IsVisible = False
                                              tefb = True
                                          ' On a serial port error only the first counted row
                                          ' cancels the receipt; later rows leave it open.
                                          Case ObnoVio.SybenoDonusKodu.SeriPortHatası1,
                                     ObnoVio.SybenoDonusKodu.SeriPortHatası2,
                                     ObnoVio.SybenoDonusKodu.SeriPortHatası3
                                              ObnoVio.WaitingForm.BodyText = " Ödeme işlemi sırasında hata oluştu.Lütfen tahsilat işlemini tekrar yapın"
                                              ObnoVio.WaitingForm.BodyText = "Ödeme iptal ediliyor..."
                                              Threading.Thread.Sleep(TimeSpan.FromSeconds(2))
                                              'Fiş iptal edilecek ve devam edilecek.
                                              ObnoVio.WaitingForm.IsVisible = False
                                              tefb = False
                                              If (bb < 2) Then
                                                  sybenoKasa.FisIptal()
                                              End If
                                              ObnoVio.WaitingForm.IsVisible = False
                                              cpbb = True


                                          Case Else
                                              ObnoVio.WaitingForm.IsVisible = False
                                              tefb = False
                                              sybenoKasa.FisIptal()
                                      End Select
                                  Else
                                      Dim Donuscode2 As ObnoVio.SybenoDonusKodu

                                      ObnoVio.WaitingForm.BodyText = String.Format("{1} seçiminiz için {2} TRY ödeme bekleniyor.{0} Bekleyen işlemler pos cihazından tamamlanmalıdır. ", Environment.NewLine, st("BankaAdi"), st("a_tutar"))
                                      ObnoVio.WaitingForm.IsVisible = True

                                      ' Other types charge the card through FisKrediKartiOdeme
                                      ' with the row's amount, including the adjustment made to
                                      ' row 0.
                                      Donuscode = sybenoKasa.FisKrediKartiOdeme(0, st("a_tutar"), sybenoKasa,
                                      ObnoVio.ECurrency.TRY, True, CInt(st("BankaKodu")))

                                      Select Case Donuscode
                                          Case ObnoVio.SybenoDonusKodu.Basarili

                                              ObnoVio.WaitingForm.IsVisible = False
                                              tefb = True
                                          Case ObnoVio.SybenoDonusKodu.SeriPortHatası1,
                                     ObnoVio.SybenoDonusKodu.SeriPortHatası2
                                              ObnoVio.WaitingForm.BodyText = " Ödeme işlemi sırasında hata oluştu.Lütfen tahsilat işlemini tekrar yapın"
                                              ObnoVio.WaitingForm.BodyText = "Ödeme iptal ediliyor..."
                                              Threading.Thread.Sleep(TimeSpan.FromSeconds(2))
                                              'Fiş iptal edilecek ve devam edilecek.
                                              ObnoVio.WaitingForm.IsVisible = False
                                              tefb = False

                                              ' On the first counted row a port error just cancels
                                              ' the receipt. From the second row on, the payments
                                              ' reported by KayitliOdemeBilgisi are reversed with
                                              ' KrediKartiIptal before cancelling, since an
                                              ' earlier row may already have been charged.
                                              If (bb < 2) Then
                                                  sybenoKasa.FisIptal()
                                              Else
                                                  'kredi karti varsa iptal edilecek
                                                  Dim KKiptalTutar As Double = eyaz.eyazdll4.NULD(lastReportNeed, st("a_sira") - 2, "a_tutar")
                                                  Dim kisimKULLANMADANOdemeler As New List(Of ObnoVio.ST_PAYMENT)
                                                  Donuscode2 = sybenoKasa.KayitliOdemeBilgisi(kisimKULLANMADANOdemeler)

                                                  If Donuscode2 = ObnoVio.SybenoDonusKodu.Basarili Then
                                                      sybenoKasa.KrediKartiIptal(kisimKULLANMADANOdemeler)
                                                      sybenoKasa.FisIptal()
                                                  End If
                                              End If
                                              ObnoVio.WaitingForm.IsVisible = False
                                              cpbb = True


                                          Case ObnoVio.SybenoDonusKodu.SeriPortHatası3
                                              ObnoVio.WaitingForm.BodyText = " Ödeme işlemi sırasında hata oluştu."
                                              Threading.Thread.Sleep(TimeSpan.FromSeconds(2))
                                              ObnoVio.WaitingForm.BodyText = "Ödeme iptal ediliyor. Hata !"
                                              Threading.Thread.Sleep(TimeSpan.FromSeconds(2))
                                              tefb = False
                                              If bb < 2 Then
                                                  ' The device is reconnected until CihazaBaglan
                                                  ' returns Basarili, at about two seconds per try,
                                                  ' before the receipt is cancelled. After the first
                                                  ' counted row, this case cancels nothing.
                                                  Do

                                                      Donuscode2 = sybenoKasa.CihazaBaglan()
                                                      ObnoVio.WaitingForm.BodyText = " Cihaz İletişim hatası..."
                                                      Threading.Thread.Sleep(TimeSpan.FromSeconds(1))
                                                      ObnoVio.WaitingForm.BodyText = " Tüm Fiş İptal edilecek ..."
                                                      Threading.Thread.Sleep(TimeSpan.FromSeconds(1))

                                                  Loop While Not Donuscode2 = ObnoVio.SybenoDonusKodu.Basarili
                                                  'Fiş iptal edilecek ve devam edilecek.
                                                  sybenoKasa.FisIptal()
                                              End If
                                              ObnoVio.WaitingForm.IsVisible = False
                                              cpbb = True
                                          Case ObnoVio.SybenoDonusKodu.SatisIslemiBaskada
                                              ' Here reconnection happens whatever bb is. Later
                                              ' rows then reload the transaction and reverse the
                                              ' recorded card payments before cancelling.
                                              Do
                                                  Donuscode2 = sybenoKasa.CihazaBaglan()
                                                  ObnoVio.WaitingForm.BodyText = " Cihaz İletişim hatası..."
                                                  Threading.Thread.Sleep(TimeSpan.FromSeconds(1))
                                                  ObnoVio.WaitingForm.BodyText = " Tüm Fiş İptal edilecek ..."
                                                  Threading.Thread.Sleep(TimeSpan.FromSeconds(1))

                                              Loop While Not Donuscode2 = ObnoVio.SybenoDonusKodu.Basarili
                                              ObnoVio.WaitingForm.IsVisible = False

                                              tefb = False
                                              If bb < 2 Then
                                                  'Fiş iptal edilecek ve devam edilecek.
                                                  sybenoKasa.FisIptal()
                                              Else
                                                  'kredi karti varsa iptal edilecek
                                                  sybenoKasa.ReloadTransaction()
                                                  Dim kisimKULLANMADANOdemeler As New List(Of ObnoVio.ST_PAYMENT)
                                                  Donuscode2 = sybenoKasa.KayitliOdemeBilgisi(kisimKULLANMADANOdemeler)

                                                  If Donuscode2 = ObnoVio.SybenoDonusKodu.Basarili Then
                                                      sybenoKasa.KrediKartiIptal(kisimKULLANMADANOdemeler)
                                                      sybenoKasa.FisIptal()
                                                  End If
                                              End If
                                              ObnoVio.WaitingForm.IsVisible = False

                                          Case ObnoVio.SybenoDonusKodu.YemekCekiAlindi
                                              'iptal işlemi yapılmalı
                                              Do
                                                  ' CihazaEcho is retried until it answers Basarili.
                                                  ' The transaction is then reloaded, recorded card
                                                  ' payments are reversed, the receipt is cancelled
                                                  ' and the pass is marked as failed.
                                                  Donuscode2 = sybenoKasa.CihazaEcho()
                                                  ObnoVio.WaitingForm.BodyText = " Cihaz İletişim hatası..."
                                                  Threading.Thread.Sleep(TimeSpan.FromSeconds(1))
                                                  ObnoVio.WaitingForm.BodyText = " Tüm Fiş İptal edilecek ..."
                                                  Threading.Thread.Sleep(TimeSpan.FromSeconds(1))

                                                  If Donuscode2 = ObnoVio.SybenoDonusKodu.Basarili Then
                                                      tefb = False

                                                      sybenoKasa.ReloadTransaction()
                                                      Dim kisimKULLANMADANOdemeler As New List(Of ObnoVio.ST_PAYMENT)
                                                      Dim Donuscode23 As ObnoVio.SybenoDonusKodu
                                                      Donuscode23 = sybenoKasa.KayitliOdemeBilgisi(kisimKULLANMADANOdemeler)

                                                      If Donuscode23 = ObnoVio.SybenoDonusKodu.Basarili Then
                                                          sybenoKasa.KrediKartiIptal(kisimKULLANMADANOdemeler)
                                                          sybenoKasa.FisIptal()
                                                      End If

                                                      'kredi karti varsa iptal edilecek
                                                      ObnoVio.WaitingForm.IsVisible = False
                                                      Exit Do

                                                  End If

                                              Loop While Not Donuscode2 = ObnoVio.SybenoDonusKodu.Basarili

                                          ' Any other result is handled the same way as
                                          ' YemekCekiAlindi.
                                          Case Else
                                              Do
                                                  Donuscode2 = sybenoKasa.CihazaEcho()
                                                  ObnoVio.WaitingForm.BodyText = " Cihaz İletişim hatası..."
                                                  Threading.Thread.Sleep(TimeSpan.FromSeconds(1))
                                                  ObnoVio.WaitingForm.BodyText = " Tüm Fiş İptal edilecek ..."
                                                  Threading.Thread.Sleep(TimeSpan.FromSeconds(1))

                                                  If Donuscode2 = ObnoVio.SybenoDonusKodu.Basarili Then
                                                      tefb = False

                                                      sybenoKasa.ReloadTransaction()
                                                      Dim kisimKULLANMADANOdemeler As New List(Of ObnoVio.ST_PAYMENT)
                                                      Dim Donuscode23 As ObnoVio.SybenoDonusKodu
                                                      Donuscode23 = sybenoKasa.KayitliOdemeBilgisi(kisimKULLANMADANOdemeler)

                                                      If Donuscode23 = ObnoVio.SybenoDonusKodu.Basarili Then
                                                          sybenoKasa.KrediKartiIptal(kisimKULLANMADANOdemeler)
                                                          sybenoKasa.FisIptal()
                                                      End If

                                                      'kredi karti varsa iptal edilecek
                                                      ObnoVio.WaitingForm.IsVisible = False
                                                      Exit Do

                                                  End If

                                              Loop While Not Donuscode2 = ObnoVio.SybenoDonusKodu.Basarili
                                      End Select
                                  End If
                                  ObnoVio.WaitingForm.IsVisible = False
                              End If
                          End Sub)

        ' A failed card or voucher step stops here, so no cash is sent for a receipt that was
        ' cancelled or left incomplete.
        If tefb = False Then
            ObnoVio.WaitingForm.IsVisible = False
            Return False
        End If

        itt = 0
        Dim irs As List(Of DataRow)
        ' Rows with a kasa id are cash, and each is refunded or paid for its own amount, row 0
        ' with its adjusted value. A failure cancels the receipt and sets itt, while ForEach still
        ' sends the remaining rows before the check below.
        irs = lastReportNeed.AsEnumerable().ToList().Where(Function(sr) sr.Item("a_kasa_id").ToString() IsNot Nothing And sr.Item("a_kasa_id").ToString().Length > 0).ToList

        irs.ForEach(Sub(st)
                        If st("a_kasa_id").ToString() = "" Then
                            sybenoKasa.IadeFisi()
                        Else
                            If Me.Tur = 12 Then
                                Donuscode = sybenoKasa.FisNakitIade(Double.Parse(st("a_tutar").ToString), ObnoVio.ECurrency.TRY)
                                If Not Donuscode = ObnoVio.SybenoDonusKodu.Basarili Then
                                    sybenoKasa.FisIptal()
                                    itt = 1
                                End If
                            Else
                                Donuscode = sybenoKasa.FisNakitOdeme(Double.Parse(st("a_tutar").ToString), ObnoVio.ECurrency.TRY)
                                If Not Donuscode = ObnoVio.SybenoDonusKodu.Basarili Then
                                    sybenoKasa.FisIptal()
                                    itt = 1
                                End If
                            End If
                        End If
                    End Sub)


        If itt = 1 Then
            Return False
        End If

        ' The remainder ytutar is sent last as a cash refund or payment. A failure code or an
        ' exception cancels the receipt and returns False.
        If Not ytutar = 0 Then
            Try
                If Tur = 12 Then
                    Donuscode = sybenoKasa.FisNakitIade(ytutar, ObnoVio.ECurrency.TRY)
                    If Not Donuscode = ObnoVio.SybenoDonusKodu.Basarili Then
                        sybenoKasa.FisIptal()
                        Return False
                    End If
                Else
                    Donuscode = sybenoKasa.FisNakitOdeme(ytutar, ObnoVio.ECurrency.TRY)
                    If Not Donuscode = ObnoVio.SybenoDonusKodu.Basarili Then
                        sybenoKasa.FisIptal()
                        Return False
                    End If
                End If
            Catch ex As Exception
                sybenoKasa.FisIptal()
                Return False
            End Try
        End If

        ' Reached only when every line, card and cash step reported success.
        Return True
    End Function

End Class
