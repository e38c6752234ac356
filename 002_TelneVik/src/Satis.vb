' Runs a point-of-sale screen. Items come in by barcode, by a quick-pick grid cell or by a group
' button panel through Urun_Ekle, land in an in-memory lines table shown in XGrid1, and are
' totalled in the local currency and two foreign ones. Satis_Load builds that table's columns
' before anything else touches it, then fills the staff list, lays out the quick-pick grid from
' the current user's saved cells and clears the sale. Satir_Hesapla and TOPLAM run on each user
' edit of a cell, and the shared SW flag keeps the code's own cell writes from triggering them
' again. F8_Hesap_Al passes the net total and the customer to the Tahsilat payment dialog, and the
' sale is cleared only when that dialog returns Tag "1".
Imports eyaz

Partial Public Class Satis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sale lines bound to XGrid1, with the columns Satis_Load creates. temizle empties its rows
    ''' but keeps the same table, so the column set and the grid binding stay in place between
    ''' sales.
    ''' </summary>
    Dim DTSatis As DataTable
    ''' <summary>
    ''' Path of a temporary file that is deleted after a completed payment. An empty value skips the
    ''' delete, and any error from the delete is ignored.
    ''' </summary>
    Dim SilinecekDosyaYolu As String
    ' Quantity above which Urun_Ekle asks before adding a line (0 = no limit); FSOR: Urun_Ekle only
    ' shows the item's price and stock.
    Dim MakSatisMik As Double = 0
    Dim FSOR As Boolean = False

    ''' <summary>
    ''' Label5 shows the net total; F8_Hesap_Al reads its sign to tell a sale from a return. Label6
    ''' holds the customer name, with the customer id in its Tag.
    ''' </summary>
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' Label14 and Label15 carry currency ids in their Tag for the euro and dollar totals that
    ''' TOPLAM writes to Label11 and Label12.
    ''' </summary>
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents DGVS As System.Windows.Forms.DataGridView
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents XGrid1 As eyaz.XGrid
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label28 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Pic_HspH As PictureBox
    Friend WithEvents btn_TeklifYaz As DevExpress.XtraEditors.SimpleButton


    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim params As CreateParams = MyBase.CreateParams

            ' Adds the Win32 WS_EX_COMPOSITED extended style, which has the form and its child
            ' controls painted double-buffered to cut flicker.
            params.ExStyle = (params.ExStyle Or &H2000000)
            Return params
        End Get
    End Property
    ''' <summary>
    ''' Fills the quick-pick grid DGVS from the current user's saved cells with layout id 1. Each
    ''' cell gets a product name, its stock id in Tag, and its font, colours and alignment.
    ''' DGVS_CellClick later passes that Tag to Urun_Ekle.
    ''' </summary>
    Sub YUKLE()
        Dim sorgu = ""
        Dim DT As New DataTable()
        Dim COLUMN As Integer = 0
        Dim ROW As Integer = 0

        Dim i As Integer = 0
        Dim Ozellik_yazirenk As Color
        Dim Ozellik_zeminrenk As Color
        Dim Ozellik_fontadi As Font
        Dim f_adi As String = ""
        Dim f_ebat As Single = 0
        Dim f_stil As String = ""
        Dim f_hiza As String = ""


        sorgu = ""
        sorgu = "SELECT J.a_userid, J.a_id, J.a_sat, J.a_sut, J.a_stokid, S.a_adi, J.a_fontadi, J.a_fontebat, J.a_fontstil, J.a_fonthiza, J.a_yazirenk, J.a_zeminrenk "

        ' KUL.tfrm is put in front of the stock table name, and jet_ozellik is used without it.
        sorgu = sorgu & " FROM jet_ozellik As J , " & KUL.tfrm & "stok As S"

        sorgu = sorgu & " WHERE "

        sorgu = sorgu & " J.a_stokid = S.a_id "

        ' Val turns a non-numeric user code into 0, so the query still runs.
        sorgu = sorgu & " AND J.a_userid = " & Val(KUL.KOD) & ""

        sorgu = sorgu & " AND J.a_id = 1"

        DT = eyazdll4.SQL_TABLO(sorgu, "T", False, False, False)
        For i = 0 To DT.Rows.Count - 1
            Ozellik_yazirenk = ColorFromString(NULA(DT, i, "a_yazirenk"))
            Ozellik_zeminrenk = ColorFromString(NULA(DT, i, "a_zeminrenk"))
            f_adi = NULA(DT, i, "a_fontadi")
            f_ebat = NULN(DT, i, "a_fontebat")
            ' a_sat goes into COLUMN, which is then used as the row index, and a_sut goes into
            ' ROW, which is used as the cell index within that row.
            COLUMN = NULN(DT, i, "a_sat")
            ROW = NULN(DT, i, "a_sut")

            f_stil = NULA(DT, i, "a_fontstil")

            If f_stil = "Normal" Then
                Ozellik_fontadi = New Font(f_adi, f_ebat, FontStyle.Regular, GraphicsUnit.Point)
            ElseIf f_stil = "Kalın" Then
                Ozellik_fontadi = New Font(f_adi, f_ebat, FontStyle.Bold, GraphicsUnit.Point)
            ElseIf f_stil = "İtalik" Then
                Ozellik_fontadi = New Font(f_adi, f_ebat, FontStyle.Italic, GraphicsUnit.Point)
            ElseIf f_stil = "Kalın İtalik" Then
                Ozellik_fontadi = New Font(f_adi, f_ebat, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point)
            Else
                ' Any other style text, including an empty one, falls back to bold, the same as
                ' "Kalın".
                Ozellik_fontadi = New Font(f_adi, f_ebat, FontStyle.Bold, GraphicsUnit.Point)
            End If


            f_hiza = NULA(DT, i, "a_fonthiza")

            Select Case f_hiza
                Case "BottomCenter"
                    DGVS.Rows(COLUMN).Cells(ROW).Style.Alignment = DataGridViewContentAlignment.BottomCenter 'Alt-Orta
                Case "BottomLeft"
                    DGVS.Rows(COLUMN).Cells(ROW).Style.Alignment = DataGridViewContentAlignment.BottomLeft 'Alt-Sol
                Case "BottomRight"
                    DGVS.Rows(COLUMN).Cells(ROW).Style.Alignment = DataGridViewContentAlignment.BottomRight 'Alt-Sağ
                Case "MiddleCenter"
                    DGVS.Rows(COLUMN).Cells(ROW).Style.Alignment = DataGridViewContentAlignment.MiddleCenter 'Orta-Orta
                Case "MiddleLeft"
                    DGVS.Rows(COLUMN).Cells(ROW).Style.Alignment = DataGridViewContentAlignment.MiddleLeft 'Orta-Sol
                Case "MiddleRight"
                    DGVS.Rows(COLUMN).Cells(ROW).Style.Alignment = DataGridViewContentAlignment.MiddleRight 'Orta-sağ
                Case "TopCenter"
                    DGVS.Rows(COLUMN).Cells(ROW).Style.Alignment = DataGridViewContentAlignment.TopCenter 'Üst-Orta
                Case "TopLeft"
                    DGVS.Rows(COLUMN).Cells(ROW).Style.Alignment = DataGridViewContentAlignment.TopLeft 'Üst-Sol
                Case "TopRight"
                    DGVS.Rows(COLUMN).Cells(ROW).Style.Alignment = DataGridViewContentAlignment.TopRight 'Üst-Sağ
                ' Unknown or empty alignment text centres the cell.
                Case Else
                    DGVS.Rows(COLUMN).Cells(ROW).Style.Alignment = DataGridViewContentAlignment.MiddleCenter 'Orta-Orta
            End Select

            DGVS.Rows(COLUMN).Cells(ROW).Style.Font = Ozellik_fontadi
            DGVS.Rows(COLUMN).Cells(ROW).Style.BackColor = Ozellik_zeminrenk
            DGVS.Rows(COLUMN).Cells(ROW).Style.ForeColor = Ozellik_yazirenk
            DGVS.Rows(COLUMN).Cells(ROW).Value = NULA(DT, i, "a_adi")
            DGVS.Rows(COLUMN).Cells(ROW).Tag = NULA(DT, i, "a_stokid")
        Next
    End Sub
    ''' <summary>
    ''' Panel2.Enabled works as a busy flag, so a second press while the dialog is open, or on an
    ''' empty sale, does nothing. Every path out of this method turns it back on.
    ''' </summary>
    Sub F8_Hesap_Al()
        If Panel2.Enabled = False Then Exit Sub
        Panel2.Enabled = False

        If XGrid1.Rows.Count = 0 Then
            Panel2.Enabled = True
            Exit Sub
        End If

        Dim frm_Tahsilat As New Tahsilat
        frm_Tahsilat.GELEN = Me
        ' The dialog always gets a positive amount. A leading minus only switches it to return
        ' mode.
        frm_Tahsilat.L_Tutar.Text = Label5.Text.TrimStart("-"c)
        ' Lines rung up with a negative quantity (-1*barcode) total below zero: a return.
        If Label5.Text.StartsWith("-") Then frm_Tahsilat.FormTur = "IADE"
        frm_Tahsilat.Label38.Text = Label6.Text 'cari Adı
        frm_Tahsilat.Label38.Tag = Label6.Tag  ' cariid
        frm_Tahsilat.ShowDialog()
        ' Tag "1" marks a completed payment. Any other result keeps the lines so the sale can
        ' continue.
        If frm_Tahsilat.Tag = "1" Then
            'frm_Tahsilat te otomatik dosya kaydedilmişse bunu burda silmemiz lazım

            'OTO kayıt geçici dosyayı silmek

            If SilinecekDosyaYolu <> "" Then
                Try
                    Kill(SilinecekDosyaYolu)
                Catch ex As Exception
                End Try

            End If

            temizle()
        End If
        frm_Tahsilat.Dispose()


        ' This runs after temizle, so the receipt count that temizle set to 0 is replaced with the
        ' real count.
        Label19.Text = Fis_Sayisi()
        Panel2.Enabled = True

    End Sub
    ''' <summary>
    ''' The net total is the sum of a_tutar minus the sum of a_isktut. The same net is divided by
    ''' each foreign rate for the current date. For example, 120 net at a rate of 30 shows 4.00.
    ''' </summary>
    Sub TOPLAM()
        Dim DT As New DataTable()
        DT = XGrid1.DataSource

        Dim toplam_tutar As Double = 0
        Dim toplam_iskonto As Double = 0

        If DT.Rows.Count Then
            Dim sonuc As Object = DT.Compute("SUM(a_tutar)", "")
            toplam_tutar = Convert.ToDouble(sonuc)

            Dim sonuc2 As Object = DT.Compute("SUM(a_isktut)", "")
            toplam_iskonto = Convert.ToDouble(sonuc2)
        Else
            toplam_tutar = 0
            toplam_iskonto = 0
        End If


        ' The format groups thousands and always shows two decimals, so 1234.5 appears as 1,234.50
        ' where commas group digits.
        Label5.Text = Format((toplam_tutar - toplam_iskonto), "##,###.#0")
        Label11.Text = Format((toplam_tutar - toplam_iskonto) / doviz_kuru(Val(Label14.Tag), TTAR.TARIH()), "##,###.#0")
        Label12.Text = Format((toplam_tutar - toplam_iskonto) / doviz_kuru(Val(Label15.Tag), TTAR.TARIH()), "##,###.#0")
        Label18.Text = XGrid1.Rows.Count
    End Sub
    ''' <summary>
    ''' Resets the screen for a new sale: the default local customer, no e-invoice, no lines and
    ''' zero totals. Focus goes to the box named by the cursor-position setting.
    ''' </summary>
    Sub temizle()

        Dim dtable As New DataTable
        TextBox1.Text = ""
        TextBox1.Tag = ""
        TextBox2.Text = ""
        TextBox2.Tag = ""

        Label6.Text = CARIADI_LOCAL
        Label6.Tag = CARIID_LOCAL
        Efatura = False
        Label18.Text = "0"
        Label19.Text = "0"

        ' Clearing rows instead of creating a new table keeps the columns that Satis_Load built.
        DTSatis.Rows.Clear()

        XGrid1.DataSource = DTSatis
        Label5.Text = Format(0, "##,###.#0")
        Label11.Text = Format(0, "##,###.#0")
        Label12.Text = Format(0, "##,###.#0")
        Label18.Text = 0

        If PRM_CURSORPOS = "Ürün Barkodu" Then
            TextBox2.Focus()
        End If

        If PRM_CURSORPOS = "Müşteri Barkodu" Then
            TextBox1.Focus()
        End If

    End Sub
    Sub Personel_doldur()

        Dim DT As New DataTable()
        Dim sorgu = ""
        sorgu = "SELECT a_id, a_adi"


        sorgu = sorgu & " FROM " & KUL.tfrm & "personel"
        sorgu = sorgu & " WHERE a_statu  = N'" & XL_Aktif & "'"
        sorgu = sorgu & " ORDER BY a_adi"


        DT = eyazdll4.SQL_TABLO(sorgu, "T", False, False, False)

        ' A blank entry with id 0 is appended after the sorted active staff and then selected, so
        ' a sale starts with no salesperson chosen.
        DT.Rows.Add("0", " ")

        ComboBox2.ValueMember = "a_id"
        ComboBox2.DisplayMember = "a_adi"

        ComboBox2.DataSource = DT

        ComboBox2.SelectedIndex = ComboBox2.Items.Count - 1

    End Sub


    Private Sub Satis_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DTSatis = New DataTable
        ' The ten names listed below become String columns and every other column is Double, so
        ' amounts can be summed by Compute in TOPLAM.
        For Each K As String In ("a_sira a_id a_barkod a_kod a_adi a_mik a_fiyat a_efiyat a_dfiyat a_tutar a_kdvoran a_iskoran a_kdvtut a_isktut a_tutarkdvsiz a_net a_birim a_ykasa perid personel " &
                "a_serilot a_seriparti a_serilotmik a_seriack a_ofiyat1 a_ofiyat2 a_ofiyat3 a_ofiyat4 a_ofiyat5 a_ofiyat6 a_did a_dtut a_dkur a_paket a_giskoran a_gisktut").Split(" "c)
            DTSatis.Columns.Add(K, If({"a_barkod", "a_kod", "a_adi", "a_birim", "a_ykasa", "personel", "a_serilot", "a_seriparti", "a_serilotmik", "a_seriack"}.Contains(K), GetType(String), GetType(Double)))
        Next
        ' These currency ids must be set before TOPLAM first runs, because it reads them through
        ' Val.
        Label14.Tag = KUR_EURO_ID
        Label15.Tag = KUR_DOLAR_ID
        Personel_doldur()
        YUKLE()
        ButPan1.Yukle_0Sifir()
        ' temizle needs DTSatis, which was created above, and it rebinds XGrid1 to it.
        temizle()
        Label19.Text = Fis_Sayisi()
    End Sub

    Private Sub TextBox2_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then Urun_Ekle("BARKOD", Trim(TextBox2.Text))
    End Sub

    Private Sub DGVS_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVS.CellClick
        ' Header clicks (index -1) and cells without a stock id in Tag are ignored.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso DGVS(e.ColumnIndex, e.RowIndex).Tag IsNot Nothing Then Urun_Ekle("ID", DGVS(e.ColumnIndex, e.RowIndex).Tag)
    End Sub

    ' A product button of the group panel adds its item; group buttons reload inside the panel.
    Private Sub ButPan1_X_Lannolix_Sec(Tur As String, Id As Long, Ad As String) Handles ButPan1.X_Lannolix_Sec
        If Tur = "S" Then Urun_Ekle("ID", Id)
    End Sub

    ''' <summary>
    ''' Enter in the customer box (where the cursor setting "Müşteri Barkodu" starts) makes the
    ''' customer with that code or card barcode the sale's customer, as Info_1's "Sipariş Al" sets
    ''' it, before the items are rung up (their prices follow the customer).
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode <> Keys.Enter OrElse Trim(TextBox1.Text) = "" Then Exit Sub
        Dim Kart As New XCari.Cari_Kartlar
        If Kart.Kayit_Bul_KOD(Trim(TextBox1.Text)) Then
            Label6.Text = Kart.Cari_Hesap_Adi
            Label6.Tag = Kart.ID
            TextBox2.Focus()
        Else
            MKUTU("Müşteri bulunamadı : " & TextBox1.Text, "T", "Uyarı")
            TextBox1.SelectAll()
        End If
    End Sub

    ' An edited cell (quantity, price, discount) recomputes its line; SW is set while code fills cells.
    Private Sub XGrid1_XGrid_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles XGrid1.XGrid_CellValueChanged
        If Not SW Then Satir_Hesapla(e.RowHandle) : TOPLAM()
    End Sub

    ''' <summary>
    ''' A line's amounts from its quantity, VAT-inclusive price, discount and VAT rates, as Tahsilat's
    ''' Onayla works them out: 2 × 9 at 5% discount and 1% VAT gives a_isktut 0.90, a_net 17.10,
    ''' a_kdvtut 0.17 and a_tutarkdvsiz 16.93.
    ''' </summary>
    Sub Satir_Hesapla(ByVal Satir As Integer)
        ' a_tutar is stored unrounded, while the four derived amounts are passed through kurus
        ' with 2 digits.
        Dim tutar As Double = NULD(XGrid1, Satir, "a_mik") * NULD(XGrid1, Satir, "a_fiyat")
        Dim isktut As Double = tutar / 100 * NULD(XGrid1, Satir, "a_iskoran")
        Dim net As Double = tutar - isktut
        ' VAT is taken out of a VAT-inclusive net. For example, 100 at 20% gives 100 - 100/1.2 =
        ' 16.666…, before kurus is applied.
        Dim kdvtut As Double = net - net / (1 + NULD(XGrid1, Satir, "a_kdvoran") / 100)
        ' Without this flag, each SetRowCellValue below would start Satir_Hesapla and TOPLAM again
        ' through the grid's change event.
        SW = True
        XGrid1.GridView1.SetRowCellValue(Satir, "a_tutar", tutar)
        XGrid1.GridView1.SetRowCellValue(Satir, "a_isktut", kurus(isktut, 2))
        XGrid1.GridView1.SetRowCellValue(Satir, "a_net", kurus(net, 2))
        XGrid1.GridView1.SetRowCellValue(Satir, "a_kdvtut", kurus(kdvtut, 2))
        XGrid1.GridView1.SetRowCellValue(Satir, "a_tutarkdvsiz", kurus(net - kdvtut, 2))
        SW = False
    End Sub

End Class
