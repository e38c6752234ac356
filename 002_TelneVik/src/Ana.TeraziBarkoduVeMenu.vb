' Holds part of the main form's code: a parser that turns five layout strings (TERAZI_25 to
' TERAZI_29) into position, length, unit and multiplier fields, a timer that polls the database
' for changed stock prices, the menu labels' hover and click handlers, a license removal handler
' and an Enter-key shortcut. The parser returns nothing and instead fills form-level fields, so
' its results are whatever those fields hold after its last call. The timer keeps its progress
' between ticks in a small file, opening and closing VB file number 1 within each use.
Imports eyaz.eyazdll4
Imports Microsoft.Win32
Partial Public Class Ana
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the same parse on each non-empty string TERAZI_25 through TERAZI_29 and writes the
    ''' results into that string's own BBAS, BMIK, MBAS, MMIK, GRAD and CARPAN fields; an empty
    ''' string leaves its fields untouched. Positions come from InStr and are 1-based. Worked trace
    ''' for "27YYYYYZZZZZ": Y first at 3 with a run of 5 gives BBAS 3 and BMIK 5; Z first at 8 with
    ''' a run of 5 gives MBAS 8, MMIK 5 and GRAD "GR"; no comma gives CARPAN 1000.
    ''' </summary>
    Public Sub BARKOD_TURLERI_JET()
        Dim BANTA_BAS As Integer = 0, MAKTA_BAS As Integer = 0, BIRIM_CARPAN_BAS As Integer = 0
        Dim KARE As Integer = 0
        If TERAZI_25 <> "" Then
            ' BBAS is the 1-based position of the first Y and BMIK the length of the unbroken run
            ' of Y from there; Y characters further on, after some other character, are not
            ' counted.
            TERAZI_25_BBAS = InStr(TERAZI_25, "Y")
            KARE = 0
            ' The loop stops at the first non-Y character, so KARE ends as the run length.
            For i As Integer = TERAZI_25_BBAS To Len(TERAZI_25) Step +1
                If Mid(TERAZI_25, i, 1) = "Y" Then
                    KARE = KARE + 1
                Else
                    Exit For
                End If
            Next
            TERAZI_25_BMIK = KARE
            ' InStr returns 0 when the letter is absent, which converts to False, so this block
            ' runs only when a Z exists; a Z run sets MBAS, MMIK and GRAD "GR".
            If InStr(TERAZI_25, "Z") Then
                TERAZI_25_MBAS = InStr(TERAZI_25, "Z")
                KARE = 0
                For i As Integer = TERAZI_25_MBAS To Len(TERAZI_25) Step +1
                    If Mid(TERAZI_25, i, 1) = "Z" Then
                        KARE = KARE + 1
                        TERAZI_25_GRAD = "GR"
                    Else
                        Exit For
                    End If
                Next
                TERAZI_25_MMIK = KARE
            End If
            ' The Q block runs after the Z block and writes the same MBAS and MMIK fields, so if a
            ' string holds both letters the Q run wins and GRAD becomes "AD". With neither letter,
            ' MBAS, MMIK and GRAD keep whatever values they held before.
            If InStr(TERAZI_25, "Q") Then
                TERAZI_25_MBAS = InStr(TERAZI_25, "Q")
                KARE = 0
                For i As Integer = TERAZI_25_MBAS To Len(TERAZI_25) Step +1
                    If Mid(TERAZI_25, i, 1) = "Q" Then
                        KARE = KARE + 1
                        TERAZI_25_GRAD = "AD"
                    Else
                        Exit For
                    End If
                Next
                TERAZI_25_MMIK = KARE
            End If
            ' InStr gives the comma's 1-based position p, which as a 0-based Substring start is
            ' the first character after the comma, and the length Len minus p takes the rest.
            ' Example: "YYYYZZZ,100" has the comma at 8 and length 11, so Substring(8, 3) yields
            ' "100".
            If InStr(TERAZI_25, ",") Then
                BANTA_BAS = InStr(TERAZI_25, ",")
                KARE = 0
                TERAZI_25_CARPAN = TERAZI_25.Substring(BANTA_BAS, Len(TERAZI_25) - BANTA_BAS)
            Else
                ' Without a comma the multiplier defaults to 1000.
                TERAZI_25_CARPAN = 1000
            End If
        End If
        ' This and the remaining blocks repeat the parse for TERAZI_26 to TERAZI_29, each writing
        ' only its own numbered fields; MAKTA_BAS is just scratch space for the comma position and
        ' is reused across them.
        If TERAZI_26 <> "" Then
            TERAZI_26_BBAS = InStr(TERAZI_26, "Y")
            KARE = 0
            For i As Integer = TERAZI_26_BBAS To Len(TERAZI_26) Step +1
                If Mid(TERAZI_26, i, 1) = "Y" Then
                    KARE = KARE + 1
                Else
                    Exit For
                End If
            Next
            TERAZI_26_BMIK = KARE
            If InStr(TERAZI_26, "Z") Then
                TERAZI_26_MBAS = InStr(TERAZI_26, "Z")
                KARE = 0
                For i As Integer = TERAZI_26_MBAS To Len(TERAZI_26) Step +1
                    If Mid(TERAZI_26, i, 1) = "Z" Then
                        KARE = KARE + 1
                        TERAZI_26_GRAD = "GR"
                    Else
                        Exit For
                    End If
                Next
                TERAZI_26_MMIK = KARE
            End If
            If InStr(TERAZI_26, "Q") Then
                TERAZI_26_MBAS = InStr(TERAZI_26, "Q")
                KARE = 0
                For i As Integer = TERAZI_26_MBAS To Len(TERAZI_26) Step +1
                    If Mid(TERAZI_26, i, 1) = "Q" Then
                        KARE = KARE + 1
                        TERAZI_26_GRAD = "AD"
                    Else
                        Exit For
                    End If
                Next
                TERAZI_26_MMIK = KARE
            End If
            If InStr(TERAZI_26, ",") Then
                MAKTA_BAS = InStr(TERAZI_26, ",")
                TERAZI_26_CARPAN = TERAZI_26.Substring(MAKTA_BAS, Len(TERAZI_26) - MAKTA_BAS)
            Else
                TERAZI_26_CARPAN = 1000
            End If
        End If
        If TERAZI_27 <> "" Then
            TERAZI_27_BBAS = InStr(TERAZI_27, "Y")
            KARE = 0
            For i As Integer = TERAZI_27_BBAS To Len(TERAZI_27) Step +1
                If Mid(TERAZI_27, i, 1) = "Y" Then
                    KARE = KARE + 1
                Else
                    Exit For
                End If
            Next
            TERAZI_27_BMIK = KARE
            If InStr(TERAZI_27, "Z") Then
                TERAZI_27_MBAS = InStr(TERAZI_27, "Z")
                KARE = 0
                For i As Integer = TERAZI_27_MBAS To Len(TERAZI_27) Step +1
                    If Mid(TERAZI_27, i, 1) = "Z" Then
                        KARE = KARE + 1
                        TERAZI_27_GRAD = "GR"
                    Else
                        Exit For
                    End If
                Next
                TERAZI_27_MMIK = KARE
            End If
            If InStr(TERAZI_27, "Q") Then
                TERAZI_27_MBAS = InStr(TERAZI_27, "Q")
                KARE = 0
                For i As Integer = TERAZI_27_MBAS To Len(TERAZI_27) Step +1
                    If Mid(TERAZI_27, i, 1) = "Q" Then
                        KARE = KARE + 1
                        TERAZI_27_GRAD = "AD"
                    Else
                        Exit For
                    End If
                Next
                TERAZI_27_MMIK = KARE
            End If
            If InStr(TERAZI_27, ",") Then
                MAKTA_BAS = InStr(TERAZI_27, ",")
                TERAZI_27_CARPAN = TERAZI_27.Substring(MAKTA_BAS, Len(TERAZI_27) - MAKTA_BAS)
            Else
                TERAZI_27_CARPAN = 1000
            End If
        End If
        If TERAZI_28 <> "" Then
            TERAZI_28_BBAS = InStr(TERAZI_28, "Y")
            KARE = 0
            For i As Integer = TERAZI_28_BBAS To Len(TERAZI_28) Step +1
                If Mid(TERAZI_28, i, 1) = "Y" Then
                    KARE = KARE + 1
                Else
                    Exit For
                End If
            Next
            TERAZI_28_BMIK = KARE
            If InStr(TERAZI_28, "Z") Then
                TERAZI_28_MBAS = InStr(TERAZI_28, "Z")
                KARE = 0
                For i As Integer = TERAZI_28_MBAS To Len(TERAZI_28) Step +1
                    If Mid(TERAZI_28, i, 1) = "Z" Then
                        KARE = KARE + 1
                        TERAZI_28_GRAD = "GR"
                    Else
                        Exit For
                    End If
                Next
                TERAZI_28_MMIK = KARE
            End If
            If InStr(TERAZI_28, "Q") Then
                TERAZI_28_MBAS = InStr(TERAZI_28, "Q")
                KARE = 0
                For i As Integer = TERAZI_28_MBAS To Len(TERAZI_28) Step +1
                    If Mid(TERAZI_28, i, 1) = "Q" Then
                        KARE = KARE + 1
                        TERAZI_28_GRAD = "AD"
                    Else
                        Exit For
                    End If
                Next
                TERAZI_28_MMIK = KARE
            End If
            If InStr(TERAZI_28, ",") Then
                MAKTA_BAS = InStr(TERAZI_28, ",")
                TERAZI_28_CARPAN = TERAZI_28.Substring(MAKTA_BAS, Len(TERAZI_28) - MAKTA_BAS)
            Else
                TERAZI_28_CARPAN = 1000
            End If
        End If
        If TERAZI_29 <> "" Then
            TERAZI_29_BBAS = InStr(TERAZI_29, "Y")
            KARE = 0
            For i As Integer = TERAZI_29_BBAS To Len(TERAZI_29) Step +1
                If Mid(TERAZI_29, i, 1) = "Y" Then
                    KARE = KARE + 1
                Else
                    Exit For
                End If
            Next
            TERAZI_29_BMIK = KARE
            If InStr(TERAZI_29, "Z") Then
                TERAZI_29_MBAS = InStr(TERAZI_29, "Z")
                KARE = 0
                For i As Integer = TERAZI_29_MBAS To Len(TERAZI_29) Step +1
                    If Mid(TERAZI_29, i, 1) = "Z" Then
                        KARE = KARE + 1
                        TERAZI_29_GRAD = "GR"
                    Else
                        Exit For
                    End If
                Next
                TERAZI_29_MMIK = KARE
            End If
            If InStr(TERAZI_29, "Q") Then
                TERAZI_29_MBAS = InStr(TERAZI_29, "Q")
                KARE = 0
                For i As Integer = TERAZI_29_MBAS To Len(TERAZI_29) Step +1
                    If Mid(TERAZI_29, i, 1) = "Q" Then
                        KARE = KARE + 1
                        TERAZI_29_GRAD = "AD"
                    Else
                        Exit For
                    End If
                Next
                TERAZI_29_MMIK = KARE
            End If
            If InStr(TERAZI_29, ",") Then
                MAKTA_BAS = InStr(TERAZI_29, ",")
                TERAZI_29_CARPAN = TERAZI_29.Substring(MAKTA_BAS, Len(TERAZI_29) - MAKTA_BAS)
            Else
                TERAZI_29_CARPAN = 1000
            End If
        End If
    End Sub

    Private Sub Label9_Click(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Polls for stock price changes newer than the last one already reported. StokAra.Dat stores a
    ''' single number, the highest change id seen so far. When VAR_MI reports true for that file,
    ''' the stored id bounds the query; otherwise the file is seeded with the current maximum id, so
    ''' changes made before the first run are not announced.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim ss As String : Dim KISS As Long = 0
        If VAR_MI("StokAra.Dat") Then
            FileOpen(1, "StokAra.Dat", OpenMode.Input)
            ' Val reads the leading number of the first line and gives 0 for text it cannot parse,
            ' so an unreadable value makes every qualifying change count as new.
            KISS = Val(LineInput(1))
            FileClose(1)
            ss = ""
            ss = "SELECT StokFiyatDegisen.a_id AS DegisenID,  Stok.a_id, Stok.a_barkod, Stok.a_adi,StokFiyatDegisen.a_esfiyat, StokFiyatDegisen.a_ysfiyat, StokFiyatDegisen.a_eofiyat1, StokFiyatDegisen.a_yofiyat1, " & _
                " StokFiyatDegisen.a_eofiyat2, StokFiyatDegisen.a_yofiyat2, StokFiyatDegisen.a_eofiyat3, StokFiyatDegisen.a_yofiyat3, StokFiyatDegisen.a_eofiyat4," & _
                " StokFiyatDegisen.a_yofiyat4, StokFiyatDegisen.a_eofiyat5, StokFiyatDegisen.a_yofiyat5, StokFiyatDegisen.a_eofiyat6, StokFiyatDegisen.a_yofiyat6," & _
                " StokFiyatDegisen.a_e1brmfiy, StokFiyatDegisen.a_y1brmfiy, StokFiyatDegisen.a_e2brmfiy, StokFiyatDegisen.a_y2brmfiy"
            ' KUL.tfrm is prefixed to both table names, so the query runs against whichever table
            ' set that prefix selects.
            ss += " FROM  " & KUL.tfrm & "stokfd" & " AS StokFiyatDegisen INNER JOIN"
            ss += " " & KUL.tfrm & "stok" & " AS Stok ON StokFiyatDegisen.a_sid = Stok.a_id"
            ' Only changes with an id above the stored one and where a_esfiyat and a_ysfiyat
            ' differ are returned; a row whose only differences lie in the other price columns
            ' does not qualify.
            ss += " WHERE     (StokFiyatDegisen.a_id>" & KISS & ") AND  (StokFiyatDegisen.a_esfiyat <> StokFiyatDegisen.a_ysfiyat)"
            ' Descending order puts the highest id in row 0, which is the value written back as
            ' the new mark.
            ss += " ORDER BY StokFiyatDegisen.a_id DESC"
            Dim DT As DataTable = SQL_TABLO(ss, "T", False, False, False)
            ' Rows.Count converts to True when nonzero; with no new rows the stored id is left as
            ' it was.
            If DT.Rows.Count Then
                ' The mark is written before the message and form appear, so the next tick reports
                ' only changes after these rows even while the form is still open.
                FileOpen(1, "StokAra.Dat", OpenMode.Output)
                PrintLine(1, NULN(DT, 0, "DegisenID"))
                FileClose(1)
                MKUTU("Fiyatı Güncellenen Stok Kartları Vardır", "T", "Bilgi")
                Dim FiyatDegisti As FiyatDegisti = New FiyatDegisti
                FiyatDegisti.DTT = DT
                FiyatDegisti.Show()
            End If
        Else
            ' Seeding branch: records the current highest change id in the file without showing
            ' anything to the user.
            ss = "" : ss = "SELECT Max(a_id) as EB"
            ss += " FROM  " & KUL.tfrm & "stokfd"
            Dim DT As DataTable = SQL_TABLO(ss, "T", False, False, False)
            KISS = NULN(DT, 0, "EB")
            FileOpen(1, "StokAra.Dat", OpenMode.Output)
            PrintLine(1, KISS)
            FileClose(1)
        End If
    End Sub
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
    End Sub
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.C Then
        End If
    End Sub
    ''' <summary>
    ''' Hides the label and puts the combo box in its place with its list already opened, so one
    ''' click both reveals and opens it.
    ''' </summary>
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        Label1.Visible = False
        ComboBox3.Visible = True
        ComboBox3.DroppedDown = True
    End Sub
    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click
        programaGiris()
    End Sub
    ''' <summary>
    ''' Each menu label has a MouseHover and MouseLeave pair: hover turns the text purple and shows
    ''' the picture box belonging to that label, leave restores grey and hides the picture.
    ''' MouseHover fires only after the pointer rests on the label, while MouseLeave fires on exit,
    ''' so the picture appears after a short delay but disappears at once.
    ''' </summary>
    Private Sub Label6_MouseHover(sender As Object, e As EventArgs) Handles Label6.MouseHover
        Label6.ForeColor = Drawing.ColorTranslator.FromHtml("#bf5bb8")
        Pic_HS.Visible = True
    End Sub
    Private Sub Label6_MouseLeave(sender As Object, e As EventArgs) Handles Label6.MouseLeave
        Label6.ForeColor = Drawing.ColorTranslator.FromHtml("#8d8d8d")
        Pic_HS.Visible = False
    End Sub
    Private Sub Label7_MouseHover(sender As Object, e As EventArgs) Handles Label7.MouseHover
        Label7.ForeColor = Drawing.ColorTranslator.FromHtml("#bf5bb8")
        Pic_Tah.Visible = True
    End Sub
    Private Sub Label7_MouseLeave(sender As Object, e As EventArgs) Handles Label7.MouseLeave
        Pic_Tah.Visible = False
        Label7.ForeColor = Drawing.ColorTranslator.FromHtml("#8d8d8d")
    End Sub
    Private Sub Label8_MouseHover(sender As Object, e As EventArgs) Handles Label8.MouseHover
        Label8.ForeColor = Drawing.ColorTranslator.FromHtml("#bf5bb8")
        Pic_Ode.Visible = True
    End Sub
    Private Sub Label8_MouseLeave(sender As Object, e As EventArgs) Handles Label8.MouseLeave
        Pic_Ode.Visible = False
        Label8.ForeColor = Drawing.ColorTranslator.FromHtml("#8d8d8d")
    End Sub
    Private Sub Label9_MouseHover(sender As Object, e As EventArgs) Handles Label9.MouseHover
        Label9.ForeColor = Drawing.ColorTranslator.FromHtml("#bf5bb8")
        Pic_Rap.Visible = True
    End Sub
    Private Sub Label9_MouseLeave(sender As Object, e As EventArgs) Handles Label9.MouseLeave
        Pic_Rap.Visible = False
        Label9.ForeColor = Drawing.ColorTranslator.FromHtml("#8d8d8d")
    End Sub
    Private Sub Label10_MouseHover(sender As Object, e As EventArgs) Handles Label10.MouseHover
        Label10.ForeColor = Drawing.ColorTranslator.FromHtml("#bf5bb8")
        Pic_Tan.Visible = True
    End Sub
    Private Sub Label10_MouseLeave(sender As Object, e As EventArgs) Handles Label10.MouseLeave
        Pic_Tan.Visible = False
        Label10.ForeColor = Drawing.ColorTranslator.FromHtml("#8d8d8d")
    End Sub
    Private Sub Label11_MouseHover(sender As Object, e As EventArgs) Handles Label11.MouseHover
        Label11.ForeColor = Drawing.ColorTranslator.FromHtml("#bf5bb8")
        Pic_Cid.Visible = True
    End Sub
    Private Sub Label11_MouseLeave(sender As Object, e As EventArgs) Handles Label11.MouseLeave
        Pic_Cid.Visible = False
        Label11.ForeColor = Drawing.ColorTranslator.FromHtml("#8d8d8d")
    End Sub
    Private Sub Label12_MouseHover(sender As Object, e As EventArgs) Handles Label12.MouseHover
        Label12.ForeColor = Drawing.ColorTranslator.FromHtml("#bf5bb8")
        Pic_Ext.Visible = True
    End Sub
    Private Sub Label12_MouseLeave(sender As Object, e As EventArgs) Handles Label12.MouseLeave
        Pic_Ext.Visible = False
        Label12.ForeColor = Drawing.ColorTranslator.FromHtml("#8d8d8d")
    End Sub

    ''' <summary>
    ''' Shows the stored license code and password and, if the user confirms, deletes the license
    ''' key and shuts the program down.
    ''' </summary>
    Private Sub Label13_Click(sender As Object, e As EventArgs) Handles Label13.Click
        Dim LS02 As String = "", LS04 As String = ""
        Dim regLisansHb As RegistryKey
        regLisansHb = Registry.LocalMachine
        ' If the key is missing, OpenSubKey returns Nothing and the GetValue call throws; the
        ' empty Catch swallows that, leaving LS02 empty so the handler exits without asking.
        Try
            regLisansHb = regLisansHb.OpenSubKey("SOFTWARE\\E-YAZ\\TELNEVIK")
            LS02 = regLisansHb.GetValue("Lisans_Kodu")
            LS04 = regLisansHb.GetValue("Lisans_Sifre")
        Catch ex As Exception
        End Try
        If LS02 = "" Then Exit Sub
        ' Argument {2} is vbNewLine, which places each part of the message on its own line.
        Dim Yaz As String = String.Format("Lisans Kodunuz : {0} {2} Lisans Şifreniz: {1} {2} Kayıtlı Lisans Bilgilerinizi Silmek İstiyor musunuz ?{2} Kabul ettiğinizde program yeniden lisanslama için demo moda geçecektir !", LS02, LS04, vbNewLine)
        Dim sor As String = SORU("Uyarı", Yaz, "HE")
        If sor = XL_Evet Then
            ' DelLisansAnahtari is given the program's key name and reports success as a Boolean;
            ' only on success does the program stop, otherwise an error box is shown and the form
            ' stays open.
            If DelLisansAnahtari("TELNEVIK") Then
                Try
                    ' The background thread SQL_TH is aborted first so it does not keep running
                    ' after the form goes away, and any failure of Abort is ignored. End then
                    ' terminates the whole process.
                    If SQL_TH.IsAlive Then SQL_TH.Abort()
                Catch ex As Exception
                End Try
                Me.Dispose() : End
            Else
                MKUTU("Eski lisans bilgisi iptal edilirken bir hata oluştu.Bayinizle iletişime geçiniz.", "T", "Hata")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter on the form acts as a press of Button1, but only once KUL.KOD has been set. Handled
    ''' stops the key from being processed further. Keys typed into child controls reach this
    ''' handler only when the form's KeyPreview is on.
    ''' </summary>
    Private Sub Ana_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = ChrW(13) Then
            If IsNothing(KUL.KOD) Then Exit Sub
            e.Handled = True : Dim myEventArgs As New EventArgs
            Button1_Click(sender, myEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Standard form disposal: the components container is released only on an explicit Dispose
    ''' call, such as the one in the license handler, and the base call sits in Finally so the
    ''' form's own handles are freed even if releasing the components throws.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
