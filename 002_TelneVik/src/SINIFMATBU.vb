' Prints ledger documents as plain-text files laid out by a design table, then hands each file to
' an external command for printing. YAZDIR and YAZDIRCEKSEN drive the whole run: they fill DT by
' running a query read from a file, load page settings into AX, and register the numeric fields of
' sections D and E in A_TOP. They then open file number 1 and call YAZDIR_ac("A"), YAZDIR_b and
' YAZDIR_ac("C"), in that order. The writers share CL, the running line count, which decides how
' many blank lines go before each design row. YAZDIR_b adds each body value into A_TOP, and
' YAZDIR_d and YAZDIR_e print those sums.
Imports eyaz.eyazdll4

Public Class sinifmatbu
    ''' <summary>
    ''' Fixed table of named running sums. YAZDIR registers the names, YAZDIR_b adds into them, and
    ''' YAZDIR_d and YAZDIR_e read them back as text.
    ''' </summary>
    Public Class Genel_Toplam
        Public Structure Yapi
            Dim Adi As String
            Dim Top As Double
        End Structure
        ''' <summary>
        ''' The upper bound is inclusive, so ATop has 51 slots, indexed 0 to 50.
        ''' </summary>
        Public Const Mik As Integer = 50
        Public ATop(0 To Mik) As Yapi

        Sub New()
            Dim I As Long = 0
            For I = 0 To Mik
                ATop(I).Adi = ""
                ATop(I).Top = 0
            Next
        End Sub

        ''' <summary>
        ''' Counts the slots whose name is not empty, walking all 51 slots rather than stopping at
        ''' the first empty one.
        ''' </summary>
        Function Adet() As Integer
            Dim I As Long = 0
            Dim A As Long = 0
            For I = 0 To Mik
                If ATop(I).Adi <> "" Then A = A + 1
            Next
            Return A
        End Function

        ''' <summary>
        ''' Linear search that returns the index of the first slot whose name equals S exactly,
        ''' including case, or -1 when no slot matches.
        ''' </summary>
        Function Bul(ByVal S As String) As Integer
            Dim I As Long = 0
            For I = 0 To Mik
                If ATop(I).Adi = S Then Return I
            Next
            Return -1
        End Function

        ''' <summary>
        ''' Adds Deger to the sum for S and returns True. For a name that was never registered it
        ''' changes nothing and returns False, so YAZDIR_b can pass every body field here and only
        ''' the registered ones accumulate.
        ''' </summary>
        Function ToplamaEkle(ByVal S As String, ByVal Deger As Double) As Boolean
            ToplamaEkle = False
            Dim I As Long = 0
            I = Bul(S)
            If I >= 0 Then
                ToplamaEkle = True
                ATop(I).Top += Deger
            End If
        End Function

        ''' <summary>
        ''' Returns the sum for a registered name as text, for example 1234.5 becomes "1234.5".
        ''' </summary>
        Function Deger(ByVal S As String) As String
            Dim I As Long = 0
            I = Bul(S)
            If I >= 0 Then
                ' Str always writes "." as the decimal point and puts a leading space before
                ' positive numbers, which Trim removes. Val reads that same "." back, so the
                ' callers' Val(e.Alan) recovers the number regardless of culture.
                Return Trim(Str(ATop(I).Top))
            Else
                Return ATop(I).Adi
            End If
        End Function
    End Class
    ''' <summary>
    ''' Layout of one design field: its section, row, start column, width, alignment, type and
    ''' source name. The Evrak_ fields hold page-wide settings; only the copy kept in AX is read for
    ''' those.
    ''' </summary>
    Public Class alan
        Public Bolum As String
        Public Satir As Long
        Public Sutun As Long
        Public Uzunluk As Long
        Public Yon As String
        Public Tipi As String
        Public Alan As String
        Public Evrak_En As Long
        Public Evrak_Boy As Long
        Public Evrak_Font As Long
        Public Evrak_Sifir As String
        Public Evrak_Kurus As Long
        Public Evrak_KFormat As String
        Public Evrak_Ssonu As Long

        ''' <summary>
        ''' Resets the record to the defaults the print code relies on: "0" as the zero text, 2
        ''' decimals and a two-decimal money format. Evrak_Ssonu is left as it is, so YAZDIR sets it
        ''' separately.
        ''' </summary>
        Sub clear()
            Bolum = ""
            Satir = 0
            Sutun = 0
            Uzunluk = 0
            Yon = ""
            Tipi = ""
            Alan = ""
            Evrak_En = 0
            Evrak_Boy = 0
            Evrak_Font = 0
            Evrak_Sifir = "0"
            Evrak_Kurus = 2
            Evrak_KFormat = "###,###0.00"
        End Sub
    End Class

    ''' <summary>
    ''' Currency unit texts passed to SOKU for fields of type "Yazıyla".
    ''' </summary>
    Public Dov_Adi As String = "TL"
    Public Dov_Krs As String = "Kr"
    ''' <summary>
    ''' Printed by "SayfaNo" fields, and raised by one at each page break in YAZDIR_b.
    ''' </summary>
    Public Basilan_Sayfa_Nosu As Long = 1
    ''' <summary>
    ''' Shared by every print run on this instance. YAZDIR overwrites slots from 0 for the current
    ''' design before printing.
    ''' </summary>
    Public A_TOP As New Genel_Toplam

    ''' <summary>
    ''' Number of lines written so far on the current page. Each writer advances it before a content
    ''' or blank line, and it is set to 0 at the start of a document and at each page break.
    ''' </summary>
    Public CL As Long
    Public S As New DataTable
    ''' <summary>
    ''' Rows returned by the document's data query. Cok_Satirli_Alan reads its field values from
    ''' here.
    ''' </summary>
    Public DT As New DataTable
    Public MAXL_A As Long
    Public MAXL_B As Long
    Public MAXL_C As Long
    ''' <summary>
    ''' When True, SATIR_YAZ writes CL in front of each laid-out line.
    ''' </summary>
    Public bilgi As Boolean = False
    ''' <summary>
    ''' When True, YAZDIR loads the query file whose name has "B" put in front.
    ''' </summary>
    Public satir_birlestir As Boolean = False
    ''' <summary>
    ''' Page-wide settings taken from the first design row: width, length, font code, zero text,
    ''' decimals format and the page-break flag.
    ''' </summary>
    Public AX As New alan
    ''' <summary>
    ''' Start row of section C, the row on which YAZDIR_b decides that a page is full.
    ''' </summary>
    Public ilk_c As Integer
    ''' <summary>
    ''' Writes one line to open file FH after cutting it to the page width. The output of TURK is
    ''' what reaches the file.
    ''' </summary>
    Sub SATIR_YAZ(ByVal FH As Integer, ByVal DATA As String, ByVal INFO As Boolean)
        ' With AX.Evrak_En at 0 every non-empty line, control characters included, is cut to an
        ' empty string, so the design must carry a width.
        If DATA.Length > AX.Evrak_En Then DATA = Mid(DATA, 1, AX.Evrak_En)
        If INFO = True Then PrintLine(FH, CL & TURK(DATA, 1)) Else PrintLine(FH, TURK(DATA, 1))
    End Sub
    ''' <summary>
    ''' Reads a query text from file DOSYA and fills in its table prefixes and the document type and
    ''' number. Returns "" when the file cannot be read, and callers treat that as an empty file.
    ''' </summary>
    Private Function SQL_DATA(ByVal DOSYA As String, ByVal tur As Long, ByVal id As Long) As String
        Dim V As String = "" : Dim T As String = ""
        V = "" : T = ""
        Try
            ' Uses file number 1, the same number the callers later use for the output file. It
            ' must therefore run, and close, before that file is opened.
            FileOpen(1, DOSYA, OpenMode.Input)
            Do While Not EOF(1)
                T = LineInput(1)
                ' Each line is joined with a leading CRLF, so a non-empty result starts with a
                ' line break and an empty file yields "".
                V = V & vbCrLf & T
            Loop
            FileClose(1)
        Catch ex As Exception
            Return ""
        End Try
        ' The longer prefix has to be replaced first. Otherwise "tbl_001_01_x" would match
        ' "tbl_001_" and become KUL.tfrm followed by "01_x".
        V = V.Replace("tbl_001_01_", KUL.tper)
        V = V.Replace("tbl_001_", KUL.tfrm)
        ' The placeholders receive plain numbers, so the query file decides whether they sit
        ' inside quotes.
        V = V.Replace("<#01fisturu#>", Trim(Str(tur)))
        V = V.Replace("<#02fisnosu#>", Trim(Str(id)))
        Return V
    End Function
    ''' <summary>
    ''' Prints section B once for each row of DT, using all B design rows to lay out that data row.
    ''' With Evrak_Ssonu = 1, it also breaks pages before section C's start row is reached.
    ''' </summary>
    Sub YAZDIR_b(ByVal tur As Long, ByVal id As Long)
        Dim e As New alan
        Dim LL, C, D As Long
        Dim EKM As String
        Dim I, J As Long
        Dim TBL As New DataTable
        Dim k As String = ""
        Dim Q As String
        Dim Y As String : Y = ""
        Q = ""
        Q = "SELECT a_id, a_bolum, a_satir, a_sutun, a_uzunluk, a_yasla, a_tip, a_alan, a_eboy, a_egen, a_efont, a_sifir"
        Q = Q & " FROM " & KUL.tfrm & "fisdiz"
        Q = Q & " WHERE(a_id = " & tur & ") AND (a_bolum = 'B')"
        Q = Q & " ORDER BY a_id, a_bolum, a_satir, a_sutun, a_uzunluk"
        ' Design rows come sorted by row and then column. The layout below depends on that order
        ' to build each line left to right and to write rows top to bottom.
        TBL = SQL_TABLO(Q, "e_yaz", False, False, False)
        If TBL.Rows.Count > 0 Then
            e.Satir = Val(Trim(TBL.Rows(0).Item("a_satir").ToString))
            LL = CL + 1 : If LL <= 0 Then LL = 1
            For C = 1 To e.Satir - LL
                CL = CL + 1
                SATIR_YAZ(1, "", bilgi)
            Next
            ' Each data row is laid out as one block. After the first block, later blocks follow
            ' straight on, keeping only the design's spacing inside the block.
            For I = 0 To DT.Rows.Count - 1
                Y = ""
                e.clear()
                e.Alan = Trim(TBL.Rows(0).Item("a_alan").ToString)
                e.Bolum = Trim(TBL.Rows(0).Item("a_bolum").ToString)
                e.Satir = Val(Trim(TBL.Rows(0).Item("a_satir").ToString))
                e.Sutun = Val(Trim(TBL.Rows(0).Item("a_sutun").ToString))
                e.Tipi = Trim(TBL.Rows(0).Item("a_tip").ToString)
                e.Uzunluk = Val(Trim(TBL.Rows(0).Item("a_uzunluk").ToString))
                e.Yon = Trim(TBL.Rows(0).Item("a_yasla").ToString)
                e.Evrak_Boy = Val(Trim(TBL.Rows(0).Item("a_eboy").ToString))
                e.Evrak_En = Val(Trim(TBL.Rows(0).Item("a_egen").ToString))
                e.Evrak_Font = Val(Trim(TBL.Rows(0).Item("a_efont").ToString))
                e.Evrak_Sifir = Trim(TBL.Rows(0).Item("a_sifir").ToString)
                MAXL_C = e.Satir

                Try
                    ' The sum is kept under the design name as written, "@NN" prefix included,
                    ' before it is resolved to a value.
                    k = e.Alan
                    e.Alan = Cok_Satirli_Alan(e.Alan, I)
                    ' Val reads only a leading number, so non-numeric values add 0.
                    A_TOP.ToplamaEkle(k, Val(e.Alan))
                    ' Formats the value by design type. For every numeric type a value of 0 prints
                    ' the design's zero text instead of a number.
                    If e.Tipi = "Sayı" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir
                    ' "Para" uses the decimals format YAZDIR chose from a_kurus. With 3 decimals,
                    ' 1234.5 prints as 1,234.500 with the current culture's separators. The
                    ' "Para2" to "Para5" types below always use 2 to 5 decimals.
                    If e.Tipi = "Para" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), AX.Evrak_KFormat)
                    If e.Tipi = "Para2" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.00")
                    If e.Tipi = "Para3" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.000")
                    If e.Tipi = "Para4" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.0000")
                    If e.Tipi = "Para5" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.00000")
                    ' These types ignore the resolved value, except "Yazıyla", which passes it to
                    ' SOKU. The others take the time or date from TTAR or the current page number;
                    ' Str puts a space before that number.
                    If e.Tipi = "Yazıyla" Then e.Alan = SOKU(e.Alan, Dov_Adi, Dov_Krs)
                    If e.Tipi = "Saat" Then e.Alan = TTAR.saat
                    If e.Tipi = "Tarih" Then e.Alan = TTAR.Tarih
                    If e.Tipi = "SayfaNo" Then e.Alan = Str(Basilan_Sayfa_Nosu)
                Catch ex As Exception
                    If e.Tipi = "Yazıyla" Then e.Alan = SOKU(e.Alan, Dov_Adi, Dov_Krs)
                    If e.Tipi = "Saat" Then e.Alan = TTAR.saat
                    If e.Tipi = "Tarih" Then e.Alan = TTAR.Tarih
                    If e.Tipi = "SayfaNo" Then e.Alan = Str(Basilan_Sayfa_Nosu)
                End Try

                ' The first field of a line is padded with Sutun - 1 spaces, so a field at column
                ' 1 gets none.
                EKM = "" : If e.Sutun > 1 Then EKM = New String(" ", e.Sutun - 1)
                Y = Y & EKM & Yasla(e.Alan, e.Uzunluk, e.Yon)
                ' Remembers the current row (LL) and the previous field's column (D) and width (C)
                ' for the padding of the next field.
                LL = e.Satir : D = e.Sutun : C = e.Uzunluk

                ' Starts at 1 because design row 0 was already laid out above.
                For J = 1 To TBL.Rows.Count - 1
                    e.clear()
                    e.Alan = Trim(TBL.Rows(J).Item("a_alan").ToString)
                    e.Bolum = Trim(TBL.Rows(J).Item("a_bolum").ToString)
                    e.Satir = Val(Trim(TBL.Rows(J).Item("a_satir").ToString))
                    e.Sutun = Val(Trim(TBL.Rows(J).Item("a_sutun").ToString))
                    e.Tipi = Trim(TBL.Rows(J).Item("a_tip").ToString)
                    e.Uzunluk = Val(Trim(TBL.Rows(J).Item("a_uzunluk").ToString))
                    e.Yon = Trim(TBL.Rows(J).Item("a_yasla").ToString)
                    e.Evrak_Boy = Val(Trim(TBL.Rows(J).Item("a_eboy").ToString))
                    e.Evrak_En = Val(Trim(TBL.Rows(J).Item("a_egen").ToString))
                    e.Evrak_Font = Val(Trim(TBL.Rows(J).Item("a_efont").ToString))
                    e.Evrak_Sifir = Trim(TBL.Rows(J).Item("a_sifir").ToString)
                    MAXL_C = e.Satir
                    Try
                        k = e.Alan
                        e.Alan = Cok_Satirli_Alan(e.Alan, I)
                        A_TOP.ToplamaEkle(k, Val(e.Alan))
                        If e.Tipi = "Sayı" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir
                        If e.Tipi = "Para" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), AX.Evrak_KFormat)
                        If e.Tipi = "Para2" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.00")
                        If e.Tipi = "Para3" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.000")
                        If e.Tipi = "Para4" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.0000")
                        If e.Tipi = "Para5" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.00000")
                        If e.Tipi = "Yazıyla" Then e.Alan = SOKU(e.Alan, Dov_Adi, Dov_Krs)
                        If e.Tipi = "Saat" Then e.Alan = TTAR.saat
                        If e.Tipi = "Tarih" Then e.Alan = TTAR.Tarih
                        If e.Tipi = "SayfaNo" Then e.Alan = Str(Basilan_Sayfa_Nosu)
                    Catch ex As Exception
                        If e.Tipi = "Yazıyla" Then e.Alan = SOKU(e.Alan, Dov_Adi, Dov_Krs)
                        If e.Tipi = "Saat" Then e.Alan = TTAR.saat
                        If e.Tipi = "Tarih" Then e.Alan = TTAR.Tarih
                        If e.Tipi = "SayfaNo" Then e.Alan = Str(Basilan_Sayfa_Nosu)
                    End Try

                    ' A new row flushes the built line, then writes blanks for the rows skipped
                    ' between. From row 7 to row 10 it writes row 7's line plus two blanks. D = 0
                    ' makes the next field pad from the left edge.
                    If e.Satir <> LL Then
                        CL = CL + 1 : SATIR_YAZ(1, Y, bilgi)
                        For C = 1 To e.Satir - LL - 1
                            CL = CL + 1
                            SATIR_YAZ(1, "", bilgi)
                        Next
                        LL = e.Satir : D = 0 : Y = ""
                    End If

                    ' On the same row the gap is measured from the end of the previous field. A
                    ' field at column 5 and width 10 followed by one at column 20 adds 20 - 5 - 10
                    ' = 5 spaces.
                    EKM = ""
                    If D > 0 Then
                        If e.Sutun - D - C > 0 Then EKM = New String(" ", e.Sutun - D - C)
                    Else
                        If e.Sutun - D > 0 Then EKM = New String(" ", e.Sutun - 1)
                    End If
                    Y = Y & EKM & Yasla(e.Alan, e.Uzunluk, e.Yon)
                    D = e.Sutun : C = e.Uzunluk

                Next
                ' Flushes the last line of the block, which the row-change check above never
                ' writes.
                CL = CL + 1 : SATIR_YAZ(1, Y, bilgi)
                ' Page break when the next line would reach section C's start row.
                If AX.Evrak_Ssonu = 1 Then
                    If CL + 1 > ilk_c Then
                        ' Prints section E, with its current sums, at the foot of the page being
                        ' closed.
                        YAZDIR_e(tur, id)

                        ' Fills the page with blank lines up to the design's page length.
                        If AX.Evrak_Boy > CL Then
                            D = CL
                            For C = 1 To AX.Evrak_Boy - D
                                CL = CL + 1 : SATIR_YAZ(1, "", bilgi)
                            Next
                        End If
                        ' Chr(&HC) is the form-feed character, written only when KUL.PRM_prnson is
                        ' "Evet".
                        If KUL.PRM_prnson = "Evet" Then SATIR_YAZ(1, Chr(&HC), False)
                        Basilan_Sayfa_Nosu = Basilan_Sayfa_Nosu + 1
                        ' Writes the font code and the ESC sequence again so the new page starts
                        ' with the same printer setup as the first.
                        If AX.Evrak_Font <> 0 Then SATIR_YAZ(1, Chr(AX.Evrak_Font), False)
                        If KUL.PRM_prnbas <> "" Then SATIR_YAZ(1, Chr(&H1B) & Chr(Val(KUL.PRM_prnbas)), False)
                        ' The new page starts counting from 0 before the header and section D are
                        ' reprinted.
                        CL = 0
                        For C = 1 To e.Satir - LL
                            CL = CL + 1 : SATIR_YAZ(1, "", bilgi)
                        Next
                        ' Reprints section A as the page header, then section D with the current
                        ' sums.
                        YAZDIR_ac("A", tur, id)
                        YAZDIR_d(tur, id)
                        ' Pads again from the new CL to the first B row so the next data block
                        ' lands where the body starts.
                        e.Satir = Val(Trim(TBL.Rows(0).Item("a_satir").ToString))
                        LL = CL + 1 : If LL <= 0 Then LL = 1
                        For C = 1 To e.Satir - LL
                            CL = CL + 1
                            SATIR_YAZ(1, "", bilgi)
                        Next
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Prints one section (YAZDIR passes "A" or "C") from the fields of the first data row. It uses
    ''' the same row-by-row layout and padding as YAZDIR_b but writes the section only once.
    ''' </summary>
    Sub YAZDIR_ac(ByVal BOLUM_AC As String, ByVal tur As Long, ByVal id As Long)
        Dim e As New alan
        Dim LL, C, D As Long
        Dim EKM As String
        Dim I As Long
        Dim TBL As New DataTable
        Dim Q As String
        Dim Y As String
        Q = ""
        Q = "SELECT a_id, a_bolum, a_satir, a_sutun, a_uzunluk, a_yasla, a_tip, a_alan, a_eboy, a_egen, a_efont, a_sifir"
        Q = Q & " FROM " & KUL.tfrm & "fisdiz"
        ' Doubles any single quote so the section letter stays inside its SQL string literal.
        Q = Q & " WHERE(a_id = " & tur & ") AND (a_bolum = '" & Replace(BOLUM_AC, "'", "''") & "')"
        Q = Q & " ORDER BY a_id, a_bolum, a_satir, a_sutun, a_uzunluk"
        TBL = SQL_TABLO(Q, "e_yaz", False, False, False)
        If TBL.Rows.Count > 0 Then
            Y = ""
            e.Satir = Val(Trim(TBL.Rows(0).Item("a_satir").ToString))
            LL = CL + 1 : If LL <= 0 Then LL = 1
            For C = 1 To e.Satir - LL
                CL = CL + 1
                SATIR_YAZ(1, "", bilgi)
            Next
            e.clear()
            e.Alan = Trim(TBL.Rows(0).Item("a_alan").ToString)
            e.Bolum = Trim(TBL.Rows(0).Item("a_bolum").ToString)
            e.Satir = Val(Trim(TBL.Rows(0).Item("a_satir").ToString))
            e.Sutun = Val(Trim(TBL.Rows(0).Item("a_sutun").ToString))
            e.Tipi = Trim(TBL.Rows(0).Item("a_tip").ToString)
            e.Uzunluk = Val(Trim(TBL.Rows(0).Item("a_uzunluk").ToString))
            e.Yon = Trim(TBL.Rows(0).Item("a_yasla").ToString)
            e.Evrak_Boy = Val(Trim(TBL.Rows(0).Item("a_eboy").ToString))
            e.Evrak_En = Val(Trim(TBL.Rows(0).Item("a_egen").ToString))
            e.Evrak_Font = Val(Trim(TBL.Rows(0).Item("a_efont").ToString))
            e.Evrak_Sifir = Trim(TBL.Rows(0).Item("a_sifir").ToString)
            MAXL_A = e.Satir
            Try
                ' Values always come from DT row 0, since header and footer show the
                ' document-level fields.
                e.Alan = Cok_Satirli_Alan(e.Alan, 0)
                If e.Tipi = "Sayı" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir
                If e.Tipi = "Para" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), AX.Evrak_KFormat)
                If e.Tipi = "Para2" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.00")
                If e.Tipi = "Para3" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.000")
                If e.Tipi = "Para4" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.0000")
                If e.Tipi = "Para5" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.00000")
                If e.Tipi = "Yazıyla" Then e.Alan = SOKU(e.Alan, Dov_Adi, Dov_Krs)
                If e.Tipi = "Saat" Then e.Alan = TTAR.saat
                If e.Tipi = "Tarih" Then e.Alan = TTAR.Tarih
                If e.Tipi = "SayfaNo" Then e.Alan = Str(Basilan_Sayfa_Nosu)
            Catch ex As Exception
                If e.Tipi = "Yazıyla" Then e.Alan = SOKU(e.Alan, Dov_Adi, Dov_Krs)
                If e.Tipi = "Saat" Then e.Alan = TTAR.saat
                If e.Tipi = "Tarih" Then e.Alan = TTAR.Tarih
                If e.Tipi = "SayfaNo" Then e.Alan = Str(Basilan_Sayfa_Nosu)
            End Try
            EKM = "" : If e.Sutun > 1 Then EKM = New String(" ", e.Sutun - 1)
            Y = Y & EKM & Yasla(e.Alan, e.Uzunluk, e.Yon)
            LL = e.Satir : D = e.Sutun : C = e.Uzunluk

            ' Same layout loop as in YAZDIR_b. Rows are flushed on change and fields are padded by
            ' column.
            For I = 1 To TBL.Rows.Count - 1
                e.clear()
                e.Alan = Trim(TBL.Rows(I).Item("a_alan").ToString)
                e.Bolum = Trim(TBL.Rows(I).Item("a_bolum").ToString)
                e.Satir = Val(Trim(TBL.Rows(I).Item("a_satir").ToString))
                e.Sutun = Val(Trim(TBL.Rows(I).Item("a_sutun").ToString))
                e.Tipi = Trim(TBL.Rows(I).Item("a_tip").ToString)
                e.Uzunluk = Val(Trim(TBL.Rows(I).Item("a_uzunluk").ToString))
                e.Yon = Trim(TBL.Rows(I).Item("a_yasla").ToString)
                e.Evrak_Boy = Val(Trim(TBL.Rows(I).Item("a_eboy").ToString))
                e.Evrak_En = Val(Trim(TBL.Rows(I).Item("a_egen").ToString))
                e.Evrak_Font = Val(Trim(TBL.Rows(I).Item("a_efont").ToString))
                e.Evrak_Sifir = Trim(TBL.Rows(I).Item("a_sifir").ToString)
                MAXL_A = e.Satir
                Try
                    e.Alan = Cok_Satirli_Alan(e.Alan, 0)
                    If e.Tipi = "Sayı" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir
                    If e.Tipi = "Para" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), AX.Evrak_KFormat)
                    If e.Tipi = "Para2" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.00")
                    If e.Tipi = "Para3" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.000")
                    If e.Tipi = "Para4" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.0000")
                    If e.Tipi = "Para5" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.00000")
                    If e.Tipi = "Yazıyla" Then e.Alan = SOKU(e.Alan, Dov_Adi, Dov_Krs)
                    If e.Tipi = "Saat" Then e.Alan = TTAR.saat
                    If e.Tipi = "Tarih" Then e.Alan = TTAR.Tarih
                    If e.Tipi = "SayfaNo" Then e.Alan = Str(Basilan_Sayfa_Nosu)
                Catch ex As Exception
                    If e.Tipi = "Yazıyla" Then e.Alan = SOKU(e.Alan, Dov_Adi, Dov_Krs)
                    If e.Tipi = "Saat" Then e.Alan = TTAR.saat
                    If e.Tipi = "Tarih" Then e.Alan = TTAR.Tarih
                    If e.Tipi = "SayfaNo" Then e.Alan = Str(Basilan_Sayfa_Nosu)
                End Try
                If e.Satir <> LL Then
                    CL = CL + 1 : SATIR_YAZ(1, Y, bilgi)
                    For C = 1 To e.Satir - LL - 1
                        CL = CL + 1
                        SATIR_YAZ(1, "", bilgi)
                    Next
                    LL = e.Satir : D = 0 : Y = ""
                End If
                EKM = ""
                If D > 0 Then
                    If e.Sutun - D - C > 0 Then EKM = New String(" ", e.Sutun - D - C)
                Else
                    If e.Sutun - D > 0 Then EKM = New String(" ", e.Sutun - 1)
                End If
                Y = Y & EKM & Yasla(e.Alan, e.Uzunluk, e.Yon)
                D = e.Sutun : C = e.Uzunluk
            Next
            ' Writes the last built line of the section.
            CL = CL + 1 : SATIR_YAZ(1, Y, bilgi)
        End If
    End Sub
    ''' <summary>
    ''' Prints section D. Each field name is looked up as a total in A_TOP instead of in DT, so it
    ''' shows the sums collected by YAZDIR_b up to this point.
    ''' </summary>
    Sub YAZDIR_d(ByVal tur As Long, ByVal id As Long)
        Dim e As New alan
        Dim LL, C, D As Long
        Dim EKM As String
        Dim I As Long
        Dim TBL As New DataTable
        Dim Q As String
        Dim Y As String
        Q = ""
        Q = "SELECT a_id, a_bolum, a_satir, a_sutun, a_uzunluk, a_yasla, a_tip, a_alan, a_eboy, a_egen, a_efont, a_sifir"
        Q = Q & " FROM " & KUL.tfrm & "fisdiz"
        Q = Q & " WHERE(a_id = " & tur & ") AND (a_bolum = 'D')"
        Q = Q & " ORDER BY a_id, a_bolum, a_satir, a_sutun, a_uzunluk"
        TBL = SQL_TABLO(Q, "e_yaz", False, False, False)
        If TBL.Rows.Count > 0 Then
            Y = ""
            e.Satir = Val(Trim(TBL.Rows(0).Item("a_satir").ToString))
            LL = CL + 1 : If LL <= 0 Then LL = 1
            For C = 1 To e.Satir - LL
                CL = CL + 1
                SATIR_YAZ(1, "", bilgi)
            Next
            e.clear()
            e.Alan = Trim(TBL.Rows(0).Item("a_alan").ToString)
            e.Bolum = Trim(TBL.Rows(0).Item("a_bolum").ToString)
            e.Satir = Val(Trim(TBL.Rows(0).Item("a_satir").ToString))
            e.Sutun = Val(Trim(TBL.Rows(0).Item("a_sutun").ToString))
            e.Tipi = Trim(TBL.Rows(0).Item("a_tip").ToString)
            e.Uzunluk = Val(Trim(TBL.Rows(0).Item("a_uzunluk").ToString))
            e.Yon = Trim(TBL.Rows(0).Item("a_yasla").ToString)
            e.Evrak_Boy = Val(Trim(TBL.Rows(0).Item("a_eboy").ToString))
            e.Evrak_En = Val(Trim(TBL.Rows(0).Item("a_egen").ToString))
            e.Evrak_Font = Val(Trim(TBL.Rows(0).Item("a_efont").ToString))
            e.Evrak_Sifir = Trim(TBL.Rows(0).Item("a_sifir").ToString)
            MAXL_A = e.Satir
            Try
                ' Deger returns the sum as "."-decimal text, which Val in the type formatting
                ' below reads back as a number.
                e.Alan = A_TOP.Deger(e.Alan)
                If e.Tipi = "Sayı" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir
                If e.Tipi = "Para" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), AX.Evrak_KFormat)
                If e.Tipi = "Para2" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.00")
                If e.Tipi = "Para3" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.000")
                If e.Tipi = "Para4" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.0000")
                If e.Tipi = "Para5" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.00000")
                If e.Tipi = "Yazıyla" Then e.Alan = SOKU(e.Alan, Dov_Adi, Dov_Krs)
                If e.Tipi = "Saat" Then e.Alan = TTAR.saat
                If e.Tipi = "Tarih" Then e.Alan = TTAR.Tarih
                If e.Tipi = "SayfaNo" Then e.Alan = Str(Basilan_Sayfa_Nosu)
            Catch ex As Exception
                If e.Tipi = "Yazıyla" Then e.Alan = SOKU(e.Alan, Dov_Adi, Dov_Krs)
                If e.Tipi = "Saat" Then e.Alan = TTAR.saat
                If e.Tipi = "Tarih" Then e.Alan = TTAR.Tarih
                If e.Tipi = "SayfaNo" Then e.Alan = Str(Basilan_Sayfa_Nosu)
            End Try
            EKM = "" : If e.Sutun > 1 Then EKM = New String(" ", e.Sutun - 1)
            Y = Y & EKM & Yasla(e.Alan, e.Uzunluk, e.Yon)
            LL = e.Satir : D = e.Sutun : C = e.Uzunluk

            For I = 1 To TBL.Rows.Count - 1
                e.clear()
                e.Alan = Trim(TBL.Rows(I).Item("a_alan").ToString)
                e.Bolum = Trim(TBL.Rows(I).Item("a_bolum").ToString)
                e.Satir = Val(Trim(TBL.Rows(I).Item("a_satir").ToString))
                e.Sutun = Val(Trim(TBL.Rows(I).Item("a_sutun").ToString))
                e.Tipi = Trim(TBL.Rows(I).Item("a_tip").ToString)
                e.Uzunluk = Val(Trim(TBL.Rows(I).Item("a_uzunluk").ToString))
                e.Yon = Trim(TBL.Rows(I).Item("a_yasla").ToString)
                e.Evrak_Boy = Val(Trim(TBL.Rows(I).Item("a_eboy").ToString))
                e.Evrak_En = Val(Trim(TBL.Rows(I).Item("a_egen").ToString))
                e.Evrak_Font = Val(Trim(TBL.Rows(I).Item("a_efont").ToString))
                e.Evrak_Sifir = Trim(TBL.Rows(I).Item("a_sifir").ToString)
                MAXL_A = e.Satir
                Try
                    e.Alan = A_TOP.Deger(e.Alan)
                    If e.Tipi = "Sayı" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir
                    If e.Tipi = "Para" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), AX.Evrak_KFormat)
                    If e.Tipi = "Para2" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.00")
                    If e.Tipi = "Para3" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.000")
                    If e.Tipi = "Para4" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.0000")
                    If e.Tipi = "Para5" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.00000")
                    If e.Tipi = "Yazıyla" Then e.Alan = SOKU(e.Alan, Dov_Adi, Dov_Krs)
                    If e.Tipi = "Saat" Then e.Alan = TTAR.saat
                    If e.Tipi = "Tarih" Then e.Alan = TTAR.Tarih
                    If e.Tipi = "SayfaNo" Then e.Alan = Str(Basilan_Sayfa_Nosu)
                Catch ex As Exception
                    If e.Tipi = "Yazıyla" Then e.Alan = SOKU(e.Alan, Dov_Adi, Dov_Krs)
                    If e.Tipi = "Saat" Then e.Alan = TTAR.saat
                    If e.Tipi = "Tarih" Then e.Alan = TTAR.Tarih
                    If e.Tipi = "SayfaNo" Then e.Alan = Str(Basilan_Sayfa_Nosu)
                End Try
                If e.Satir <> LL Then
                    CL = CL + 1 : SATIR_YAZ(1, Y, bilgi)
                    For C = 1 To e.Satir - LL - 1
                        CL = CL + 1
                        SATIR_YAZ(1, "", bilgi)
                    Next
                    LL = e.Satir : D = 0 : Y = ""
                End If
                EKM = ""
                If D > 0 Then
                    If e.Sutun - D - C > 0 Then EKM = New String(" ", e.Sutun - D - C)
                Else
                    If e.Sutun - D > 0 Then EKM = New String(" ", e.Sutun - 1)
                End If
                Y = Y & EKM & Yasla(e.Alan, e.Uzunluk, e.Yon)
                D = e.Sutun : C = e.Uzunluk

            Next
            CL = CL + 1 : SATIR_YAZ(1, Y, bilgi)
        End If
    End Sub
    ''' <summary>
    ''' Prints section E the same way as YAZDIR_d, with field names read as A_TOP sums. YAZDIR_b
    ''' calls it before each page break.
    ''' </summary>
    Sub YAZDIR_e(ByVal tur As Long, ByVal id As Long)
        Dim e As New alan
        Dim LL, C, D As Long
        Dim EKM As String
        Dim I As Long
        Dim TBL As New DataTable
        Dim Q As String
        Dim Y As String
        Q = ""
        Q = "SELECT a_id, a_bolum, a_satir, a_sutun, a_uzunluk, a_yasla, a_tip, a_alan, a_eboy, a_egen, a_efont, a_sifir"
        Q = Q & " FROM " & KUL.tfrm & "fisdiz"
        Q = Q & " WHERE(a_id = " & tur & ") AND (a_bolum = 'E')"
        Q = Q & " ORDER BY a_id, a_bolum, a_satir, a_sutun, a_uzunluk"
        TBL = SQL_TABLO(Q, "e_yaz", False, False, False)
        If TBL.Rows.Count > 0 Then
            Y = ""
            e.Satir = Val(Trim(TBL.Rows(0).Item("a_satir").ToString))
            LL = CL + 1 : If LL <= 0 Then LL = 1
            For C = 1 To e.Satir - LL
                CL = CL + 1
                SATIR_YAZ(1, "", bilgi)
            Next
            e.clear()
            e.Alan = Trim(TBL.Rows(0).Item("a_alan").ToString)
            e.Bolum = Trim(TBL.Rows(0).Item("a_bolum").ToString)
            e.Satir = Val(Trim(TBL.Rows(0).Item("a_satir").ToString))
            e.Sutun = Val(Trim(TBL.Rows(0).Item("a_sutun").ToString))
            e.Tipi = Trim(TBL.Rows(0).Item("a_tip").ToString)
            e.Uzunluk = Val(Trim(TBL.Rows(0).Item("a_uzunluk").ToString))
            e.Yon = Trim(TBL.Rows(0).Item("a_yasla").ToString)
            e.Evrak_Boy = Val(Trim(TBL.Rows(0).Item("a_eboy").ToString))
            e.Evrak_En = Val(Trim(TBL.Rows(0).Item("a_egen").ToString))
            e.Evrak_Font = Val(Trim(TBL.Rows(0).Item("a_efont").ToString))
            e.Evrak_Sifir = Trim(TBL.Rows(0).Item("a_sifir").ToString)
            MAXL_A = e.Satir
            Try
                e.Alan = A_TOP.Deger(e.Alan)
                If e.Tipi = "Sayı" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir
                If e.Tipi = "Para" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), AX.Evrak_KFormat)
                If e.Tipi = "Para2" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.00")
                If e.Tipi = "Para3" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.000")
                If e.Tipi = "Para4" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.0000")
                If e.Tipi = "Para5" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.00000")
                If e.Tipi = "Yazıyla" Then e.Alan = SOKU(e.Alan, Dov_Adi, Dov_Krs)
                If e.Tipi = "Saat" Then e.Alan = TTAR.saat
                If e.Tipi = "Tarih" Then e.Alan = TTAR.Tarih
                If e.Tipi = "SayfaNo" Then e.Alan = Str(Basilan_Sayfa_Nosu)
            Catch ex As Exception
                If e.Tipi = "Yazıyla" Then e.Alan = SOKU(e.Alan, Dov_Adi, Dov_Krs)
                If e.Tipi = "Saat" Then e.Alan = TTAR.saat
                If e.Tipi = "Tarih" Then e.Alan = TTAR.Tarih
                If e.Tipi = "SayfaNo" Then e.Alan = Str(Basilan_Sayfa_Nosu)
            End Try
            EKM = "" : If e.Sutun > 1 Then EKM = New String(" ", e.Sutun - 1)
            Y = Y & EKM & Yasla(e.Alan, e.Uzunluk, e.Yon)
            LL = e.Satir : D = e.Sutun : C = e.Uzunluk

            For I = 1 To TBL.Rows.Count - 1
                e.clear()
                e.Alan = Trim(TBL.Rows(I).Item("a_alan").ToString)
                e.Bolum = Trim(TBL.Rows(I).Item("a_bolum").ToString)
                e.Satir = Val(Trim(TBL.Rows(I).Item("a_satir").ToString))
                e.Sutun = Val(Trim(TBL.Rows(I).Item("a_sutun").ToString))
                e.Tipi = Trim(TBL.Rows(I).Item("a_tip").ToString)
                e.Uzunluk = Val(Trim(TBL.Rows(I).Item("a_uzunluk").ToString))
                e.Yon = Trim(TBL.Rows(I).Item("a_yasla").ToString)
                e.Evrak_Boy = Val(Trim(TBL.Rows(I).Item("a_eboy").ToString))
                e.Evrak_En = Val(Trim(TBL.Rows(I).Item("a_egen").ToString))
                e.Evrak_Font = Val(Trim(TBL.Rows(I).Item("a_efont").ToString))
                e.Evrak_Sifir = Trim(TBL.Rows(I).Item("a_sifir").ToString)
                MAXL_A = e.Satir
                Try
                    e.Alan = A_TOP.Deger(e.Alan)
                    If e.Tipi = "Sayı" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir
                    If e.Tipi = "Para" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), AX.Evrak_KFormat)
                    If e.Tipi = "Para2" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.00")
                    If e.Tipi = "Para3" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.000")
                    If e.Tipi = "Para4" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.0000")
                    If e.Tipi = "Para5" Then If Val(e.Alan) = 0 Then e.Alan = e.Evrak_Sifir Else e.Alan = Format(Val(e.Alan), "###,###0.00000")
                    If e.Tipi = "Yazıyla" Then e.Alan = SOKU(e.Alan, Dov_Adi, Dov_Krs)
                    If e.Tipi = "Saat" Then e.Alan = TTAR.saat
                    If e.Tipi = "Tarih" Then e.Alan = TTAR.Tarih
                    If e.Tipi = "SayfaNo" Then e.Alan = Str(Basilan_Sayfa_Nosu)
                Catch ex As Exception
                    If e.Tipi = "Yazıyla" Then e.Alan = SOKU(e.Alan, Dov_Adi, Dov_Krs)
                    If e.Tipi = "Saat" Then e.Alan = TTAR.saat
                    If e.Tipi = "Tarih" Then e.Alan = TTAR.Tarih
                    If e.Tipi = "SayfaNo" Then e.Alan = Str(Basilan_Sayfa_Nosu)
                End Try
                If e.Satir <> LL Then
                    CL = CL + 1 : SATIR_YAZ(1, Y, bilgi)
                    For C = 1 To e.Satir - LL - 1
                        CL = CL + 1
                        SATIR_YAZ(1, "", bilgi)
                    Next
                    LL = e.Satir : D = 0 : Y = ""
                End If
                EKM = ""
                If D > 0 Then
                    If e.Sutun - D - C > 0 Then EKM = New String(" ", e.Sutun - D - C)
                Else
                    If e.Sutun - D > 0 Then EKM = New String(" ", e.Sutun - 1)
                End If
                Y = Y & EKM & Yasla(e.Alan, e.Uzunluk, e.Yon)
                D = e.Sutun : C = e.Uzunluk

            Next
            CL = CL + 1 : SATIR_YAZ(1, Y, bilgi)
        End If
    End Sub
    ''' <summary>
    ''' Builds the text file for document id of type tur and passes it to the command cikti. It
    ''' shows a warning and stops at the first missing piece: query file name, file, query text,
    ''' data rows or design rows.
    ''' </summary>
    Sub YAZDIR(ByVal tur As Long, ByVal id As Long, ByVal cikti As String)
        Dim D, sc As String
        Dim i, c, E1 As Integer
        Dim TBL, TSB, T_TOP As New DataTable
        Dim mid As String
        ' The query file name is the value VT_BILGI returns for this tur.
        mid = VT_BILGI(KUL.tper & "maxid", "a_id", "a_sablon", tur)
        If mid = "" Then SORU(Sozlukde_Bul("Uyarı", L_LISAN), Sozlukde_Bul("Evrağa ait kayıt kaynağı dosyası belirtilmemiş.", L_LISAN), "T") : Exit Sub
        ' The "B" variant of the query file is used when satir_birlestir is set.
        If satir_birlestir = True Then mid = "B" & mid
        If VAR_MI(mid) = False Then SORU(Sozlukde_Bul("Uyarı", L_LISAN), mid & Sozlukde_Bul(" kayıt kaynağı dosyası bulunamadı", L_LISAN), "T") : Exit Sub
        ' The query file is read before the output file is opened, because both use file number 1.
        D = SQL_DATA(mid, tur, id)
        If D = "" Then SORU(Sozlukde_Bul("Uyarı", L_LISAN), Sozlukde_Bul("Evrağa ait kayıt kaynağı dosyası boş.", L_LISAN), "T") : Exit Sub
        ' DT stays filled after this method returns and feeds every section writer.
        DT = SQL_TABLO(D, "e_yaz", False, False, False)
        If DT.Rows.Count <= 0 Then
            SORU(Sozlukde_Bul("Uyarı", L_LISAN), Sozlukde_Bul("Yazdırılacak bilgi bulunamadı", L_LISAN), "T") : DT.Dispose() : Exit Sub
        End If
        sc = ""
        sc = "SELECT a_id, a_bolum, a_satir, a_sutun, a_uzunluk, a_yasla, a_tip, a_alan, a_eboy, a_egen, a_efont, a_sifir, a_kurus, a_ssonu"
        sc = sc & " FROM " & KUL.tfrm & "fisdiz"
        sc = sc & " WHERE(a_id = " & tur & ")"
        sc = sc & " ORDER BY a_id, a_bolum, a_satir, a_sutun, a_uzunluk"
        ' Loads all design rows of the document type. Only row 0 is read here, for the page
        ' settings.
        TBL = SQL_TABLO(sc, "e_yaz", False, False, False)
        If TBL.Rows.Count <= 0 Then SORU(Sozlukde_Bul("Uyarı", L_LISAN), Sozlukde_Bul("Evrak dizayn kaydı bulunamadı", L_LISAN) & vbCrLf & Sozlukde_Bul("[Ayarlar] menüsünden [Matbu Form Tanımları]'na bakınız. ", L_LISAN), "T") : Try : TBL.Dispose() : Catch ex As Exception : End Try : Exit Sub
        sc = ""
        sc = "SELECT a_alan"
        sc = sc & " FROM " & KUL.tfrm & "fisdiz"
        sc = sc & " WHERE (a_bolum = 'E' OR"
        sc = sc & " a_bolum = 'D') AND (a_tip = 'Sayı' OR"
        sc = sc & " a_tip LIKE 'Para%') AND (a_id = " & tur & ")"
        sc = sc & " GROUP BY a_alan"
        ' Distinct names of the numeric and money fields in sections D and E. Only these are
        ' summed while the body prints.
        T_TOP = SQL_TABLO(sc, "T", False, False, False)
        ' Names go into slots 0 upward with their sums at 0. More than 51 names would run past the
        ' array.
        For i = 0 To T_TOP.Rows.Count - 1
            A_TOP.ATop(i).Adi = NULA(T_TOP, i, "a_alan")
            A_TOP.ATop(i).Top = 0
        Next
        AX.clear()
        AX.Evrak_Boy = Val(Trim(TBL.Rows(0).Item("a_eboy").ToString))
        AX.Evrak_En = Val(Trim(TBL.Rows(0).Item("a_egen").ToString))
        AX.Evrak_Font = Val(Trim(TBL.Rows(0).Item("a_efont").ToString))
        AX.Evrak_Sifir = Trim(TBL.Rows(0).Item("a_sifir").ToString)
        ' a_kurus sets the decimals used by the "Para" type.
        AX.Evrak_Kurus = Val(Trim(TBL.Rows(0).Item("a_kurus").ToString))
        AX.Evrak_KFormat = "###,###0.00"
        ' A failure reading a_ssonu is taken as 0, which turns off page breaks in YAZDIR_b.
        Try
            AX.Evrak_Ssonu = Val(Trim(TBL.Rows(0).Item("a_ssonu").ToString))
        Catch ex As Exception
            AX.Evrak_Ssonu = 0
        End Try
        ' Maps the decimals setting to a format. -1 gives none, 1 to 5 give that many, and 0 or
        ' any other value keeps two.
        If AX.Evrak_Kurus = -1 Then AX.Evrak_KFormat = "###,###"
        If AX.Evrak_Kurus = 0 Then AX.Evrak_KFormat = "###,###0.00"
        If AX.Evrak_Kurus = 1 Then AX.Evrak_KFormat = "###,###0.0"
        If AX.Evrak_Kurus = 2 Then AX.Evrak_KFormat = "###,###0.00"
        If AX.Evrak_Kurus = 3 Then AX.Evrak_KFormat = "###,###0.000"
        If AX.Evrak_Kurus = 4 Then AX.Evrak_KFormat = "###,###0.0000"
        If AX.Evrak_Kurus = 5 Then AX.Evrak_KFormat = "###,###0.00000"
        Try
            ' The output file is named from KUL.KOD, the type and the document number, for example
            ' KOD-5-120.txt, and it is overwritten on every run.
            FileOpen(1, KUL.KOD & "-" & tur & "-" & id & ".txt", OpenMode.Output, OpenAccess.Write)
            ' The printer setup is written first: the design's font code as one character, then
            ' ESC followed by the code in KUL.PRM_prnbas.
            If AX.Evrak_Font <> 0 Then SATIR_YAZ(1, Chr(AX.Evrak_Font), False)
            If KUL.PRM_prnbas <> "" Then SATIR_YAZ(1, Chr(&H1B) & Chr(Val(KUL.PRM_prnbas)), False)
            ' CL is reset and ilk_c is taken from section C's first row before anything is laid
            ' out. Then header A, body B and footer C print in that order, because each writer
            ' pads from the CL left by the one before.
            CL = 0 : sc = "" : sc = "SELECT a_id, a_bolum, a_satir" : sc = sc & " FROM " & KUL.tfrm & "fisdiz" : sc = sc & " WHERE (a_id = " & tur & ") AND (a_bolum = 'C')" : sc = sc & " ORDER BY a_satir" : TSB = SQL_TABLO(sc, "T", False, False, False) : ilk_c = NULN(TSB, 0, "a_satir") : YAZDIR_ac("A", tur, id) : YAZDIR_b(tur, id) : YAZDIR_ac("C", tur, id)
            ' Fills the last page with blank lines up to the design's page length.
            If AX.Evrak_Boy > CL Then E1 = CL : For c = 1 To AX.Evrak_Boy - E1 : CL = CL + 1 : SATIR_YAZ(1, "", bilgi) : Next
            If KUL.PRM_prnson = "Evet" Then SATIR_YAZ(1, Chr(&HC), False)
            FileClose(1)
            ' The file is closed before the command runs, so everything written has been flushed.
            ' The command gets the file name as its only argument and runs hidden.
            Shell(cikti & " " & KUL.KOD & "-" & tur & "-" & id & ".txt", AppWinStyle.Hide)
        Catch ex As Exception
            Try : FileClose(1) : Catch ex2 As Exception : End Try
            SORU(Sozlukde_Bul("Uyarı", L_LISAN), ex.Message, "T")
        End Try

    End Sub


    ''' <summary>
    ''' Same as SQL_DATA, except the type arrives as text. Its single quotes are doubled so it can
    ''' sit inside a quoted SQL literal in the query file.
    ''' </summary>
    Private Function SQL_DATA2(ByVal DOSYA As String, ByVal tur As String, ByVal id As Long) As String
        Dim V As String = "" : Dim T As String = ""
        Try
            FileOpen(1, DOSYA, OpenMode.Input)
            Do While Not EOF(1)
                T = LineInput(1)
                V = V & vbCrLf & T
            Loop
            FileClose(1)
        Catch ex As Exception
            Return ""
        End Try
        V = V.Replace("tbl_001_01_", KUL.tper)
        V = V.Replace("tbl_001_", KUL.tfrm)
        V = V.Replace("<#01fisturu#>", Replace(Trim(tur), "'", "''"))
        V = V.Replace("<#02fisnosu#>", Trim(Str(id)))
        Return V
    End Function

    ''' <summary>
    ''' Same flow as YAZDIR, but with design id 76 fixed in every lookup and file name. turx is put
    ''' into the query as text, and no "B" query file is used.
    ''' </summary>
    Sub YAZDIRCEKSEN(ByVal turx As String, ByVal id As Long, ByVal cikti As String)
        Dim D, sc As String
        Dim i, c, E1 As Integer
        Dim TBL, TSB, T_TOP As New DataTable
        Dim mid As String
        mid = VT_BILGI(KUL.tper & "maxid", "a_id", "a_sablon", 76)
        If mid = "" Then SORU(Sozlukde_Bul("Uyarı", L_LISAN), Sozlukde_Bul("Evrağa ait kayıt kaynağı dosyası belirtilmemiş.", L_LISAN), "T") : Exit Sub
        If VAR_MI(mid) = False Then SORU(Sozlukde_Bul("Uyarı", L_LISAN), mid & Sozlukde_Bul(" kayıt kaynağı dosyası bulunamadı", L_LISAN), "T") : Exit Sub
        D = SQL_DATA2(mid, turx, id)
        If D = "" Then SORU(Sozlukde_Bul("Uyarı", L_LISAN), Sozlukde_Bul("Evrağa ait kayıt kaynağı dosyası boş.", L_LISAN), "T") : Exit Sub
        DT = SQL_TABLO(D, "e_yaz", False, False, False)
        If DT.Rows.Count <= 0 Then
            SORU(Sozlukde_Bul("Uyarı", L_LISAN), Sozlukde_Bul("Yazdırılacak bilgi bulunamadı", L_LISAN), "T") : DT.Dispose() : Exit Sub
        End If
        sc = ""
        sc = "SELECT a_id, a_bolum, a_satir, a_sutun, a_uzunluk, a_yasla, a_tip, a_alan, a_eboy, a_egen, a_efont, a_sifir, a_kurus, a_ssonu"
        sc = sc & " FROM " & KUL.tfrm & "fisdiz"
        sc = sc & " WHERE(a_id = " & 76 & ")"
        sc = sc & " ORDER BY a_id, a_bolum, a_satir, a_sutun, a_uzunluk"
        TBL = SQL_TABLO(sc, "e_yaz", False, False, False)
        If TBL.Rows.Count <= 0 Then SORU(Sozlukde_Bul("Uyarı", L_LISAN), Sozlukde_Bul("Evrak dizayn kaydı bulunamadı", L_LISAN) & vbCrLf & Sozlukde_Bul("[Ayarlar] menüsünden [Matbu Form Tanımları]'na bakınız. ", L_LISAN), "T") : TBL.Dispose() : Exit Sub
        sc = ""
        sc = "SELECT a_alan"
        sc = sc & " FROM " & KUL.tfrm & "fisdiz"
        sc = sc & " WHERE (a_bolum = 'E' OR"
        sc = sc & " a_bolum = 'D') AND (a_tip = 'Sayı' OR"
        sc = sc & " a_tip LIKE 'Para%') AND (a_id = " & 76 & ")"
        sc = sc & " GROUP BY a_alan"
        T_TOP = SQL_TABLO(sc, "T", False, False, False)
        For i = 0 To T_TOP.Rows.Count - 1
            A_TOP.ATop(i).Adi = NULA(T_TOP, i, "a_alan")
            A_TOP.ATop(i).Top = 0
        Next
        AX.clear()
        AX.Evrak_Boy = Val(Trim(TBL.Rows(0).Item("a_eboy").ToString))
        AX.Evrak_En = Val(Trim(TBL.Rows(0).Item("a_egen").ToString))
        AX.Evrak_Font = Val(Trim(TBL.Rows(0).Item("a_efont").ToString))
        AX.Evrak_Sifir = Trim(TBL.Rows(0).Item("a_sifir").ToString)
        AX.Evrak_Kurus = Val(Trim(TBL.Rows(0).Item("a_kurus").ToString))
        AX.Evrak_KFormat = "###,###0.00"
        Try
            AX.Evrak_Ssonu = Val(Trim(TBL.Rows(0).Item("a_ssonu").ToString))
        Catch ex As Exception
            AX.Evrak_Ssonu = 0
        End Try
        If AX.Evrak_Kurus = -1 Then AX.Evrak_KFormat = "###,###"
        If AX.Evrak_Kurus = 0 Then AX.Evrak_KFormat = "###,###0.00"
        If AX.Evrak_Kurus = 1 Then AX.Evrak_KFormat = "###,###0.0"
        If AX.Evrak_Kurus = 2 Then AX.Evrak_KFormat = "###,###0.00"
        If AX.Evrak_Kurus = 3 Then AX.Evrak_KFormat = "###,###0.000"
        If AX.Evrak_Kurus = 4 Then AX.Evrak_KFormat = "###,###0.0000"
        If AX.Evrak_Kurus = 5 Then AX.Evrak_KFormat = "###,###0.00000"
        Try
            FileOpen(1, KUL.KOD & "-" & 76 & "-" & id & ".txt", OpenMode.Output, OpenAccess.Write)
            If AX.Evrak_Font <> 0 Then SATIR_YAZ(1, Chr(AX.Evrak_Font), False)
            If KUL.PRM_prnbas <> "" Then SATIR_YAZ(1, Chr(&H1B) & Chr(Val(KUL.PRM_prnbas)), False)
            CL = 0 : sc = "" : sc = "SELECT a_id, a_bolum, a_satir" : sc = sc & " FROM " & KUL.tfrm & "fisdiz" : sc = sc & " WHERE (a_id = " & 76 & ") AND (a_bolum = 'C')" : sc = sc & " ORDER BY a_satir" : TSB = SQL_TABLO(sc, "T", False, False, False) : ilk_c = NULN(TSB, 0, "a_satir") : YAZDIR_ac("A", 76, id) : YAZDIR_b(76, id) : YAZDIR_ac("C", 76, id)
            If AX.Evrak_Boy > CL Then E1 = CL : For c = 1 To AX.Evrak_Boy - E1 : CL = CL + 1 : SATIR_YAZ(1, "", bilgi) : Next
            If KUL.PRM_prnson = "Evet" Then SATIR_YAZ(1, Chr(&HC), False)
            FileClose(1)
            ' Dir returns "" when cikti names no existing file, and then yaz.bat receives the file
            ' instead.
            If Dir(cikti) <> "" Then
                Shell(cikti & " " & KUL.KOD & "-" & 76 & "-" & id & ".txt", AppWinStyle.Hide)
            Else
                Shell("yaz.bat" & " " & KUL.KOD & "-" & 76 & "-" & id & ".txt", AppWinStyle.Hide)
            End If
        Catch ex As Exception
            Try : FileClose(1) : Catch ex2 As Exception : End Try
            SORU(Sozlukde_Bul("Uyarı", L_LISAN), ex.Message, "T")
        End Try

    End Sub

    Function Cok_Satirli_Alan(ByVal Fld As String, ByVal Satir As Integer) As String
        Dim Kolon_No As Integer = 0
        Dim Fld_Pos(99) As Integer
        Dim Fld_Len As Integer = 0
        Dim Sira_No As Integer = 1
        Dim DEG As String = ""
        ' Only the two-digit prefixes 01 to 30 are recognised. Any other name, including "@00" or
        ' "@31", is used whole as a column name.
        If Mid(Fld, 1, 3) = "@01" Then Kolon_No = 1
        If Mid(Fld, 1, 3) = "@02" Then Kolon_No = 2
        If Mid(Fld, 1, 3) = "@03" Then Kolon_No = 3
        If Mid(Fld, 1, 3) = "@04" Then Kolon_No = 4
        If Mid(Fld, 1, 3) = "@05" Then Kolon_No = 5
        If Mid(Fld, 1, 3) = "@06" Then Kolon_No = 6
        If Mid(Fld, 1, 3) = "@07" Then Kolon_No = 7
        If Mid(Fld, 1, 3) = "@08" Then Kolon_No = 8
        If Mid(Fld, 1, 3) = "@09" Then Kolon_No = 9
        If Mid(Fld, 1, 3) = "@10" Then Kolon_No = 10
        If Mid(Fld, 1, 3) = "@11" Then Kolon_No = 11
        If Mid(Fld, 1, 3) = "@12" Then Kolon_No = 12
        If Mid(Fld, 1, 3) = "@13" Then Kolon_No = 13
        If Mid(Fld, 1, 3) = "@14" Then Kolon_No = 14
        If Mid(Fld, 1, 3) = "@15" Then Kolon_No = 15
        If Mid(Fld, 1, 3) = "@16" Then Kolon_No = 16
        If Mid(Fld, 1, 3) = "@17" Then Kolon_No = 17
        If Mid(Fld, 1, 3) = "@18" Then Kolon_No = 18
        If Mid(Fld, 1, 3) = "@19" Then Kolon_No = 19
        If Mid(Fld, 1, 3) = "@20" Then Kolon_No = 20
        If Mid(Fld, 1, 3) = "@21" Then Kolon_No = 21
        If Mid(Fld, 1, 3) = "@22" Then Kolon_No = 22
        If Mid(Fld, 1, 3) = "@23" Then Kolon_No = 23
        If Mid(Fld, 1, 3) = "@24" Then Kolon_No = 24
        If Mid(Fld, 1, 3) = "@25" Then Kolon_No = 25
        If Mid(Fld, 1, 3) = "@26" Then Kolon_No = 26
        If Mid(Fld, 1, 3) = "@27" Then Kolon_No = 27
        If Mid(Fld, 1, 3) = "@28" Then Kolon_No = 28
        If Mid(Fld, 1, 3) = "@29" Then Kolon_No = 29
        If Mid(Fld, 1, 3) = "@30" Then Kolon_No = 30
        ' For a plain name the whole value is returned with its line breaks removed.
        If Kolon_No = 0 Then
            DEG = DT.Rows(Satir).Item(Fld).ToString
            DEG = DEG.Replace(vbLf, "") : DEG = DEG.Replace(vbCr, "")
            Return DEG
        End If
        ' Strips the three-character prefix to get the column name.
        Fld = Mid(Fld, 4, Len(Fld))
        DEG = DT.Rows(Satir).Item(Fld).ToString
        ' Records the position of each CR, up to 30 of them. For "abc" CR LF "def" CR LF "gh",
        ' Fld_Pos(1) = 4, Fld_Pos(2) = 9 and Sira_No ends at 3.
        For Fld_Len = 1 To Len(DEG)
            If Mid(DEG, Fld_Len, 1) = Chr(13) Then
                Fld_Pos(Sira_No) = Fld_Len : Sira_No = Sira_No + 1 : If Sira_No > 30 Then Exit For
            End If
        Next
        ' The first line runs up to the first CR, giving "abc" in the example.
        If Kolon_No = 1 Then
            Try
                DEG = Mid(DEG, 1, Fld_Pos(1) - 1)
            Catch ex As Exception
                If Mid(DEG, 1, 1) = "@" Then DEG = ""
            End Try
            DEG = DEG.Replace(vbLf, "") : DEG = DEG.Replace(vbCr, "")
            Return DEG
        End If
        Try
            If Kolon_No = Sira_No Then
                DEG = Mid(DEG, Fld_Pos(Kolon_No - 1) + 1, Len(DEG))
            Else
                DEG = Mid(DEG, Fld_Pos(Kolon_No - 1) + 1, Fld_Pos(Kolon_No) - Fld_Pos(Kolon_No - 1))
            End If
        Catch ex As Exception
            ' Any failure while cutting the line gives an empty value.
            DEG = ""
        End Try
        DEG = DEG.Replace(vbLf, "") : DEG = DEG.Replace(vbCr, "")
        Return DEG
    End Function
End Class
