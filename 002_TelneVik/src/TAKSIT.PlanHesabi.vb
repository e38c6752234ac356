' Manages an installment plan: it loads one record's rows from the takdet table into XGrid1, lets
' the user append rows, and spreads the debt over them. The dates either step from TbTarih1
' through TTAR.AY_ARTTIR with the ComboBox1 value, or advance by a fixed number of days. Every
' SetRowCellValue call is bracketed by SW = True and SW = False. Recalculations end in
' Toplam_Hesapla, which refreshes the total labels and then calls Ortalama_Vade_Hesapla, so the
' totals and the average due date stay in step. The split methods only fill rows that already
' exist, so rows must come from taksit_oku or SATIR_EKLE first.
Imports eyaz.eyazdll4

Partial Public Class TAKSIT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds WS_EX_COMPOSITED (&amp;H2000000) to the extended window style, so the form and its
    ''' child controls are painted together double-buffered, which reduces flicker.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Replaces every grid row with the plan stored for the type and id held in FTUR.Tag and
    ''' K_ID.Tag. Rows arrive in a_gun order and are renumbered 1, 2, 3 in that order, not by
    ''' a_sira. Start date, down payment and deferral difference come from the first row only, so
    ''' with no rows they keep their previous values.
    ''' </summary>
    Public Sub taksit_oku()
        Dim ssql As String
        Dim TL As New DataTable
        Dim kk As Integer = 0
        ssql = ""
        ssql = "SELECT a_tur, a_id, a_sira, a_tbtarih, a_tutar, a_pesinat, a_gun, a_ttarih, a_borcu, a_odenen, a_vadefark"
        ssql = ssql + " FROM " + KUL.tper + "takdet "
        ' Val turns each tag into a number, so the filter holds only numeric literals; a missing
        ' or non-numeric tag gives 0.
        ssql = ssql + " WHERE (a_tur = " & Val(FTUR.Tag) & ") AND (a_id = " & Val(K_ID.Tag) & ")"
        ssql = ssql + " ORDER BY a_gun"

        TL = SQL_TABLO(ssql, "T", False, False, False)

        ' Clearing first makes repeated calls replace the plan instead of appending to it.
        XGrid1.GridView1.SelectAll()
        XGrid1.GridView1.DeleteSelectedRows()

        eb_sira = 0

        For kk = 0 To TL.Rows.Count - 1
            eb_sira = eb_sira + 1
            If eb_sira = 1 Then
                TbTarih1.TextBox1.Text = TTAR.KTAR(Trim(NULA(TL, kk, "a_tbtarih")))
                TN_Pesin.TextBox1.Text = Format(NULD(TL, kk, "a_pesinat"), "###,###.00")
                TN_Pesin.TextBox1.Tag = NULD(TL, kk, "a_pesinat")
                L_Vade_Farki.Text = Format(NULD(TL, kk, "a_vadefark"), "###,###.00")
                L_Vade_Farki.Tag = NULD(TL, kk, "a_vadefark")
            End If
            SW = True
            XGrid1.GridView1.AddNewRow()
            XGrid1.GridView1.SetRowCellValue(XGrid1.GridView1.RowCount - 1, "sira", eb_sira)
            XGrid1.GridView1.SetRowCellValue(XGrid1.GridView1.RowCount - 1, "a_gun", NULN(TL, kk, "a_gun"))
            XGrid1.GridView1.SetRowCellValue(XGrid1.GridView1.RowCount - 1, "a_ttarih", TTAR.KTAR(Trim(NULA(TL, kk, "a_ttarih"))))
            XGrid1.GridView1.SetRowCellValue(XGrid1.GridView1.RowCount - 1, "a_borcu", NULD(TL, kk, "a_borcu"))
            XGrid1.GridView1.SetRowCellValue(XGrid1.GridView1.RowCount - 1, "a_odenen", NULD(TL, kk, "a_odenen"))
            SW = False
        Next

        ' Refreshes the totals and the average due date from the loaded rows; TN_TakSay then shows
        ' the row count, which the split methods divide by.
        Call Toplam_Hesapla()
        Try
            TN_TakSay.TextBox1.Text = XGrid1.GridView1.RowCount
        Catch ex As Exception
            TN_TakSay.TextBox1.Text = "0"
        End Try

    End Sub

    ''' <summary>
    ''' Computes a weighted average term: each amount is weighted by its days from EV_TARIH, and the
    ''' sum of amount × days is divided by the sum of amounts. Example: a down payment of 100 at 0
    ''' days with rows of 300 at 30 days and 600 at 60 days gives (0 + 9000 + 36000) / 1000 = 45
    ''' days.
    ''' </summary>
    Public Sub Ortalama_Vade_Hesapla()
        'ortalama vade hesapla
        Dim TARIH1, TARIH2 As Date
        Dim KOY As Double = 0
        Dim OV_GUN As Long = 0
        Dim P_NET As Double = 0
        Dim O_NET As Double = 0

        TARIH1 = EV_TARIH

        ' The down payment counts only when it is nonzero, and TbTarih2 must then hold a date,
        ' because its text is converted to Date.
        If TN_Pesin.D_Deger() <> 0 Then
            TARIH2 = TbTarih2.TextBox1.Text
            KOY = TN_Pesin.D_Deger()
            OV_GUN = DateDiff(DateInterval.Day, TARIH1, TARIH2)
            P_NET += KOY * OV_GUN
            O_NET += KOY
        End If

        For Bir = 0 To XGrid1.RowCount - 1
            ' a_ttarih is read as text and converted implicitly to Date, so every row must hold a
            ' date.
            TARIH2 = NULA(XGrid1, Bir, "a_ttarih")
            KOY = NULD(XGrid1, Bir, "a_borcu")
            OV_GUN = DateDiff(DateInterval.Day, TARIH1, TARIH2)
            P_NET += KOY * OV_GUN
            O_NET += KOY
        Next

        ' With an empty grid or a zero total the division below is skipped and placeholders are shown.
        If XGrid1.RowCount <= 0 OrElse O_NET = 0 Then
            L_ORT_VGUN.Text = "0"
            L_ORT_VTAR.Text = "../../...."
            Exit Sub
        End If

        ' Assigning the Double quotient to a Long rounds to the nearest whole day, with .5 going
        ' to the even neighbour; the average date is EV_TARIH plus that many days.
        OV_GUN = P_NET / O_NET
        L_ORT_VGUN.Text = OV_GUN
        L_ORT_VTAR.Text = DateAdd(DateInterval.Day, OV_GUN, TARIH1)


    End Sub

    ''' <summary>
    ''' Sums a_borcu and a_odenen over the grid. L_Odeme_Top and L_Ode_Top both show the paid total,
    ''' and L_Kal_Top shows installments minus paid. Other methods read these labels back through
    ''' V_SIL and Val, so they must run after this call.
    ''' </summary>
    Public Sub Toplam_Hesapla()
        L_Tak_Top.Text = "0"
        L_Odeme_Top.Text = "0"
        L_Ode_Top.Text = "0"
        L_Kal_Top.Text = "0"
        Dim Bir As Integer
        Dim TOP1, TOP2 As Double

        TOP1 = 0
        TOP2 = 0

        For Bir = 0 To XGrid1.RowCount - 1
            TOP1 = TOP1 + XGrid1.X_NULD(Bir, "a_borcu")
            TOP2 = TOP2 + XGrid1.X_NULD(Bir, "a_odenen")
        Next

        ' With the custom format ###,###.00 a zero total shows as ".00", because the # places
        ' print nothing for leading zeros.
        L_Tak_Top.Text = Format(TOP1, "###,###.00")
        L_Odeme_Top.Text = Format(TOP2, "###,###.00")
        L_Ode_Top.Text = Format(TOP2, "###,###.00")
        L_Kal_Top.Text = Format(TOP1 - TOP2, "###,###.00")
        'ortalama vade hesapla
        Ortalama_Vade_Hesapla()

    End Sub

    ''' <summary>
    ''' Fills the existing rows. The amount is L_BORC_TOPLAMI minus the down payment plus the
    ''' deferral difference. Each row gets either the fixed TN_TakTut value or that amount divided
    ''' by TN_TakSay. The number of rows written is the grid's row count, so TN_TakSay only affects
    ''' the per-row amount.
    ''' </summary>
    Public Sub TAKSIT_BOL_GUN()
        ' BOLUNDU

        Dim TAR, SON, NTAR As String
        Dim TUTAR, PESIN, ETUT, KALAN, ETUTAR As Double
        Dim AYDV, BGUN As Long
        Dim TAKSAY, Kalan_Sutun As Integer
        Dim ANA_BORC, ODENEN_TOPLAM, KALAN2 As Double
        ANA_BORC = 0
        ODENEN_TOPLAM = 0
        KALAN2 = 0

        TAR = TbTarih1.TextBox1.Text

        ' ComboBox1 offers 1 to 31, as filled in TAKSIT_Load.
        AYDV = Val(ComboBox1.Text)
        ' taksit adedi al
        TAKSAY = TN_TakSay.L_Deger()
        ' ana para al
        TUTAR = Val(V_SIL(L_BORC_TOPLAMI.Text))
        ' peşinat al
        PESIN = TN_Pesin.D_Deger()

        ' Example: a debt of 1000, a down payment of 100, a deferral of 30 and three installments
        ' give 930 / 3 = 310 per row.
        TUTAR = TUTAR - PESIN

        ' vade farki eklendi
        TUTAR = TUTAR + Val(V_SIL(L_Vade_Farki.Text))

        ' tutar alan aktif mı?
        If TN_TakTut.D_Deger() <> 0 Then
            ETUT = TN_TakTut.D_Deger()
        Else
            'taksit tutar hesapla adet aktif
            ETUT = TUTAR / TAKSAY
        End If

        SON = TAR
        BGUN = 0

        Dim TARIH1 As Date = SON
        Dim TARIH2 As Date = TbTarih1.TextBox1.Text
        BGUN += DateDiff(DateInterval.Day, TARIH2, TARIH1)
        SW = True
        XGrid1.GridView1.SetRowCellValue(Kalan_Sutun, "a_gun", BGUN)
        XGrid1.GridView1.SetRowCellValue(Kalan_Sutun, "a_ttarih", SON)
        XGrid1.GridView1.SetRowCellValue(Kalan_Sutun, "a_borcu", ETUT)
        XGrid1.GridView1.SetRowCellValue(Kalan_Sutun, "a_odenen", 0)
        SW = False

        ' Each pass overwrites one existing row and sets its paid amount to 0, so any paid values
        ' on the rows are cleared.
        For Kalan_Sutun = 0 To XGrid1.RowCount - 1

            NTAR = TTAR.AY_ARTTIR(SON, AYDV)
            TARIH1 = NTAR
            TARIH2 = TbTarih1.TextBox1.Text
            ' BGUN is measured from TbTarih1 for each row, so a_gun is the cumulative number of
            ' days from the start, not the gap since the previous row.
            BGUN = DateDiff(DateInterval.Day, TARIH2, TARIH1)

            SW = True
            XGrid1.GridView1.SetRowCellValue(Kalan_Sutun, "a_gun", BGUN)
            XGrid1.GridView1.SetRowCellValue(Kalan_Sutun, "a_ttarih", NTAR)
            XGrid1.GridView1.SetRowCellValue(Kalan_Sutun, "a_borcu", ETUT)
            XGrid1.GridView1.SetRowCellValue(Kalan_Sutun, "a_odenen", 0)
            SW = False

            ' Row i falls (i + 1) steps after the start date, the day its a_gun counts.
            SON = NTAR
            ETUTAR = ETUTAR + ETUT
            KALAN = TUTAR - ETUTAR
        Next

        ' This must run first: with every a_odenen set to 0 above, L_Kal_Top equals the plan
        ' total, which is what ODENEN_TOPLAM reads.
        Call Toplam_Hesapla()
        'kalan hesapla
        ANA_BORC = Val(V_SIL(L_BORC_TOPLAMI.Text)) + Val(V_SIL(L_Vade_Farki.Text))
        ODENEN_TOPLAM = Val(V_SIL(L_Kal_Top.Text))
        KALAN2 = ANA_BORC - (TN_Pesin.D_Deger() + ODENEN_TOPLAM)

        ' The difference goes to the last row so the down payment plus the plan equals the sale
        ' debt plus the deferral difference. Example: debt 1000, down 100 and three rows of 250
        ' give 150, so the last row becomes 400.
        If KALAN2 <> 0 Then
            SW = True
            XGrid1.GridView1.SetRowCellValue(XGrid1.RowCount - 1, "a_borcu", XGrid1.X_NULD(XGrid1.RowCount - 1, "a_borcu") + KALAN2)
            SW = False
            Call Toplam_Hesapla()
        End If


    End Sub


    ''' <summary>
    ''' Works like TAKSIT_BOL_GUN but with a fixed day step: row i gets a_gun = (i + 1) × the
    ''' TextBox2 value, dated TbTarih1 plus that many days. Example: a step of 15 from 01.03 gives
    ''' 15, 30 and 45 days, on 16.03, 31.03 and 15.04. The amount here is L_BORC_TOPLAMI minus the
    ''' down payment, without the deferral difference.
    ''' </summary>
    Public Sub TAKSIT_BOL_GUN_SAY()
        ' BU PROGRAM GUN SAYISINA GÖRE BOLDUK
        'TAKSIT ADEDINI GUN SAYISINA BOLER
        'SONUCU GÜN ADEDI OLARAK AYARLAR

        Dim TARS As String
        Dim Ttutar, Pesin As Double
        Dim BGUN, SMGUN As Long
        Dim GDV, Bir As Integer
        ' bakiye bulma 
        Dim B_TUTAR, KALAN As Double
        Dim CMTUT As Double
        Dim SON As String

        Dim ANA_BORC, ODENEN_TOPLAM, KALAN2 As Double

        ANA_BORC = 0
        ODENEN_TOPLAM = 0
        KALAN2 = 0

        TARS = TbTarih1.TextBox1.Text
        ' Val yields 0 for an empty box, which puts every row on the start date with a_gun 0.
        BGUN = Val(TextBox2.Text)
        GDV = TN_TakSay.L_Deger()
        Ttutar = Val(V_SIL(L_BORC_TOPLAMI.Text))
        ' peşinat al
        Pesin = TN_Pesin.D_Deger()

        Ttutar = Ttutar - Pesin

        ' tutar alan aktif mı?
        If TN_TakTut.D_Deger() <> 0 Then
            CMTUT = TN_TakTut.D_Deger()
        Else
            'taksit tutar hesapla adet aktif
            CMTUT = Ttutar / GDV
        End If
        SON = TARS
        SMGUN = 0
        Dim TARIH1 As Date = SON
        Dim TARIH2 As Date = TbTarih1.TextBox1.Text

        SW = True
        XGrid1.GridView1.SetRowCellValue(Bir, "a_gun", SMGUN)
        XGrid1.GridView1.SetRowCellValue(Bir, "a_ttarih", SON)
        XGrid1.GridView1.SetRowCellValue(Bir, "a_borcu", CMTUT)
        XGrid1.GridView1.SetRowCellValue(Bir, "a_odenen", 0)
        SW = False

        For Bir = 0 To XGrid1.RowCount - 1

            TARIH1 = SON
            TARIH2 = TbTarih1.TextBox1.Text
            SMGUN += BGUN
            ' SON is a String, so the Date is stored as current-culture text before it goes into
            ' the a_ttarih cell.
            SON = DateAdd(DateInterval.Day, SMGUN, TARIH2)

            SW = True
            XGrid1.GridView1.SetRowCellValue(Bir, "a_gun", SMGUN)
            XGrid1.GridView1.SetRowCellValue(Bir, "a_ttarih", SON)
            XGrid1.GridView1.SetRowCellValue(Bir, "a_borcu", CMTUT)
            XGrid1.GridView1.SetRowCellValue(Bir, "a_odenen", 0)
            SW = False

            B_TUTAR += CMTUT
            KALAN = Ttutar - B_TUTAR

        Next

        ' This applies only with a fixed installment amount: the gap between the amount owed and
        ' rows × fixed amount goes to the last row. Example: 900 owed with a fixed 250 on four
        ' rows gives 1000, so KALAN is −100 and the last row drops to 150.
        If TN_TakTut.D_Deger() <> 0 Then
            If KALAN <> 0 Then
                SW = True
                XGrid1.GridView1.SetRowCellValue(XGrid1.RowCount - 1, "a_borcu", XGrid1.X_NULD(XGrid1.RowCount - 1, "a_borcu") + KALAN)
                SW = False
            End If
        End If

        Call Toplam_Hesapla()
        'kalan hesapla
        KALAN2 = Val(V_SIL(L_BORC_TOPLAMI.Text))
        ODENEN_TOPLAM = Val(V_SIL(L_Kal_Top.Text))
        ' A second pass compares L_BORC_TOPLAMI with the down payment plus the plan total
        ' (L_Kal_Top, since a_odenen was set to 0) and moves any gap to the last row. Example: a
        ' debt of 1000, a down payment of 100, a count of 3 and four rows give 300 each, so
        ' ANA_BORC is −300 and the last row becomes 0.
        ANA_BORC = KALAN2 - (TN_Pesin.D_Deger() + ODENEN_TOPLAM)

        If ANA_BORC <> 0 Then
            SW = True
            XGrid1.GridView1.SetRowCellValue(XGrid1.RowCount - 1, "a_borcu", XGrid1.X_NULD(XGrid1.RowCount - 1, "a_borcu") + ANA_BORC)
            SW = False
            Call Toplam_Hesapla()
        End If

    End Sub


    ''' <summary>
    ''' Appends ADET rows, numbered on from the current row count, each with day 0, the start date
    ''' and zero amounts, ready for a split method to fill. Focus then moves to the last row's a_gun
    ''' cell. An ADET of 0 or less adds no rows but still moves the focus.
    ''' </summary>
    Public Sub SATIR_EKLE(ByVal ADET As Integer)

        eb_sira = XGrid1.GridView1.RowCount
        For Adt = 1 To ADET
            eb_sira = eb_sira + 1
            SW = True
            XGrid1.GridView1.AddNewRow()
            XGrid1.GridView1.SetRowCellValue(XGrid1.GridView1.RowCount - 1, "sira", eb_sira)
            XGrid1.GridView1.SetRowCellValue(XGrid1.GridView1.RowCount - 1, "a_gun", 0)
            XGrid1.GridView1.SetRowCellValue(XGrid1.GridView1.RowCount - 1, "a_ttarih", TbTarih1.TextBox1.Text)
            XGrid1.GridView1.SetRowCellValue(XGrid1.GridView1.RowCount - 1, "a_borcu", 0)
            XGrid1.GridView1.SetRowCellValue(XGrid1.GridView1.RowCount - 1, "a_odenen", 0)
            SW = False
        Next
        XGrid1.GridView1.FocusedRowHandle = XGrid1.GridView1.RowCount - 1
        XGrid1.GridView1.FocusedColumn = XGrid1.GridView1.Columns("a_gun")


    End Sub

    ''' <summary>
    ''' Builds the in-memory table behind the grid. Its field names are the ones this class's cell
    ''' reads and writes use, so renaming one means changing those calls too.
    ''' </summary>
    Public Sub XGrid1_Olustur()
        Dim TABLES1 As New DataTable
        TABLES1.Columns.Add("sira", GetType(System.Int64))
        TABLES1.Columns.Add("a_gun", GetType(System.Int64))
        TABLES1.Columns.Add("a_ttarih", GetType(Date))
        TABLES1.Columns.Add("a_borcu", GetType(System.Double))
        TABLES1.Columns.Add("a_odenen", GetType(System.Double))

        Dim krizi_font As New Font("Arial", 11, FontStyle.Bold)
        XGrid1.X_Kolon_Ekle("T", 0, "Sıra", "sira", 20, 5, "0", "", 4, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, krizi_font)
        XGrid1.X_Kolon_Ekle("HM", 1, "Gün", "a_gun", 80, 3, "0", "", 4, False, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, krizi_font)
        XGrid1.X_Kolon_Ekle("TAR", 2, "Tarih", "a_ttarih", 100, 10, "", "dd.MM.yyyy", 0, False, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, krizi_font)
        XGrid1.X_Kolon_Ekle("HM", 3, "Taksit Tutarı", "a_borcu", 120, 20, "0", "##,###.#0", 4, False, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, krizi_font)
        XGrid1.X_Kolon_Ekle("HM", 4, "Ödenen Tutarı", "a_odenen", 120, 20, "0", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.Black, DataGridViewColumnSortMode.NotSortable, krizi_font)

        XGrid1.X_Tasarim_Yukle()
        XGrid1.GridView1.OptionsView.ShowGroupPanel = False
        XGrid1.GridView1.RowHeight = 60


        XGrid1.GridView1.Appearance.SelectedRow.BackColor = Color.LightGreen
        XGrid1.GridView1.OptionsSelection.MultiSelect = True
        XGrid1.GridView1.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect

        XGrid1.Renk_Tayfi = True
        XGrid1.MenuItem28.Enabled = False
        XGrid1.Filtre_Kapat()
        XGrid1.DataSource = TABLES1

    End Sub

    ''' <summary>
    ''' Only hides the form, as FormClosing does, so the loaded plan and control values remain for
    ''' the next time it is shown.
    ''' </summary>
    Private Sub B_CIK_Click(sender As Object, e As EventArgs) Handles B_CIK.Click
        Me.Visible = False
    End Sub

    Private Sub TAKSIT_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            ' Any error from setting the focus is ignored.
            TbTarih1.Focus()
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Closing is cancelled and the form hidden instead. Load does not run again when a hidden form
    ''' is shown again. A dialog's closing only hides it already, and cancelling it would keep the
    ''' dialog running hidden (Modal_Gizle, Kartlar.ModalGizleme.vb).
    ''' </summary>
    Private Sub TAKSIT_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Modal Then Exit Sub
        Visible = False
        e.Cancel = True
    End Sub
    ''' <summary>
    ''' The order matters: the grid must exist before taksit_oku writes rows. The nakitgc lookup
    ''' runs last, so its amount replaces the a_pesinat value that taksit_oku put in TN_Pesin, or
    ''' resets it to 0 when no record matches.
    ''' </summary>
    Private Sub TAKSIT_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim s As String = ""
        Dim TL As New DataTable
        XGrid1_Olustur()

        ' Each input receives its neighbours in the sequence TbTarih1, TN_TakSay, TN_Pesin,
        ' TN_TakTut, Button1; TbTarih1 starts from TTAR.TARIH().
        TbTarih1.Yukle2("BasTar", TN_TakSay, TbTarih1, Color.Black, Color.WhiteSmoke, Color.Black, Color.White, 10, TTAR.TARIH(), Me)
        TN_TakSay.Yukle2("TN_TakSay", TN_Pesin, TbTarih1, Color.Black, Color.WhiteSmoke, Color.Black, Color.White, 20, "", Me)
        TN_Pesin.Yukle2("TN_Pesin", TN_TakTut, TN_TakSay, Color.Black, Color.WhiteSmoke, Color.Black, Color.White, 20, "", Me)
        TN_TakTut.Yukle2("TN_TakTut", Button1, TN_Pesin, Color.Black, Color.WhiteSmoke, Color.Black, Color.White, 20, "", Me)

        ' The selection is set below from the linked movement: index 0 when there is none, 1 for a
        ' cash record (a_tur 29), 2 for a bank record (a_tur 65).
        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("Yok")
        ComboBox2.Items.Add("Kasa")
        ComboBox2.Items.Add("Banka")
        ComboBox2.SelectedIndex = 0

        ComboBox1.Items.Clear()
        For avy = 1 To 31
            ComboBox1.Items.Add(avy)
        Next
        ComboBox1.SelectedIndex = 0

        taksit_oku()
        KASA_ID = KUL.ID_KASA
        Me.Text += "               Kasa :" + VT_BILGI(KUL.tfrm + "kasa", "a_id", "a_adi", KASA_ID)

        Lisan_Yukle("T-SET", Me)
        ' These are enabled before the lookup, so they end up disabled only when a bank record is
        ' found through Dekont_Bul with V18_Bloke other than 1.
        TbTarih2.Enabled = True
        TN_Pesin.Enabled = True
        BT_Bul.Enabled = True
        ComboBox2.Enabled = True

        s = "Select a_tur, a_id, a_tarih, a_mebla, a_kasa_id, a_banka_id"
        s += " FROM " & KUL.tper & "nakitgc"
        ' The movement is matched by the a_yer text "TPK-<type>/<id>", built from the same tags
        ' taksit_oku uses; only the first matching row is read.
        s += " WHERE (a_yer = N'TPK-" & Val(FTUR.Tag) & "/" & Val(K_ID.Tag) & "') AND (a_tur IN(29,65))"

        TL = SQL_TABLO(s, "T", False, False, False)
        If TL.Rows.Count > 0 Then

            Select Case NULN(TL, 0, "a_tur")
                Case 29
                    ComboBox2.SelectedIndex = 1
                    L_BanKas.Tag = NULN(TL, 0, "a_kasa_id")
                    L_BanKas.Text = VT_BILGI(KUL.tfrm + "kasa", "a_id", "a_adi", Val(L_BanKas.Tag))
                Case 65
                    ComboBox2.SelectedIndex = 2
                    L_BanKas.Tag = NULN(TL, 0, "a_banka_id")
                    L_BanKas.Text = VT_BILGI(KUL.tfrm + "banka", "a_id", "a_adi", Val(L_BanKas.Tag))
                    Dim BK As New eyaz.XBanka_Dekontlari
                    If BK.Dekont_Bul(NULN(TL, 0, "a_tur"), NULN(TL, 0, "a_id")) Then
                        If BK.V18_Bloke <> 1 Then
                            TbTarih2.Enabled = False
                            TN_Pesin.Enabled = False
                            BT_Bul.Enabled = False
                            ComboBox2.Enabled = False
                        End If
                    End If
            End Select

            TbTarih2.TextBox1.Text = NULA(TL, 0, "a_tarih")
            TN_Pesin.TextBox1.Text = Format(NULD(TL, 0, "a_mebla"), "###,###.00")
            TN_Pesin.TextBox1.Tag = NULD(TL, 0, "a_mebla")
        Else
            TN_Pesin.TextBox1.Text = "0"
            TN_Pesin.TextBox1.Tag = "0"
            ComboBox2.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Clears the whole plan unless a payment is recorded. The check reads L_Odeme_Top, so it
    ''' depends on Toplam_Hesapla having run since the last change.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        If Val(V_SIL(L_Odeme_Top.Text)) <> 0 Then
            SORU("Uyarı", "Ödeme yapılmış plan değiştirilemez. Önce ödemeleri iptal edin.", "T")
            Exit Sub
        End If


        XGrid1.GridView1.SelectAll()
        XGrid1.GridView1.DeleteSelectedRows()
        Toplam_Hesapla()

    End Sub

    ''' <summary>
    ''' filtre_s decides which keys TextBox2 accepts, and rejected keys are marked handled so they
    ''' never reach the box; TextBox2 supplies the day step for TAKSIT_BOL_GUN_SAY.
    ''' </summary>
    Private Sub TextBox2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox2.KeyPress
        If filtre_s(TextBox2, e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Enter moves focus from RadioButton1 to ComboBox1 (month step), then to RadioButton2, then to
    ''' TextBox2 (day step); marking the key handled stops any further processing.
    ''' </summary>
    Private Sub RadioButton1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles RadioButton1.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            ComboBox1.Focus()
            e.Handled = True
        End If

    End Sub

    Private Sub ComboBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboBox1.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            RadioButton2.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub RadioButton2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles RadioButton2.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            TextBox2.Focus()
            e.Handled = True
        End If
    End Sub
End Class
