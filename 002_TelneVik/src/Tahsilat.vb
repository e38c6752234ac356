' Runs the collection screen, which works out what a customer still owes and completes the
' payment. Hesapla takes the original total from L_Tutar.Tag and can apply a percentage discount
' to each line of GELEN.XGrid1 or a cash rounding target. It then adds up the payment lines in
' ListBox1 with the expense and refund fields and writes the total, paid and remaining amounts to
' labels. The F8, F9 and F10 keys all end in Onayla, which is reached only while Tekrar is False.
Imports DevExpress.XtraEditors.Controls
Imports eyaz
Imports YazarKasa

Partial Public Class Tahsilat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each item is a fixed-width text line, and Hesapla reads its amount from characters 32 to 41,
    ''' so every item must be at least 42 characters long or Substring throws.
    ''' </summary>
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents Lbl_CariBakiye As Label
    Friend WithEvents PNL_Fatura As Panel
    Friend WithEvents RB_Fis As RadioButton
    Friend WithEvents RB_Fatura As RadioButton
    Friend WithEvents FlyoutPanel1 As DevExpress.Utils.FlyoutPanel
    Friend WithEvents FlyoutPanelControl1 As DevExpress.Utils.FlyoutPanelControl
    Friend WithEvents btnPcbVazgec As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents pcbLira200 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents pcbLira100 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents pcbLira50 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents pcbLira20 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents pcbLira10 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents pcbLira5 As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents Label3 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents EyazPanel1 As eyaz.eyazPanel
    Friend WithEvents Label8 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Klavyenumpadsiz1 As TelneVik.klavyenumpadsiz
    Friend WithEvents TextBox2 As eyaz.Tmetin
    Friend WithEvents NakitGrup As eyaz.eyazPanel
    Friend WithEvents Label6 As Label
    Friend WithEvents EyazPanel2 As eyaz.eyazPanel
    Friend WithEvents EyazPanel3 As eyaz.eyazPanel
    Friend WithEvents Label9 As Label
    Friend WithEvents EyazPanel4 As eyaz.eyazPanel
    Friend WithEvents Label12 As Label
    Friend WithEvents EyazPanel5 As eyaz.eyazPanel
    Friend WithEvents EyazPanel6 As eyaz.eyazPanel
    Friend WithEvents Label2 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents EyazPanel7 As eyaz.eyazPanel
    Friend WithEvents EyazPanel9 As eyaz.eyazPanel
    Friend WithEvents EyazPanel8 As eyaz.eyazPanel
    Friend WithEvents Label13 As Label
    Friend WithEvents EyazPanel11 As eyaz.eyazPanel
    Friend WithEvents Label15 As Label
    Friend WithEvents EyazPanel10 As eyaz.eyazPanel
    Friend WithEvents Label14 As Label
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Label17 As Label
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents Cari_Sec As DevExpress.XtraEditors.PictureEdit

    ''' <summary>
    ''' Adds the WS_EX_COMPOSITED extended style (&amp;H2000000), so Windows paints the form and its
    ''' children double-buffered, which cuts flicker on this control-heavy form.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property


    ''' <summary>
    ''' ANA_TUTAR is reloaded from L_Tutar.Tag on every call, so repeated calls don't stack
    ''' reductions; only the rounding stored in Tsayi7 carries over between calls.
    ''' </summary>
    Sub Hesapla()
        Dim ANA_TUTAR As Double = 0
        Dim NAKITLER As Double = 0
        Dim MASRAF As Double = 0

        Dim TOPLAM_NAKIT As Double = 0
        Dim YUVARLA As Double = 0
        Dim KASA_YUV As Double = 0
        Dim MAL_BORC_NEW As Double = 0

        Dim ANA_GENISLET2 As Double = 0

        Dim ERROR_ As Double = 0 'HATA
        Dim DOK_YUV As Double = 0 'Doküman Yuvarlama
        Dim H_YUV As Double = 0 'Havale İade Yuvarlama
        Dim Y_YUV As Double = 0 'Yemek Çeki İadesi Yuvarlama

        L_Tutar.Text = L_Tutar.Tag
        ANA_TUTAR = Val(V_SIL(L_Tutar.Tag))

        Dim LISTEN As ListBox = ListBox1

        'Doküman Yuvarlama
        YUVARLA = Tsayi11.D_Deger
        ' Tsayi11 is a discount percentage applied to each line with VAT kept. For price 118, VAT
        ' 18, quantity 1 and 10 percent: 118/1.18 = 100, times 0.9 = 90, times 1.18 = 106.2.
        If YUVARLA <> 0 Then

            DOK_YUV = 0
            For I As Integer = 0 To GELEN.XGrid1.RowCount - 1
                Dim GRIDL As eyaz.XGrid = GELEN.XGrid1
                Dim FIYAT As Double = NULD(GRIDL, I, "a_fiyat")
                Dim KDVOR As Double = NULD(GRIDL, I, "a_kdvoran")
                Dim ADET As Double = NULD(GRIDL, I, "a_mik")

                Dim TUTAR As Double = ADET * (FIYAT / (1 + (KDVOR / 100))) * (1 - (YUVARLA / 100)) * (1 + (KDVOR / 100))
                Dim UST_HAL As Double = Math.Round(TUTAR, 2)
                Dim ALT_HAL As Double = UST_HAL
                ' Rounds a line up to the cent: 10.004 rounds to 10.00, which is below the exact
                ' value, so 10.01 is used.
                If TUTAR > ALT_HAL Then UST_HAL = ALT_HAL + 0.01

                DOK_YUV = DOK_YUV + UST_HAL

            Next

            ' The gap between the original total and the discounted sum becomes the rounding
            ' amount. Tsayi11 is reset so the next call doesn't apply the discount again.
            Tsayi7.TextBox1.Text = Math.Round(ANA_TUTAR - DOK_YUV, 2)
            Tsayi11.TextBox1.Text = "0"

        End If

        'Nakit Sıfırlama Buradan Başlıyor
        YUVARLA = Tsayi7.D_Deger
        KASA_YUV = Tsayi8.D_Deger
        MAL_BORC_NEW = Tsayi10.D_Deger
        ' Tsayi8 is a target total. With 103.45 due and 100 entered, the rounding becomes 3.45 and
        ' the due amount 100. Tsayi8 is then cleared, so later calls use the stored rounding
        ' through the Else branch.
        If KASA_YUV <> 0 Then
            YUVARLA = Math.Round(ANA_TUTAR - KASA_YUV, 2)
            ANA_TUTAR = Math.Round(ANA_TUTAR - YUVARLA, 2)
            KASA_YUV = 0
            Tsayi7.TextBox1.Text = YUVARLA
            Tsayi8.TextBox1.Text = 0
        Else
            ANA_TUTAR = Math.Round(ANA_TUTAR - YUVARLA, 2)
        End If


        MASRAF = Tsayi4.D_Deger
        H_YUV = Tsayi9.D_Deger
        Y_YUV = Tsayi6.D_Deger

        For i As Integer = 0 To LISTEN.Items.Count - 1
            NAKITLER = NAKITLER + Val(V_SIL(LISTEN.Items(i).ToString.Substring(32, 10).Trim))
        Next

        ' Expense and both refund roundings count as paid. Tsayi10 only lowers the remaining
        ' amount: 100 due, 60 paid and 30 in Tsayi10 leaves 10.
        TOPLAM_NAKIT = NAKITLER + MASRAF + H_YUV + Y_YUV
        L_Tutar.Text = Format(ANA_TUTAR, "##,###.#0")
        L_Odenen.Text = Format(TOPLAM_NAKIT, "##,###.#0")
        L_Kalan.Text = Format(ANA_TUTAR - (TOPLAM_NAKIT + MAL_BORC_NEW), "##,###.#0")

        If FormTur = "TAHSIL" Then
            If genel.IkinciEkran = True Then
                ' The Tsayi10 amount is sent to the second screen only when it is nonzero, while
                ' the rounding is sent on every call.
                If Tsayi10.D_Deger <> 0 Then genel.ekran2_gonder("TAH|" + MAL_BORC_NEW.ToString("N2"))
                genel.ekran2_gonder("HI|" + YUVARLA.ToString("N2"))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each shortcut checks Tekrar before Onayla. F9 and F10 call Hesapla before that check, so the
    ''' labels are refreshed even when confirmation is refused.
    ''' </summary>
    Private Sub Tahsilat_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F8 Then
            If Tekrar Then
                MKUTU("işlem Zaten Sürüyor. (Tekrar Kontrol)", "T", "Uyarı")
                Exit Sub
            End If
            Onayla()
        End If

        If e.KeyCode = Keys.F9 Then
            ' The remaining amount, a formatted label string converted implicitly, is divided by
            ' the rate for the currency in Label16.Tag at the date from TTAR.TARIH(), giving the
            ' foreign-currency payment.
            Tsayi1.TextBox1.Text = L_Kalan.Text / genel.doviz_kuru(Val(Label16.Tag), TTAR.TARIH())
            Label8_Click(sender, e)
            Hesapla()
            If Tekrar Then
                MKUTU("işlem Zaten Sürüyor. (Tekrar Kontrol)", "T", "Uyarı")
                Exit Sub
            End If
            Onayla()
        End If

        If e.KeyCode = Keys.F10 Then
            ' F10 does nothing while Label27.Tag is zero. Otherwise it books the whole remaining
            ' amount as expense in Tsayi4, replacing any earlier expense value.
            If Val(Label27.Tag) = 0 Then Exit Sub
            Tsayi4.TextBox1.Text = L_Kalan.Text
            Hesapla()
            If Tekrar Then
                MKUTU("işlem Zaten Sürüyor. (Tekrar Kontrol)", "T", "Uyarı")
                Exit Sub
            End If
            Onayla()
        End If

    End Sub


End Class
