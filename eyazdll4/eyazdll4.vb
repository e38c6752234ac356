' The program's own helper library (eyazdll4): shared state, data layer and helpers used by
' TelneVik and YazarKasa. This file holds the state objects and the value, dialog and text
' helpers; Veri.vb holds the data layer, Lisan.vb the dictionary.
Imports System.Globalization

Partial Public Module eyazdll4
    ' Yes/No answers of MKUTU/SORU and the stored yes/no and active values ("Evet" is compared as
    ' a literal too, SINIFMATBU.vb:330).
    Public Const XL_Evet As String = "Evet"
    Public Const XL_Hayir As String = "Hayır"
    Public Const XL_Aktif As String = "Aktif"
    ' Captions; TEMEL_DILLER translates them after login.
    Public XL_Fiyat00 As String = "Kart Satış Fiyatı"
    Public XL_Fiyat16 As String = "Özel Fiyat 1"
    Public XL_Fiyat17 As String = "Özel Fiyat 2"
    Public XL_Fiyat18 As String = "Özel Fiyat 3"
    Public XL_Fiyat19 As String = "Özel Fiyat 4"
    Public XL_Fiyat20 As String = "Özel Fiyat 5"
    Public XL_Fiyat21 As String = "Özel Fiyat 6"
    Public X_YENI_KAYIT As String = "YENİ KAYIT"
    Public X_ESKI_KAYIT As String = "ESKİ KAYIT"

    ' Scale barcode formats (bag.ini) and their parsed positions (Ana.7 BARKOD_TURLERI_JET).
    Public TERAZI_25, TERAZI_26, TERAZI_27, TERAZI_28, TERAZI_29 As String
    Public TERAZI_25_BBAS, TERAZI_25_BMIK, TERAZI_25_MBAS, TERAZI_25_MMIK, TERAZI_25_CARPAN As Integer
    Public TERAZI_26_BBAS, TERAZI_26_BMIK, TERAZI_26_MBAS, TERAZI_26_MMIK, TERAZI_26_CARPAN As Integer
    Public TERAZI_27_BBAS, TERAZI_27_BMIK, TERAZI_27_MBAS, TERAZI_27_MMIK, TERAZI_27_CARPAN As Integer
    Public TERAZI_28_BBAS, TERAZI_28_BMIK, TERAZI_28_MBAS, TERAZI_28_MMIK, TERAZI_28_CARPAN As Integer
    Public TERAZI_29_BBAS, TERAZI_29_BMIK, TERAZI_29_MBAS, TERAZI_29_MMIK, TERAZI_29_CARPAN As Integer
    Public TERAZI_25_GRAD, TERAZI_26_GRAD, TERAZI_27_GRAD, TERAZI_28_GRAD, TERAZI_29_GRAD As String

    Public Structure Bilgi_Deger
        Public S_1Adi As String
        Public S_2Tip As String
        Public S_3Veri As String
    End Structure

    ''' <summary>The logged-in user and the firm/period table prefixes.</summary>
    Public Class KUL
        Public Shared tfrm As String = "", tper As String = "", tfrm_L As String = "", tper_L As String = ""
        Public Shared tfrm_M As String = ""
        Public Shared ADI As String = "", FIRAD As String = "", YETSUBE As String = "", PERSONEL_ADI As String = ""
        Public Shared ID_SUBE, ID_KASA, ID_BANKA, PERSONEL_ID As Long
        Public Shared FIRMA_EFatura, BRMFIYDEG As Integer
        Public Shared FIRMA As String = "", FIRMA_Yetkili As String = "", FIRMA_Telefon As String = ""
        ' Printer and user options no table of this program holds: no init code, no form feed,
        ' the user may change the collection date, delete records and sees note warnings.
        Public Shared PRM_prnbas As String = "", PRM_prnson As String = XL_Hayir
        Public Shared PRM_EHa_degtari As String = XL_Evet, PRM_Silme As String = XL_Evet, PRM_Uyari As String = XL_Evet
        Private Shared _KOD As String

        ' The user id (tbl_user.a_id). Setting it is the login: the library then fills the fields
        ' the program never sets, from the firm prefix and the user's first branch.
        Public Shared Property KOD As String
            Get
                Return _KOD
            End Get
            Set(ByVal value As String)
                _KOD = value
                If _KOD = "" Or B_SQL = "" Then Exit Property
                tfrm_M = tfrm
                FIRMA = If(tfrm.Length >= 7, tfrm.Substring(4, 3), "")
                ID_SUBE = NULN(Tablo_Oku(B_SQL, "SELECT MIN(a_subeid) AS a_subeid FROM " & tfrm & "sube_kul WHERE a_userid = @p0", "T", Val(_KOD)), 0, "a_subeid")
                ID_BANKA = NULN(Tablo_Oku(B_SQL, "SELECT MIN(a_bankaid) AS a_bankaid FROM " & tfrm & "sube_banka WHERE a_subeid = @p0", "T", ID_SUBE), 0, "a_bankaid")
                Dim F As DataTable = Tablo_Oku(B_SQL, "SELECT * FROM tbl_firma WHERE a_id = @p0", "T", Val(FIRMA))
                FIRMA_Yetkili = NULA(F, 0, "a_yetkili")
                FIRMA_Telefon = NULA(F, 0, "a_tel")
            End Set
        End Property
    End Class

    ''' <summary>Dates: the program shows dd.MM.yyyy; what goes into SQL is ISO yyyy-MM-dd.</summary>
    Public Class TTAR
        Private Shared ReadOnly Bicimler() As String = {"dd.MM.yyyy", "d.M.yyyy", "dd.MM.yyyy HH:mm:ss", "d.M.yyyy H:mm:ss",
            "dd.MM.yyyy HH:mm", "d.M.yyyy H:mm", "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss", "yyyyMMdd"}

        Friend Shared Function Cevir(ByVal T As Object, ByRef D As Date) As Boolean
            If T Is Nothing OrElse IsDBNull(T) Then Return False
            If TypeOf T Is Date Then D = T : Return True
            Dim S As String = Trim(T.ToString)
            Return S <> "" AndAlso (Date.TryParseExact(S, Bicimler, CultureInfo.InvariantCulture, DateTimeStyles.None, D) OrElse Date.TryParse(S, D))
        End Function

        Private Shared Function Bicim(ByVal T As Object, ByVal B As String) As String
            Dim D As Date
            If Cevir(T, D) Then Return D.ToString(B, CultureInfo.InvariantCulture)
            Return ""
        End Function

        Public Shared Function TARIH() As String
            Return Now.ToString("dd.MM.yyyy", CultureInfo.InvariantCulture)
        End Function

        Public Shared ReadOnly Property TAR As String
            Get
                Return TARIH()
            End Get
        End Property

        Public Shared ReadOnly Property saat As String
            Get
                Return Now.ToString("HH:mm", CultureInfo.InvariantCulture)
            End Get
        End Property

        ' Today on the database server; the local date when the server does not answer.
        Public Shared ReadOnly Property Server_Tarih As String
            Get
                Dim S As String = KTAR(NULA(Tablo_Oku(B_SQL, "SELECT CURRENT_TIMESTAMP AS T", "T"), 0, "T"))
                Return If(S = "", TARIH(), S)
            End Get
        End Property

        ' A date as SQL takes it inside quotes (yyyy-MM-dd); text that is no date comes back as is.
        Public Shared Function TR2UK(ByVal T As Object) As String
            Dim S As String = Bicim(T, "yyyy-MM-dd")
            If S = "" AndAlso T IsNot Nothing AndAlso Not IsDBNull(T) Then Return T.ToString
            Return S
        End Function

        ' A date as the program shows it (dd.MM.yyyy).
        Public Shared Function KTAR(ByVal T As Object) As String
            Return Bicim(T, "dd.MM.yyyy")
        End Function

        ' A date as a SQL value placed without quotes: 'yyyy-MM-dd', or NULL.
        Public Shared Function Deger_Oku(ByVal T As Object) As String
            Dim S As String = Bicim(T, "yyyy-MM-dd")
            Return If(S = "", "NULL", "'" & S & "'")
        End Function

        Public Shared Function S_GUN(ByVal T As Object) As String
            Return Bicim(T, "dd")
        End Function

        Public Shared Function S_AY(ByVal T As Object) As String
            Return Bicim(T, "MM")
        End Function

        Public Shared Function S_SENE(ByVal T As Object) As String
            Return Bicim(T, "yyyy")
        End Function

        Public Shared Function AY_ARTTIR(ByVal T As Object, ByVal AY As Integer) As String
            Dim D As Date
            If Not Cevir(T, D) Then Return ""
            Return D.AddMonths(AY).ToString("dd.MM.yyyy", CultureInfo.InvariantCulture)
        End Function

        ' The last day of the month, e.g. "28" for 2, 2026.
        Public Shared Function AY_SONU_BUL(ByVal AY As Integer, ByVal YIL As Integer) As String
            Return Date.DaysInMonth(YIL, AY).ToString
        End Function
    End Class

    ''' <summary>Next free document numbers.</summary>
    Public Class TSAY
        ' One past the highest id of this cash voucher type.
        Public Shared Function MAX_FIS_KASA(ByVal TUR As Integer, ByVal ADIM As Integer) As Long
            Return NULN(Tablo_Oku(B_SQL, "SELECT MAX(a_id) AS EB FROM " & KUL.tper & "nakitgc WHERE a_tur = @p0", "T", TUR), 0, "EB") + ADIM
        End Function

        ' The same for a customer-account voucher, which is a nakitgc row too: Tahsilat.4 takes this
        ' number and then expects TERS_ISLEM.CARI_EKLE to write the voucher under it.
        Public Shared Function MAX_FIS_CH(ByVal TUR As Integer, ByVal ADIM As Integer) As Long
            Return MAX_FIS_KASA(TUR, ADIM)
        End Function

        ' The card counter ({tfrm}maxid 'KART'/1) plus ADIM; the caller writes it back (Info_1.vb:339).
        Public Shared Function MAX_Cari(ByVal ADIM As Integer) As Long
            Return NULN(Tablo_Oku(B_SQL, "SELECT a_max FROM " & KUL.tfrm & "maxid WHERE a_tur = 'KART' AND a_id = 1", "T"), 0, "a_max") + ADIM
        End Function
    End Class

    ''' <summary>Balances: "A+" adds to the credit (alacak) total, "B+" to the debit (borç) total;
    ''' a_bakiye and a_bakiyetur ("B"/"A") then hold the net, as Tahsilat.2 and SATIS.3 read it.</summary>
    Public Class BG
        Public Shared Sub cari_guncelle(ByVal ID As Long, ByVal TUTAR As Double, ByVal TUR As String)
            Bakiye_Yaz(KUL.tfrm & "cari", ID, TUTAR, TUR)
        End Sub

        Public Shared Sub kasa_guncelle(ByVal ID As Long, ByVal TUTAR As Double, ByVal TUR As String)
            Bakiye_Yaz(KUL.tfrm & "kasa", ID, TUTAR, TUR)
        End Sub

        Friend Shared Sub Bakiye_Yaz(ByVal TABLO As String, ByVal ID As Long, ByVal TUTAR As Double, ByVal TUR As String)
            Dim ALAN As String = If(TUR = "A+", "a_abakiye", "a_bbakiye")
            Tablo_Oku(B_SQL, "UPDATE " & TABLO & " SET " & ALAN & " = COALESCE(" & ALAN & ", 0) + @p0 WHERE a_id = @p1", "T", TUTAR, ID)
            Tablo_Oku(B_SQL, "UPDATE " & TABLO & " SET a_bakiye = ABS(COALESCE(a_bbakiye, 0) - COALESCE(a_abakiye, 0))," &
                " a_bakiyetur = CASE WHEN COALESCE(a_bbakiye, 0) >= COALESCE(a_abakiye, 0) THEN 'B' ELSE 'A' END WHERE a_id = @p0", "T", ID)
        End Sub
    End Class

    ' A cell's value; Nothing for DBNull, a Nothing table and a row or column that isn't there.
    Private Function Hucre(ByVal DT As DataTable, ByVal SATIR As Integer, ByVal ALAN As String) As Object
        If DT Is Nothing OrElse SATIR < 0 OrElse SATIR >= DT.Rows.Count OrElse Not DT.Columns.Contains(ALAN) Then Return Nothing
        Dim V As Object = DT.Rows(SATIR)(ALAN)
        Return If(IsDBNull(V), Nothing, V)
    End Function

    Private Function Hucre(ByVal DGV As DataGridView, ByVal SATIR As Integer, ByVal ALAN As String) As Object
        If DGV Is Nothing OrElse SATIR < 0 OrElse SATIR >= DGV.Rows.Count OrElse Not DGV.Columns.Contains(ALAN) Then Return Nothing
        Dim V As Object = DGV.Rows(SATIR).Cells(ALAN).Value
        Return If(IsDBNull(V), Nothing, V)
    End Function

    Private Function Hucre(ByVal XG As XGrid, ByVal SATIR As Integer, ByVal ALAN As String) As Object
        If XG Is Nothing Then Return Nothing
        Dim V As Object = XG.GridView1.GetRowCellValue(SATIR, ALAN)
        Return If(IsDBNull(V), Nothing, V)
    End Function

    Private Function Metin(ByVal V As Object) As String
        Return If(V Is Nothing, "", V.ToString)
    End Function

    Private Function Sayi(ByVal V As Object) As Double
        If V Is Nothing Then Return 0
        If TypeOf V Is Boolean Then Return If(V, 1, 0)
        If TypeOf V Is String Then Return Val(V)
        Return If(IsNumeric(V), CDbl(V), 0)
    End Function

    Public Function NULA(ByVal DT As DataTable, ByVal SATIR As Integer, ByVal ALAN As String) As String
        Return Metin(Hucre(DT, SATIR, ALAN))
    End Function

    Public Function NULA(ByVal DGV As DataGridView, ByVal SATIR As Integer, ByVal ALAN As String) As String
        Return Metin(Hucre(DGV, SATIR, ALAN))
    End Function

    Public Function NULA(ByVal XG As XGrid, ByVal SATIR As Integer, ByVal ALAN As String) As String
        Return Metin(Hucre(XG, SATIR, ALAN))
    End Function

    Public Function NULN(ByVal DT As DataTable, ByVal SATIR As Integer, ByVal ALAN As String) As Long
        Return CLng(Sayi(Hucre(DT, SATIR, ALAN)))
    End Function

    Public Function NULN(ByVal DGV As DataGridView, ByVal SATIR As Integer, ByVal ALAN As String) As Long
        Return CLng(Sayi(Hucre(DGV, SATIR, ALAN)))
    End Function

    Public Function NULN(ByVal XG As XGrid, ByVal SATIR As Integer, ByVal ALAN As String) As Long
        Return CLng(Sayi(Hucre(XG, SATIR, ALAN)))
    End Function

    Public Function NULD(ByVal DT As DataTable, ByVal SATIR As Integer, ByVal ALAN As String) As Double
        Return Sayi(Hucre(DT, SATIR, ALAN))
    End Function

    Public Function NULD(ByVal DGV As DataGridView, ByVal SATIR As Integer, ByVal ALAN As String) As Double
        Return Sayi(Hucre(DGV, SATIR, ALAN))
    End Function

    Public Function NULD(ByVal XG As XGrid, ByVal SATIR As Integer, ByVal ALAN As String) As Double
        Return Sayi(Hucre(XG, SATIR, ALAN))
    End Function

    Public Function MyIf(Of T)(ByVal KOSUL As Boolean, ByVal EVET As T, ByVal HAYIR As T) As T
        Return If(KOSUL, EVET, HAYIR)
    End Function

    ' Buttons: "T" OK, "HE" Yes/No with No as default, "EH" Yes/No with Yes as default. Returns
    ' XL_Evet for Yes and OK, XL_Hayir for No. A MessageBox takes no font, so YAZI is not used.
    Public Function MKUTU(ByVal MESAJ As String, ByVal TUSLAR As String, ByVal BASLIK As String, Optional ByVal YAZI As Font = Nothing) As String
        Return Kutu(MESAJ, TUSLAR, BASLIK, MessageBoxIcon.Information)
    End Function

    Public Function SORU(ByVal BASLIK As String, ByVal MESAJ As String, ByVal TUSLAR As String) As String
        Return Kutu(MESAJ, TUSLAR, BASLIK, MessageBoxIcon.Question)
    End Function

    Private Function Kutu(ByVal MESAJ As String, ByVal TUSLAR As String, ByVal BASLIK As String, ByVal IKON As MessageBoxIcon) As String
        If TUSLAR <> "HE" And TUSLAR <> "EH" Then
            MessageBox.Show(MESAJ, BASLIK, MessageBoxButtons.OK, IKON)
            Return XL_Evet
        End If
        Dim ILK As MessageBoxDefaultButton = If(TUSLAR = "EH", MessageBoxDefaultButton.Button1, MessageBoxDefaultButton.Button2)
        Return If(MessageBox.Show(MESAJ, BASLIK, MessageBoxButtons.YesNo, IKON, ILK) = DialogResult.Yes, XL_Evet, XL_Hayir)
    End Function

    ' 1: wait cursor on the form, 0: the normal cursor again.
    Public Sub FARE(ByVal F As Form, ByVal DURUM As Integer)
        F.Cursor = If(DURUM = 1, Cursors.WaitCursor, Cursors.Default)
    End Sub

    ' Opens a help page from the program's working folder.
    Public Sub YARDIM_CAGIR(ByVal SAYFA As String)
        Try
            Process.Start(SAYFA)
        Catch ex As Exception
            MKUTU(SAYFA & " açılamadı.", "T", "Yardım")
        End Try
    End Sub

    ' Date boxes: + and - move the date a day forward or back.
    Public Sub KeyDown_DATE(ByVal TB As TextBox, ByVal e As KeyEventArgs)
        Dim D As Date
        Dim GUN As Integer = If(e.KeyCode = Keys.Add Or e.KeyCode = Keys.Oemplus, 1, If(e.KeyCode = Keys.Subtract Or e.KeyCode = Keys.OemMinus, -1, 0))
        If GUN = 0 OrElse Not TTAR.Cevir(TB.Text, D) Then Exit Sub
        TB.Text = TTAR.KTAR(D.AddDays(GUN))
        e.SuppressKeyPress = True
    End Sub

    ' Date boxes take digits, the separator and editing keys only.
    Public Sub KeyPress_DATE(ByVal TB As TextBox, ByVal e As KeyPressEventArgs)
        If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = "."c Or Char.IsControl(e.KeyChar)) Then e.Handled = True
    End Sub

    ' The box's text as dd.MM.yyyy; digits alone are read as ddMMyy or ddMMyyyy. "" stays "",
    ' text that is no date becomes today.
    Public Function tarih_mi(ByVal TB As TextBox) As String
        Dim S As String = Trim(TB.Text)
        If S = "" Then Return ""
        Dim D As Date
        If IsNumeric(S) And (S.Length = 6 Or S.Length = 8) AndAlso Date.TryParseExact(S, {"ddMMyy", "ddMMyyyy"}, CultureInfo.InvariantCulture, DateTimeStyles.None, D) Then Return TTAR.KTAR(D)
        Return If(TTAR.Cevir(S, D), TTAR.KTAR(D), TTAR.TARIH())
    End Function

    ' Number boxes: digits, one decimal point, thousands commas and editing keys.
    Public Function filtre_s(ByVal TB As TextBox, ByVal C As Char) As Boolean
        If Char.IsDigit(C) Or Char.IsControl(C) Or C = ","c Then Return True
        Return C = "."c AndAlso Not TB.Text.Contains(".")
    End Function

    ' Reads Color.ToString text: "Color [Red]" or "Color [A=255, R=1, G=2, B=3]".
    Public Function ColorFromString(ByVal S As String) As Color
        S = Trim(S).Replace("Color [", "").Replace("]", "")
        If S = "" Then Return Color.Empty
        If Not S.Contains("=") Then Return Color.FromName(S)
        Dim P As New Dictionary(Of String, Integer)
        For Each K As String In S.Split(","c)
            P(Trim(K.Split("="c)(0))) = Val(K.Split("="c)(1))
        Next
        Return Color.FromArgb(If(P.ContainsKey("A"), P("A"), 255), P("R"), P("G"), P("B"))
    End Function

    ' Drops thousands commas so Val reads the amount ("1,234.50" -> "1234.50").
    Public Function V_SIL(ByVal S As String) As String
        Return If(S, "").Replace(",", "")
    End Function

    ' Fits text to a fixed width for the dot-matrix printer: "SAG" right, "ORT" centre, else left.
    Public Function Yasla(ByVal S As String, ByVal GENISLIK As Integer, ByVal YON As String) As String
        S = If(S, "")
        If GENISLIK <= 0 Then Return ""
        If S.Length >= GENISLIK Then Return S.Substring(0, GENISLIK)
        Select Case UCase(Trim(YON))
            Case "SAG" : Return S.PadLeft(GENISLIK)
            Case "ORT" : Return S.PadLeft((GENISLIK + S.Length) \ 2).PadRight(GENISLIK)
            Case Else : Return S.PadRight(GENISLIK)
        End Select
    End Function

    ' Mode 1: Turkish letters as their plain ASCII letters, which every printer code page has.
    Public Function TURK(ByVal S As String, ByVal TUR As Integer) As String
        Dim TR As String = "çğıöşüÇĞİÖŞÜ", EN As String = "cgiosuCGIOSU"
        Dim B As New Text.StringBuilder(If(S, ""))
        For I As Integer = 0 To TR.Length - 1
            B.Replace(TR(I), EN(I))
        Next
        Return B.ToString
    End Function

    ' An amount in words, e.g. "1234.50" -> "BinİkiYüzOtuzDört TL Elli Kr".
    Public Function SOKU(ByVal TUTAR As String, ByVal PARA As String, ByVal KURUS_ADI As String) As String
        Dim T As Decimal = Math.Round(CDec(Val(V_SIL(TUTAR))), 2, MidpointRounding.AwayFromZero)
        Dim LIRA As Long = Fix(Math.Abs(T)), KR As Long = (Math.Abs(T) - LIRA) * 100
        Dim S As String = Yaziyla(LIRA) & " " & PARA
        If KR > 0 Then S &= " " & Yaziyla(KR) & " " & KURUS_ADI
        Return S
    End Function

    Private Function Yaziyla(ByVal N As Long) As String
        Dim BIR() As String = {"", "Bir", "İki", "Üç", "Dört", "Beş", "Altı", "Yedi", "Sekiz", "Dokuz"}
        Dim ON_() As String = {"", "On", "Yirmi", "Otuz", "Kırk", "Elli", "Altmış", "Yetmiş", "Seksen", "Doksan"}
        Dim BOLUK() As String = {"", "Bin", "Milyon", "Milyar", "Trilyon"}
        If N = 0 Then Return "Sıfır"
        Dim S As String = ""
        For I As Integer = 0 To BOLUK.Length - 1
            Dim UC As Integer = N Mod 1000
            If UC > 0 Then
                Dim Y As String = If(UC \ 100 > 1, BIR(UC \ 100), "") & If(UC \ 100 > 0, "Yüz", "") & ON_((UC \ 10) Mod 10) & BIR(UC Mod 10)
                S = If(I = 1 And UC = 1, "", Y) & BOLUK(I) & S
            End If
            N \= 1000
        Next
        Return S
    End Function

    Public Function kurus(ByVal DEGER As Double, ByVal HANE As Integer) As Double
        Return Math.Round(DEGER, HANE, MidpointRounding.AwayFromZero)
    End Function

    ' Doubles apostrophes for a SQL literal.
    Public Function TIRNAK(ByVal S As String) As String
        Return If(S, "").Replace("'", "''")
    End Function

    ' Removes the characters and comment marks that could end or extend a SQL statement.
    Public Function Filte_injection(ByVal S As String) As String
        For Each K As String In {"'", """", ";", "--", "/*", "*/"}
            S = If(S, "").Replace(K, "")
        Next
        Return S
    End Function

    Public Function Hexd(ByVal B As Byte) As String
        Return B.ToString("X2")
    End Function

    Public Function MD5_Hesapla(ByVal S As String) As String
        Using M As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create()
            Return String.Concat(M.ComputeHash(Text.Encoding.UTF8.GetBytes(If(S, ""))).Select(Function(B) B.ToString("x2")))
        End Using
    End Function

    ' A new EAN-13 in-store code (prefix 2) from the current time, with its check digit.
    Public Function BARKOD_URET() As String
        Dim S As String = "2" & Now.ToString("yyMMddHHmmss").Substring(1)
        Dim T As Integer = 0
        For I As Integer = 0 To 11
            T += Val(S(I)) * If(I Mod 2 = 0, 1, 3)
        Next
        Return S & ((10 - T Mod 10) Mod 10)
    End Function

    ' A cell's text as a SQL value by its column type (DataColumn.DataType.Name).
    Public Function Tip_Don(ByVal DEGER As String, ByVal TIP As String) As String
        Dim D As Date, N As Double
        Select Case TIP
            Case "String", "Char", "Guid" : Return "N'" & TIRNAK(DEGER) & "'"
            Case "DateTime" : Return If(TTAR.Cevir(DEGER, D), "'" & D.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "'", "NULL")
            Case "Boolean" : Return If(DEGER = "", "NULL", If(CBool(DEGER), "1", "0"))
            Case Else : Return If(Double.TryParse(DEGER, NumberStyles.Any, CultureInfo.CurrentCulture, N), N.ToString(CultureInfo.InvariantCulture), "NULL")
        End Select
    End Function

    Public Function VAR_MI(ByVal DOSYA As String) As Boolean
        Return IO.File.Exists(DOSYA)
    End Function

    ' Deletes the product's licence key (HKLM, as A_LISANS writes it); the program is then
    ' unlicensed until it is activated again.
    Public Function DelLisansAnahtari(ByVal URUN As String) As Boolean
        Try
            Microsoft.Win32.Registry.LocalMachine.DeleteSubKey("SOFTWARE\E-YAZ\" & URUN)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Module
