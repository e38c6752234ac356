' Builds a translation dictionary for the application in three SQL tables. It recreates L_ANALIZ,
' L_LISAN and L_SOZLUK, opens a fixed set of forms, records each form and its named controls in
' L_ANALIZ, and copies those rows to L_LISAN. Each distinct control text not yet in L_SOZLUK is
' then added under a new sequential code, and the L_LISAN rows are pointed at those codes through
' a_id. Finally it scans the source files listed in VB.TXT for quoted strings passed to
' Sozlukde_Bul, SORU, MKUTU and MessageBox, and adds unseen texts as well. Each phase recomputes
' the next code as MAX(a_code)+1, and the last phase reads back the C:\VB1.TXT file written just
' before it.
Imports System.Data.SqlClient
Imports FastReport
Imports FastReport.Utils
Imports DevExpress.XtraGrid.Views
Imports eyaz.eyazdll4
Imports DevExpress.XtraEditors
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports System.Math
Imports DevExpress.XtraGrid.Views.Grid
Imports YazarKasa.Yazarkasa
Imports EyazWorks.YeniBasla
Imports Microsoft.Win32
Imports System.Net.NetworkInformation
Imports DevExpress.XtraTab
Imports System.Text

Partial Public Class Ana
    Inherits Form


    ''' <summary>
    ''' Runs the whole analysis in one call. Because it drops and recreates all three tables, each
    ''' run throws away earlier dictionary contents, including anything stored in the language
    ''' columns of L_SOZLUK.
    ''' </summary>
    Public Sub x_Lisan_Cevrimi()

        Dim donen As Object

        Dim Sql As String = ""

        ' Dropping and then creating gives a table with exactly the schema below on every run.
        SQL_KOS("DROP TABLE L_ANALIZ ", False)

        ' The primary key covers project, form, object type, object name and field name, so two
        ' rows with the same five values cannot both be stored.
        Sql = "CREATE TABLE [dbo].[L_ANALIZ]("
        Sql = Sql & " [a_proje]     [nvarchar](10)  NOT NULL,"
        Sql = Sql & " [a_formadi]   [nvarchar](50)  NOT NULL,"
        Sql = Sql & " [a_nesnetur]  [nvarchar](100)  NOT NULL,"
        Sql = Sql & " [a_nesneadi]  [nvarchar](100)  NOT NULL,"
        Sql = Sql & " [a_alanadi]   [nvarchar](50) NOT NULL,"
        Sql = Sql & " [a_nesnetext] [nvarchar](200)  NULL,"
        Sql = Sql & " [a_fontadi]   [nvarchar](200)  NULL,"
        Sql = Sql & " [a_id]        [int] NULL,"
        Sql = Sql & " CONSTRAINT [PK_L_ANALIZ] PRIMARY KEY CLUSTERED "
        Sql = Sql & " ("
        Sql = Sql & " [a_proje]    ASC,"
        Sql = Sql & " [a_formadi]  ASC,"
        Sql = Sql & " [a_nesnetur] ASC,"
        Sql = Sql & " [a_nesneadi] ASC,"
        Sql = Sql & " [a_alanadi]  ASC"
        Sql = Sql & " ) ON [PRIMARY]"
        Sql = Sql & " ) ON [PRIMARY]"
        SQL_KOS(Sql, False)

        ' If the DROP did not remove the table, the CREATE cannot succeed; this DELETE still
        ' leaves the table empty before collection starts.
        SQL_KOS("DELETE FROM L_ANALIZ", False)


        SQL_KOS("DROP TABLE L_LISAN ", False)

        ' Same key and columns as L_ANALIZ except a_fontadi; a_id is later set to the L_SOZLUK
        ' code of the row's text.
        Sql = "CREATE TABLE [dbo].[L_LISAN]("
        Sql = Sql & " [a_proje]     [nvarchar](10) NOT NULL,"
        Sql = Sql & " [a_formadi]   [nvarchar](50) NOT NULL,"
        Sql = Sql & " [a_nesnetur]  [nvarchar](100) NOT NULL,"
        Sql = Sql & " [a_nesneadi]  [nvarchar](100) NOT NULL,"
        Sql = Sql & " [a_alanadi]   [nvarchar](50) NOT NULL,"
        Sql = Sql & " [a_nesnetext] [nvarchar](200) NULL,"
        Sql = Sql & " [a_id]        [int] NULL,"
        Sql = Sql & " CONSTRAINT [PK_L_LISAN] PRIMARY KEY CLUSTERED "
        Sql = Sql & " ("
        Sql = Sql & " [a_proje] ASC,"
        Sql = Sql & " [a_formadi] ASC,"
        Sql = Sql & " [a_nesnetur] ASC,"
        Sql = Sql & " [a_nesneadi] ASC,"
        Sql = Sql & " [a_alanadi] ASC"
        Sql = Sql & " ) ON [PRIMARY]"
        Sql = Sql & " ) ON [PRIMARY]"
        SQL_KOS(Sql, False)

        SQL_KOS("DELETE FROM L_LISAN", False)

        SQL_KOS("DROP TABLE L_SOZLUK ", False)

        ' One row per code: a_turkce holds the source text and each other column holds one
        ' language; this method fills only a_code and a_turkce.
        Sql = "CREATE TABLE [dbo].[L_SOZLUK]("
        Sql = Sql & " [a_code]     [int] NOT NULL,"
        Sql = Sql & " [a_turkce]   [nvarchar](200) NULL,"
        Sql = Sql & " [a_english]  [nvarchar](200) NULL,"
        Sql = Sql & " [a_german]   [nvarchar](200) NULL,"
        Sql = Sql & " [a_french]   [nvarchar](200) NULL,"
        Sql = Sql & " [a_russian]  [nvarchar](200) NULL,"
        Sql = Sql & " [a_flameng]  [nvarchar](200) NULL,"
        Sql = Sql & " [a_arapca]   [nvarchar](200) NULL,"
        Sql = Sql & " [a_farsca]   [nvarchar](200) NULL,"
        Sql = Sql & " [a_cince]    [nvarchar](200) NULL,"
        Sql = Sql & " [a_japonca]  [nvarchar](200) NULL,"
        Sql = Sql & " [a_italyan]  [nvarchar](200) NULL,"
        Sql = Sql & " [a_ispanyol] [nvarchar](200) NULL,"
        Sql = Sql & " [a_azeri]    [nvarchar](200) NULL,"
        Sql = Sql & " CONSTRAINT [PK_L_SOZLUK] PRIMARY KEY CLUSTERED "
        Sql = Sql & " ("
        Sql = Sql & " [a_code] ASC "
        Sql = Sql & " ) ON [PRIMARY]"
        Sql = Sql & " ) ON [PRIMARY]"
        SQL_KOS(Sql, False)

        SQL_KOS("DELETE FROM L_SOZLUK", False)


        ' FARE is called with 1 here and with 0 at the very end, so the two calls bracket the
        ' long-running work.
        FARE(Me, 1)

        ' Slots 0 to 100 exist, but only the ones assigned below are filled; empty slots stay
        ' Nothing and the loop skips them.
        Dim frs(100) As Form

        ' A fresh Ana instance is created even though this code runs inside Ana, so this form's
        ' own layout is recorded too.
        frs(1) = New Ana()
        frs(2) = New eyaz.bilgi()
        frs(4) = New Cari_Tahsilat()
        frs(5) = New Dinleyici()
        frs(6) = New FIS_DIZ()
        frs(7) = New FR_Goster()
        frs(8) = New Fr_Kriter()
        frs(10) = New Info_1()
        frs(11) = New Kartlar()
        frs(13) = New musteri()
        frs(14) = New Raporlar()
        frs(15) = New Satis()
        frs(16) = New Tahsilat()
        frs(18) = New Tanim()
        frs(19) = New Tus_Tanim()
        frs(20) = New urunler()
        frs(22) = New Yetki()

        Dim I As Integer = 0

        Dim TAB As New DataTable
        ' Each form is shown, recorded, walked and disposed before the next one is handled; the
        ' loop reads slots 1 to 22 only.
        For I = 1 To 22
            If I = 87 Then Continue For
            If frs(I) Is Nothing Then Continue For

            ' Show raises the form's Load event first, so controls added by load-time code exist
            ' when the tree is walked.
            frs(I).Show()

            ' The form itself gets a row with project 'T-SET', type System.Windows.Forms, its own
            ' name as object name, field 'A' and a_id -1, so form captions are collected along
            ' with control texts.
            Sql = "INSERT INTO L_ANALIZ (a_proje, a_formadi, a_nesnetur, a_nesneadi, a_alanadi, a_nesnetext, a_fontadi, a_id)"
            Sql = Sql & " VALUES "
            Sql = Sql & " ( "
            Sql = Sql & " 'T-SET', "
            ' Single quotes are doubled so names and texts containing an apostrophe stay inside
            ' the N'...' literal; every statement built in this method uses the same rule.
            Sql = Sql & " N'" & Replace(Trim(frs(I).Name), "'", "''") & "', "
            Sql = Sql & " N'System.Windows.Forms', "
            Sql = Sql & " N'" & Replace(Trim(frs(I).Name), "'", "''") & "', "
            Sql = Sql & " N'A', "
            Sql = Sql & " N'" & Replace(Trim(frs(I).Text.ToString), "'", "''") & "', "
            Sql = Sql & " N'" & Replace(frs(I).Font.Name, "'", "''") & "', "
            Sql = Sql & " -1 "
            Sql = Sql & " ) "
            SQL_KOS(Sql, False)

            ' Controls are walked nine levels below the form by fixed nested loops, so deeper
            ' controls are never visited. A control with a blank name is skipped together with all
            ' its children, because the descent happens only inside the name check. donen is
            ' declared as Object, so NAME and Controls are resolved at run time.
            For Each donen In frs(I).Controls
                If Trim(donen.NAME) <> "" Then
                    obje_yukle(frs(I), donen)
                    For Each donen1 In donen.Controls
                        If Trim(donen1.NAME) <> "" Then
                            obje_yukle(frs(I), donen1)
                            For Each donen2 In donen1.Controls
                                If Trim(donen2.NAME) <> "" Then
                                    obje_yukle(frs(I), donen2)
                                    For Each donen3 In donen2.Controls
                                        If Trim(donen3.NAME) <> "" Then
                                            obje_yukle(frs(I), donen3)
                                            For Each donen4 In donen3.Controls
                                                If Trim(donen4.NAME) <> "" Then
                                                    obje_yukle(frs(I), donen4)
                                                    For Each donen5 In donen4.Controls
                                                        If Trim(donen5.NAME) <> "" Then
                                                            obje_yukle(frs(I), donen5)
                                                            For Each donen6 In donen5.Controls
                                                                If Trim(donen6.NAME) <> "" Then
                                                                    obje_yukle(frs(I), donen6)
                                                                    For Each donen7 In donen6.Controls
                                                                        If Trim(donen7.NAME) <> "" Then
                                                                            obje_yukle(frs(I), donen7)
                                                                            For Each donen8 In donen7.Controls
                                                                                If Trim(donen8.NAME) <> "" Then obje_yukle(frs(I), donen8)
                                                                            Next donen8
                                                                        End If
                                                                    Next donen7
                                                                End If
                                                            Next donen6
                                                        End If
                                                    Next donen5
                                                End If
                                            Next donen4
                                        End If
                                    Next donen3
                                End If
                            Next donen2
                        End If
                    Next donen1
                End If
            Next donen
            ' Disposing here frees each form and its controls before the next form is created.
            frs(I).Dispose()
        Next I


        Dim TAB1 As New DataTable
        Dim code As Long = 0


        ' L_LISAN is emptied again so it holds only the rows copied from this run's L_ANALIZ.
        Sql = "DELETE "
        Sql = Sql & " FROM L_LISAN"
        SQL_KOS(Sql, False)


        Sql = ""
        ' Reads back every L_ANALIZ row, including those inserted by obje_yukle, for copying.
        Sql = "SELECT a_proje, a_formadi, a_nesnetur, a_nesneadi, a_alanadi, a_nesnetext, a_id"
        Sql = Sql & " FROM L_ANALIZ"
        TAB = SQL_TABLO(Sql, "T", False, False, False)


        For I = 0 To TAB.Rows.Count - 1

            Sql = ""
            Sql = "INSERT INTO L_LISAN (a_proje, a_formadi, a_nesnetur, a_nesneadi, a_alanadi, a_nesnetext, a_id)"
            Sql = Sql & " VALUES "
            Sql = Sql & " ("
            ' NULA's result is used as text and NULN's as a number; a_fontadi is not carried into
            ' L_LISAN.
            Sql = Sql & " N'" & Replace(NULA(TAB, I, "a_proje"), "'", "''") & "',"
            Sql = Sql & " N'" & Replace(NULA(TAB, I, "a_formadi"), "'", "''") & "',"
            Sql = Sql & " N'" & Replace(NULA(TAB, I, "a_nesnetur"), "'", "''") & "',"
            Sql = Sql & " N'" & Replace(NULA(TAB, I, "a_nesneadi"), "'", "''") & "',"
            Sql = Sql & " N'" & Replace(NULA(TAB, I, "a_alanadi"), "'", "''") & "',"
            Sql = Sql & " N'" & Replace(NULA(TAB, I, "a_nesnetext"), "'", "''") & "',"
            Sql = Sql & " " & NULN(TAB, I, "a_id") & " "
            Sql = Sql & " )"
            SQL_KOS(Sql, False)

        Next I


        ' Kod No Getirtir

        Sql = ""
        ' The next free code is one more than the highest stored; for example, if the highest is
        ' 57, new entries start at 58.
        Sql = "SELECT MAX(a_code) AS eb"
        Sql = Sql & " FROM L_SOZLUK"
        TAB = SQL_TABLO(Sql, "T", False, False, False)

        code = NULN(TAB, 0, "eb") + 1

        Sql = ""
        ' GROUP BY returns each distinct text once, and ORDER BY makes new codes follow the sort
        ' order of the texts.
        Sql = "Select a_nesnetext"
        Sql = Sql & " FROM L_LISAN"
        Sql = Sql & " GROUP BY a_nesnetext"
        Sql = Sql & " ORDER BY a_nesnetext"
        TAB = SQL_TABLO(Sql, "T", False, False, False)

        For I = 0 To TAB.Rows.Count - 1


            Sql = ""
            Sql = "SELECT a_turkce"
            Sql = Sql & " FROM L_SOZLUK"
            ' A text already in the dictionary keeps its code. Code advances only when a row is
            ' inserted, so new codes stay consecutive.
            Sql = Sql & " WHERE a_turkce = N'" & Replace(NULA(TAB, I, "a_nesnetext"), "'", "''") & "'"
            TAB1 = SQL_TABLO(Sql, "T", False, False, False)

            If TAB1.Rows.Count = 0 Then

                ' For example, if code is 58, the first new text gets 58 and the next one 59.
                Sql = "INSERT INTO L_SOZLUK (a_code, a_turkce)"
                Sql = Sql & " VALUES "
                Sql = Sql & " ( "
                Sql = Sql & " " & code & ", "
                Sql = Sql & " N'" & Replace(NULA(TAB, I, "a_nesnetext"), "'", "''") & "' "
                Sql = Sql & " ) "
                SQL_KOS(Sql, False)

                code += 1

            End If

        Next I


        Sql = ""
        ' The same distinct list is read again; by now each text has a dictionary row, so it can
        ' be matched to its code.
        Sql = "Select a_nesnetext"
        Sql = Sql & " FROM L_LISAN"
        Sql = Sql & " GROUP BY a_nesnetext"
        Sql = Sql & " ORDER BY a_nesnetext"
        TAB = SQL_TABLO(Sql, "T", False, False, False)

        For I = 0 To TAB.Rows.Count - 1
            Sql = ""
            Sql = "SELECT a_code, a_turkce"
            Sql = Sql & " FROM L_SOZLUK"
            Sql = Sql & " WHERE (a_turkce = N'" & Replace(NULA(TAB, I, "a_nesnetext"), "'", "''") & "')"
            TAB1 = SQL_TABLO(Sql, "T", False, False, False)
            If TAB1.Rows.Count <> 0 Then
                ' Every L_LISAN row with this text receives the same code, so two buttons with the
                ' same caption share one dictionary entry; if several dictionary rows matched, the
                ' first returned row's code is used.
                Sql = "UPDATE L_LISAN "
                Sql = Sql & " SET a_id = " & NULN(TAB1, 0, "a_code") & ""
                Sql = Sql & " WHERE a_nesnetext = N'" & Replace(NULA(TAB, I, "a_nesnetext"), "'", "''") & "'"
                SQL_KOS(Sql, False)
            End If
        Next I


        Dim fark1 As String
        Dim fark2 As String
        Dim alti As String
        Dim bir, iki As Integer
        Dim neler As String

        fark1 = ""
        fark2 = ""
        alti = ""
        bir = 0
        iki = 0
        neler = ""


        Sql = ""
        Sql = "SELECT MAX(a_code) AS eb"
        Sql = Sql & " FROM L_SOZLUK"
        TAB = SQL_TABLO(Sql, "T", False, False, False)

        ' The code is recomputed from the table before each phase instead of trusting the running
        ' variable.
        code = NULN(TAB, 0, "eb") + 1

        Dim dosya As String = ""
        Dim satir_bir As String = ""
        Dim satir_iki As String = ""
        Dim yol() As String
        Dim satir() As String

        ' VB.TXT lists source file names, one per line, relative to D:\PROJELER\TELNEVIK\.
        ' Encoding.Default is the machine's ANSI code page, so Turkish letters come through
        ' only when the files and the machine share it.
        yol = System.IO.File.ReadAllLines("D:\PROJELER\TELNEVIK\VB.TXT", System.Text.Encoding.Default)
        ' Each name in VB.TXT is a path relative to the project folder, and each of those files is
        ' read line by line.
        For II = 0 To yol.GetUpperBound(0)
            satir = System.IO.File.ReadAllLines("D:\PROJELER\TELNEVIK\" & yol(II).ToString(), System.Text.Encoding.Default)
            For III = 0 To satir.GetUpperBound(0)
                satir_bir = satir(III).ToString
                ' InStr is 1-based and "Sozlukde_Bul(" is 13 characters long, so the text is
                ' assumed to start at bir+14, right after an opening quote. For x =
                ' Sozlukde_Bul("Kayit"), bir is 5, the text starts at 19, the closing quote is
                ' found at 24, and Mid takes 24-19 = 5 characters, giving Kayit.
                bir = InStr(satir_bir, "Sozlukde_Bul(")
                If bir > 0 Then
                    ' The search for the closing quote starts at the first text character, so only
                    ' a quote after the opening one ends the text.
                    iki = InStr((bir + 14), satir_bir, Chr(34))
                    If iki > 0 Then
                        fark2 = Mid(satir_bir, bir + 14, iki - (bir + 14))


                        Sql = ""
                        Sql = "SELECT a_turkce"
                        Sql = Sql & " FROM L_SOZLUK"
                        Sql = Sql & " WHERE a_turkce = N'" & Replace(fark2, "'", "''") & "'"
                        TAB1 = SQL_TABLO(Sql, "T", False, False, False)
                        If TAB1.Rows.Count = 0 Then

                            Sql = "INSERT INTO L_SOZLUK (a_code, a_turkce)"
                            Sql = Sql & " VALUES "
                            Sql = Sql & " ( "
                            Sql = Sql & " " & code & ", "
                            Sql = Sql & " N'" & Replace(fark2, "'", "''") & "' "
                            Sql = Sql & " ) "
                            SQL_KOS(Sql, False)

                            code += 1
                        End If

                    End If
                End If
            Next
        Next
        Sql = ""
        Sql = "SELECT MAX(a_code) AS eb"
        Sql = Sql & " FROM L_SOZLUK"
        TAB = SQL_TABLO(Sql, "T", False, False, False)

        code = NULN(TAB, 0, "eb") + 1

        If True = True Then

            dosya = ""

            satir_iki = ""

            ' The second scan keeps, for each line containing SORU(, MKUTU( or MessageBox(, the
            ' rest of the line from that call onward. A line holding more than one of these calls
            ' is written once per match.
            yol = System.IO.File.ReadAllLines("D:\PROJELER\TELNEVIK\VB.TXT", System.Text.Encoding.Default)
            For II = 0 To yol.GetUpperBound(0)
                satir = System.IO.File.ReadAllLines("D:\PROJELER\TELNEVIK\" & yol(II).ToString(), System.Text.Encoding.Default)
                For III = 0 To satir.GetUpperBound(0)
                    satir_bir = satir(III).ToString
                    bir = InStr(satir_bir, "SORU(")
                    If bir > 0 Then
                        ' A length of Len(line) always reaches past the end, so Mid returns
                        ' everything from the call name onward.
                        fark2 = Mid(satir_bir, bir, Len(satir_bir))
                        satir_iki = satir_iki & fark2 & vbCrLf
                    End If
                    bir = InStr(satir_bir, "MKUTU(")
                    If bir > 0 Then
                        fark2 = Mid(satir_bir, bir, Len(satir_bir))
                        satir_iki = satir_iki & fark2 & vbCrLf
                    End If
                    bir = InStr(satir_bir, "MessageBox(")
                    If bir > 0 Then
                        fark2 = Mid(satir_bir, bir, Len(satir_bir))
                        satir_iki = satir_iki & fark2 & vbCrLf
                    End If
                Next
            Next

            ' C:\VB1.TXT is overwritten on each run and read back in the next step.
            System.IO.File.WriteAllText("C:\VB1.TXT", satir_iki, System.Text.Encoding.Default)
        End If

        Sql = ""
        Sql = "SELECT MAX(a_code) AS eb"
        Sql = Sql & " FROM L_SOZLUK"
        TAB = SQL_TABLO(Sql, "T", False, False, False)

        ' Code is refreshed again, since the Sozlukde_Bul scan may have added rows.
        code = NULN(TAB, 0, "eb") + 1
        Dim bulduk As Boolean = False
        ' Each collected line is scanned character by character. bulduk marks being inside quotes,
        ' and the characters between each pair of quotes form one candidate text. For example,
        ' MKUTU("Kayit silinsin mi?", "Uyari") yields Kayit silinsin mi? and Uyari.
        yol = System.IO.File.ReadAllLines("C:\VB1.TXT", System.Text.Encoding.Default)
        For II = 0 To yol.GetUpperBound(0)

            satir_bir = yol(II).ToString

            fark2 = ""
            bulduk = False
            For III = 1 To Len(satir_bir)
                If Mid(satir_bir, III, 1) = Chr(34) Then
                    If bulduk = False Then
                        bulduk = True

                    Else
                        If bulduk = True Then
                            ' An empty pair of quotes leaves fark2 blank, and nothing is looked up
                            ' or inserted.
                            If fark2 <> "" Then


                                Sql = ""
                                Sql = "SELECT a_turkce"
                                Sql = Sql & " FROM L_SOZLUK"
                                Sql = Sql & " WHERE a_turkce = N'" & Replace(fark2, "'", "''") & "'"
                                TAB1 = SQL_TABLO(Sql, "T", False, False, False)
                                If TAB1.Rows.Count = 0 Then

                                    Sql = "INSERT INTO L_SOZLUK (a_code, a_turkce)"
                                    Sql = Sql & " VALUES "
                                    Sql = Sql & " ( "
                                    Sql = Sql & " " & code & ", "
                                    Sql = Sql & " N'" & Replace(fark2, "'", "''") & "' "
                                    Sql = Sql & " ) "
                                    SQL_KOS(Sql, False)

                                    code += 1
                                End If
                            End If
                            ' Resetting after the closing quote makes the next quote open a new
                            ' text.
                            fark2 = ""
                            bulduk = False
                        Else

                        End If
                    End If
                Else

                End If

                ' The opening quote has already set bulduk, and the check below keeps quote
                ' characters out of fark2, so only the text between the quotes is gathered.
                If bulduk = True Then

                    If Mid(satir_bir, III, 1) <> Chr(34) Then
                        fark2 = fark2 & Mid(satir_bir, III, 1)
                    End If

                Else

                End If

            Next

        Next
        ' FARE is called with 0 to undo the call made at the start, and the message box marks the
        ' end of the analysis.
        FARE(Me, 0)
        MsgBox("Analiz Tamamlandi")
    End Sub

End Class
