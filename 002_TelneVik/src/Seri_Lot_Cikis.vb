' Lists the lots of one stock item that still have a positive balance as buttons, up to twenty per
' page, and collects the chosen lots and quantities in a grid. On load, and on Enter or Backspace
' in the serial box, grouped rows from the stokparti table are summed into DTX. Yukle_0Sifir then
' sets the page bounds PB, PS and the total MX, and Yukle writes one DTX row onto each visible
' button. Clicking a button parses the lot back out of the button's text, refuses a lot already in
' the grid, and adds a row capped by what is still needed of Lbl_Islem_Miktar. The view hides
' itself once the requested amount is covered, or on close after the grid is cleared.
Imports eyaz.eyazdll4

Public Class Seri_Lot_Cikis
    ''' <summary>
    ''' Rows shown on the buttons, one per lot with a positive balance: part number, lot number,
    ''' remaining quantity and description. Its columns are added in the Load handler, so it has
    ''' none before that runs.
    ''' </summary>
    Public DTX As New DataTable
    Public KTUR As String = ""
    Public K_ID As Long = 0
    Public K_AD As String = ""
    ''' <summary>
    ''' Holds the raw grouped result of the last serial-number search or Backspace reload; DTX is
    ''' rebuilt from it.
    ''' </summary>
    Public DTY As New DataTable
    ''' <summary>
    ''' Paging state: MX is the number of rows in DTX, and PB and PS are the 1-based first and last
    ''' rows of the current page. Example: 45 rows give pages 1-20, 21-40 and 41-45.
    ''' </summary>
    Public MX As Integer = 0
    Public PB As Integer = 0
    Public PS As Integer = 0
    Public Banka_ID As Integer = 0
    ''' <summary>
    ''' Font applied to every button Yukle fills.
    ''' </summary>
    Private ReadOnly Buton_Font As New Font("Arial", 10, FontStyle.Regular)

#Region "GİZLENECEK BUTONLAR"
    ''' <summary>
    ''' Adds one extended style bit to the parameters the base class builds and leaves the other
    ''' bits as they are.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property
    ''' <summary>
    ''' Hides all twenty slot buttons; GOSTER, and so every Yukle call, starts from this state.
    ''' </summary>
    Public Sub GIZLE()
        Button1.Visible = False
        Button2.Visible = False
        Button3.Visible = False
        Button4.Visible = False
        Button5.Visible = False
        Button6.Visible = False
        Button7.Visible = False
        Button8.Visible = False
        Button9.Visible = False
        Button10.Visible = False
        Button11.Visible = False
        Button12.Visible = False
        Button13.Visible = False
        Button14.Visible = False
        Button15.Visible = False
        Button16.Visible = False
        Button17.Visible = False
        Button18.Visible = False
        Button19.Visible = False
        Button20.Visible = False
    End Sub
#End Region

    ''' <summary>
    ''' Raised at the end of each Yukle with DTX passed ByRef, so a handler sees the rows just
    ''' drawn.
    ''' </summary>
    Public Event X_Eyaz_Olay(ByRef Veri As DataTable)
    Public Event X_Eyaz_Sec(ByVal Tur As String, ByVal Id As Long, ByVal Ad As String)
    Public Event X_Eyaz_Sil(ByVal Tur As String, ByVal Id As Long, ByVal Ad As String)
    Public Event X_Eyaz_Kirmizi_Cik(ByVal Tur As String)
    Public Event X_Eyaz_Yesil_Sec(ByVal Tur As String)

#Region "GÖSTER"
    ''' <summary>
    ''' Hides everything, then shows buttons 1 through A. 0 leaves all hidden, while any value above
    ''' 20 and any negative value fall to Case Else and show all twenty. Example: Yukle(21, 35)
    ''' calls GOSTER(15), so slots 16-20 stay hidden.
    ''' </summary>
    Public Sub GOSTER(ByVal A As Integer)
        GIZLE()
        Select Case A
            Case 0
                GIZLE()
            Case 1
                Button1.Visible = True
            Case 2
                Button1.Visible = True
                Button2.Visible = True
            Case 3
                Button1.Visible = True
                Button2.Visible = True
                Button3.Visible = True
            Case 4
                Button1.Visible = True
                Button2.Visible = True
                Button3.Visible = True
                Button4.Visible = True
            Case 5
                Button1.Visible = True
                Button2.Visible = True
                Button3.Visible = True
                Button4.Visible = True
                Button5.Visible = True
            Case 6
                Button1.Visible = True
                Button2.Visible = True
                Button3.Visible = True
                Button4.Visible = True
                Button5.Visible = True
                Button6.Visible = True
            Case 7
                Button1.Visible = True
                Button2.Visible = True
                Button3.Visible = True
                Button4.Visible = True
                Button5.Visible = True
                Button6.Visible = True
                Button7.Visible = True
            Case 8
                Button1.Visible = True
                Button2.Visible = True
                Button3.Visible = True
                Button4.Visible = True
                Button5.Visible = True
                Button6.Visible = True
                Button7.Visible = True
                Button8.Visible = True
            Case 9
                Button1.Visible = True
                Button2.Visible = True
                Button3.Visible = True
                Button4.Visible = True
                Button5.Visible = True
                Button6.Visible = True
                Button7.Visible = True
                Button8.Visible = True
                Button9.Visible = True
            Case 10
                Button1.Visible = True
                Button2.Visible = True
                Button3.Visible = True
                Button4.Visible = True
                Button5.Visible = True
                Button6.Visible = True
                Button7.Visible = True
                Button8.Visible = True
                Button9.Visible = True
                Button10.Visible = True
            Case 11
                Button1.Visible = True
                Button2.Visible = True
                Button3.Visible = True
                Button4.Visible = True
                Button5.Visible = True
                Button6.Visible = True
                Button7.Visible = True
                Button8.Visible = True
                Button9.Visible = True
                Button10.Visible = True
                Button11.Visible = True
            Case 12
                Button1.Visible = True
                Button2.Visible = True
                Button3.Visible = True
                Button4.Visible = True
                Button5.Visible = True
                Button6.Visible = True
                Button7.Visible = True
                Button8.Visible = True
                Button9.Visible = True
                Button10.Visible = True
                Button11.Visible = True
                Button12.Visible = True
            Case 13
                Button1.Visible = True
                Button2.Visible = True
                Button3.Visible = True
                Button4.Visible = True
                Button5.Visible = True
                Button6.Visible = True
                Button7.Visible = True
                Button8.Visible = True
                Button9.Visible = True
                Button10.Visible = True
                Button11.Visible = True
                Button12.Visible = True
                Button13.Visible = True
            Case 14
                Button1.Visible = True
                Button2.Visible = True
                Button3.Visible = True
                Button4.Visible = True
                Button5.Visible = True
                Button6.Visible = True
                Button7.Visible = True
                Button8.Visible = True
                Button9.Visible = True
                Button10.Visible = True
                Button11.Visible = True
                Button12.Visible = True
                Button13.Visible = True
                Button14.Visible = True
            Case 15
                Button1.Visible = True
                Button2.Visible = True
                Button3.Visible = True
                Button4.Visible = True
                Button5.Visible = True
                Button6.Visible = True
                Button7.Visible = True
                Button8.Visible = True
                Button9.Visible = True
                Button10.Visible = True
                Button11.Visible = True
                Button12.Visible = True
                Button13.Visible = True
                Button14.Visible = True
                Button15.Visible = True
            Case 16
                Button1.Visible = True
                Button2.Visible = True
                Button3.Visible = True
                Button4.Visible = True
                Button5.Visible = True
                Button6.Visible = True
                Button7.Visible = True
                Button8.Visible = True
                Button9.Visible = True
                Button10.Visible = True
                Button11.Visible = True
                Button12.Visible = True
                Button13.Visible = True
                Button14.Visible = True
                Button15.Visible = True
                Button16.Visible = True
            Case 17
                Button1.Visible = True
                Button2.Visible = True
                Button3.Visible = True
                Button4.Visible = True
                Button5.Visible = True
                Button6.Visible = True
                Button7.Visible = True
                Button8.Visible = True
                Button9.Visible = True
                Button10.Visible = True
                Button11.Visible = True
                Button12.Visible = True
                Button13.Visible = True
                Button14.Visible = True
                Button15.Visible = True
                Button16.Visible = True
                Button17.Visible = True
            Case 18
                Button1.Visible = True
                Button2.Visible = True
                Button3.Visible = True
                Button4.Visible = True
                Button5.Visible = True
                Button6.Visible = True
                Button7.Visible = True
                Button8.Visible = True
                Button9.Visible = True
                Button10.Visible = True
                Button11.Visible = True
                Button12.Visible = True
                Button13.Visible = True
                Button14.Visible = True
                Button15.Visible = True
                Button16.Visible = True
                Button17.Visible = True
                Button18.Visible = True
            Case 19
                Button1.Visible = True
                Button2.Visible = True
                Button3.Visible = True
                Button4.Visible = True
                Button5.Visible = True
                Button6.Visible = True
                Button7.Visible = True
                Button8.Visible = True
                Button9.Visible = True
                Button10.Visible = True
                Button11.Visible = True
                Button12.Visible = True
                Button13.Visible = True
                Button14.Visible = True
                Button15.Visible = True
                Button16.Visible = True
                Button17.Visible = True
                Button18.Visible = True
                Button19.Visible = True
            Case 20
                Button1.Visible = True
                Button2.Visible = True
                Button3.Visible = True
                Button4.Visible = True
                Button5.Visible = True
                Button6.Visible = True
                Button7.Visible = True
                Button8.Visible = True
                Button9.Visible = True
                Button10.Visible = True
                Button11.Visible = True
                Button12.Visible = True
                Button13.Visible = True
                Button14.Visible = True
                Button15.Visible = True
                Button16.Visible = True
                Button17.Visible = True
                Button18.Visible = True
                Button19.Visible = True
                Button20.Visible = True
            Case Else
                Button1.Visible = True
                Button2.Visible = True
                Button3.Visible = True
                Button4.Visible = True
                Button5.Visible = True
                Button6.Visible = True
                Button7.Visible = True
                Button8.Visible = True
                Button9.Visible = True
                Button10.Visible = True
                Button11.Visible = True
                Button12.Visible = True
                Button13.Visible = True
                Button14.Visible = True
                Button15.Visible = True
                Button16.Visible = True
                Button17.Visible = True
                Button18.Visible = True
                Button19.Visible = True
                Button20.Visible = True
        End Select
    End Sub
#End Region

#Region "YÜKLE"
    ''' <summary>
    ''' Draws data rows B through S (1-based positions in DTX) onto the slots from Button1 upward,
    ''' then sets the arrows and raises X_Eyaz_Olay. Yukle_0Sifir and the arrow handlers keep each
    ''' page at twenty rows or fewer. For an empty list, Yukle(1, 0) draws nothing, and GOSTER(0)
    ''' hides every slot.
    ''' </summary>
    Public Sub Yukle(ByVal B As Integer, ByVal S As Integer)
        GOSTER(S - B + 1)
        Dim X As Integer = 0
        Dim Z As Integer = 1
        Dim DX As New DevExpress.XtraEditors.SimpleButton
        For X = B To S
            ' Z is the slot number while X walks the data positions; row X sits at index X - 1
            ' because DataTable rows are 0-based.
            Select Case Z
                Case 1 : DX = Button1
                Case 2 : DX = Button2
                Case 3 : DX = Button3
                Case 4 : DX = Button4
                Case 5 : DX = Button5
                Case 6 : DX = Button6
                Case 7 : DX = Button7
                Case 8 : DX = Button8
                Case 9 : DX = Button9
                Case 10 : DX = Button10
                Case 11 : DX = Button11
                Case 12 : DX = Button12
                Case 13 : DX = Button13
                Case 14 : DX = Button14
                Case 15 : DX = Button15
                Case 16 : DX = Button16
                Case 17 : DX = Button17
                Case 18 : DX = Button18
                Case 19 : DX = Button19
                Case 20 : DX = Button20
            End Select

            ' The text is a fixed four-line layout, and each label is exactly 11 characters long.
            ' X_Click finds the part, lot and description by these labels, so changing a label's
            ' wording or length breaks that parsing.
            DX.Text = "Parti No : " & NULA(DTX, X - 1, "a_partino") & vbNewLine &
                      "Seri No  : " & NULA(DTX, X - 1, "a_lotno") & vbNewLine &
                      "Miktar   : " & NULD(DTX, X - 1, "a_kalan") & vbNewLine &
                      "Açıklama : " & NULA(DTX, X - 1, "a_ack")
            ' The remaining quantity is also kept in Tag, so X_Click reads it as a number instead
            ' of parsing the Miktar line.
            DX.Tag = NULD(DTX, X - 1, "a_kalan")

            DX.Font = Buton_Font
            DX.BackColor = Color.Transparent
            Z += 1
        Next
        ' The arrows matter only with more than one page: the right arrow shows while rows remain
        ' after PS, and the left arrow shows while the page does not start at row 1. Example: with
        ' MX 45, page 21-40 shows both arrows and page 41-45 shows only the left one.
        If MX <= 20 Then
            Sola.Visible = False
            Saga.Visible = False
        End If
        If MX > 20 Then
            If PS < MX Then
                Saga.Visible = True
            Else
                Saga.Visible = False
            End If
            If PB > 1 Then
                Sola.Visible = True
            Else
                Sola.Visible = False
            End If
        End If

        RaiseEvent X_Eyaz_Olay(DTX)
    End Sub
#End Region

#Region "REFRESH"
    ''' <summary>
    ''' Resets paging to the first page of DTX and redraws it, and must be called after DTX is
    ''' refilled. Example: 45 rows give PB 1, PS 20, MX 45; 7 rows give PB 1, PS 7; an empty table
    ''' gives PS 0 and draws nothing.
    ''' </summary>
    Public Sub Yukle_0Sifir()
        Dim SQL As String = ""
        Dim DT As New DataTable
        Dim x As Integer = 0
        Dim Adet As Integer = 0
        Adet = DTX.Rows.Count
        '<========== 21 den az ise ==========>
        If Adet > 20 Then
            PB = 1
            PS = 20
        Else
            PB = 1
            PS = Adet
        End If
        MX = Adet
        Yukle(PB, PS)
    End Sub
#End Region

    ''' <summary>
    ''' Routes all twenty slot clicks to X_Click, defines the DTX columns, fills DTX with the item's
    ''' lots and sets up the selection grid. The item id is read from LBL_Stok.Tag here, so it has
    ''' to be set before the load.
    ''' </summary>
    Private Sub ButKart_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddHandler Button1.Click, AddressOf X_Click
        AddHandler Button2.Click, AddressOf X_Click
        AddHandler Button3.Click, AddressOf X_Click
        AddHandler Button4.Click, AddressOf X_Click
        AddHandler Button5.Click, AddressOf X_Click
        AddHandler Button6.Click, AddressOf X_Click
        AddHandler Button7.Click, AddressOf X_Click
        AddHandler Button8.Click, AddressOf X_Click
        AddHandler Button9.Click, AddressOf X_Click
        AddHandler Button10.Click, AddressOf X_Click
        AddHandler Button11.Click, AddressOf X_Click
        AddHandler Button12.Click, AddressOf X_Click
        AddHandler Button13.Click, AddressOf X_Click
        AddHandler Button14.Click, AddressOf X_Click
        AddHandler Button15.Click, AddressOf X_Click
        AddHandler Button16.Click, AddressOf X_Click
        AddHandler Button17.Click, AddressOf X_Click
        AddHandler Button18.Click, AddressOf X_Click
        AddHandler Button19.Click, AddressOf X_Click
        AddHandler Button20.Click, AddressOf X_Click

        Dim SQL As String = ""
        Dim DT As New DataTable
        Dim X As Integer = 0
        Dim CIKAN As Double = 0

        ' The column order here must match the order of the object arrays passed to DTX.Rows.Add
        ' below and in the serial search.
        DTX.Columns.Add("a_partino", GetType(String))
        DTX.Columns.Add("a_lotno", GetType(String))
        DTX.Columns.Add("a_kalan", GetType(Double))
        DTX.Columns.Add("a_ack", GetType(String))

        '<==================================================================================================================>
        SQL = ""
        ' Sums entries and issues per part, lot and description for the item. The constant a_kalan
        ' column is not read; the balance is computed in the loop instead.
        SQL = "SELECT a_partino, a_lotno, SUM(a_giren) AS a_giren, SUM(a_cikan) AS a_cikan, 0.00 as a_kalan, a_ack"
        SQL = SQL + " FROM " + KUL.tfrm + "stokparti"
        ' Val turns the Tag into a number, so the id goes into the query as a numeric literal.
        SQL = SQL + " WHERE a_stok_id = " & Val(LBL_Stok.Tag) & ""
        SQL = SQL + " GROUP BY a_partino , a_lotno, a_ack"
        DT = SQL_TABLO(SQL, "T", True, True, True)
        For X = 0 To DT.Rows.Count - 1
            ' The balance is entries minus issues, and only lots with something left are listed.
            ' Example: entries 10 and issues 4 add a row with 6, while entries 5 and issues 5 add
            ' nothing.
            CIKAN = NULD(DT, X, "a_giren") - NULD(DT, X, "a_cikan")
            If CIKAN > 0 Then
                DTX.Rows.Add(New Object() {NULA(DT, X, "a_partino"), NULA(DT, X, "a_lotno"), CIKAN, NULA(DT, X, "a_ack")})
            End If
        Next
        ' Paging is reset only after DTX is complete, so the first page reflects the full list.
        Yukle_0Sifir()
        '<==================================================================================================================>

        '<==================================================================================================================>
        Dim db As New Font("Arial", 8, FontStyle.Bold)
        ' Grid columns for the chosen lots. a_cikan holds the quantity to take from each lot, and
        ' X_Click sums it to know how much is still needed.
        DGV1.X_Kolon_Ekle("T", 1, "Parti Numarası", "a_partino", 150, 50, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, db)
        DGV1.X_Kolon_Ekle("T", 2, "Lot Nosu", "a_lotno", 150, 50, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, db)
        DGV1.X_Kolon_Ekle("HM", 3, "Çıkan Miktar", "a_cikan", 80, 10, "0", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.Automatic, db)
        DGV1.X_Kolon_Ekle("T", 4, "Açıklama", "a_ack", 100, 10, "0", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, db)
        DGV1.X_Tasarim_Yukle()

        SQL = ""
        SQL = "SELECT a_partino, a_lotno, a_cikan,a_ack"
        SQL = SQL + " FROM " + KUL.tfrm + "stokparti"
        ' Selects the four columns X_Click fills, filtered on a fixed stock id, and binds that
        ' table as the grid's source.
        SQL = SQL + " WHERE a_stok_id = -1453 "
        DT = SQL_TABLO(SQL, "T", True, True, True)
        DGV1.DataSource = DT

        '<==================================================================================================================>
        Lisan_Yukle("TelneVik", Me)
    End Sub

    ''' <summary>
    ''' Handles a click on any slot button. It works out how much of the requested amount in
    ''' Lbl_Islem_Miktar is still unallocated, reads the lot from the clicked button, and appends
    ''' the lot to the grid with a capped quantity.
    ''' </summary>
    Private Sub X_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim ALLCIKAN As Double = 0
        Dim KALAN As Double = 0
        Dim X As Integer = 0
        Dim CIKAN As Double = 0

        Dim txt As String = ""
        Dim seri As String = ""
        Dim parti As String = ""
        Dim aciklama As String = ""

        ' KALAN is the requested amount minus all quantities already in the grid, and once nothing
        ' is left further clicks are ignored. Example: a request of 10 with 4 already chosen gives
        ' 6.
        For X = 0 To DGV1.Rows.Count - 1
            ALLCIKAN += NULD(DGV1, X, "a_cikan")
        Next

        KALAN = Val(Lbl_Islem_Miktar.Text) - ALLCIKAN
        If KALAN <= 0 Then
            Exit Sub
        End If

        ' Late-bound reads of the sender's Text and Tag; Tag holds the remaining quantity set in
        ' Yukle.
        txt = sender.TEXT
        CIKAN = sender.tag
        ' Each field is the text between its 11-character label and the next label, with line
        ' breaks removed, and the description runs to the end of the text. Example: "Parti No :
        ' P1", a line break, then "Seri No  : " yields "P1".
        parti = txt.Substring(txt.IndexOf("Parti No : ") + 11, txt.IndexOf("Seri No  : ") - (txt.IndexOf("Parti No : ") + 11))
        parti = parti.Replace(vbNewLine, "")
        seri = txt.Substring(txt.IndexOf("Seri No  : ") + 11, txt.IndexOf("Miktar   : ") - (txt.IndexOf("Seri No  : ") + 11))
        seri = seri.Replace(vbNewLine, "")
        aciklama = txt.Substring(txt.IndexOf("Açıklama : ") + 11, txt.Length - (txt.IndexOf("Açıklama : ") + 11))
        aciklama = aciklama.Replace(vbNewLine, "")

        ' Duplicates are judged by lot number alone; a lot already in the grid is refused with a
        ' message and nothing is added.
        For X = 0 To DGV1.Rows.Count - 1
            If NULA(DGV1, X, "a_lotno") = seri Then
                MKUTU("Ürün Daha Önce Eklenmiştir.", "T", "Uyarı")
                Exit Sub
            End If
        Next

        ' Example with KALAN 6: a lot holding 8, or exactly 6, adds 6 and hides the view because
        ' the request is now covered. A lot holding 3 adds all 3 and keeps the view open with 3
        ' still needed.
        If CIKAN > KALAN Then
            DGV1.GridView1.AddNewRow()
            DGV1.GridView1.SetRowCellValue(DGV1.Rows.Count - 1, "a_partino", parti)
            DGV1.GridView1.SetRowCellValue(DGV1.Rows.Count - 1, "a_lotno", seri)
            DGV1.GridView1.SetRowCellValue(DGV1.Rows.Count - 1, "a_partino", parti)
            DGV1.GridView1.SetRowCellValue(DGV1.Rows.Count - 1, "a_cikan", KALAN)
            DGV1.GridView1.SetRowCellValue(DGV1.Rows.Count - 1, "a_ack", aciklama)
            Me.Visible = False
        ElseIf CIKAN = KALAN Then
            DGV1.GridView1.AddNewRow()
            DGV1.GridView1.SetRowCellValue(DGV1.Rows.Count - 1, "a_partino", parti)
            DGV1.GridView1.SetRowCellValue(DGV1.Rows.Count - 1, "a_lotno", seri)
            DGV1.GridView1.SetRowCellValue(DGV1.Rows.Count - 1, "a_partino", parti)
            DGV1.GridView1.SetRowCellValue(DGV1.Rows.Count - 1, "a_cikan", KALAN)
            DGV1.GridView1.SetRowCellValue(DGV1.Rows.Count - 1, "a_ack", aciklama)
            Me.Visible = False
        Else
            DGV1.GridView1.AddNewRow()
            DGV1.GridView1.SetRowCellValue(DGV1.Rows.Count - 1, "a_partino", parti)
            DGV1.GridView1.SetRowCellValue(DGV1.Rows.Count - 1, "a_lotno", seri)
            DGV1.GridView1.SetRowCellValue(DGV1.Rows.Count - 1, "a_partino", parti)
            DGV1.GridView1.SetRowCellValue(DGV1.Rows.Count - 1, "a_cikan", CIKAN)
            DGV1.GridView1.SetRowCellValue(DGV1.Rows.Count - 1, "a_ack", aciklama)
        End If
    End Sub


#Region "SAĞ SOL KAYDIRMA"
    ''' <summary>
    ''' Moves to the next page of up to twenty rows, ending at MX. Example: with MX 45, page 1-20
    ''' goes to 21-40 and then to 41-45, since 45 - 41 is under 20. On the last page nothing changes
    ''' and the same page is redrawn.
    ''' </summary>
    Private Sub Saga_Click(sender As Object, e As EventArgs) Handles Saga.Click
        If PS < MX Then
            PB = PS + 1
            If MX - PB < 20 Then
                PS = MX
            Else
                PS = PB + 19
            End If
        End If
        Yukle(PB, PS)
    End Sub
    ''' <summary>
    ''' Moves back twenty rows. Pages built by Saga_Click start at 1 plus a multiple of 20, so PB 41
    ''' becomes 21 with PS 40, and the zero check clamps PB to 1 if it reaches 0.
    ''' </summary>
    Private Sub Sola_Click(sender As Object, e As EventArgs) Handles Sola.Click
        If PB > 1 Then
            PB = PB - 20
            PS = PB + 19
        End If
        If PB = 0 Then PB = 1
        Yukle(PB, PS)
    End Sub
#End Region

    ''' <summary>
    ''' Every Me.Visible = False in this class passes through here.
    ''' </summary>
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        ' The picker ends by hiding itself; see Modal_Gizle (Kartlar.ModalGizleme.vb).
        If Not Modal_Gizle(Me, value) Then MyBase.SetVisibleCore(value)
    End Sub

    ''' <summary>
    ''' Closing discards the whole selection: every grid row is deleted and K_AD is cleared before
    ''' hiding.
    ''' </summary>
    Private Sub Kapat_Click(sender As Object, e As EventArgs) Handles Kapat.Click
        DGV1.GridView1.SelectAll()
        DGV1.GridView1.DeleteSelectedRows()
        K_AD = ""
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Enter narrows DTX to the lots whose lot number equals the typed text, and Backspace in an
    ''' empty box reloads all lots of the item. Both then return to the first page through
    ''' Yukle_0Sifir.
    ''' </summary>
    Private Sub Txt_SeriNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_SeriNo.KeyPress
        Dim SQL As String
        Dim DT As New DataTable
        Dim X As Integer
        Dim CIKAN As Double = 0
        ' Marking the key handled keeps the Enter key from reaching the text box.
        If e.KeyChar = ChrW(13) Then '<======ENTER TUŞU =========>
            e.Handled = True
            DTX.Rows.Clear()

            '<==================================================================================================================>
            SQL = ""
            SQL = "SELECT a_partino, a_lotno, SUM(a_giren) AS a_giren, SUM(a_cikan) AS a_cikan, 0.00 as a_kalan, a_ack"
            SQL = SQL + " FROM " + KUL.tfrm + "stokparti"
            SQL = SQL + " WHERE a_stok_id = " & Val(LBL_Stok.Tag) & ""
            ' Single quotes are doubled so the typed text stays inside the N'...' Unicode literal.
            ' The test is exact equality, not a partial match.
            SQL = SQL + " AND a_lotno = N'" + Txt_SeriNo.Text.Replace("'", "''") + "'"
            SQL = SQL + " GROUP BY a_partino , a_lotno, a_ack"
            DTY = SQL_TABLO(SQL, "T", True, True, True)
            For X = 0 To DTY.Rows.Count - 1
                CIKAN = NULD(DTY, X, "a_giren") - NULD(DTY, X, "a_cikan")
                If CIKAN > 0 Then
                    DTX.Rows.Add(New Object() {NULA(DTY, X, "a_partino"), NULA(DTY, X, "a_lotno"), CIKAN, NULA(DTY, X, "a_ack")})
                End If
            Next
            Yukle_0Sifir()
            '<==================================================================================================================>
        ElseIf e.KeyChar = ChrW(8) Then '<======SİLME TUŞU =========>
            ' Only an empty box reloads. When text is present, the key is left unhandled so the
            ' character is deleted, and Yukle_0Sifir below just redraws the current DTX.
            If Txt_SeriNo.Text = "" Then
                e.Handled = True
                DTX.Rows.Clear()

                '<==================================================================================================================>
                SQL = ""
                SQL = "SELECT a_partino, a_lotno, SUM(a_giren) AS a_giren, SUM(a_cikan) AS a_cikan, 0.00 as a_kalan, a_ack"
                SQL = SQL + " FROM " + KUL.tfrm + "stokparti"
                SQL = SQL + " WHERE a_stok_id = " & Val(LBL_Stok.Tag) & ""
                SQL = SQL + " GROUP BY a_partino , a_lotno, a_ack"
                DTY = SQL_TABLO(SQL, "T", True, True, True)
                For X = 0 To DTY.Rows.Count - 1
                    CIKAN = NULD(DTY, X, "a_giren") - NULD(DTY, X, "a_cikan")
                    If CIKAN > 0 Then
                        DTX.Rows.Add(New Object() {NULA(DTY, X, "a_partino"), NULA(DTY, X, "a_lotno"), CIKAN, NULA(DTY, X, "a_ack")})
                    End If
                Next
                '<==================================================================================================================>
            End If
            Yukle_0Sifir()
        End If
    End Sub

    Private Sub Txt_SeriNo_TextChanged(sender As Object, e As EventArgs) Handles Txt_SeriNo.TextChanged

    End Sub
End Class
