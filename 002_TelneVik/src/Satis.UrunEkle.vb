' Adds one product line to the sales receipt grid XGrid1 from a scanned barcode or a stock id. It
' runs a chain of checks, and each failed check plays a warning sound, shows a message and leaves
' early. A barcode may carry a quantity prefix or encode a scale weight, and the stock card is
' then looked up into the shared eyaz.eyazdll4.ST_KART, whose SKART fields the later steps read.
' The quantity lives in TextBox3 throughout and is rewritten by the prefix, the scale digits, the
' zero default and the unit multiplier before pricing. The price comes from X_Fiyat_Bilgi or a
' unit price, and stock is checked against the local depot unless negative stock is allowed. The
' row's totals are then computed before Satir_Hesapla and TOPLAM refresh the receipt.
Imports eyaz

Partial Public Class Satis
    Inherits Form

    ''' <summary>
    ''' Tur selects how Deger is read: "BARKOD" treats it as a barcode, optionally in the form
    ''' "quantity*barcode", and "ID" parses it as an Int32 stock id. Any other value skips both
    ''' lookups, so the method then works on whatever card ST_KART already holds.
    ''' </summary>
    Public Sub Urun_Ekle(ByVal Tur As String, ByVal Deger As String)
        eyaz.eyazdll4.FARE(Me, 1)
        ' The same embedded sound resource is played before each warning message below.
        Dim mStream As IO.Stream = My.Resources.yemeksepeti
        Dim Sorgu As String = ""
        Dim dSatir As New DataTable
        Dim dSerilot As New DataTable
        Dim dHizSto As New DataTable
        Dim SAT_UKOD As String = ""
        Dim SAT_SERIL As String = ""
        Dim SAT_SERIP As String = ""
        Dim SAT_SERIO As String = ""
        Dim SAT_SERIA As String = ""
        Dim SAT_TERAZI As String = ""
        Dim SAT_TERAZI_DEGER As String = ""
        Dim SAT_TERAZI_GRAD As String = ""
        Dim sqlcumle As String = ""
        Dim BarkodSifirla As String = ""
        Dim sira_no As Integer = 0
        Dim STOK_SIRASIL As Boolean = False
        Dim DeltaText() As String = New String(1) {}
        ' CARPAN is assigned only when a configured scale prefix matches. Otherwise it stays 0,
        ' but then SAT_TERAZI is empty and the division in the scale block is not reached.
        Dim CARPAN As Integer
        Dim Uyar As Kartlar

        ' An empty or non-numeric quantity gives 0 from Val, so it is treated as 1 and a plain
        ' scan adds one unit.
        If Val(TextBox3.Text) = 0 Then
            TextBox3.Text = 1
        End If

        ' When a salesperson is required, ComboBox2 must hold a non-zero selected value. Otherwise
        ' focus goes back to it and nothing is added.
        If SPerZorunlu Then
            If Val(ComboBox2.SelectedValue) = 0 Then
                Dim _SoundPlayer As New Media.SoundPlayer(mStream)
                _SoundPlayer.Play()
                eyaz.eyazdll4.MKUTU("Satış Personeli Seçilmemiştir.", "T", "Uyarı")
                ComboBox2.Focus()
                eyaz.eyazdll4.FARE(Me, 0)
                Exit Sub
            End If
        End If
        '*****Maktu Satıma Göre miktarın
        If Not MakSatisMik = 0 Then
            ' A MakSatisMik of 0 disables this check, and only a quantity above the limit asks for
            ' confirmation: with a limit of 10, 10 passes and 11 prompts, and answering XL_Hayir
            ' aborts. It tests TextBox3 as typed, before a barcode prefix, scale weight or unit
            ' multiplier changes the quantity.
            If MakSatisMik < Val(TextBox3.Text) Then
                Dim _SoundPlayer As New Media.SoundPlayer(mStream)
                _SoundPlayer.Play()
                If eyaz.eyazdll4.MKUTU(eyaz.eyazdll4.Sozlukde_Bul(MakSatisMik & " den fazla ürün satışı yapılıyor. Emin misiniz? ", eyaz.eyazdll4.L_LISAN), "HE", eyaz.eyazdll4.Sozlukde_Bul("Uyarı", eyaz.eyazdll4.L_LISAN)) = eyaz.eyazdll4.XL_Hayir Then
                    eyaz.eyazdll4.FARE(Me, 0)
                    Exit Sub ' Eğer kullanıcı seçerse işlemden vazgeçer
                End If
            End If
        End If

        If Tur = "BARKOD" Then
            ' A "*" splits the entry into quantity and barcode, so "3*12345" sets TextBox3 to 3
            ' and Deger to "12345". If more than one "*" appears, only the first two parts are
            ' used.
            If Not Deger.LastIndexOf("*") = -1 Then
                DeltaText = Deger.Split(New Char() {"*"c})
                TextBox3.Text = Val(Trim(DeltaText(0)))
                Deger = Trim(DeltaText(1))
            End If
            'Terazili Barkod Kısmı
            SAT_UKOD = Mid(Deger, 1, 2)
            SAT_TERAZI = ""
            SAT_TERAZI_DEGER = ""
            ' With PRM_BARSIFIR = "E", leading zeros are stripped, so "00123" becomes "123". If at
            ' least one zero was removed, the jump to EEE skips both the scale parsing and the
            ' zero-quantity check; a code without leading zeros continues normally.
            If PRM_BARSIFIR = "E" Then
                BarkodSifirla = Trim(Deger)
                ' Mid on an empty string returns an empty string, so an all-zero code such as
                ' "000" leaves the loop as "". It then jumps to EEE and ends at the "Barkod Yok"
                ' message.
                Do While Mid(BarkodSifirla, 1, 1) = "0" And Len(BarkodSifirla) > 0
                    BarkodSifirla = Mid(BarkodSifirla, 2, Len(BarkodSifirla))
                    STOK_SIRASIL = True
                Loop
                Deger = BarkodSifirla
                If STOK_SIRASIL Then
                    GoTo EEE
                End If
            End If
            ' Prefixes 25 to 29 are read as scale barcodes only when the matching TERAZI_xx
            ' setting is non-empty. Its BBAS and BMIK give the start and length of the product
            ' code for Mid, MBAS and MMIK do the same for the quantity digits, GRAD picks how
            ' those digits are read and CARPAN is their divisor.
            Select Case SAT_UKOD
                Case "25"
                    If Not eyaz.eyazdll4.TERAZI_25 = "" Then
                        SAT_TERAZI = Mid(Deger, eyaz.eyazdll4.TERAZI_25_BBAS, eyaz.eyazdll4.TERAZI_25_BMIK)
                        SAT_TERAZI_DEGER = Mid(Deger, eyaz.eyazdll4.TERAZI_25_MBAS, eyaz.eyazdll4.TERAZI_25_MMIK)
                        SAT_TERAZI_GRAD = eyaz.eyazdll4.TERAZI_25_GRAD
                        CARPAN = eyaz.eyazdll4.TERAZI_25_CARPAN
                    End If
                Case "26"
                    If Not eyaz.eyazdll4.TERAZI_26 = "" Then
                        SAT_TERAZI = Mid(Deger, eyaz.eyazdll4.TERAZI_26_BBAS, eyaz.eyazdll4.TERAZI_26_BMIK)
                        SAT_TERAZI_DEGER = Mid(Deger, eyaz.eyazdll4.TERAZI_26_MBAS, eyaz.eyazdll4.TERAZI_26_MMIK)
                        SAT_TERAZI_GRAD = eyaz.eyazdll4.TERAZI_26_GRAD
                        CARPAN = eyaz.eyazdll4.TERAZI_26_CARPAN
                    End If
                Case "27"
                    If Not eyaz.eyazdll4.TERAZI_27 = "" Then
                        SAT_TERAZI = Mid(Deger, eyaz.eyazdll4.TERAZI_27_BBAS, eyaz.eyazdll4.TERAZI_27_BMIK)
                        SAT_TERAZI_DEGER = Mid(Deger, eyaz.eyazdll4.TERAZI_27_MBAS, eyaz.eyazdll4.TERAZI_27_MMIK)
                        SAT_TERAZI_GRAD = eyaz.eyazdll4.TERAZI_27_GRAD
                        CARPAN = eyaz.eyazdll4.TERAZI_27_CARPAN
                    End If
                Case "28"
                    If Not eyaz.eyazdll4.TERAZI_28 = "" Then
                        SAT_TERAZI = Mid(Deger, eyaz.eyazdll4.TERAZI_28_BBAS, eyaz.eyazdll4.TERAZI_28_BMIK)
                        SAT_TERAZI_DEGER = Mid(Deger, eyaz.eyazdll4.TERAZI_28_MBAS, eyaz.eyazdll4.TERAZI_28_MMIK)
                        SAT_TERAZI_GRAD = eyaz.eyazdll4.TERAZI_28_GRAD
                        CARPAN = eyaz.eyazdll4.TERAZI_28_CARPAN
                    End If
                Case "29"
                    If Not eyaz.eyazdll4.TERAZI_29 = "" Then
                        SAT_TERAZI = Mid(Deger, eyaz.eyazdll4.TERAZI_29_BBAS, eyaz.eyazdll4.TERAZI_29_BMIK)
                        SAT_TERAZI_DEGER = Mid(Deger, eyaz.eyazdll4.TERAZI_29_MBAS, eyaz.eyazdll4.TERAZI_29_MMIK)
                        SAT_TERAZI_GRAD = eyaz.eyazdll4.TERAZI_29_GRAD
                        CARPAN = eyaz.eyazdll4.TERAZI_29_CARPAN
                    End If
            End Select
            ' Both parts must be non-empty, and then the product code replaces Deger for the
            ' lookup. "GR" divides the digits by CARPAN, so "01250" with CARPAN 1000 gives 1.25,
            ' while "AD" uses them as they are; any other GRAD leaves TextBox3 unchanged.
            If Not SAT_TERAZI = "" And Not SAT_TERAZI_DEGER = "" Then
                Deger = SAT_TERAZI
                If SAT_TERAZI_GRAD = "GR" Then
                    TextBox3.Text = Val(Trim(SAT_TERAZI_DEGER)) / CARPAN
                End If
                If SAT_TERAZI_GRAD = "AD" Then
                    TextBox3.Text = Val(Trim(SAT_TERAZI_DEGER))
                End If
            End If
            'Terazili Barkod Kısmı Sonu
        End If

        ' This check is reached only when the leading-zero jump was not taken. It stops entries
        ' such as "0*12345" or a scale barcode whose quantity digits are all zero.
        If Val(TextBox3.Text) = 0 Then
            Dim _SoundPlayer As New Media.SoundPlayer(mStream)
            _SoundPlayer.Play()
            eyaz.eyazdll4.MKUTU(eyaz.eyazdll4.Sozlukde_Bul("Miktar 0(Sıfır) Olan Ürün Eklenemez", eyaz.eyazdll4.L_LISAN), "T", eyaz.eyazdll4.Sozlukde_Bul("Uyarı", eyaz.eyazdll4.L_LISAN))
            eyaz.eyazdll4.FARE(Me, 0)
            Exit Sub
        End If

' Jump target for stripped barcodes. Every later step reads ST_KART.SKART after a successful BUL,
' including S99_Nerede_Buldun, whose value ("a_id", "a_barkod", "a_1brmbar" and so on) steers the
' multiplier and price choices below.
EEE:
        If Tur = "BARKOD" And Not Deger = "" Then
            ' When nothing is found, TextBox2 is focused and selected so the code can be scanned
            ' again.
            If eyaz.eyazdll4.ST_KART.BUL(Deger) = False Then
                Dim _SoundPlayer As New Media.SoundPlayer(mStream)
                _SoundPlayer.Play()
                eyaz.eyazdll4.MKUTU(eyaz.eyazdll4.Sozlukde_Bul("Eklemek İstediğiniz Ürün Bulunamadı" & vbCrLf & _
                                                               " Barkod:" & Deger, eyaz.eyazdll4.L_LISAN), "T", eyaz.eyazdll4.Sozlukde_Bul("Uyarı", eyaz.eyazdll4.L_LISAN))
                TextBox2.Focus()
                TextBox2.SelectAll()
                eyaz.eyazdll4.FARE(Me, 0)
                Exit Sub
            End If
        ElseIf Tur = "BARKOD" Then
            Dim _SoundPlayer As New Media.SoundPlayer(mStream)
            _SoundPlayer.Play()
            eyaz.eyazdll4.MKUTU(eyaz.eyazdll4.Sozlukde_Bul("Eklemek İstediğiniz Ürün Bulunamadı" & vbCrLf & _
                                                           " Barkod Yok", eyaz.eyazdll4.L_LISAN), "T", eyaz.eyazdll4.Sozlukde_Bul("Uyarı", eyaz.eyazdll4.L_LISAN))
            TextBox2.Focus()
            TextBox2.SelectAll()
            eyaz.eyazdll4.FARE(Me, 0)
            Exit Sub
        End If

        If Tur = "ID" And Not Deger = "" Then
            ' Int32.Parse throws on a non-numeric id instead of reaching the not-found message.
            If eyaz.eyazdll4.ST_KART.BUL(Int32.Parse(Deger)) = False Then
                Dim _SoundPlayer As New Media.SoundPlayer(mStream)
                _SoundPlayer.Play()
                eyaz.eyazdll4.MKUTU(eyaz.eyazdll4.Sozlukde_Bul("Eklemek İstediğiniz Ürün Bulunamadı" & vbCrLf & _
                                                               " Id : " & Deger, eyaz.eyazdll4.L_LISAN), "T", eyaz.eyazdll4.Sozlukde_Bul("Uyarı", eyaz.eyazdll4.L_LISAN))
                TextBox2.Focus()
                TextBox2.SelectAll()
                eyaz.eyazdll4.FARE(Me, 0)
                Exit Sub
            End If
        ElseIf Tur = "ID" Then
            Dim _SoundPlayer As New Media.SoundPlayer(mStream)
            _SoundPlayer.Play()
            eyaz.eyazdll4.MKUTU(eyaz.eyazdll4.Sozlukde_Bul("Eklemek İstediğiniz Ürün Bulunamadı" & vbCrLf & _
                                                           " Id Yok", eyaz.eyazdll4.L_LISAN), "T", eyaz.eyazdll4.Sozlukde_Bul("Uyarı", eyaz.eyazdll4.L_LISAN))
            TextBox2.Focus()
            TextBox2.SelectAll()
            eyaz.eyazdll4.FARE(Me, 0)
            Exit Sub
        End If

        ' A card whose S43_a_reftip is "A" is refused before any multiplier, price or stock work
        ' is done.
        If eyaz.eyazdll4.ST_KART.SKART.S43_a_reftip = "A" Then
            Dim _SoundPlayer As New Media.SoundPlayer(mStream)
            _SoundPlayer.Play()
            eyaz.eyazdll4.MKUTU(eyaz.eyazdll4.Sozlukde_Bul("RBK Ana Stok Satılamaz.", eyaz.eyazdll4.L_LISAN), "T", eyaz.eyazdll4.Sozlukde_Bul("Uyarı", eyaz.eyazdll4.L_LISAN))
            eyaz.eyazdll4.FARE(Me, 0)
            Exit Sub
        End If

        ' When BARKOD_OPSIYON is -1 and the card was matched by a_id, a_kod or a_barkod,
        ' EKBARKODARA supplies its extra barcodes. For the other matches dHizSto stays the empty
        ' table created at the top, so no dialog opens.
        If BARKOD_OPSIYON = -1 Then
            Select Case eyaz.eyazdll4.ST_KART.SKART.S99_Nerede_Buldun
                Case "a_id"
                    dHizSto = EKBARKODARA(eyaz.eyazdll4.ST_KART.SKART.S00_id)
                Case "a_kod"
                    dHizSto = EKBARKODARA(eyaz.eyazdll4.ST_KART.SKART.S00_id)
                Case "a_barkod"
                    dHizSto = EKBARKODARA(eyaz.eyazdll4.ST_KART.SKART.S00_id)
                Case "a_1brmbar"
                Case "a_2brmbar"
                Case Else

            End Select
            If dHizSto.Rows.Count <> 0 Then
                Uyar = New Kartlar
                Uyar.KTUR = "BARKOD"
                Uyar.DTY = dHizSto
                ' The Kartlar dialog shows those rows. A non-zero K_ID becomes the unit multiplier
                ' S98_Carpan, and 0 keeps the card's own value.
                Uyar.ShowDialog()
                If Not Uyar.K_ID = 0 Then eyaz.eyazdll4.ST_KART.SKART.S98_Carpan = Uyar.K_ID
                Uyar.Dispose()
            End If
        End If

        ' A zero multiplier is taken as 1, and the quantity is then scaled by it: a quantity of 2
        ' with S98_Carpan 6 gives 12.
        If eyaz.eyazdll4.ST_KART.SKART.S98_Carpan = 0 Then eyaz.eyazdll4.ST_KART.SKART.S98_Carpan = 1
        TextBox3.Text = Val(TextBox3.Text) * eyaz.eyazdll4.ST_KART.SKART.S98_Carpan

        Dim SAT_FIY As String = ""
        Dim DFIYAT As Double = 0
        Dim DTY As New DataTable
        Dim dBirim As String = ""
        Dim pSatis As X_Fiyat_Bilgi
        ' The price request asks for a sale price for the customer in Label6.Tag, at branch
        ' SUBE_LOCAL, on the TTAR.TARIH() date, for the loaded card. X_Fiyat_Getir is called for
        ' every card, because RET_Isk1 and the RET_Doviz values are written into the row whichever
        ' price is chosen.
        pSatis = New X_Fiyat_Bilgi
        pSatis.Fil_AL_SAT = "SAT"
        pSatis.Fil_Tur = 10
        pSatis.Fil_F_List_Id = 0
        pSatis.Fil_Cari_Id = Val(Label6.Tag)
        pSatis.Fil_Cari_Kod = ""
        pSatis.Fil_Sube_Id = SUBE_LOCAL
        pSatis.Fil_Isl_Tarih = eyaz.eyazdll4.TTAR.TARIH()
        pSatis.Fil_STB = eyaz.eyazdll4.ST_KART
        pSatis.X_Fiyat_Getir()

        ' Unit-barcode matches use that unit's own price divided by the multiplier, so the line
        ' total still equals the unit price. A 60 unit price with S98_Carpan 6 gives 10 each, and
        ' 2 units become 12 × 10 = 120 = 2 × 60. Every other match takes RET_Fiyat.
        Select Case eyaz.eyazdll4.ST_KART.SKART.S99_Nerede_Buldun
            Case "a_1brmbar"
                DFIYAT = eyaz.eyazdll4.ST_KART.SKART.S27_a_1brmfiy / eyaz.eyazdll4.ST_KART.SKART.S98_Carpan
            Case "a_2brmbar"
                DFIYAT = eyaz.eyazdll4.ST_KART.SKART.S32_a_2brmfiy / eyaz.eyazdll4.ST_KART.SKART.S98_Carpan
            Case "a_lotadi"
                DFIYAT = eyaz.eyazdll4.ST_KART.SKART.S47_a_EK_brmfiy / eyaz.eyazdll4.ST_KART.SKART.S98_Carpan
            Case Else
                DFIYAT = pSatis.RET_Fiyat
        End Select

        Dim donenDeger As DataTable = New DataTable
        ' This reads the remaining quantity of the stock in the local depot DEPO_LOCAL, which is
        ' used by the non-package check.
        Sorgu = "SELECT a_kalan FROM " & eyaz.eyazdll4.KUL.tfrm & "stokdeg WHERE a_ambid = " & DEPO_LOCAL & " AND a_id = " & eyaz.eyazdll4.ST_KART.SKART.S00_id
        donenDeger = eyaz.eyazdll4.SQL_TABLO(Sorgu, "T", False, False, False)

        Dim NegatifIzin As Boolean = True
        ' This reads a_negatif_izin from the local depot's ambar row. When it is true, neither
        ' stock check below runs.
        NegatifIzin = eyaz.eyazdll4.VT_BILGI(eyaz.eyazdll4.KUL.tfrm & "ambar", "a_id", "a_negatif_izin", DEPO_LOCAL)

        ' Package cards are checked per component. Kalan adds every stokdeg row of the component,
        ' since the join has no depot filter, to a_bilgi20. Kullan is the number of whole packages
        ' that covers, truncated by ROUND(...,0,1): a Kalan of 7 with a_mik 2 gives 3.
        If eyaz.eyazdll4.ST_KART.SKART.S14_tur = "PAKET" Then
            Sorgu = ""
            Sorgu = Sorgu & " SELECT  PS.a_tur, PS.a_id, PS.a_ack, PS.a_sipadi, PS.a_cari_id AS PStokId, PS.a_tuttop, PS.a_kesin, PS.a_pakettur, " & vbCrLf
            Sorgu = Sorgu & "         TS.a_stok_id AS sid, DS.a_adi, DS.a_birim, TS.a_mik, TS.a_brmfiy, ISNULL(DS.a_bilgi20,0) AS a_bilgi20,  " & vbCrLf
            Sorgu = Sorgu & "         SUM(DG.a_kalan) AS Env,  " & vbCrLf
            Sorgu = Sorgu & "         SUM(DG.a_kalan) + CONVERT(float , ISNULL(DS.a_bilgi20,0)) AS Kalan, " & vbCrLf
            Sorgu = Sorgu & "         ROUND((SUM(DG.a_kalan) + CONVERT(float , ISNULL(DS.a_bilgi20,0))) / TS.a_mik,0,1) AS Kullan " & vbCrLf
            Sorgu = Sorgu & " FROM" & vbTab & "   " & eyaz.eyazdll4.KUL.tfrm & "01_uagacmas AS PS " & vbCrLf
            Sorgu = Sorgu & " INNER JOIN " & eyaz.eyazdll4.KUL.tfrm & "01_uagacdet AS TS ON TS.a_id = PS.a_id " & vbCrLf
            Sorgu = Sorgu & " INNER JOIN " & eyaz.eyazdll4.KUL.tfrm & "stok AS DS ON DS.a_id = TS.a_stok_id  " & vbCrLf
            Sorgu = Sorgu & " LEFT  JOIN " & eyaz.eyazdll4.KUL.tfrm & "stokdeg AS DG ON DG.a_id = DS.a_id " & vbCrLf
            Sorgu = Sorgu & " WHERE PS.a_pakettur = 0  AND  PS.a_cari_id = " & eyaz.eyazdll4.ST_KART.SKART.S00_id & " " & vbCrLf
            Sorgu = Sorgu & " GROUP BY PS.a_tur, PS.a_id, PS.a_ack, PS.a_sipadi, PS.a_cari_id, PS.a_tuttop, PS.a_kesin, PS.a_pakettur, " & vbCrLf
            Sorgu = Sorgu & "          TS.a_mik , DS.a_adi, DS.a_bilgi20, TS.a_stok_id, TS.a_brmfiy, DS.a_birim " & vbCrLf

            Dim donenDegerPaket As DataTable
            donenDegerPaket = eyaz.eyazdll4.SQL_TABLO(Sorgu, "T", False, False, False)

            ' The receipt quantity is matched on each component's id, and the first component that
            ' falls short stops the add. The message shows MIN(Kullan) over all components and
            ' MIN(a_adi), the alphabetically first component name.
            For ksatir As Integer = 0 To donenDegerPaket.Rows.Count - 1
                If Not NegatifIzin Then
                    Dim PaketGridDt As DataTable = CType(XGrid1.DataSource, DataTable)
                    Dim dRows As DataRow() = PaketGridDt.Select("a_id = " & eyaz.eyazdll4.NULN(donenDegerPaket, ksatir, "sid"))
                    ' The quantity already on the receipt (none when the component isn't on it)
                    ' plus the new quantity is compared with stock. For example, 2 on the receipt
                    ' plus 1 new gives 3.
                    Dim paketmiktar As Double = If(dRows.Length > 0, PaketGridDt.Compute("SUM(a_mik)", "a_id = " & eyaz.eyazdll4.NULN(donenDegerPaket, ksatir, "sid")), 0) + Val(TextBox3.Text)
                    If Not NegatifIzin Then
                        If eyaz.eyazdll4.NULD(donenDegerPaket, ksatir, "Kullan") < paketmiktar Then
                            Dim _SoundPlayer As New Media.SoundPlayer(mStream)
                            _SoundPlayer.Play()
                            Dim ENCKUL As Object = donenDegerPaket.Compute("MIN(Kullan)", "")
                            Dim PADI As Object = donenDegerPaket.Compute("MIN(a_adi)", "")
                            eyaz.eyazdll4.MKUTU(eyaz.eyazdll4.Sozlukde_Bul(PADI & " Envarter Miktarı Yeterli Değildir." & Chr(13) & Chr(10) & "MAX: " & ENCKUL, eyaz.eyazdll4.L_LISAN), "T", eyaz.eyazdll4.Sozlukde_Bul("Uyarı", eyaz.eyazdll4.L_LISAN))
                            Exit Sub
                        End If
                    End If
                End If
            Next ksatir
        Else
            If Not NegatifIzin Then
                ' XGrid1.DataSource is cast to a DataTable so that Select and Compute can total
                ' the rows of this stock already on the receipt.
                Dim NsatirGridDt As DataTable = CType(XGrid1.DataSource, DataTable)
                Dim dRows As DataRow() = NsatirGridDt.Select("a_id = " & eyaz.eyazdll4.ST_KART.SKART.S00_id)
                Dim paketmiktar As Double = If(dRows.Length > 0, NsatirGridDt.Compute("SUM(a_mik)", "a_id = " & eyaz.eyazdll4.ST_KART.SKART.S00_id), 0) + Val(TextBox3.Text)
                If Not NegatifIzin Then
                    ' As with packages, the sum of the rows already on the receipt (if any) plus
                    ' the new quantity is compared with a_kalan in the local depot.
                    If eyaz.eyazdll4.NULD(donenDeger, 0, "a_kalan") < paketmiktar Then
                        Dim _SoundPlayer As New Media.SoundPlayer(mStream)
                        _SoundPlayer.Play()
                        Dim ENCKUL As Object = donenDeger.Compute("MIN(a_kalan)", "")
                        eyaz.eyazdll4.MKUTU(eyaz.eyazdll4.Sozlukde_Bul(eyaz.eyazdll4.ST_KART.SKART.S02_adi & " Envarter Miktarı Yeterli Değildir." & Chr(13) & Chr(10) & "MAX: " & ENCKUL, eyaz.eyazdll4.L_LISAN), "T", eyaz.eyazdll4.Sozlukde_Bul("Uyarı", eyaz.eyazdll4.L_LISAN))
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' With FSOR set, the scan only shows a price and stock summary for the card and adds no
        ' row. The zero-price refusal and the serial/lot dialog are skipped as well.
        If FSOR Then
            sqlcumle = ""
            sqlcumle = eyaz.eyazdll4.Sozlukde_Bul("Ürün", eyaz.eyazdll4.L_LISAN) & " : " & eyaz.eyazdll4.ST_KART.SKART.S02_adi & Chr(13) & Chr(10)
            sqlcumle = sqlcumle & (Format(DFIYAT, "##,###.#0") & " " & eyaz.eyazdll4.Sozlukde_Bul("TL", eyaz.eyazdll4.L_LISAN) & " " & Chr(13) & Chr(10))
            ' With PRM_DOVIZ = "E", the price is also shown in the currencies whose ids are in
            ' Label14.Tag and Label15.Tag, divided by doviz_kuru for that date: a price of 100 at
            ' a rate of 25 shows as 4.00.
            If PRM_DOVIZ = "E" Then
                sqlcumle = sqlcumle & (Format((DFIYAT / doviz_kuru(Val(Label14.Tag), eyaz.eyazdll4.TTAR.TARIH())), "##,###.#0") & " " & Label14.Text & Chr(13) & Chr(10))
                sqlcumle = sqlcumle & (Format((DFIYAT / doviz_kuru(Val(Label15.Tag), eyaz.eyazdll4.TTAR.TARIH())), "##,###.#0") & " " & Label15.Text & Chr(13) & Chr(10))
            End If
            sqlcumle = sqlcumle & (eyaz.eyazdll4.Sozlukde_Bul("Ürün Miktarı", eyaz.eyazdll4.L_LISAN) & " : " & eyaz.eyazdll4.ST_KART.SKART.S04_kalan & Chr(13) & Chr(10))
            sqlcumle = sqlcumle & eyaz.eyazdll4.Sozlukde_Bul("Özel Fiyat 1", eyaz.eyazdll4.L_LISAN) & " : " & CStr(eyaz.eyazdll4.ST_KART.SKART.F24_ofiyat1) & "     " & eyaz.eyazdll4.Sozlukde_Bul("Özel Fiyat 4", eyaz.eyazdll4.L_LISAN) & " : " & CStr(eyaz.eyazdll4.ST_KART.SKART.F27_ofiyat4) & Chr(13) & Chr(10)
            sqlcumle = sqlcumle & eyaz.eyazdll4.Sozlukde_Bul("Özel Fiyat 2", eyaz.eyazdll4.L_LISAN) & " : " & CStr(eyaz.eyazdll4.ST_KART.SKART.F25_ofiyat2) & "     " & eyaz.eyazdll4.Sozlukde_Bul("Özel Fiyat 5", eyaz.eyazdll4.L_LISAN) & " : " & CStr(eyaz.eyazdll4.ST_KART.SKART.F28_ofiyat5) & Chr(13) & Chr(10)
            sqlcumle = sqlcumle & eyaz.eyazdll4.Sozlukde_Bul("Özel Fiyat 3", eyaz.eyazdll4.L_LISAN) & " : " & CStr(eyaz.eyazdll4.ST_KART.SKART.F26_ofiyat3) & "     " & eyaz.eyazdll4.Sozlukde_Bul("Özel Fiyat 6", eyaz.eyazdll4.L_LISAN) & " : " & CStr(eyaz.eyazdll4.ST_KART.SKART.F29_ofiyat6) & Chr(13) & Chr(10)
            eyaz.eyazdll4.MKUTU(sqlcumle, "T", eyaz.eyazdll4.Sozlukde_Bul("Bilgi", eyaz.eyazdll4.L_LISAN))
            eyaz.eyazdll4.FARE(Me, 0)
        Else
            ' With PRM_BARFIYAT = "E", a resolved price of 0 blocks the line.
            If PRM_BARFIYAT = "E" And DFIYAT = 0 Then
                Dim _SoundPlayer As New Media.SoundPlayer(mStream)
                _SoundPlayer.Play()
                eyaz.eyazdll4.MKUTU(eyaz.eyazdll4.Sozlukde_Bul(dBirim & " Fiyatı (0) Sıfır Olan Ürün Satılamaz.", eyaz.eyazdll4.L_LISAN), "T", eyaz.eyazdll4.Sozlukde_Bul("Uyarı", eyaz.eyazdll4.L_LISAN))
                eyaz.eyazdll4.FARE(Me, 0)
                Exit Sub
            End If

            ' Cards with S22_selo set need serial/lot picks in Seri_Lot_Cikis for this quantity,
            ' and an empty pick grid aborts. Each column of the picked rows is joined with "|" in
            ' row order, so lots L1 and L2 give "L1|L2", and the four strings stay aligned by
            ' position.
            If eyaz.eyazdll4.ST_KART.SKART.S22_selo Then
                Dim serilot As New Seri_Lot_Cikis
                serilot.LBL_Stok.Text = eyaz.eyazdll4.ST_KART.SKART.S01_kod & " " & eyaz.eyazdll4.ST_KART.SKART.S02_adi & " Stokuna Ait Seri Numaralar"
                serilot.LBL_Stok.Tag = eyaz.eyazdll4.ST_KART.SKART.S00_id
                serilot.Lbl_Islem_Miktar.Text = Val(TextBox3.Text)
                serilot.ShowDialog()
                If serilot.DGV1.Rows.Count = 0 Then
                    eyaz.eyazdll4.MKUTU("Seri Lot Seçimi Yapılmadan Satır Eklenemez", "T", "Uyarı")
                    Exit Sub
                Else
                    For sira_no = 0 To serilot.DGV1.Rows.Count - 1
                        SAT_SERIL = SAT_SERIL & eyaz.eyazdll4.NULA(serilot.DGV1, sira_no, "a_lotno")
                        SAT_SERIP = SAT_SERIP & eyaz.eyazdll4.NULA(serilot.DGV1, sira_no, "a_partino")
                        SAT_SERIO = SAT_SERIO & CStr(eyaz.eyazdll4.NULD(serilot.DGV1, sira_no, "a_cikan"))
                        SAT_SERIA = SAT_SERIA & eyaz.eyazdll4.NULA(serilot.DGV1, sira_no, "a_ack")
                        If Not sira_no = serilot.DGV1.Rows.Count - 1 Then
                            SAT_SERIL = SAT_SERIL & "|"
                            SAT_SERIP = SAT_SERIP & "|"
                            SAT_SERIO = SAT_SERIO & "|"
                            SAT_SERIA = SAT_SERIA & "|"
                        End If
                    Next
                End If
                serilot.Dispose()
            End If

            ' The new row is the last one in the grid, so every cell below is written at
            ' Rows.Count - 1.
            XGrid1.GridView1.AddNewRow()
            ' One more than the line above, so a voided line's number is not shown twice.
            sira_no = eyaz.eyazdll4.NULN(XGrid1, XGrid1.Rows.Count - 2, "a_sira") + 1
            ' SW stays True while the cells are filled and is set back to False just before
            ' Satir_Hesapla runs on the finished row.
            SW = True
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_sira", sira_no)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_sira", sira_no)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_id", eyaz.eyazdll4.ST_KART.SKART.S00_id)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_barkod", eyaz.eyazdll4.ST_KART.SKART.S11_barkod)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_kod", eyaz.eyazdll4.ST_KART.SKART.S01_kod)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_adi", eyaz.eyazdll4.ST_KART.SKART.S02_adi)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_mik", Val(TextBox3.Text))
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_fiyat", DFIYAT)
            ' The foreign-currency unit prices use the same doviz_kuru division as the info
            ' display, and a zero currency id stores 0.
            If Not (Val(Label14.Tag) = 0) Then
                XGrid1.GridView1.SetRowCellValue((XGrid1.Rows.Count - 1), "a_efiyat", (DFIYAT / doviz_kuru(Val(Label14.Tag), eyaz.eyazdll4.TTAR.TARIH())))
            Else
                XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_efiyat", 0)
            End If
            If Not (Val(Label15.Tag) = 0) Then
                XGrid1.GridView1.SetRowCellValue((XGrid1.Rows.Count - 1), "a_dfiyat", (DFIYAT / doviz_kuru(Val(Label15.Tag), eyaz.eyazdll4.TTAR.TARIH())))
            Else
                XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_dfiyat", 0)
            End If
            ' a_tutar is the gross amount before discount. a_kdvtut, a_isktut and a_net start at 0
            ' and are overwritten once the totals are computed below.
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_tutar", (DFIYAT * Val(TextBox3.Text)))
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_kdvoran", eyaz.eyazdll4.ST_KART.SKART.S08_sakdvor)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_iskoran", pSatis.RET_Isk1)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_kdvtut", 0.0)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_isktut", 0.0)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_tutarkdvsiz", 0.0)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_net", 0.0)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_birim", eyaz.eyazdll4.ST_KART.SKART.S03_birim)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_ykasa", eyaz.eyazdll4.ST_KART.SKART.S111_a_ykasa)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "perid", Val(ComboBox2.SelectedValue))
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "personel", ComboBox2.Text)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_serilot", SAT_SERIL)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_seriparti", SAT_SERIP)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_serilotmik", SAT_SERIO)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_seriack", SAT_SERIA)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_ofiyat1", eyaz.eyazdll4.ST_KART.SKART.F24_ofiyat1)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_ofiyat2", eyaz.eyazdll4.ST_KART.SKART.F25_ofiyat2)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_ofiyat3", eyaz.eyazdll4.ST_KART.SKART.F26_ofiyat3)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_ofiyat4", eyaz.eyazdll4.ST_KART.SKART.F27_ofiyat4)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_ofiyat5", eyaz.eyazdll4.ST_KART.SKART.F28_ofiyat5)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_ofiyat6", eyaz.eyazdll4.ST_KART.SKART.F29_ofiyat6)
            ' The currency fields come straight from the price request, and a_dtut is its currency
            ' price multiplied by the quantity.
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_did", pSatis.RET_DovizID)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_dtut", (pSatis.RET_DovizFiyat * Val(TextBox3.Text)))
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_dkur", pSatis.RET_DovizKur)


            ' a_paket is 1 for package cards and 0 for all others.
            If eyaz.eyazdll4.ST_KART.SKART.S14_tur = "PAKET" Then
                XGrid1.GridView1.SetRowCellValue((XGrid1.Rows.Count - 1), "a_paket", 1)
            Else
                XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_paket", 0)
            End If

            Dim fiy As Double
            ' Net is the gross minus the RET_Isk1 percent discount, and VAT is then taken out of
            ' the net as if the net already includes it. For example, price 59 and quantity 2 with
            ' no discount give a net of 118; at 18% VAT, 118 / 1.18 = 100, so a_kdvtut is 18. A
            ' 10% discount would make a_isktut 11.8 of the 118 gross.
            fiy = ((DFIYAT * Val(TextBox3.Text)) - ((DFIYAT * Val(TextBox3.Text)) / 100) * pSatis.RET_Isk1)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_net", (System.Math.Round(fiy, 2)))
            Dim kdv As Double
            kdv = fiy - fiy / (1 + eyaz.eyazdll4.ST_KART.SKART.S08_sakdvor / 100)
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_kdvtut", (System.Math.Round(kdv, 2)))
            Dim isktut As Double
            isktut = ((DFIYAT * Val(TextBox3.Text)) / 100) * pSatis.RET_Isk1
            XGrid1.GridView1.SetRowCellValue(XGrid1.Rows.Count - 1, "a_isktut", (System.Math.Round(isktut, 2)))

            SW = False
            ' After Satir_Hesapla finishes the new row, TOPLAM refreshes the receipt totals. The
            ' quantity then resets to 1, and the barcode box is cleared and focused for the next
            ' scan.
            Satir_Hesapla(XGrid1.Rows.Count - 1)
            TextBox3.Text = "1"
            TOPLAM()
            TextBox2.Text = ""
            TextBox2.Focus()
            TextBox2.SelectAll()
            ' With a second screen, the new row is sent to ekran2_gonder as one "|"-separated
            ' record. It holds "E", then a_sira, a_id, a_barkod, a_kod, a_adi, a_mik, a_fiyat,
            ' a_kdvtut, a_isktut and a_tutar, all read back from the grid after Satir_Hesapla.
            If IkinciEkran Then
                Dim s As Integer = XGrid1.Rows.Count - 1
                Dim g As String = ""
                g = "E|" & eyaz.eyazdll4.NULA(XGrid1, s, "a_sira") & "|"
                g = g & eyaz.eyazdll4.NULA(XGrid1, s, "a_id") & "|" & eyaz.eyazdll4.NULA(XGrid1, s, "a_barkod")
                g = g & "|" & eyaz.eyazdll4.NULA(XGrid1, s, "a_kod") & "|" & eyaz.eyazdll4.NULA(XGrid1, s, "a_adi")
                g = g & "|" & eyaz.eyazdll4.NULA(XGrid1, s, "a_mik") & "|" & eyaz.eyazdll4.NULA(XGrid1, s, "a_fiyat")
                g = g & "|" & eyaz.eyazdll4.NULA(XGrid1, s, "a_kdvtut") & "|" & eyaz.eyazdll4.NULA(XGrid1, s, "a_isktut")
                g = g & "|" & eyaz.eyazdll4.NULA(XGrid1, s, "a_tutar")
                ekran2_gonder(g)
            End If
            eyaz.eyazdll4.FARE(Me, 0)
        End If
    End Sub
End Class
