' A pick-list form that loads banks, cash boxes, staff, currencies, extra barcodes or bank payment
' options into a DataTable and shows them as up to twenty buttons, with arrow buttons to page
' through longer lists. On load, KTUR picks the query or fixed rows that fill DTX. Yukle_0Sifir
' then resets paging to the first page, and Yukle writes the current slice of rows onto the
' buttons. A button click stores the row's id and name in K_ID and K_AD and hides the form, so the
' caller can read the choice afterwards. Kapat hides it with K_ID 0 and K_AD empty.
Imports eyaz.eyazdll4

Public Class Kartlar
    ''' <summary>
    ''' Builds the designer controls, including Button1 to Button20 and the Sola, Saga and Kapat
    ''' buttons used below.
    ''' </summary>
    Public Sub New()

        ' Bu çağrı, Windows Form Tasarımcısı için gereklidir.
        InitializeComponent()

        ' InitializeComponent() öğesini çağrıldıktan sonra ekleyin.

    End Sub
    ''' <summary>
    ''' Rows currently offered as buttons; each row needs the a_id and a_adi columns that Yukle
    ''' reads, and it is replaced whenever a new list is loaded.
    ''' </summary>
    Public DTX As New DataTable
    ''' <summary>
    ''' List type set by the caller before Load; it selects the query and title in ButKart_Load and
    ''' the installment branch in X_Click.
    ''' </summary>
    Public KTUR As String = ""
    ''' <summary>
    ''' Id of the chosen row, taken from the clicked button's Tag; Kapat resets it to 0.
    ''' </summary>
    Public K_ID As Long = 0
    Public K_AD As String = ""
    ''' <summary>
    ''' Table supplied by the caller for the BARKOD list; Load copies it straight into DTX without
    ''' querying.
    ''' </summary>
    Public DTY As New DataTable
    ''' <summary>
    ''' Total row count of DTX, set by Yukle_0Sifir and compared against PB and PS to decide which
    ''' arrows are shown.
    ''' </summary>
    Public MX As Integer = 0
    ''' <summary>
    ''' PB and PS are the 1-based first and last row numbers of the page on screen, inclusive; a
    ''' page never holds more than twenty rows.
    ''' </summary>
    Public PB As Integer = 0
    Public PS As Integer = 0
    ''' <summary>
    ''' Bank whose installment options are queried when the TAKSİT button is clicked in BANKATAKSIT
    ''' mode.
    ''' </summary>
    Public Banka_ID As Integer = 0
    ''' <summary>
    ''' Single font shared by all buttons, released when the form is disposed.
    ''' </summary>
    Private Fnt3 As New Font("Arial", 10, FontStyle.Regular)
    ''' <summary>
    ''' Releases the shared font once the form is gone; the buttons only referenced it.
    ''' </summary>
    Private Sub Kartlar_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        Fnt3.Dispose()
    End Sub
    ''' <summary>
    ''' The extra style is OR-ed onto the base parameters, so every style the base form sets is
    ''' kept. Composited painting lets the whole window repaint at once while many buttons change
    ''' visibility, which reduces flicker.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000  ' Turn on WS_EX_COMPOSITED 
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Hides all twenty item buttons; GOSTER calls it first so buttons left over from a longer
    ''' previous page do not stay on screen.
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
    ''' <summary>
    ''' Raised at the end of every Yukle with the current DTX, so listeners see each page change.
    ''' The parameter is ByRef, so a handler can replace the table.
    ''' </summary>
    Public Event X_Eyaz_Olay(ByRef Veri As DataTable)
    Public Event X_Eyaz_Sec(ByVal Tur As String, ByVal Id As Long, ByVal Ad As String)
    Public Event X_Eyaz_Sil(ByVal Tur As String, ByVal Id As Long, ByVal Ad As String)
    Public Event X_Eyaz_Kirmizi_Cik(ByVal Tur As String)
    Public Event X_Eyaz_Yesil_Sec(ByVal Tur As String)

    ''' <summary>
    ''' Shows the first A item buttons in order and hides the rest. A of 0 leaves all hidden, and
    ''' any value above 20 shows all twenty. A negative value also reaches Case Else and shows all
    ''' twenty.
    ''' </summary>
    Public Sub GOSTER(ByVal A As Integer)
        GIZLE()
        Select Case A
            Case 0
                GIZLE()
            Case 1
                Me.Button1.Visible = True
            Case 2
                Me.Button1.Visible = True
                Me.Button2.Visible = True
            Case 3
                Me.Button1.Visible = True
                Me.Button2.Visible = True
                Me.Button3.Visible = True
            Case 4
                Me.Button1.Visible = True
                Me.Button2.Visible = True
                Me.Button3.Visible = True
                Me.Button4.Visible = True

            Case 5
                Me.Button1.Visible = True
                Me.Button2.Visible = True
                Me.Button3.Visible = True
                Me.Button4.Visible = True
                Me.Button5.Visible = True
            Case 6
                Me.Button1.Visible = True
                Me.Button2.Visible = True
                Me.Button3.Visible = True
                Me.Button4.Visible = True
                Me.Button5.Visible = True
                Me.Button6.Visible = True
            Case 7
                Me.Button1.Visible = True
                Me.Button2.Visible = True
                Me.Button3.Visible = True
                Me.Button4.Visible = True
                Me.Button5.Visible = True
                Me.Button6.Visible = True
                Me.Button7.Visible = True
            Case 8
                Me.Button1.Visible = True
                Me.Button2.Visible = True
                Me.Button3.Visible = True
                Me.Button4.Visible = True
                Me.Button5.Visible = True
                Me.Button6.Visible = True
                Me.Button7.Visible = True
                Me.Button8.Visible = True
            Case 9
                Me.Button1.Visible = True
                Me.Button2.Visible = True
                Me.Button3.Visible = True
                Me.Button4.Visible = True
                Me.Button5.Visible = True
                Me.Button6.Visible = True
                Me.Button7.Visible = True
                Me.Button8.Visible = True
                Me.Button9.Visible = True
            Case 10
                Me.Button1.Visible = True
                Me.Button2.Visible = True
                Me.Button3.Visible = True
                Me.Button4.Visible = True
                Me.Button5.Visible = True
                Me.Button6.Visible = True
                Me.Button7.Visible = True
                Me.Button8.Visible = True
                Me.Button9.Visible = True
                Me.Button10.Visible = True
            Case 11
                Me.Button1.Visible = True
                Me.Button2.Visible = True
                Me.Button3.Visible = True
                Me.Button4.Visible = True
                Me.Button5.Visible = True
                Me.Button6.Visible = True
                Me.Button7.Visible = True
                Me.Button8.Visible = True
                Me.Button9.Visible = True
                Me.Button10.Visible = True
                Me.Button11.Visible = True
            Case 12
                Me.Button1.Visible = True
                Me.Button2.Visible = True
                Me.Button3.Visible = True
                Me.Button4.Visible = True
                Me.Button5.Visible = True
                Me.Button6.Visible = True
                Me.Button7.Visible = True
                Me.Button8.Visible = True
                Me.Button9.Visible = True
                Me.Button10.Visible = True
                Me.Button11.Visible = True
                Me.Button12.Visible = True
            Case 13
                Me.Button1.Visible = True
                Me.Button2.Visible = True
                Me.Button3.Visible = True
                Me.Button4.Visible = True
                Me.Button5.Visible = True
                Me.Button6.Visible = True
                Me.Button7.Visible = True
                Me.Button8.Visible = True
                Me.Button9.Visible = True
                Me.Button10.Visible = True
                Me.Button11.Visible = True
                Me.Button12.Visible = True
                Me.Button13.Visible = True
            Case 14
                Me.Button1.Visible = True
                Me.Button2.Visible = True
                Me.Button3.Visible = True
                Me.Button4.Visible = True
                Me.Button5.Visible = True
                Me.Button6.Visible = True
                Me.Button7.Visible = True
                Me.Button8.Visible = True
                Me.Button9.Visible = True
                Me.Button10.Visible = True
                Me.Button11.Visible = True
                Me.Button12.Visible = True
                Me.Button13.Visible = True
                Me.Button14.Visible = True
            Case 15
                Me.Button1.Visible = True
                Me.Button2.Visible = True
                Me.Button3.Visible = True
                Me.Button4.Visible = True
                Me.Button5.Visible = True
                Me.Button6.Visible = True
                Me.Button7.Visible = True
                Me.Button8.Visible = True
                Me.Button9.Visible = True
                Me.Button10.Visible = True
                Me.Button11.Visible = True
                Me.Button12.Visible = True
                Me.Button13.Visible = True
                Me.Button14.Visible = True
                Me.Button15.Visible = True
            Case 16
                Me.Button1.Visible = True
                Me.Button2.Visible = True
                Me.Button3.Visible = True
                Me.Button4.Visible = True
                Me.Button5.Visible = True
                Me.Button6.Visible = True
                Me.Button7.Visible = True
                Me.Button8.Visible = True
                Me.Button9.Visible = True
                Me.Button10.Visible = True
                Me.Button11.Visible = True
                Me.Button12.Visible = True
                Me.Button13.Visible = True
                Me.Button14.Visible = True
                Me.Button15.Visible = True
                Me.Button16.Visible = True
            Case 17
                Me.Button1.Visible = True
                Me.Button2.Visible = True
                Me.Button3.Visible = True
                Me.Button4.Visible = True
                Me.Button5.Visible = True
                Me.Button6.Visible = True
                Me.Button7.Visible = True
                Me.Button8.Visible = True
                Me.Button9.Visible = True
                Me.Button10.Visible = True
                Me.Button11.Visible = True
                Me.Button12.Visible = True
                Me.Button13.Visible = True
                Me.Button14.Visible = True
                Me.Button15.Visible = True
                Me.Button16.Visible = True
                Me.Button17.Visible = True
            Case 18
                Me.Button1.Visible = True
                Me.Button2.Visible = True
                Me.Button3.Visible = True
                Me.Button4.Visible = True
                Me.Button5.Visible = True
                Me.Button6.Visible = True
                Me.Button7.Visible = True
                Me.Button8.Visible = True
                Me.Button9.Visible = True
                Me.Button10.Visible = True
                Me.Button11.Visible = True
                Me.Button12.Visible = True
                Me.Button13.Visible = True
                Me.Button14.Visible = True
                Me.Button15.Visible = True
                Me.Button16.Visible = True
                Me.Button17.Visible = True
                Me.Button18.Visible = True
            Case 19
                Me.Button1.Visible = True
                Me.Button2.Visible = True
                Me.Button3.Visible = True
                Me.Button4.Visible = True
                Me.Button5.Visible = True
                Me.Button6.Visible = True
                Me.Button7.Visible = True
                Me.Button8.Visible = True
                Me.Button9.Visible = True
                Me.Button10.Visible = True
                Me.Button11.Visible = True
                Me.Button12.Visible = True
                Me.Button13.Visible = True
                Me.Button14.Visible = True
                Me.Button15.Visible = True
                Me.Button16.Visible = True
                Me.Button17.Visible = True
                Me.Button18.Visible = True
                Me.Button19.Visible = True
            Case 20
                Me.Button1.Visible = True
                Me.Button2.Visible = True
                Me.Button3.Visible = True
                Me.Button4.Visible = True
                Me.Button5.Visible = True
                Me.Button6.Visible = True
                Me.Button7.Visible = True
                Me.Button8.Visible = True
                Me.Button9.Visible = True
                Me.Button10.Visible = True
                Me.Button11.Visible = True
                Me.Button12.Visible = True
                Me.Button13.Visible = True
                Me.Button14.Visible = True
                Me.Button15.Visible = True
                Me.Button16.Visible = True
                Me.Button17.Visible = True
                Me.Button18.Visible = True
                Me.Button19.Visible = True
                Me.Button20.Visible = True

            Case Else
                Me.Button1.Visible = True
                Me.Button2.Visible = True
                Me.Button3.Visible = True
                Me.Button4.Visible = True
                Me.Button5.Visible = True
                Me.Button6.Visible = True
                Me.Button7.Visible = True
                Me.Button8.Visible = True
                Me.Button9.Visible = True
                Me.Button10.Visible = True
                Me.Button11.Visible = True
                Me.Button12.Visible = True
                Me.Button13.Visible = True
                Me.Button14.Visible = True
                Me.Button15.Visible = True
                Me.Button16.Visible = True
                Me.Button17.Visible = True
                Me.Button18.Visible = True
                Me.Button19.Visible = True
                Me.Button20.Visible = True

        End Select
    End Sub
    ''' <summary>
    ''' Fills the buttons for DTX rows B through S, 1-based and inclusive, then sets the paging
    ''' arrows. ISiC walks Button1 upward while Sifir walks the rows, so row B always lands on
    ''' Button1. Example: Yukle(21, 25) shows five buttons, and Button1 gets row index 20.
    ''' </summary>
    Public Sub Yukle(ByVal B As Integer, ByVal S As Integer)
        ' With S below B, as when DTX is empty and Yukle(1, 0) is called, the count is 0, every
        ' button stays hidden and the loop body never runs.
        GOSTER(S - B + 1)
        Dim Sifir As Integer = 0
        Dim ISiC As Integer = 1

        Dim Dgm As New DevExpress.XtraEditors.SimpleButton
        For Sifir = B To S
            Select Case ISiC

                Case 1
                    Dgm = Button1
                Case 2
                    Dgm = Button2
                Case 3
                    Dgm = Button3
                Case 4
                    Dgm = Button4
                Case 5
                    Dgm = Button5
                Case 6
                    Dgm = Button6
                Case 7
                    Dgm = Button7
                Case 8
                    Dgm = Button8
                Case 9
                    Dgm = Button9
                Case 10
                    Dgm = Button10
                Case 11
                    Dgm = Button11
                Case 12
                    Dgm = Button12
                Case 13
                    Dgm = Button13
                Case 14
                    Dgm = Button14
                Case 15
                    Dgm = Button15
                Case 16
                    Dgm = Button16
                Case 17
                    Dgm = Button17
                Case 18
                    Dgm = Button18
                Case 19
                    Dgm = Button19
                Case 20
                    Dgm = Button20

            End Select
            ' The row numbers are 1-based but DataTable rows are 0-based, hence Sifir - 1. The
            ' name becomes the caption and the id goes into Tag, where X_Click reads it back.
            Dgm.Text = NULA(Me.DTX, Sifir - 1, "a_adi")
            Dgm.Tag = NULA(Me.DTX, Sifir - 1, "a_id")
            Dgm.Font = Fnt3
            Dgm.BackColor = Color.Transparent
            ISiC += 1
        Next
        ' A list of twenty rows or fewer fits on one page, so both arrows are hidden.
        If Me.MX <= 20 Then
            Me.Sola.Visible = False
            Me.Saga.Visible = False
        End If
        ' Right is offered while rows remain after PS, and left is offered when the page does not
        ' start at row 1. Example: MX 45 and page 21 to 40 shows both arrows; page 41 to 45 shows
        ' only the left one.
        If Me.MX > 20 Then
            If Me.PS < Me.MX Then
                Me.Saga.Visible = True
            Else
                Me.Saga.Visible = False
            End If
            If Me.PB > 1 Then
                Me.Sola.Visible = True
            Else
                Me.Sola.Visible = False
            End If

        End If

        RaiseEvent X_Eyaz_Olay(Me.DTX)

    End Sub
    ''' <summary>
    ''' Starts paging from the first row of the current DTX. Example: 45 rows give PB 1, PS 20 and
    ''' MX 45. Seven rows give PB 1, PS 7, and no rows give PB 1, PS 0, so nothing is shown.
    ''' </summary>
    Public Sub Yukle_0Sifir()
        ' IFN, TDB and GizleAdet are declared here but not used in this method.
        Dim IFN As String = ""
        Dim TDB As New DataTable
        Dim GizleAdet As Integer = 0
        Dim SN As Integer = 0
        SN = 0
        SN = Me.DTX.Rows.Count
        If SN > 20 Then
            Me.PB = 1
            Me.PS = 20
        Else
            Me.PB = 1
            Me.PS = SN
        End If
        Me.MX = SN
        Call Me.Yukle(Me.PB, Me.PS)
    End Sub
    ''' <summary>
    ''' Wires every item button to the shared X_Click handler, then loads the list chosen by KTUR,
    ''' sets the caption and shows the first page. KTUR must therefore be set before the form loads.
    ''' </summary>
    Private Sub ButKart_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddHandler Me.Button1.Click, AddressOf X_Click
        AddHandler Me.Button2.Click, AddressOf X_Click
        AddHandler Me.Button3.Click, AddressOf X_Click
        AddHandler Me.Button4.Click, AddressOf X_Click
        AddHandler Me.Button5.Click, AddressOf X_Click
        AddHandler Me.Button6.Click, AddressOf X_Click
        AddHandler Me.Button7.Click, AddressOf X_Click
        AddHandler Me.Button8.Click, AddressOf X_Click
        AddHandler Me.Button9.Click, AddressOf X_Click
        AddHandler Me.Button10.Click, AddressOf X_Click
        AddHandler Me.Button11.Click, AddressOf X_Click
        AddHandler Me.Button12.Click, AddressOf X_Click
        AddHandler Me.Button13.Click, AddressOf X_Click
        AddHandler Me.Button14.Click, AddressOf X_Click
        AddHandler Me.Button15.Click, AddressOf X_Click
        AddHandler Me.Button16.Click, AddressOf X_Click
        AddHandler Me.Button17.Click, AddressOf X_Click
        AddHandler Me.Button18.Click, AddressOf X_Click
        AddHandler Me.Button19.Click, AddressOf X_Click
        AddHandler Me.Button20.Click, AddressOf X_Click

        Dim SORGU As String = ""
        ' An empty branch-permission value is replaced with 0 before any query runs.
        If KUL.YETSUBE = "" Then
            KUL.YETSUBE = 0
        End If
        ' Bank and cash box lists are limited to those linked to the local branch through the
        ' sube_banka or sube_kasa table and sorted by name. Table names get the KUL.tfrm prefix.
        If KTUR = "BANKA" Then

            SORGU = ""
            SORGU = "SELECT  Banka.a_id, Banka.a_kod, Banka.a_adi"
            SORGU = SORGU & " FROM " & KUL.tfrm & "sube_banka AS Sube INNER JOIN"
            SORGU = SORGU & " " & KUL.tfrm & "banka AS Banka ON Sube.a_bankaid = Banka.a_id"
            SORGU = SORGU & " WHERE (Sube.a_subeid =" & SUBE_LOCAL & ")"
            SORGU = SORGU & " ORDER BY Banka.a_adi"

        End If
        If KTUR = "KASA" Then
            SORGU = ""
            SORGU = "SELECT  Kasa.a_id, Kasa.a_kod, Kasa.a_adi"
            SORGU = SORGU & " FROM " & KUL.tfrm & "sube_kasa AS Sube INNER JOIN"
            SORGU = SORGU & " " & KUL.tfrm & "kasa AS Kasa ON Sube.a_kasaid = Kasa.a_id"
            SORGU = SORGU & " WHERE (Sube.a_subeid =" & SUBE_LOCAL & ")"
            SORGU = SORGU & " ORDER BY Kasa.a_adi"
        End If
        ' Staff are listed without a branch filter or ordering, so they keep the order the
        ' database returns.
        If KTUR = "PERSONEL" Then
            SORGU = ""
            SORGU = "Select a_id, a_kod, a_adi From " & KUL.tfrm & "personel"
        End If
        ' Currencies come from tbl_doviz without the KUL.tfrm prefix and with no a_kod column.
        ' Only a_id and a_adi are needed by Yukle.
        If KTUR = "DOVIZ" Then
            SORGU = ""
            SORGU = "SELECT a_id,a_adi"
            SORGU = SORGU & " FROM tbl_doviz"
            Me.DTX = eyaz.eyazdll4.SQL_TABLO(SORGU, "T", False, False, False)
        End If
        If KTUR = "BANKA" Then
            Me.Text = "Banka Kartları Listesi"
        End If
        If KTUR = "KASA" Then
            Me.Text = "Kasa Kartları Listesi"
        End If

        If KTUR = "PERSONEL" Then
            Me.Text = "Personel Kartları Listesi"

        End If

        If KTUR = "BARKOD" Then
            Me.Text = "Ek Barkod Listesi"
        End If
        If KTUR = "DOVIZ" Then
            Me.Text = "Döviz Listesi"
        End If

        ' BARKOD and BANKATAKSIT fill DTX without a query and jump past the SQL_TABLO call at
        ' SON's line. Every other KTUR runs whatever SORGU the checks above built.
        Select Case KTUR
            Case "BARKOD"
                DTX = DTY
                GoTo SON
            Case "BANKATAKSIT"
                ' These columns are added to whatever DTX holds at this point, and the three fixed
                ' rows give TEK the id -1, TAKSİT 2 and DİGER BANKA -3. X_Click tells the TAKSİT
                ' button apart by its caption, not by this id.
                DTX.Columns.Add("a_id", GetType(Integer))
                DTX.Columns.Add("a_adi", GetType(String))
                DTX.Rows.Add(-1, "TEK")
                DTX.Rows.Add(2, "TAKSİT")
                DTX.Rows.Add(-3, "DİGER BANKA")
                GoTo SON
        End Select

        Me.DTX = eyaz.eyazdll4.SQL_TABLO(SORGU, "t", False, False, False)
SON:


        ' Paging is reset only after DTX has its final content, so MX matches the rows actually
        ' loaded.
        Call Yukle_0Sifir()
        ' Called last, after the caption and button texts have been set by the code above.
        eyaz.eyazdll4.Lisan_Yukle("TelneVik", Me)
    End Sub
    ''' <summary>
    ''' Handles all twenty item buttons. The sender is typed Object, so TEXT and TAG are resolved by
    ''' late binding at run time.
    ''' </summary>
    Private Sub X_Click(ByVal sender As Object, ByVal e As EventArgs)

        If KTUR = "BANKATAKSIT" Then

            ' In the bank payment list, TAKSİT does not close the form. It swaps DTX for the
            ' installment counts recorded for Banka_ID, each row using the count as its id with a
            ' caption like TAK - 3, and returns to page one so the user picks a count next.
            If sender.TEXT = "TAKSİT" Then
                Dim tsorgu As String = ""
                tsorgu = "SELECT a_taksay as a_id,  'TAK - ' + CONVERT(nvarchar(10), a_taksay) AS a_adi"
                tsorgu = tsorgu & " FROM " & KUL.tfrm & "bankatakor"
                tsorgu = tsorgu & " WHERE(a_bankaid = " & Banka_ID & ")"
                DTX = eyaz.eyazdll4.SQL_TABLO(tsorgu, "T", False, False, False)
                Call Yukle_0Sifir()
            Else
                ' Val turns the Tag back into a number, so TEK gives -1, DİGER BANKA gives -3 and
                ' an installment row gives its count. The form is only hidden, so the caller can
                ' still read K_ID and K_AD.
                K_ID = Val(sender.TAG)
                K_AD = sender.TEXT
                Me.Visible = False
            End If
        Else
            K_ID = Val(sender.TAG)
            K_AD = sender.TEXT
            Me.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Moves forward one page when rows remain after PS. The last page is cut short at MX. Example:
    ''' MX 45 on page 1 to 20 moves to 21 to 40, then to 41 to 45 because only four rows follow row
    ''' 41.
    ''' </summary>
    Private Sub Saga_Click(sender As Object, e As EventArgs) Handles Saga.Click
        If Me.PS < Me.MX Then
            Me.PB = Me.PS + 1
            ' MX - PB below 20 means the rows from PB up to MX fit on this page, so it ends at MX
            ' instead of running past the table.
            If Me.MX - Me.PB < 20 Then
                Me.PS = Me.MX
            Else
                Me.PS = Me.PB + 19
            End If
        End If
        ' Runs even when there is no next page, in which case the current page is simply redrawn.
        Me.Yukle(Me.PB, Me.PS)
    End Sub

    ''' <summary>
    ''' Moves back twenty rows and always rebuilds a full twenty-row page, which corrects a short
    ''' last page. Example: page 41 to 45 becomes 21 to 40, and 21 to 40 becomes 1 to 20.
    ''' </summary>
    Private Sub Sola_Click(sender As Object, e As EventArgs) Handles Sola.Click
        If Me.PB > 1 Then
            Me.PB = Me.PB - 20
            Me.PS = Me.PB + 19
        End If

        ' A start of 0 is raised to 1 so the row index passed to Yukle stays at least 1.
        If Me.PB = 0 Then
            Me.PB = 1
        End If

        Me.Yukle(Me.PB, Me.PS)
    End Sub

    ''' <summary>
    ''' Closing without a choice clears K_ID to 0 and K_AD to empty, so the caller finds no
    ''' selection after the form is hidden.
    ''' </summary>
    Private Sub Kapat_Click(sender As Object, e As EventArgs) Handles Kapat.Click
        K_ID = 0
        K_AD = ""
        Me.Visible = False
    End Sub
End Class
