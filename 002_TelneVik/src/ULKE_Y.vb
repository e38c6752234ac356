' Works as a country lookup dialog. On load it fixes the table name, fills the field and operator
' combo boxes and styles the grid with three columns. Find builds a SELECT with an optional WHERE
' clause from the combos and the text box, then binds the result to the grid. Select copies the
' current row's three cells into the public fields KOD, ADI and ID and hides the form, while Exit
' clears them and hides it. Enter, Escape and Alt shortcuts all route into these same handlers.
Imports eyaz.eyazdll4

Public Class ULKE_Y
    ''' <summary>
    ''' Starts empty and is set to tbl_ULKE in Load before form_ilkle runs, because form_ilkle uses
    ''' it as the table style's MappingName and XBUL_Click uses it in the FROM clause.
    ''' </summary>
    Public TABLO As String = ""
    ''' <summary>
    ''' KOD, ADI and ID hold the result of the dialog. XSEC_Click and XCIK_Click both reset them to
    ''' empty first, so an empty KOD after the form hides means no row was taken.
    ''' </summary>
    Public KOD As String
    Public ADI As String
    Public ID As String

    ''' <summary>
    ''' The grid matches a table style to the bound DataTable by MappingName, so this style takes
    ''' effect only when the table returned for the query carries the name held in TABLO.
    ''' </summary>
    Public Sub form_ilkle()
        ComboBox1.Items.Clear()
        ' The empty first entry lets the user pick no field, and XBUL_Click then skips the WHERE
        ' clause and lists every row.
        ComboBox1.Items.Add("")
        ComboBox1.Items.Add("Kodu")
        ComboBox1.Items.Add("Adı")

        ComboBox4.Items.Add("")
        ComboBox4.Items.Add("Eşit")
        ComboBox4.Items.Add("Benzer")
        ComboBox4.Items.Add("Eşit Değil")
        ComboBox4.Items.Add("Büyük")
        ComboBox4.Items.Add("Küçük")

        ' Defaults the search to a "Benzer" (Like) match on the name column.
        ComboBox1.Text = "Adı"
        ComboBox4.Text = "Benzer"

        Dim myGridTableStyle As New DataGridTableStyle
        With myGridTableStyle
            .AlternatingBackColor = Color.LightSteelBlue
            .BackColor = Color.White
            .ForeColor = Color.MidnightBlue
            .GridLineColor = Color.SteelBlue
            .HeaderBackColor = Color.MidnightBlue
            .HeaderFont = New Font("Tahoma", 8, FontStyle.Bold)
            .HeaderForeColor = Color.Lavender
            .SelectionBackColor = Color.DarkBlue
            .SelectionForeColor = Color.White
            .MappingName = TABLO                'tabloya ait kolonlar alınacak.
            .PreferredColumnWidth = 125         'kolon genişliği
            .PreferredRowHeight = 15            'satır yüksekliği
        End With
        Dim AD As New DataGridTextBoxColumn()
        With AD
            .HeaderText = "Ülke Kodu"            'gridde görüntülenecek kolon başlıklarını düzenliyoruz.
            .MappingName = "a_kod"               'tablodan gelen kolon isimleri
            .Width = 150                'kolon büyüklüğü
            .NullText = ""              'null değerler için text tanımlanıyor.
            .TextBox.BackColor = Color.DarkBlue
            .TextBox.Enabled = False    'deg. girmeyi engeller
        End With

        Dim AD1 As New DataGridTextBoxColumn()
        With AD1
            .HeaderText = "Ülke Adı"            'gridde görüntülenecek kolon başlıklarını düzenliyoruz.
            .MappingName = "a_adi"               'tablodan gelen kolon isimleri
            .Width = 360                'kolon büyüklüğü
            .NullText = ""              'null değerler için text tanımlanıyor.
            .TextBox.BackColor = Color.DarkBlue
            .TextBox.Enabled = False    'deg. girmeyi engeller
        End With
        Dim AD2 As New DataGridTextBoxColumn()
        With AD2
            .HeaderText = "Ulke ID"            'gridde görüntülenecek kolon başlıklarını düzenliyoruz.
            .MappingName = "a_id"               'tablodan gelen kolon isimleri
            ' A width of 0 hides the id column but keeps it at index 2, where XSEC_Click reads it.
            .Width = 0              'kolon büyüklüğü
            .NullText = ""              'null değerler için text tanımlanıyor.
            .TextBox.BackColor = Color.DarkBlue
            .TextBox.Enabled = False    'deg. girmeyi engeller
        End With


        ' This order fixes the column indexes 0, 1 and 2 that XSEC_Click uses for code, name and
        ' id.
        myGridTableStyle.GridColumnStyles.AddRange(New DataGridColumnStyle() {AD, AD1, AD2})
        DG1.TableStyles.Add(myGridTableStyle)
    End Sub

    Private Sub XBUL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XBUL.Click
        Dim XSQL As String = ""
        Dim XWHR As String = ""
        Dim xalan As String = ""
        Dim xoper As String = ""
        Dim xdeg As String = ""

        Dim DT As New DataTable

        ' A filter is built only when the field, the operator and a non-blank text are all given;
        ' if any is missing, XWHR stays empty and the query returns the whole table.
        If ComboBox1.GetItemText(ComboBox1.SelectedItem).ToString <> "" Then
            If ComboBox4.GetItemText(ComboBox4.SelectedItem).ToString <> "" Then
                If Trim(TextBox1.Text) <> "" Then
                    Select Case ComboBox1.Text
                        Case "Kodu"
                            xalan = "a_kod"
                        Case "Adı"
                            xalan = "a_adi"
                    End Select

                    Select Case ComboBox4.Text
                        Case "Eşit"
                            xoper = "="
                            xdeg = ""
                        Case "Benzer"
                            ' The '%' goes only after the text, so this is a prefix match: "Tür"
                            ' becomes a_adi Like N'Tür%'.
                            xoper = "Like"
                            xdeg = "%"
                        Case "Eşit Değil"
                            xoper = "<>"
                            xdeg = ""
                        Case "Büyük"
                            xoper = ">"
                            xdeg = ""
                        Case "Küçük"
                            xoper = "<"
                            xdeg = ""
                    End Select

                    ' For example, Kodu, Eşit and "TR" give " Where a_kod = N'TR'". Single quotes
                    ' in the input are doubled, so O'x becomes N'O''x'. The N prefix makes the
                    ' literal a Unicode string.
                    XWHR = " Where " & xalan & " " & xoper & " N'" & TextBox1.Text.Replace("'", "''") & "" & xdeg & "'"
                End If
            End If
        End If

        XSQL = ""
        XSQL = "Select a_kod, a_adi, a_id"
        XSQL = XSQL & " From " & TABLO
        XSQL = XSQL & XWHR

        ' FARE is called with 1 before the query and with 0 after it.
        FARE(Me, 1)
        DT = SQL_TABLO(XSQL, TABLO, False, False, False)
        DG1.DataSource = DT
        FARE(Me, 0)

        ' When nothing is found, focus goes back to the text box so the user can change the
        ' search.
        If (DT.Rows.Count = 0) Then
            TextBox1.Focus()
        End If
    End Sub

    Private Sub XCIK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XCIK.Click
        KOD = ""
        ADI = ""
        ID = ""

        TextBox1.Focus()
        Me.Visible = False
    End Sub

    Private Sub ULKE_Y_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        Form_Cikis(Me)
    End Sub

    Private Sub ULKE_Y_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Comparison binds tighter than And, so each test is Alt pressed and the given key: Alt+S
        ' selects, Alt+B finds, Alt+C exits.
        If e.Alt And e.KeyCode = Keys.S Then XSEC_Click(sender, e)
        If e.Alt And e.KeyCode = Keys.B Then XBUL_Click(sender, e)
        If e.Alt And e.KeyCode = Keys.C Then XCIK_Click(sender, e)
    End Sub

    Private Sub ULKE_Y_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Form_Giris(Me)
        TABLO = "tbl_ULKE"
        form_ilkle()
        TextBox1.Focus()
    End Sub

    Private Sub XSEC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XSEC.Click
        KOD = ""
        ADI = ""
        ID = ""

        ' CurrentRowIndex is -1 when the grid has no current row, so the method exits with the
        ' fields left empty.
        If DG1.CurrentRowIndex < 0 Then Exit Sub

        Try
            ' Cells are read by column index in the table style's order. If reading fails, a
            ' warning is shown and the form stays open.
            KOD = DG1.Item(DG1.CurrentCell.RowNumber, 0).ToString
            ADI = DG1.Item(DG1.CurrentCell.RowNumber, 1).ToString
            ID = DG1.Item(DG1.CurrentCell.RowNumber, 2).ToString
        Catch ex As Exception
            SORU("Uyarı", "Seçilmek istenilen kayıt belirtilmemiş.", "T")
            Exit Sub
        End Try

        ' Hiding instead of closing keeps the form object and its KOD, ADI and ID values
        ' available.
        Me.Visible = False
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            ' Enter runs the search and moves focus to the grid, so a second Enter there selects
            ' the current row.
            XBUL_Click(sender, e)
            DG1.Focus()
        End If
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                XCIK_Click(sender, e)
        End Select
    End Sub

    Private Sub DG1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DG1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            XSEC_Click(sender, e)
        End If

        ' In the grid, Escape only returns to the search box; Escape in the text box ends the
        ' dialog.
        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
            TextBox1.Focus()
        End If
    End Sub

    Private Sub DG1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DG1.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                TextBox1.Focus()
        End Select
    End Sub

    Private Sub DG1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DG1.CurrentCellChanged
        Try
            ' Selecting the whole row on each cell change highlights the full row. Exceptions are
            ' ignored, for example when there is no current row.
            DG1.Select(DG1.CurrentRowIndex)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox1.KeyPress
        ' Enter moves focus along the chain field combo, then operator combo, then text box, then
        ' grid.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            ComboBox4.Focus()
        End If
    End Sub

    Private Sub ComboBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox4.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            TextBox1.Focus()
        End If
    End Sub

    Private Sub DG1_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles DG1.Navigate

    End Sub

    ''' <summary>
    ''' Seç (XSEC) and Çık (XCIK) end the dialog by hiding it; see Modal_Gizle (Kartlar.ModalGizleme.vb).
    ''' </summary>
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        If Not Modal_Gizle(Me, value) Then MyBase.SetVisibleCore(value)
    End Sub
End Class
