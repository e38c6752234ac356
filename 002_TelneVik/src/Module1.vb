Imports System.IO
Imports eyaz.eyazdll4


''' <summary>
''' Module members are shared and reachable unqualified across the project: settings fields filled
''' elsewhere, an ini lookup, helpers for Bilgi_Deger arrays, a reversible character substitution, a
''' machine fingerprint, a checksum, and table creation.
''' </summary>
Module Module1

    ''' <summary>
    ''' Win32 PlaySound from winmm.dll, where Auto binds the Unicode or ANSI entry point by
    ''' platform; flags combine the constants below, e.g. SND_FILENAME Or SND_ASYNC plays a file
    ''' without blocking the caller, and hmod is 0 unless a resource is named.
    ''' </summary>
    Public Declare Auto Function PlaySound Lib "winmm.dll" ( _
        ByVal name As String, _
        ByVal hmod As Integer, _
        ByVal flags As Integer) As Integer

    Public Const SND_SYNC = &H0              '  play synchronously (default)
    Public Const SND_ASYNC = &H1              '  play asynchronously
    Public Const SND_FILENAME = &H20000      '  name is a file name
    Public Const SND_RESOURCE = &H40004      '  name is a resource name or atom

    Public ryol As String = ""

    '  led 1 ne saç
    Public PRM_SATFIYAT As String = ""
    '  led2  fiyat
    Public PRM_CURSORPOS As String = ""

    Public PRM_DOT_bs As String = "1"
    Public PRM_LAZ_bs As String = "1"

    Public PRM_YAZ_BEKLE As Long = 500

    ''' <summary>
    ''' These flags start False, as VB initializes Boolean fields, and stay so until code elsewhere
    ''' assigns them.
    ''' </summary>
    Public PRM_ONAYDAFATURA As Boolean
    Public PRM_YAZICIDOT As Boolean
    Public PRM_YAZICIINK As Boolean
    Public PRM_STOKSEVIYE As Boolean
    Public PRM_ACIKHESAP As Boolean
    Public PRM_KALEMBIR As Boolean   '' son çağrılan kalemi devamında 1 artır


    Public PRM_Tahsilat As String = ""
    '' alış faturası / stok yenile
    Public PRM_DOVIZ As String = ""
    Public PRM_BARSIFIR As String = ""
    Public PRM_BARFIYAT As String = ""
    Public PRM_ONDEKBAS As String = ""
    Public PRM_KDVBAR As String = ""

    ''' <summary>
    ''' Rates and their IDs start at 0, so any reader before they are loaded sees zero.
    ''' </summary>
    Public KUR_EURO As Double = 0
    Public KUR_DOLAR As Double = 0
    Public KUR_EURO_ID As Integer = 0
    Public KUR_DOLAR_ID As Integer = 0


    ''' <summary>
    ''' Location, shift and option values start at 0 until set elsewhere.
    ''' </summary>
    Public SUBE_LOCAL As Long = 0
    Public DEPO_LOCAL As Long = 0
    Public DEPO_MERKEZ As Long = 0
    Public VARDIYA_DURUM As Long = 0
    Public BARKOD_OPSIYON As Long = 0
    Public FiyatUyari As Long = 0

    Public Taksitlendirme As Long = 0

    Public B_DURUM As String = "..."
    Public CARIID_LOCAL As Long = 0
    Public CARIADI_LOCAL As String = ""
    '' kasalar
    Public LKASA1 As Long = 0
    Public LKASA2 As Long = 0
    Public LKASA3 As Long = 0
    '' bankalar
    Public LBANKA1 As Long = 0
    Public LBANKA2 As Long = 0

    ''' <summary>
    ''' Returns the text after "=" on the first telnevik.ini line whose leading number equals Key,
    ''' or "" when the file cannot be read, no line matches, or the matching line has no "=". For
    ''' example, Key 12 with the line "12 = 0,5" returns "0,5".
    ''' </summary>
    Public Function Prm_Oku(ByVal Key As Integer) As String
        Dim hold As String = ""
        Dim line As String = ""
        Dim pos As Integer = 0
        Dim all() As String
        Try
            ' A relative path resolves against the process's current directory, and
            ' Encoding.Default reads the file in the system code page.
            all = IO.File.ReadAllLines("telnevik.ini", System.Text.Encoding.Default) ' her satır bir eleman olarak okunur
        Catch
            ' Any read failure, such as a missing file, yields "" instead of an exception, so
            ' callers cannot tell a missing file from a missing key.
            hold = ""
            Prm_Oku = hold
            Exit Function
        End Try
        For i = 0 To all.GetUpperBound(0) ' her bir ELEMANI TARA
            line = all(i).ToString
            ' Val reads only the leading number, so "12=abc" gives 12, while a line with no
            ' leading digits gives 0 and would match Key 0.
            If Val(Trim(line)) = Key Then
                pos = InStr(line, "=")
                If pos > 0 Then
                    ' Mid with Len(line) as length simply takes the rest of the line after the
                    ' first "="; later "=" signs stay in the value.
                    hold = Trim(Mid(line, pos + 1, Len(line)))
                End If
                ' The first matching line wins; duplicate keys further down are ignored.
                Exit For
            End If
        Next i
        Prm_Oku = hold

    End Function
    ''' <summary>
    ''' Blanks the three string fields of every element from 0 to the upper bound; elements are
    ''' changed in place, and an empty array throws when UBound is taken.
    ''' </summary>
    Public Sub Temizle(ByRef Saha() As Bilgi_Deger) ' dizi yollayacaksın...
        Dim k As Long = 0
        Dim N As Long = 0
        N = UBound(Saha, 1)
        For k = 0 To N
            Saha(k).S_1Adi = ""
            Saha(k).S_2Tip = ""
            Saha(k).S_3Veri = ""
        Next
    End Sub
    ''' <summary>
    ''' Linear search for the first element whose S_1Adi equals Alan_Adi, compared case-sensitively;
    ''' returns 0 both when element 0 matches and when nothing matches, so callers cannot tell these
    ''' apart.
    ''' </summary>
    Public Function Index_Bul(ByRef Saha() As Bilgi_Deger, ByVal Alan_Adi As String) As Long
        Dim k As Long = 0
        Dim N As Long = 0
        Index_Bul = 0
        N = UBound(Saha, 1)
        For k = 0 To N
            If Saha(k).S_1Adi = Alan_Adi Then
                Index_Bul = k
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Substitutes characters through a two-column table: column 1 holds the row's own code, column
    ''' 2 the code that replaces it. ISLEM "SIFRELE" maps forward and "COZ" maps back; any other
    ''' ISLEM returns "".
    ''' </summary>
    Public Function Karistir(ByVal G As String, ByVal ISLEM As String) As String
        Dim Anahtar(255, 2) As Integer
        Dim A As String = ""
        Dim J As Integer = 0
        Dim K As Integer = 0
        Dim WC As Integer = 0
        ' Every code starts mapped to itself, so codes 0 to 31 and 127 to 255 pass through
        ' unchanged; only rows 32 to 126 are overridden below.
        For J = 0 To 255
            Anahtar(J, 1) = J
            Anahtar(J, 2) = J
        Next
        Anahtar(32, 1) = 32
        Anahtar(32, 2) = 99
        Anahtar(33, 1) = 33
        Anahtar(33, 2) = 82
        Anahtar(34, 1) = 34
        Anahtar(34, 2) = 86
        Anahtar(35, 1) = 35
        Anahtar(35, 2) = 59
        Anahtar(36, 1) = 36
        Anahtar(36, 2) = 60
        Anahtar(37, 1) = 37
        Anahtar(37, 2) = 105
        Anahtar(38, 1) = 38
        Anahtar(38, 2) = 33
        Anahtar(39, 1) = 39
        Anahtar(39, 2) = 104
        Anahtar(40, 1) = 40
        Anahtar(40, 2) = 109
        Anahtar(41, 1) = 41
        Anahtar(41, 2) = 36
        Anahtar(42, 1) = 42
        Anahtar(42, 2) = 71
        Anahtar(43, 1) = 43
        Anahtar(43, 2) = 113
        Anahtar(44, 1) = 44
        Anahtar(44, 2) = 106
        Anahtar(45, 1) = 45
        Anahtar(45, 2) = 67
        Anahtar(46, 1) = 46
        Anahtar(46, 2) = 122
        Anahtar(47, 1) = 47
        Anahtar(47, 2) = 114
        Anahtar(48, 1) = 48
        Anahtar(48, 2) = 37
        Anahtar(49, 1) = 49
        Anahtar(49, 2) = 121
        Anahtar(50, 1) = 50
        Anahtar(50, 2) = 66
        Anahtar(51, 1) = 51
        Anahtar(51, 2) = 81
        Anahtar(52, 1) = 52
        Anahtar(52, 2) = 88
        Anahtar(53, 1) = 53
        Anahtar(53, 2) = 76
        Anahtar(54, 1) = 54
        Anahtar(54, 2) = 91
        Anahtar(55, 1) = 55
        Anahtar(55, 2) = 93
        Anahtar(56, 1) = 56
        Anahtar(56, 2) = 57
        Anahtar(57, 1) = 57
        Anahtar(57, 2) = 58
        Anahtar(58, 1) = 58
        Anahtar(58, 2) = 110
        Anahtar(59, 1) = 59
        Anahtar(59, 2) = 87
        Anahtar(60, 1) = 60
        Anahtar(60, 2) = 125
        Anahtar(61, 1) = 61
        Anahtar(61, 2) = 118
        Anahtar(62, 1) = 62
        Anahtar(62, 2) = 53
        Anahtar(63, 1) = 63
        Anahtar(63, 2) = 97
        Anahtar(64, 1) = 64
        Anahtar(64, 2) = 124
        Anahtar(65, 1) = 65
        Anahtar(65, 2) = 55
        Anahtar(66, 1) = 66
        Anahtar(66, 2) = 42
        Anahtar(67, 1) = 67
        Anahtar(67, 2) = 126
        Anahtar(68, 1) = 68
        Anahtar(68, 2) = 96
        Anahtar(69, 1) = 69
        Anahtar(69, 2) = 41
        Anahtar(70, 1) = 70
        Anahtar(70, 2) = 107
        Anahtar(71, 1) = 71
        Anahtar(71, 2) = 68
        Anahtar(72, 1) = 72
        Anahtar(72, 2) = 70
        Anahtar(73, 1) = 73
        Anahtar(73, 2) = 47
        Anahtar(74, 1) = 74
        Anahtar(74, 2) = 63
        Anahtar(75, 1) = 75
        Anahtar(75, 2) = 92
        Anahtar(76, 1) = 76
        Anahtar(76, 2) = 52
        Anahtar(77, 1) = 77
        Anahtar(77, 2) = 49
        Anahtar(78, 1) = 78
        Anahtar(78, 2) = 40
        Anahtar(79, 1) = 79
        Anahtar(79, 2) = 75
        Anahtar(80, 1) = 80
        Anahtar(80, 2) = 117
        Anahtar(81, 1) = 81
        Anahtar(81, 2) = 72
        Anahtar(82, 1) = 82
        Anahtar(82, 2) = 85
        Anahtar(83, 1) = 83
        Anahtar(83, 2) = 34
        Anahtar(84, 1) = 84
        Anahtar(84, 2) = 83
        Anahtar(85, 1) = 85
        Anahtar(85, 2) = 79
        Anahtar(86, 1) = 86
        Anahtar(86, 2) = 80
        Anahtar(87, 1) = 87
        Anahtar(87, 2) = 65
        Anahtar(88, 1) = 88
        Anahtar(88, 2) = 38
        Anahtar(89, 1) = 89
        Anahtar(89, 2) = 69
        Anahtar(90, 1) = 90
        Anahtar(90, 2) = 78
        Anahtar(91, 1) = 91
        Anahtar(91, 2) = 77
        Anahtar(92, 1) = 92
        Anahtar(92, 2) = 56
        Anahtar(93, 1) = 93
        Anahtar(93, 2) = 120
        Anahtar(94, 1) = 94
        Anahtar(94, 2) = 94
        Anahtar(95, 1) = 95
        Anahtar(95, 2) = 103
        Anahtar(96, 1) = 96
        Anahtar(96, 2) = 39
        Anahtar(97, 1) = 97
        Anahtar(97, 2) = 44
        Anahtar(98, 1) = 98
        Anahtar(98, 2) = 32
        Anahtar(99, 1) = 99
        Anahtar(99, 2) = 50
        Anahtar(100, 1) = 100
        Anahtar(100, 2) = 46
        Anahtar(101, 1) = 101
        Anahtar(101, 2) = 98
        Anahtar(102, 1) = 102
        Anahtar(102, 2) = 119
        Anahtar(103, 1) = 103
        Anahtar(103, 2) = 48
        Anahtar(104, 1) = 104
        Anahtar(104, 2) = 74
        Anahtar(105, 1) = 105
        Anahtar(105, 2) = 95
        Anahtar(106, 1) = 106
        Anahtar(106, 2) = 35
        Anahtar(107, 1) = 107
        Anahtar(107, 2) = 62
        Anahtar(108, 1) = 108
        Anahtar(108, 2) = 54
        Anahtar(109, 1) = 109
        Anahtar(109, 2) = 64
        Anahtar(110, 1) = 110
        Anahtar(110, 2) = 51
        Anahtar(111, 1) = 111
        Anahtar(111, 2) = 43
        Anahtar(112, 1) = 112
        Anahtar(112, 2) = 90
        Anahtar(113, 1) = 113
        Anahtar(113, 2) = 112
        Anahtar(114, 1) = 114
        Anahtar(114, 2) = 100
        Anahtar(115, 1) = 115
        Anahtar(115, 2) = 115
        Anahtar(116, 1) = 116
        Anahtar(116, 2) = 102
        Anahtar(117, 1) = 117
        Anahtar(117, 2) = 108
        Anahtar(118, 1) = 118
        Anahtar(118, 2) = 73
        Anahtar(119, 1) = 119
        Anahtar(119, 2) = 101
        Anahtar(120, 1) = 120
        Anahtar(120, 2) = 123
        Anahtar(121, 1) = 121
        Anahtar(121, 2) = 45
        Anahtar(122, 1) = 122
        Anahtar(122, 2) = 84
        Anahtar(123, 1) = 123
        Anahtar(123, 2) = 116
        Anahtar(124, 1) = 124
        Anahtar(124, 2) = 89
        Anahtar(125, 1) = 125
        Anahtar(125, 2) = 111
        Anahtar(126, 1) = 126
        Anahtar(126, 2) = 61
        '' SIFRELEME FONK
        If ISLEM = "SIFRELE" Then
            A = ""
            ' Each character's code K is replaced by the column-2 value of row K.
            For J = 1 To Len(G)
                K = Asc(Mid(G, J, 1))
                A = A & Chr(Anahtar(K, 2))
            Next
        End If

        If ISLEM = "COZ" Then
            A = ""
            ' Reversal has no inverse table, so for each input code it scans all 256 rows and
            ' appends the column-1 code of every row whose column-2 value equals it.
            For J = 1 To Len(G)
                K = Asc(Mid(G, J, 1))
                For WC = 0 To 255
                    If Anahtar(WC, 2) = K Then
                        A = A & Chr(Anahtar(WC, 1))
                    End If
                Next
            Next
        End If
        Karistir = A
    End Function

    ''' <summary>
    ''' Applies the forward substitution a random number of times and prefixes that count as a
    ''' digit, so the same input can give different outputs that Sifre_Coz can still reverse.
    ''' </summary>
    Public Function Sifre_olustur(ByVal G As String) As String
        '' VIRUS_TEXT_PROGRAM kodlama
        Dim A As String = ""
        Dim J As Integer = 0
        Dim K As Integer = 0
        ' Rnd is in [0,1), so Rnd*8+1 lies in [1,9), and assigning it to Integer rounds it, giving
        ' K from 1 to 9; the count therefore always fits in one leading digit. Rnd is not reseeded
        ' here, so the sequence depends on any Randomize call elsewhere.
        K = Rnd() * 8 + 1
        Sifre_olustur = ""
        A = G
        For J = 1 To K
            A = Karistir(A, "SIFRELE")
        Next J
        A = K & A
        Sifre_olustur = A
    End Function

    ''' <summary>
    ''' Reads the one-digit round count from the front of the text and applies the reverse
    ''' substitution that many times to the rest; e.g. "3xyz" runs three reverse passes over "xyz".
    ''' </summary>
    Public Function Sifre_Coz(ByVal G As String) As String
        '' VIRUS_TEXT_PROGRAM kodlama cozme
        Dim A As String = ""
        Dim J As Integer = 0
        Dim K As Integer = 0
        Sifre_Coz = ""
        A = G
        ' A non-digit first character gives Val 0, so the loop is skipped and the remainder comes
        ' back unchanged.
        K = Val(Mid(A, 1, 1))
        A = Mid(A, 2, Len(A))
        For J = 1 To K
            A = Karistir(A, "COZ")
        Next
        Sifre_Coz = A
    End Function

    ''' <summary>
    ''' Builds a machine-dependent string from the BIOS date and version in
    ''' HKLM\HARDWARE\DESCRIPTION\System, joined with two fixed placeholders, and passes each
    ''' character's code through eyazdll4.Hexd, concatenating the results.
    ''' </summary>
    Public Function Lisans_Al() As String ''lisans Al için
        Dim BD As String = ""
        Dim BV As String = ""
        Dim HC As String = ""
        Dim HA As String = ""

        Dim ANA As String = ""
        Dim CRP As String = ""
        Dim HXC As Integer = 0
        Dim CVR As Byte = 0

        Dim key = Microsoft.Win32.Registry.LocalMachine
        key = key.OpenSubKey("HARDWARE\\DESCRIPTION\\System")

        ' If the key cannot be opened, key is Nothing and GetValue throws, so the Catch
        ' substitutes the placeholder; missing values return Nothing and are handled below.
        Try
            BD = key.GetValue("SystemBiosDate")
        Catch ex As Exception
            BD = "Null1"
        End Try
        Try
            ' SystemBiosVersion can hold several strings, which are joined with ", " into one
            ' line.
            BV = String.Join(", ", key.GetValue("SystemBiosVersion"))
        Catch ex As Exception
            BV = "Null2"
        End Try

        ' HC and HA are always these fixed placeholders, so only BD and BV vary between machines.
        HC = "Null3"
        HA = "Null4"

        If BD Is Nothing Then : BD = "Null1" : End If
        If BV Is Nothing Then : BV = "Null2" : End If
        If HC Is Nothing Then : HC = "Null3" : End If
        If HA Is Nothing Then : HA = "Null4" : End If

        ' CR and LF become spaces so the joined text stays on one line before hex conversion.
        BD = BD.Replace(vbCr, " ")
        BV = BV.Replace(vbCr, " ")
        HC = HC.Replace(vbCr, " ")
        HA = HA.Replace(vbCr, " ")

        BD = BD.Replace(vbLf, " ")
        BV = BV.Replace(vbLf, " ")
        HC = HC.Replace(vbLf, " ")
        HA = HA.Replace(vbLf, " ")
        ANA = BD & BV & HC & HA
        CRP = ""
        ' Strings index from 0 while HXC runs from 1, hence HXC - 1.
        For HXC = 1 To Len(ANA)
            CVR = Asc(ANA(HXC - 1))
            CRP = CRP & eyaz.eyazdll4.Hexd(CVR)
        Next
        Return CRP
    End Function

    ''' <summary>
    ''' Returns the sum of the character codes plus 1453; e.g. "AB" gives 65 + 66 + 1453 = 1584, and
    ''' "" gives 1453. The sum ignores order, so "BA" gives the same result.
    ''' </summary>
    Public Function CRIPTO(ByVal G As String) As Long
        Dim I As Integer = 0

        Dim BLK As String = ""
        Dim Kont As Long = 0

        BLK = G
        For I = 1 To Len(BLK)
            Kont = Kont + Asc(Mid(BLK, I, 1))
        Next
        Kont = Kont + 1453

        CRIPTO = Kont
    End Function

    ''' <summary>
    ''' Issues three CREATE TABLE statements through eyazdll4.SQL_KOS: two tables keyed on
    ''' (a_var_id, a_kasa_id) and one keyed on a_id. The results are not checked, so each statement
    ''' runs even if an earlier one fails, for example because the table already exists.
    ''' </summary>
    Public Sub Jet_DB_Update()
        Dim sql As String = ""
        sql = ""
        sql = "CREATE TABLE [tbl_001_vardiyaAcilis] ("
        sql = sql & " [a_var_id]                 [int]   NOT NULL,"
        sql = sql & " [a_kasa_id]                [int]   NOT NULL,"
        sql = sql & " [a_acilisbtutar]           [float] NULL,"
        sql = sql & " [a_acilisgtutar]           [float] NULL,"
        sql = sql & " [a_acilisftutar]           [float] NULL,"
        sql = sql & " CONSTRAINT  [PK_tbl_001_vardiyaAcilis] PRIMARY KEY  CLUSTERED "
        sql = sql & " ("
        sql = sql & " [a_var_id] ,"
        sql = sql & " [a_kasa_id] "
        sql = sql & " ) ON [PRIMARY]"
        sql = sql & " ) ON [PRIMARY]"
        ' "tbl_001_01_" is replaced before "tbl_001_" because the shorter prefix also matches the
        ' longer one and would otherwise consume it; the constraint names are renamed along with
        ' the table names.
        sql = sql.Replace("tbl_001_01_", KUL.tper)
        sql = sql.Replace("tbl_001_", KUL.tfrm)
        ' The second argument is passed as False for all three statements.
        Call eyaz.eyazdll4.SQL_KOS(sql, False)

        sql = ""
        sql = "CREATE TABLE [tbl_001_vardiyaKapanis] ("
        sql = sql & " [a_var_id]                 [int]   NOT NULL,"
        sql = sql & " [a_kasa_id]                [int]   NOT NULL,"
        sql = sql & " [a_acilisgtutar]           [float] NULL,"
        sql = sql & " [a_islemtutar]             [float] NULL,"
        sql = sql & " [a_mevcuttutar]            [float] NULL,"
        sql = sql & " [a_kapanisgtutar]          [float] NULL,"
        sql = sql & " [a_gonderilentutar]        [float] NULL,"
        sql = sql & " [a_kalantutar]             [float] NULL,"
        sql = sql & " [a_hkalantutar]            [float] NULL,"
        sql = sql & " [a_fark]                   [float] NULL,"

        sql = sql & " [a_dkasa_id]               [int]   NULL,"

        sql = sql & " CONSTRAINT  [PK_tbl_001_vardiyaKapanis] PRIMARY KEY  CLUSTERED "
        sql = sql & " ("
        sql = sql & " [a_var_id] ,"
        sql = sql & " [a_kasa_id] "
        sql = sql & " ) ON [PRIMARY]"
        sql = sql & " ) ON [PRIMARY]"
        sql = sql.Replace("tbl_001_01_", KUL.tper)
        sql = sql.Replace("tbl_001_", KUL.tfrm)
        Call eyaz.eyazdll4.SQL_KOS(sql, False)

        sql = ""
        sql = "CREATE TABLE [tbl_001_vardiya] ("
        sql = sql & " [a_id]                     [int]           NOT NULL,"
        sql = sql & " [a_eid]                    [int]           NULL,"
        sql = sql & " [a_yid]                    [int]           NULL,"
        sql = sql & " [a_uid]                    [int]           NULL,"
        sql = sql & " [a_atarih]                 [smalldatetime] NULL ,"
        sql = sql & " [a_ktarih]                 [smalldatetime] NULL ,"
        sql = sql & " [a_durum]                  [nvarchar] (1)  NULL ,"

        sql = sql & " CONSTRAINT  [PK_tbl_001_vardiya] PRIMARY KEY  CLUSTERED "
        sql = sql & " ("
        sql = sql & " [a_id] "
        sql = sql & " ) ON [PRIMARY]"
        sql = sql & " ) ON [PRIMARY]"
        sql = sql.Replace("tbl_001_01_", KUL.tper)
        sql = sql.Replace("tbl_001_", KUL.tfrm)
        Call eyaz.eyazdll4.SQL_KOS(sql, False)

    End Sub

End Module
