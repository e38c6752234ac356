' Lists the notes attached to stock documents of one account, whose id is read from C_ID.Tag, and
' lets the user change each note's warning flag. On load the filter combo is filled, the grid
' style is set up, the account code and name are looked up, and NOT_BUL runs the query and binds
' DG1. Moving through the grid copies the current note text and flag into TextBox1 and the radio
' buttons. Button3 writes the radio choice back to the note row, using the hidden key columns, and
' then re-runs NOT_BUL.
Imports DevExpress.XtraEditors
Imports eyaz.eyazdll4.KUL
Imports eyaz.eyazdll4
Public Class CARI_NOTLARI

    ''' <summary>
    ''' Builds the one table style for DG1. It only takes effect while the bound table is named
    ''' "veri_not", which is the name NOT_BUL passes to SQL_TABLO. Other methods read cells by
    ''' position, so the order of the Add calls fixes the indexes: 0 Not_Tur, 1 Not_Id, 7 Notlar, 8
    ''' a_uyar.
    ''' </summary>
    Public Sub dg1_init()
        Dim tablestyle1 As New DataGridTableStyle
        Dim textcol1(18) As DataGridTextBoxColumn
        With tablestyle1
            .AlternatingBackColor = Color.LightSteelBlue
            .BackColor = Color.White
            .ForeColor = Color.Black
            .GridLineColor = Color.SteelBlue
            .HeaderBackColor = Color.MidnightBlue
            .HeaderFont = New Font("Tahoma", 8, FontStyle.Bold)
            .HeaderForeColor = Color.Lavender
            .SelectionBackColor = Color.Blue
            .SelectionForeColor = Color.White
            .MappingName = "veri_not"
            .PreferredColumnWidth = 125
            .PreferredRowHeight = 15
            .ReadOnly = True
        End With
        ' Not_Tur and Not_Id have width 0, so they are hidden but can still be read by
        ' Button3_Click as the note key.
        textcol1(0) = New DataGridTextBoxColumn
        With textcol1(0)
            .HeaderText = "Not_Tur"
            .MappingName = "Not_Tur"
            .Width = 0
            .NullText = ""
            .ReadOnly = True
            .TextBox.ForeColor = Color.White
            .TextBox.BackColor = Color.DarkBlue
            .TextBox.Enabled = False
        End With
        tablestyle1.GridColumnStyles.Add(textcol1(0))

        textcol1(1) = New DataGridTextBoxColumn
        With textcol1(1)
            .HeaderText = "Not_Id"
            .MappingName = "Not_Id"
            .Width = 0
            .NullText = ""
            .ReadOnly = True
            .TextBox.ForeColor = Color.White
            .TextBox.BackColor = Color.DarkBlue
            .TextBox.Enabled = False
        End With
        tablestyle1.GridColumnStyles.Add(textcol1(1))

        textcol1(2) = New DataGridTextBoxColumn
        With textcol1(2)
            .HeaderText = "Islem_No"
            .MappingName = "Islem_No"
            .Width = 60
            .NullText = ""
            .ReadOnly = True
            .TextBox.BackColor = Color.White
            .TextBox.ForeColor = Color.DarkBlue
            .TextBox.Enabled = False
        End With
        tablestyle1.GridColumnStyles.Add(textcol1(2))

        textcol1(3) = New DataGridTextBoxColumn
        With textcol1(3)
            .HeaderText = "Belge_No"
            .MappingName = "Belge_No"
            .Width = 60
            .NullText = ""
            .ReadOnly = False
            .TextBox.BackColor = Color.White
            .TextBox.ForeColor = Color.DarkBlue
            .TextBox.Enabled = True
        End With
        tablestyle1.GridColumnStyles.Add(textcol1(3))

        textcol1(4) = New DataGridTextBoxColumn
        With textcol1(4)
            .HeaderText = "Tarih"
            .MappingName = "Tarih"
            .Width = 80
            .NullText = ""
            .ReadOnly = False
            .TextBox.BackColor = Color.White
            .TextBox.ForeColor = Color.DarkBlue
            .TextBox.Enabled = True
        End With
        tablestyle1.GridColumnStyles.Add(textcol1(4))

        ' "Bos" is not among the columns selected by NOT_BUL, so this style has no data to show.
        textcol1(5) = New DataGridTextBoxColumn
        With textcol1(5)
            .HeaderText = ""
            .MappingName = "Bos"
            .Width = 0
            .NullText = ""
            .ReadOnly = False
            .TextBox.BackColor = Color.White
            .TextBox.ForeColor = Color.DarkBlue
            .TextBox.Enabled = True
        End With
        tablestyle1.GridColumnStyles.Add(textcol1(5))

        textcol1(6) = New DataGridTextBoxColumn
        With textcol1(6)
            .HeaderText = "Belge_Tipi"
            .MappingName = "Belge_Tipi"
            .Width = 100
            .NullText = ""
            .ReadOnly = False
            .TextBox.BackColor = Color.White
            .TextBox.ForeColor = Color.DarkBlue
            .TextBox.Enabled = True
        End With
        tablestyle1.GridColumnStyles.Add(textcol1(6))

        textcol1(7) = New DataGridTextBoxColumn
        With textcol1(7)
            .HeaderText = "Notlar"
            .MappingName = "Notlar"
            .Width = 280
            .NullText = ""
            .ReadOnly = False
            .TextBox.BackColor = Color.White
            .TextBox.ForeColor = Color.DarkBlue
            .TextBox.Enabled = True
        End With
        tablestyle1.GridColumnStyles.Add(textcol1(7))

        textcol1(8) = New DataGridTextBoxColumn
        With textcol1(8)
            .HeaderText = "Uyar"
            .MappingName = "a_uyar"
            .Width = 30
            .NullText = ""
            .ReadOnly = False
            .TextBox.BackColor = Color.White
            .TextBox.ForeColor = Color.DarkBlue
            .TextBox.Enabled = True
        End With
        tablestyle1.GridColumnStyles.Add(textcol1(8))

        DG1.TableStyles.Add(tablestyle1)

    End Sub

    ''' <summary>
    ''' Turns the combo text into an extra WHERE clause on nots.a_uyar. Any text outside the three
    ''' listed choices falls to Case Else and shows all notes.
    ''' </summary>
    Sub NOT_BUL()
        Dim dtable As New DataTable
        Dim SORGU As String
        Dim UYARI_NOT As String
        UYARI_NOT = ComboBox1.Text
        Select Case UYARI_NOT
            Case "Tüm Eknotlar"
                UYARI_NOT = ""
            Case "Uyarılacaklar"
                UYARI_NOT = " AND (" & KUL.tper & "nots.a_uyar = 1)"
            Case "Uyarılmayacaklar"
                UYARI_NOT = " AND (" & KUL.tper & "nots.a_uyar = 0)"
            Case Else
                UYARI_NOT = ""
        End Select
        SORGU = ""

        SORGU = "SELECT " & KUL.tper & "stkhmas.a_kod AS Islem_No, " & KUL.tper & "stkhmas.a_bno AS Belge_No, " & KUL.tper & "stkhmas.a_tarih AS Tarih, "
        SORGU &= " " & KUL.tper & "maxid.a_adi AS Belge_Tipi, " & KUL.tper & "nots.a_not AS Notlar, " & KUL.tper & "nots.a_uyar, "
        SORGU &= " " & KUL.tper & "nots.a_tur AS Not_Tur, " & KUL.tper & "nots.a_id AS Not_Id"
        ' Notes are matched to a stock document by the pair a_tur and a_id. That is the same pair
        ' Button3_Click uses in its UPDATE.
        SORGU &= " FROM " & KUL.tper & "stkhmas INNER JOIN"
        SORGU &= " " & KUL.tper & "maxid ON " & KUL.tper & "stkhmas.a_tur = " & KUL.tper & "maxid.a_id INNER JOIN"
        SORGU &= " " & KUL.tper & "nots ON " & KUL.tper & "stkhmas.a_tur = " & KUL.tper & "nots.a_tur AND " & KUL.tper & "stkhmas.a_id = " & KUL.tper & "nots.a_id"
        ' Val takes the leading number of the tag, so a tag of "42" gives "a_cari_id = 42". A tag
        ' with no leading digits gives 0. The flag filter, if any, is appended after the closing
        ' bracket.
        SORGU &= " WHERE(" & KUL.tper & "stkhmas.a_cari_id = " & Val(C_ID.Tag) & ") " & UYARI_NOT
        SORGU &= " ORDER BY " & KUL.tper & "stkhmas.a_tarih"

        ' Each call replaces the grid's data source, so the selection and current row start over.
        dtable = SQL_TABLO(SORGU, "veri_not", False, False, False)
        DG1.DataSource = dtable

    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' ControlBox is off in the designer, so this button is the form's only close path; inside
        ' ShowDialog (UYARI_KONTROL) it ends the dialog through Modal_Gizle (Kartlar.ModalGizleme.vb).
        If Not Modal_Gizle(Me, False) Then MyBase.Dispose()
    End Sub

    Private Sub CARI_NOTLARI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Setting SelectedIndex to 0 raises SelectedIndexChanged, so NOT_BUL also runs here,
        ' before dg1_init has added the table style.
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("Tüm Eknotlar")
        ComboBox1.Items.Add("Uyarılacaklar")
        ComboBox1.Items.Add("Uyarılmayacaklar")
        ComboBox1.SelectedIndex = 0

        Call dg1_init()
        ' Both lookups use the same numeric tag that NOT_BUL uses to filter the notes.
        C_ID.Text = VT_BILGI(tFRM & "cari", "a_id", "a_kod", Val(C_ID.Tag))
        C_ADI.Text = VT_BILGI(tFRM & "cari", "a_id", "a_adi", Val(C_ID.Tag))
        Lisan_Yukle("T-SET", Me)
        Call NOT_BUL()

    End Sub
    Private Sub DG1_Navigate(ByVal sender As System.Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles DG1.Navigate

    End Sub
    ''' <summary>
    ''' Reads cells by their position in the table style. With no rows, or a null cell, the first
    ''' Try clears TextBox1. A flag that is neither 1 nor 0, or cannot be compared, leaves both
    ''' radio buttons as they were.
    ''' </summary>
    Private Sub DG1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DG1.CurrentCellChanged
        Try : TextBox1.Text = DG1.Item(DG1.CurrentRowIndex, 7) : Catch ex As Exception : TextBox1.Text = "" : End Try
        Try
            If DG1.Item(DG1.CurrentRowIndex, 8) = 1 Then Me.RadioButton1.Checked = True
        Catch ex As Exception
        End Try
        Try
            If DG1.Item(DG1.CurrentRowIndex, 8) = 0 Then Me.RadioButton2.Checked = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Takes the hidden key of the current row. It sets a_uyar to 1 when RadioButton1 is checked
    ''' and to 0 otherwise, which includes the case where neither button is checked.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim SORGU As String
        Dim a_tur As Int64
        Dim a_id As Int64
        Dim UYARI As Int64 = 0
        SORGU = ""
        Try
            ' When no row can be read, nothing is updated.
            a_tur = DG1.Item(DG1.CurrentRowIndex, 0)
            a_id = DG1.Item(DG1.CurrentRowIndex, 1)
        Catch ex As Exception
            Exit Sub
        End Try
        If RadioButton1.Checked = True Then UYARI = 1
        If RadioButton2.Checked = True Then UYARI = 0
        SORGU = ""
        SORGU = "Update " & KUL.tper & "nots "
        SORGU &= " SET a_uyar = " & UYARI & ""
        ' The key values are Int64 taken from the grid, so only numbers are joined into this
        ' statement.
        SORGU &= " WHERE (a_tur = " & a_tur & ") AND (a_id = " & a_id & ")"
        SQL_KOS(SORGU, False)

        ' Reloading applies the active filter again. For example, under "Uyarılacaklar", a note
        ' switched to 0 drops out of the list.
        NOT_BUL()

    End Sub

    ''' <summary>
    ''' Each change of filter re-queries the database rather than filtering rows already loaded.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Call NOT_BUL()
    End Sub
End Class
