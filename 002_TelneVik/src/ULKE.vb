''' <summary>
''' A form for keeping the rows of tbl_ULKE, where each row has a numeric id, a code and a name.
''' B_BUL looks up the code typed in TextBox1. The text of KKON then acts as the mode: X_YENI_KAYIT
''' for a new row or X_ESKI_KAYIT for a loaded one, and K_ID holds the loaded row's a_id. B_KAYIT
''' inserts or updates according to that mode, and B_SIL deletes the row whose id is in K_ID. New
''' ids come from MAX_ULKE. The handlers build their SQL from TABLO, which is set only in Load.
''' </summary>
Public Class ULKE
    ''' <summary>
    ''' Stays empty until ULKE_Load assigns the table name, so the handlers that build SQL from it
    ''' depend on Load having run.
    ''' </summary>
    Public TABLO As String = ""
    ''' <summary>
    ''' Column list shared by the lookups in B_BUL and in the insert branch of B_KAYIT.
    ''' </summary>
    Public Const ALANLAR As String = "a_id, a_kod, a_adi "
    ''' <summary>
    ''' Returns the highest a_id plus one; for example, if the largest a_id is 41 it returns 42. It
    ''' reads tbl_ULKE by name rather than through TABLO.
    ''' </summary>
    Function MAX_ULKE() As Long
        Dim DurumSTR As String = ""
        Dim TBL_DURUM As New DataTable
        DurumSTR = "SELECT Max(a_id) As EBID"
        DurumSTR = DurumSTR & " FROM tbl_ULKE"
        TBL_DURUM = SQL_TABLO(DurumSTR, "T", False, False, False)
        MAX_ULKE = NULN(TBL_DURUM, 0, "EBID") + 1
    End Function

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Enter does not start the lookup; it only moves focus to the find button, and marking it
        ' handled stops the key from reaching the text box.
        If e.KeyChar = vbCr Then
            'ENTER tusuna basıldı.
            e.Handled = True
            B_BUL.Focus()
        End If
    End Sub
    Private Sub B_BUL_Click(sender As System.Object, e As System.EventArgs) Handles B_BUL.Click
        'BU YORDAM KLAVYEDEN BİLGİ GİRİLMESİNİ SAĞLAR
        Dim Sorgu_Sql As String = ""
        Dim Tbl_VERI As New DataTable

        K_ID.Tag = ""

        If Trim(TextBox1.Text) = "" Then
            ' An empty code field is filled with the next free number and no lookup runs, so the
            ' form goes to new-record state.
            KKON.Text = X_YENI_KAYIT
            KKON.ForeColor = Color.Green
            K_ID.Text = ""
            ' The suggested code is the next free id, so on a fresh entry the code and the later
            ' a_id start out equal, e.g. both 42.
            TextBox1.Text = MAX_ULKE()
            Exit Sub
        End If

        ' 1.sorgu
        Sorgu_Sql = ""
        Sorgu_Sql = "Select " & ALANLAR
        Sorgu_Sql = Sorgu_Sql & " From " & TABLO
        ' Doubling single quotes keeps the typed code inside the N'' literal; for example, O'B
        ' becomes O''B.
        Sorgu_Sql = Sorgu_Sql & " Where a_kod = N'" & TextBox1.Text.Replace("'", "''") & "'"
        Tbl_VERI = SQL_TABLO(Sorgu_Sql, "T", False, False, False)
        ' Only the first matching row is used. Its a_id goes into K_ID, which later serves as the
        ' key for update and delete.
        If Tbl_VERI.Rows.Count <> 0 Then
            KKON.Text = X_ESKI_KAYIT
            KKON.ForeColor = Color.Red
            K_ID.Text = Trim(NULA(Tbl_VERI, 0, "a_id"))
            TextBox2.Text = Trim(NULA(Tbl_VERI, 0, "a_adi"))
        Else
            KKON.Text = X_YENI_KAYIT
            KKON.ForeColor = Color.Green
            K_ID.Text = ""
            ' No match, so the name box is cleared, leaving no name from an earlier record to be
            ' saved under the new code.
            TextBox2.Text = ""
        End If
        TextBox2.Focus()

    End Sub
    Private Sub B_ARA_Click(sender As System.Object, e As System.EventArgs) Handles B_ARA.Click
        'GIRIS EKRANIN ARA BUTONU AKTFIKEN SECIM YAPMAK ICIN ACILAN FORM
        'EN SON -> KOD
        Dim SecimEkrani As New ULKE_Y
        SecimEkrani.ShowDialog()
        ' An empty KOD means the selection form was closed without a choice, so nothing is loaded.
        If SecimEkrani.KOD <> "" Then
            TextBox1.Text = SecimEkrani.KOD
            ' Reuses the find handler so that a chosen code loads exactly as if it had been typed.
            B_BUL_Click(sender, e)
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' after KOD has been read.
        SecimEkrani.Dispose()
        TextBox1.Focus()

    End Sub
    Private Sub B_KAYIT_Click(sender As System.Object, e As System.EventArgs) Handles B_KAYIT.Click

        Dim Sorgu_Sql As String = ""
        Dim Tbl_VERI As New DataTable
        Dim Yeni_KOD As Double = 0

        If Trim(TextBox1.Text) = "" Then
            SORU("Uyarı", "Kod hanesi boş bırakamaz.", "T")
            TextBox1.Focus()
            Exit Sub
        End If
        If Trim(TextBox2.Text) = "" Then
            SORU("Uyarı", "Ad hanesi boş bırakılamaz.", "T")
            TextBox2.Focus()
            Exit Sub
        End If

        ' The text of KKON decides between insert and update; any other text ends the save without
        ' changes.
        If KKON.Text = X_YENI_KAYIT Then

            ' 1.sorgu
            Sorgu_Sql = ""
            Sorgu_Sql = "SELECT " & ALANLAR
            Sorgu_Sql = Sorgu_Sql & " FROM " & TABLO
            Sorgu_Sql = Sorgu_Sql & " WHERE a_kod = N'" & TextBox1.Text.Replace("'", "''") & "'"
            Tbl_VERI = SQL_TABLO(Sorgu_Sql, "T", False, False, False)
            ' Refuses to insert a code that already exists.
            If Tbl_VERI.Rows.Count <> 0 Then
                SORU("Uyarı", "Kod tekrarı ", "T")
                Exit Sub
            End If

            ' The id is worked out just before the insert, from the current highest a_id.
            Yeni_KOD = MAX_ULKE()

            ' 2.sorgu
            Sorgu_Sql = ""
            ' INSERT with a SELECT of literal values adds exactly one row.
            Sorgu_Sql = "INSERT INTO " & TABLO & "(a_id, a_kod, a_adi )"
            Sorgu_Sql = Sorgu_Sql & " Select " & Yeni_KOD & " as a_id,"
            Sorgu_Sql = Sorgu_Sql & " N'" & TextBox1.Text.Replace("'", "''") & "' as a_kod,"
            Sorgu_Sql = Sorgu_Sql & " N'" & TextBox2.Text.Replace("'", "''") & "' as a_adi"
            If SQL_KOS(Sorgu_Sql) Then
            End If


            ' temizle clears the inputs and K_ID but leaves KKON in new mode, so the next save
            ' inserts again.
            temizle()
            TextBox1.Focus()


        ElseIf KKON.Text = X_ESKI_KAYIT Then

            ' 1.sorgu
            Sorgu_Sql = ""
            ' Excluding the row's own id lets a record keep its code without being reported as a
            ' duplicate.
            Sorgu_Sql = "SELECT a_id, a_kod"
            Sorgu_Sql = Sorgu_Sql & " FROM " & TABLO
            Sorgu_Sql = Sorgu_Sql & " WHERE a_id <> " & K_ID.Text & " AND a_kod = N'" & TextBox1.Text.Replace("'", "''") & "'"
            Tbl_VERI = SQL_TABLO(Sorgu_Sql, "T", False, False, False)
            If Tbl_VERI.Rows.Count <> 0 Then
                SORU("Uyarı", "Kod tekrarı", "T")
                Exit Sub
            End If

            ' 2.sorgu
            Sorgu_Sql = ""
            Sorgu_Sql = "UPDATE " & TABLO & " SET "
            Sorgu_Sql = Sorgu_Sql & " a_kod = N'" & TextBox1.Text.Replace("'", "''") & "',"
            Sorgu_Sql = Sorgu_Sql & " a_adi = N'" & TextBox2.Text.Replace("'", "''") & "'"
            Sorgu_Sql = Sorgu_Sql & " WHERE a_id=" & K_ID.Text & ""
            SQL_KOS(Sorgu_Sql)

            temizle()

            ' Needed because temizle does not reset KKON, which would otherwise stay in
            ' existing-record mode with K_ID empty.
            KKON.Text = X_YENI_KAYIT
            KKON.ForeColor = Color.Green
            TextBox1.Focus()

        Else

            Exit Sub

        End If


    End Sub

    Private Sub B_SIL_Click(sender As System.Object, e As System.EventArgs) Handles B_SIL.Click
        Dim Sorgu_Sql As String = ""
        ' Kayit_Silebilirmi decides whether this form may delete; if it returns False, nothing is
        ' checked or deleted.
        If Kayit_Silebilirmi(Me) = False Then
            TextBox1.Focus()
            Exit Sub
        End If
        ' An empty K_ID means no stored record is loaded.
        If Trim(K_ID.Text) = "" Then
            SORU("Uyarı", "Silinecek kayıt bulunamadı.", "T")
            Exit Sub
        End If
        ' The delete runs only when the answer is XL_Evet; any other answer leaves the form as it
        ' is.
        If SORU("Soru ?", "Kayıt Silinsin mi ?", "EH") = XL_Evet Then
            Sorgu_Sql = ""
            Sorgu_Sql = "Delete From " & TABLO & " Where a_id = " & K_ID.Text & ""
            SQL_KOS(Sorgu_Sql)
        Else
            Exit Sub
        End If
        ' Resets the form to new-record mode once the row is gone.
        B_YENI_Click(sender, e)
    End Sub
    Private Sub B_CIK_Click(sender As System.Object, e As System.EventArgs) Handles B_CIK.Click
        ' Sets the tag before disposing; disposing raises the Disposed event, which calls
        ' Form_Cikis.
        B_CIK.Tag = "1"
        MyBase.Dispose()
    End Sub

    Private Sub B_YENI_Click(sender As System.Object, e As System.EventArgs) Handles B_YENI.Click
        KKON.Text = X_YENI_KAYIT
        KKON.ForeColor = Color.Green
        K_ID.Text = ""
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox1.Focus()
    End Sub
    Private Sub ULKE_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        Form_Cikis(Me)
    End Sub
    Private Sub ULKE_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        TABLO = "tbl_ULKE"      ' TABLO ADI
        ' Lets the form see key presses before its controls do.
        Me.KeyPreview = True
        Me.Location = New Point(0, 0)
        Form_Giris(Me)

    End Sub
    Sub temizle()

        TextBox1.Text = ""
        TextBox2.Text = ""
        K_ID.Text = ""

    End Sub
    Private Sub TextBox2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox2.KeyPress
        If e.KeyChar = vbCr Then
            'ENTER tusuna basıldı.
            e.Handled = True
            B_KAYIT.Focus()
        End If
    End Sub
    Private Sub TextBox1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' F5 runs the lookup and F3 opens the selection form; both act on the code in TextBox1.
        Select Case e.KeyCode

            Case Keys.F5
                B_BUL_Click(sender, e)
                Exit Select
            Case Keys.F3
                B_ARA_Click(sender, e)
                TextBox1.Focus()
                Exit Select
        End Select

    End Sub
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        Dim Sorgu_Sql As String
        Dim Tbl_VERI As New DataTable
        Sorgu_Sql = ""


        ' Adds KUL.FIRAD as a constant firma column on every row, with its quotes doubled for the
        ' literal.
        Sorgu_Sql = Sorgu_Sql & "SELECT a_kod, a_adi, N'" & Replace(KUL.FIRAD, "'", "''") & "' as firma"
        Sorgu_Sql = Sorgu_Sql & " FROM tbl_ULKE"

        Tbl_VERI = SQL_TABLO(Sorgu_Sql, "VERI", True, True, True)

        TextBox2.Focus()

    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub Splitter2_SplitterMoved(sender As Object, e As SplitterEventArgs)

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Val turns an empty K_ID into 0, so the call still receives a number when no record is
        ' loaded.
        INFO_GORSER("tbl_ULKE", "K", 0, Val(K_ID.Text))
    End Sub
End Class
