' Provides a form for laying out a 25-row, 4-column grid (DGV1), where each cell holds a stock
' name (Value), its stock id (Tag) and its own font, alignment and colours. On load, YUKLE reads
' the current user's saved cells from jet_ozellik and paints them into DGV1. The user searches
' stock into DGV2 with Button1. The context menu copies the current DGV2 row into the current DGV1
' cell, and Button4 applies the style chosen in the combo boxes and the two colour labels. Button3
' saves the current user's layout by deleting and then reinserting it. SimpleButton1 writes the
' same layout for the users chosen in CbMs1.
Imports eyaz
Imports eyaz.eyazdll4
Imports System.Drawing.Text

Public Class Tus_Tanim
    ''' <summary>
    ''' &amp;H2000000 is the WS_EX_COMPOSITED extended style, which makes Windows paint the form and
    ''' its child controls double-buffered, reducing flicker when the grid repaints many
    ''' individually styled cells.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As System.Windows.Forms.CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property
    ''' <summary>
    ''' The order matters: DGV1's columns and its 25 rows must exist before YUKLE runs, because
    ''' YUKLE addresses cells directly by saved row and column numbers. A saved a_sat above 24 or
    ''' a_sut above 3 would fail on indexing.
    ''' </summary>
    Private Sub Tus_Tanim_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sorgu As String = ""
        Dim dgb As New DataTable
        Dim izg As New eyaz.eyazdll4.IZGARA2
        Dim izgfont As New Font("Arial", 9, FontStyle.Bold)
        izg.Kolon_Ekle(DGV1, "T", 0, "Sütün 1", "a_1", 125, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, izgfont)
        izg.Kolon_Ekle(DGV1, "T", 1, "Sütün 2", "a_2", 125, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, izgfont)
        izg.Kolon_Ekle(DGV1, "T", 2, "Sütün 3", "a_3", 125, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, izgfont)
        izg.Kolon_Ekle(DGV1, "T", 3, "Sütün 4", "a_4", 125, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, izgfont)
        ' RowTemplate only affects rows added afterwards, so the height has to be set before
        ' Rows.Add(25).
        DGV1.RowTemplate.Height = 70
        DGV1.Rows.Add(25)
        Dim IZ2 As New eyaz.eyazdll4.IZGARA2
        Dim izgfont2 As New Font("Arial", 9, FontStyle.Bold)
        ' The "a_..." names match the stock columns that Button1_Click selects into the table
        ' bound to DGV2.
        IZ2.Kolon_Ekle(DGV2, "T", 0, "Stok ID", "a_id", 10, "", "", 0, True, False, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, izgfont2)
        IZ2.Kolon_Ekle(DGV2, "T", 1, "Kodu", "a_kod", 100, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, izgfont2)
        IZ2.Kolon_Ekle(DGV2, "T", 2, "Adı", "a_adi", 200, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, izgfont2)
        IZ2.Kolon_Ekle(DGV2, "T", 3, "Barkodu", "a_barkod", 100, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, izgfont2)
        IZ2.Kolon_Ekle(DGV2, "T", 4, "Grup 1", "a_grup1", 100, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, izgfont2)
        IZ2.Kolon_Ekle(DGV2, "T", 5, "Grup 2", "a_grup2", 100, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, izgfont2)
        IZ2.Kolon_Ekle(DGV2, "T", 6, "Grup 3", "a_grup3", 100, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, izgfont2)
        IZ2.Kolon_Ekle(DGV2, "T", 7, "Grup 4", "a_grup4", 100, "", "", 0, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.Automatic, izgfont2)
        DGV2.RowTemplate.Height = 35
        Dim GyaziTipi As New InstalledFontCollection
        ComboBox1.Items.Clear()
        ' Button4_Click reads the leading number with Val and assigns it as a
        ' DataGridViewContentAlignment, so each number must stay first and equal the enum value.
        ' For example, "512   Altta Ortala" gives 512, which is BottomCenter, and "16    Ortada
        ' Solda" gives 16, which is MiddleLeft.
        ComboBox1.Items.Add("1     Üstte Solda")
        ComboBox1.Items.Add("2     Üstte Ortada")
        ComboBox1.Items.Add("4     Üstte Sağda")
        ComboBox1.Items.Add("256   Altta Solda")
        ComboBox1.Items.Add("512   Altta Ortala")
        ComboBox1.Items.Add("1024  Altta Sağda")
        ComboBox1.Items.Add("16    Ortada Solda")
        ComboBox1.Items.Add("32    Ortada Ortala")
        ComboBox1.Items.Add("64    Ortada Sağda")
        ComboBox1.SelectedIndex = 0
        ComboBox2.Items.Clear()
        ' ComboBox2's Text then shows a font family name, which Button4_Click passes to New Font.
        ComboBox2.DataSource = GyaziTipi.Families
        ComboBox2.DisplayMember = "Name"
        ComboBox3.Items.Clear()
        ' These exact strings are also matched in YUKLE and produced on save in Button3_Click and
        ' SimpleButton1_Click. Changing the spelling breaks the round trip through a_fontstil.
        ComboBox3.Items.Add("Normal")
        ComboBox3.Items.Add("Kalın")
        ComboBox3.Items.Add("İtalik")
        ComboBox3.Items.Add("Kalın İtalik")
        ComboBox3.SelectedIndex = 0
        ComboBox4.Items.Clear()
        ' Button4_Click turns the chosen text into the point size with Val.
        ComboBox4.Items.Add("8")
        ComboBox4.Items.Add("9")
        ComboBox4.Items.Add("10")
        ComboBox4.Items.Add("11")
        ComboBox4.Items.Add("12")
        ComboBox4.Items.Add("14")
        ComboBox4.Items.Add("16")
        ComboBox4.Items.Add("18")
        ComboBox4.Items.Add("20")
        ComboBox4.Items.Add("22")
        ComboBox4.Items.Add("24")
        ComboBox4.Items.Add("26")
        ComboBox4.Items.Add("28")
        ComboBox4.Items.Add("36")
        ComboBox4.Items.Add("48")
        ComboBox4.Items.Add("72")
        ComboBox4.SelectedIndex = 0

        YUKLE()


        ' Loads the users attached to branch SUBE_LOCAL into CbMs1. SimpleButton1_Click later
        ' reads the selection back through X_Liste.
        sorgu = "Select a_id, a_adi"
        sorgu += " From tbl_user INNER JOIN "
        sorgu += " " & KUL.tfrm & "sube_kul "
        sorgu += " ON " & KUL.tfrm & "sube_kul.a_userid = tbl_user.a_id"
        sorgu += " WHERE " & KUL.tfrm & "sube_kul.a_subeid=" & SUBE_LOCAL
        sorgu += " Order By tbl_user.a_adi"
        dgb = SQL_TABLO(sorgu, "T", False, False, False)

        CbMs1.Ekle_Data(dgb, "a_id", "a_adi", True)
        CbMs1.X_Yukseklik = 150

        Lisan_Yukle("TelneVik", Me)

    End Sub
    ''' <summary>
    ''' Only this user's rows with a_id = 1 are loaded. Joining on the stock table drops saved cells
    ''' whose stock row no longer exists. Each row places one cell by a_sat and a_sut and then
    ''' rebuilds its font, alignment and colours from the stored text.
    ''' </summary>
    Sub YUKLE()
        Dim SORGU As String = ""
        Dim dgb As New DataTable
        Dim sutun, satir, xsayac As Integer
        Dim YAZI_RENK, ZEMIN_RENK As Color
        Dim YAZI_TIPI As Font
        Dim FONT_ADI As String = ""
        Dim FONT_EBAT As Single = 0
        SORGU = ""
        SORGU = "SELECT J.a_userid, J.a_id, J.a_sat, J.a_sut, J.a_stokid, S.a_adi, J.a_fontadi, J.a_fontebat, J.a_fontstil, J.a_fonthiza, J.a_yazirenk, J.a_zeminrenk "
        SORGU += " FROM jet_ozellik As J , " & KUL.tfrm & "stok As S"
        SORGU += " WHERE "
        SORGU += " J.a_stokid = S.a_id "
        SORGU += " AND J.a_userid = " & Val(KUL.KOD) & ""
        SORGU += " AND J.a_id = 1"
        dgb = SQL_TABLO(SORGU, "T", False, False, False)
        For xsayac = 0 To dgb.Rows.Count - 1
            ' The colours are stored as Color.ToString text by Button3_Click and
            ' SimpleButton1_Click and converted back here.
            YAZI_RENK = ColorFromString(NULA(dgb, xsayac, "a_yazirenk"))
            ZEMIN_RENK = ColorFromString(NULA(dgb, xsayac, "a_zeminrenk"))
            FONT_ADI = NULA(dgb, xsayac, "a_fontadi")
            FONT_EBAT = NULN(dgb, xsayac, "a_fontebat")

            satir = NULN(dgb, xsayac, "a_sat")
            sutun = NULN(dgb, xsayac, "a_sut")

            ' An unrecognised style falls back to Bold, whereas the save paths write an
            ' unrecognised style as "Normal".
            Select Case NULA(dgb, xsayac, "a_fontstil")
                Case "Normal"
                    YAZI_TIPI = New Font(FONT_ADI, FONT_EBAT, FontStyle.Regular, GraphicsUnit.Point)
                Case "Kalın"
                    YAZI_TIPI = New Font(FONT_ADI, FONT_EBAT, FontStyle.Bold, GraphicsUnit.Point)
                Case "İtalik"
                    YAZI_TIPI = New Font(FONT_ADI, FONT_EBAT, FontStyle.Italic, GraphicsUnit.Point)
                Case "Kalın İtalik"
                    YAZI_TIPI = New Font(FONT_ADI, FONT_EBAT, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
                Case Else
                    YAZI_TIPI = New Font(FONT_ADI, FONT_EBAT, FontStyle.Bold, GraphicsUnit.Point)
            End Select


            ' a_fonthiza holds the enum name written by Alignment.ToString on save. Any other
            ' value, such as "NotSet", becomes MiddleCenter.
            Select Case NULA(dgb, xsayac, "a_fonthiza")
                Case "BottomCenter"
                    DGV1.Rows(satir).Cells(sutun).Style.Alignment = DataGridViewContentAlignment.BottomCenter
                Case "BottomLeft"
                    DGV1.Rows(satir).Cells(sutun).Style.Alignment = DataGridViewContentAlignment.BottomLeft
                Case "BottomRight"
                    DGV1.Rows(satir).Cells(sutun).Style.Alignment = DataGridViewContentAlignment.BottomRight
                Case "MiddleCenter"
                    DGV1.Rows(satir).Cells(sutun).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case "MiddleLeft"
                    DGV1.Rows(satir).Cells(sutun).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                Case "MiddleRight"
                    DGV1.Rows(satir).Cells(sutun).Style.Alignment = DataGridViewContentAlignment.MiddleRight
                Case "TopCenter"
                    DGV1.Rows(satir).Cells(sutun).Style.Alignment = DataGridViewContentAlignment.TopCenter
                Case "TopLeft"
                    DGV1.Rows(satir).Cells(sutun).Style.Alignment = DataGridViewContentAlignment.TopLeft
                Case "TopRight"
                    DGV1.Rows(satir).Cells(sutun).Style.Alignment = DataGridViewContentAlignment.TopRight
                Case Else
                    DGV1.Rows(satir).Cells(sutun).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            End Select
            DGV1.Rows(satir).Cells(sutun).Style.Font = YAZI_TIPI
            DGV1.Rows(satir).Cells(sutun).Style.BackColor = ZEMIN_RENK
            DGV1.Rows(satir).Cells(sutun).Style.ForeColor = YAZI_RENK

            ' Value carries the displayed stock name and Tag carries the stock id. The save paths
            ' only write cells whose Value is non-empty.
            DGV1.Rows(satir).Cells(sutun).Value = NULA(dgb, xsayac, "a_adi")
            DGV1.Rows(satir).Cells(sutun).Tag = NULA(dgb, xsayac, "a_stokid")

        Next
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Each text box is a prefix filter. For example, "AB" in TextBox1 gives a_kod Like N'AB%'. An
    ''' empty box gives '%', which matches any non-null value, so rows with NULL in any filtered
    ''' column never appear. Doubling each apostrophe keeps typed quotes inside the N'' literal.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim SORGU As String = ""
        Dim dgb As New DataTable
        SORGU = ""
        SORGU = "SELECT a_id, a_kod, a_adi, a_barkod, a_grup1, a_grup2, a_grup3, a_grup4 "
        SORGU += " FROM " & KUL.tfrm & "stok"
        SORGU += " Where a_id <> 0"
        SORGU += " AND a_kod Like N'" & TextBox1.Text.Replace("'", "''") & "%'  "
        SORGU += " AND a_adi Like N'" & TextBox2.Text.Replace("'", "''") & "%'  "
        SORGU += " AND a_barkod Like N'" & TextBox3.Text.Replace("'", "''") & "%'  "
        SORGU += " AND a_grup1 Like N'" & TextBox4.Text.Replace("'", "''") & "%'  "
        SORGU += " AND a_grup2 Like N'" & TextBox5.Text.Replace("'", "''") & "%'  "
        SORGU += " AND a_grup3 Like N'" & TextBox6.Text.Replace("'", "''") & "%'  "
        SORGU += " AND a_grup4 Like N'" & TextBox7.Text.Replace("'", "''") & "%'  "
        dgb = SQL_TABLO(SORGU, "stok", False, False, False)
        ' The context-menu copy reads a_adi and a_id from DGV2's current row, so DGV2 must hold
        ' this result.
        DGV2.DataSource = dgb
    End Sub

    ''' <summary>
    ''' The current user's a_id = 1 rows are deleted first, so cells emptied since the last save
    ''' disappear. One row is then inserted per non-empty cell. When B_DURUM is "ONLINE", every
    ''' statement is repeated against L_SQL.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim SORGU As String = ""
        Dim sutun, satir As Integer
        sutun = 0
        satir = 0
        SORGU = "DELETE "
        SORGU += " FROM jet_ozellik"
        SORGU += " WHERE "
        SORGU += " a_userid = " & Val(KUL.KOD) & ""
        SORGU += " AND a_id = 1"
        SQL_KOS(SORGU, False)
        If B_DURUM = "ONLINE" Then SQL_KOS(L_SQL, SORGU, False)

        For satir = 0 To DGV1.Rows.Count - 1
            For sutun = 0 To DGV1.Columns.Count - 1
                ' A cell that was never filled holds Nothing, which compares equal to "" here, so
                ' it is skipped like a cleared cell.
                If DGV1.Rows(satir).Cells(sutun).Value <> "" Then
                    SORGU = ""
                    SORGU = "INSERT INTO jet_ozellik "
                    SORGU += " (a_userid, a_id, a_sat, a_sut, a_stokid, a_fontadi, a_fontebat, a_fontstil, a_fonthiza, a_yazirenk, a_zeminrenk) "
                    SORGU += " VALUES "
                    SORGU += " ( "
                    SORGU += " " & Val(KUL.KOD) & " , "
                    SORGU += " " & 1 & " , "
                    SORGU += " " & satir & " , "
                    SORGU += " " & sutun & " , "
                    ' An empty or non-numeric Tag makes Val return 0, so such a cell is stored
                    ' with stock id 0.
                    SORGU += " " & Val(DGV1.Rows(satir).Cells(sutun).Tag) & " , "
                    SORGU += " N'" & DGV1.Rows(satir).Cells(sutun).Style.Font.Name & "' , "
                    SORGU += " N'" & DGV1.Rows(satir).Cells(sutun).Style.Font.Size & "' , "
                    ' Only the four plain combinations are recognised. A style that also carries
                    ' Underline or Strikeout, such as Bold Or Underline (5), falls to Case Else
                    ' and is saved as "Normal".
                    Select Case DGV1.Rows(satir).Cells(sutun).Style.Font.Style
                        Case FontStyle.Regular
                            SORGU += " N'Normal' , "
                        Case FontStyle.Bold
                            SORGU += " N'Kalın' , "
                        Case FontStyle.Italic
                            SORGU += " N'İtalik' , "
                        Case FontStyle.Bold Or FontStyle.Italic
                            SORGU += " N'Kalın İtalik' , "
                        Case Else
                            SORGU += " N'Normal' , "
                    End Select
                    ' Enum names such as "TopRight" written here are the strings YUKLE matches
                    ' when loading.
                    SORGU += " N'" & DGV1.Rows(satir).Cells(sutun).Style.Alignment.ToString & "' , "
                    SORGU += " N'" & DGV1.Rows(satir).Cells(sutun).Style.ForeColor.ToString & "' , "
                    SORGU += " N'" & DGV1.Rows(satir).Cells(sutun).Style.BackColor.ToString & "'  "
                    SORGU += " ) "
                    SQL_KOS(SORGU, False)
                    If B_DURUM = "ONLINE" Then SQL_KOS(L_SQL, SORGU, False)
                End If
            Next
        Next
        MKUTU("Kayıt Tamamlandı", "T", "Bilgi")
    End Sub

    ''' <summary>
    ''' Builds a single Font from ComboBox2–4 and assigns that same object to every selected DGV1
    ''' cell. Alignment comes from the number at the start of ComboBox1. The colours come from the
    ''' Label11 and Label12 swatches.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim sutun, satir As Integer
        sutun = 0
        satir = 0
        Dim xYazi_Tipi As String = ""
        Dim xYazi_Font_Bugun As Single = 0
        Dim xYazi_Font_Kalin As Font
        ' Label11's text colour and Label12's background act as colour swatches, set by Button7
        ' and Button5 respectively.
        Dim xFr_Ctl_Yazi_Bugun As Color = ColorFromString(Label11.ForeColor.ToString)
        Dim xFr_Ctl_Zemin_Bugun As Color = ColorFromString(Label12.BackColor.ToString)

        xYazi_Tipi = ComboBox2.Text
        xYazi_Font_Bugun = Val(ComboBox4.Text)

        Select Case ComboBox3.Text
            Case "Normal"
                xYazi_Font_Kalin = New Font(xYazi_Tipi, xYazi_Font_Bugun, FontStyle.Regular, GraphicsUnit.Point)
            Case "Kalın"
                xYazi_Font_Kalin = New Font(xYazi_Tipi, xYazi_Font_Bugun, FontStyle.Bold, GraphicsUnit.Point)
            Case "İtalik"
                xYazi_Font_Kalin = New Font(xYazi_Tipi, xYazi_Font_Bugun, FontStyle.Italic, GraphicsUnit.Point)
            Case "Kalın İtalik"
                xYazi_Font_Kalin = New Font(xYazi_Tipi, xYazi_Font_Bugun, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
            Case Else
                xYazi_Font_Kalin = New Font(xYazi_Tipi, xYazi_Font_Bugun, FontStyle.Bold, GraphicsUnit.Point)
        End Select

        ' Every cell is scanned and its Selected flag tested, so any multi-cell selection is
        ' styled in one pass.
        For satir = 0 To DGV1.Rows.Count - 1
            For sutun = 0 To DGV1.Columns.Count - 1
                If DGV1.Rows(satir).Cells(sutun).Selected = True Then
                    DGV1.Rows(satir).Cells(sutun).Style.Alignment = Val(ComboBox1.Text)
                    DGV1.Rows(satir).Cells(sutun).Style.Font = xYazi_Font_Kalin
                    DGV1.Rows(satir).Cells(sutun).Style.BackColor = xFr_Ctl_Zemin_Bugun
                    DGV1.Rows(satir).Cells(sutun).Style.ForeColor = xFr_Ctl_Yazi_Bugun
                End If
            Next
        Next


    End Sub

    ''' <summary>
    ''' Cancelling the dialog leaves the text-colour swatch unchanged.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim d1 As New ColorDialog
        If d1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Label11.ForeColor = d1.Color
    End Sub

    ''' <summary>
    ''' Cancelling the dialog leaves the background swatch unchanged.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim d1 As New ColorDialog
        If d1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Label12.BackColor = d1.Color
    End Sub

    Private Sub DGV1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV1.CellContentClick

    End Sub

    ''' <summary>
    ''' The menu opens on any mouse button release, at the pointer position relative to the grid.
    ''' </summary>
    Private Sub DGV1_MouseUp(sender As Object, e As MouseEventArgs) Handles DGV1.MouseUp
        ContextMenuStrip1.Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' The Try block silently ignores the case where DGV2 or DGV1 has no current cell. After the
    ''' copy, the current style settings are applied to the selected DGV1 cells.
    ''' </summary>
    Private Sub SeçilenStokBilgisiniAktarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SeçilenStokBilgisiniAktarToolStripMenuItem.Click
        Try
            DGV1.CurrentCell.Value = NULA(DGV2, DGV2.CurrentCell.RowIndex, "a_adi")
            DGV1.CurrentCell.Tag = NULA(DGV2, DGV2.CurrentCell.RowIndex, "a_id")
        Catch ex As Exception

        End Try
        Button4.PerformClick()

    End Sub

    ''' <summary>
    ''' Setting Value to "" makes both save paths skip this cell, so the next save removes it from
    ''' jet_ozellik.
    ''' </summary>
    Private Sub İçeriğiTemizleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles İçeriğiTemizleToolStripMenuItem.Click
        DGV1.CurrentCell.Value = ""
        DGV1.CurrentCell.Tag = ""
    End Sub

    Private Sub ÖzellikleriUygulaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÖzellikleriUygulaToolStripMenuItem.Click
        Button4.PerformClick()
    End Sub

    ''' <summary>
    ''' Only user code 1 may run this. When the first row of CbMs1.X_Liste has a non-zero "DR", one
    ''' item is built per non-empty DGV1 cell. Otherwise the list stays empty and the chosen users'
    ''' rows are only deleted. All statements go into one batch that runs on B_SQL, and also on
    ''' L_SQL when online.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim s As String = ""
        Dim sat, sut As Integer
        sat = 0
        sut = 0
        Dim Veri As DataTable
        Dim ndex As Integer
        ndex = 0
        Veri = New DataTable
        If Val(KUL.KOD) <> 1 Then
            MKUTU("Sadece Sistem Yöneticisi (1) Bu İşlemi Gerçekleştirebilir.", "T", "Uyarı")
            Exit Sub
        End If
        Veri = CbMs1.X_Liste

        Dim tqi As New List(Of TusTanimItem)
        If NULN(Veri, ndex, "DR") Then
            For sat = 0 To DGV1.Rows.Count - 1
                For sut = 0 To DGV1.Columns.Count - 1
                    If DGV1.Rows(sat).Cells(sut).Value <> "" Then
                        Dim xStokID As Integer = -1

                        ' Yazı Tipi
                        Dim font_stil As String = String.Empty
                        Select Case DGV1.Rows(sat).Cells(sut).Style.Font.Style
                            Case FontStyle.Regular
                                font_stil = "Normal"
                            Case FontStyle.Bold
                                font_stil = "Kalın"
                            Case FontStyle.Italic
                                font_stil = "İtalik"
                            Case FontStyle.Bold Or FontStyle.Italic
                                font_stil = "Kalın İtalik"
                            Case Else
                                font_stil = "Normal"
                        End Select

                        ' StokID is chosen through MyIf with IsNumeric on the Tag, using -1 as the
                        ' alternative. This differs from Button3_Click, which writes Val(Tag).
                        tqi.Add(New TusTanimItem With {.UserID = NULN(Veri, ndex, "ID"), .ID = 1, .Satir = sat, .Sutun = sut,
                                                       .StokID = Convert.ToInt32(MyIf(IsNumeric(DGV1.Rows(sat).Cells(sut).Tag), DGV1.Rows(sat).Cells(sut).Tag, -1)), .FontAdi = DGV1.Rows(sat).Cells(sut).Style.Font.Name,
                                                       .FontEbat = DGV1.Rows(sat).Cells(sut).Style.Font.Size.ToString, .FontStil = font_stil, .FontHiza = DGV1.Rows(sat).Cells(sut).Style.Alignment.ToString,
                                                       .YaziRenk = DGV1.Rows(sat).Cells(sut).Style.ForeColor.ToString, .ZeminRenk = DGV1.Rows(sat).Cells(sut).Style.BackColor.ToString})
                    End If
                Next
            Next
        End If

        ' kod accumulates every statement, one per line, so the whole copy is sent as a single
        ' batch.
        Dim kod As String = String.Empty
        ' Each chosen user's rows are deleted and then re-inserted from tqi, with that user's ID
        ' passed to SQLString.
        For ndex = 0 To Veri.Rows.Count - 1
            ' Unlike Button3_Click, this DELETE is not limited to a_id = 1, so all of that user's
            ' jet_ozellik rows are removed before the inserts.
            kod &= "DELETE FROM jet_ozellik WHERE a_userid = " & NULD(Veri, ndex, "ID") & " " & vbNewLine
            tqi.ForEach(Sub(x) kod &= x.SQLString(TusTanimItem.sqlType.Insert, NULD(Veri, ndex, "ID")) & " " & vbNewLine)
        Next

        SQL_KOS_2005(B_SQL, kod, False)
        If B_DURUM = "ONLINE" Then SQL_KOS_2005(L_SQL, kod, True)

        ' The confirmation is shown after both batches have been sent, whatever the number of
        ' users chosen.
        MKUTU("Kayıt Tamamlandı", "T", "Bilgi")
    End Sub

End Class
