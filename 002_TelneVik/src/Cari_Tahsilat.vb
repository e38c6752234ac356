''' <summary>
''' Collection from (TUR "Tahsil") or payment to (TUR "Tediye") a customer, outside a sale (Ana's
''' Tahsilat and Ödeme items). The money goes into or out of a till (cash voucher 29 / 30) or a bank
''' (65, a card charge whose customer side is a credit voucher, / 28), in TL or a currency at the
''' day's rate, with the customer, shift, user and branch Rapor_CListe lists it by; it closes no
''' invoice, so it writes no faturakapat row.
''' </summary>
Partial Public Class Cari_Tahsilat
    Public TUR As String = ""

    Private Sub Cari_Tahsilat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = If(TUR = "Tahsil", "Cari Tahsilat", "Cari Ödeme")
        Button4.Visible = TUR = "Tahsil"
        RadioButton1_CheckedChanged(Nothing, Nothing)
        Label4_Click(Nothing, Nothing)
        eyaz.eyazdll4.Lisan_Yukle("TelneVik", Me)
    End Sub

    ' The customer's code and Enter, or the picker.
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        e.Handled = True
        Dim Kart As New eyaz.XCari.Cari_Kartlar
        If Kart.Kayit_Bul_KOD(Trim(TextBox1.Text)) Then Cari_Yukle(Kart.ID) : Tsayi1.TextBox1.Focus() Else MKUTU("Müşteri bulunamadı : " & TextBox1.Text, "T", "Uyarı")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim CARI As New musteri : CARI.ShowDialog()
        If Val(CARI.Label1.Tag) <> 0 Then Cari_Yukle(Val(CARI.Label1.Tag)) : Tsayi1.TextBox1.Focus()
        CARI.Dispose()
    End Sub

    ' Shows the customer's code, name and balance.
    Private Sub Cari_Yukle(ByVal ID As Long)
        Dim DT As DataTable = Tablo_Oku(B_SQL, "SELECT a_kod, a_adi, a_bakiye, a_bakiyetur FROM " & KUL.tfrm & "cari WHERE a_id = @p0", "T", ID)
        TextBox1.Text = NULA(DT, 0, "a_kod")
        Label2.Text = NULA(DT, 0, "a_adi")
        Label2.Tag = ID
        Label3.Text = Format(NULD(DT, 0, "a_bakiye"), "##,##0.00") & " " & NULA(DT, 0, "a_bakiyetur")
    End Sub

    ' Till or bank: the settings' till or first bank until another is picked; the charge choice
    ' is a card collection's.
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        Label6.Tag = If(RadioButton1.Checked, LKASA1, LBANKA1)
        Label6.Text = VT_BILGI(KUL.tfrm & If(RadioButton1.Checked, "kasa", "banka"), "a_id", "a_adi", Val(Label6.Tag))
        Label7.Visible = RadioButton2.Checked And TUR = "Tahsil"
        Label11.Visible = Label7.Visible
    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click
        Dim KART As New Kartlar
        KART.KTUR = If(RadioButton1.Checked, "KASA", "BANKA")
        KART.ShowDialog()
        If KART.K_ID <> 0 Then Label6.Tag = KART.K_ID : Label6.Text = KART.K_AD
        KART.Dispose()
    End Sub

    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click
        Dim KART As New Kartlar
        KART.KTUR = "BANKATAKSIT"
        KART.Banka_ID = Val(Label6.Tag)
        KART.ShowDialog()
        If KART.K_ID <> 0 Then Label7.Tag = KART.K_ID : Label7.Text = KART.K_AD
        KART.Dispose()
    End Sub

    ' The currency (Load only shows the lira's rate); the amount is taken at its rate of the day.
    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        If sender IsNot Nothing Then
            Dim KART As New Kartlar
            KART.KTUR = "DOVIZ"
            KART.ShowDialog()
            ' A choice has a name (the lira's id is 0); closing leaves K_AD empty.
            If KART.K_AD <> "" Then Label4.Tag = KART.K_ID : Label4.Text = KART.K_AD
            KART.Dispose()
        End If
        Label5.Text = "Kur : " & doviz_kuru(Val(Label4.Tag), TTAR.TARIH)
    End Sub

    ' Kaydet: one voucher for the customer; his balance and the till's or bank's move with it.
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Val(Label2.Tag) = 0 Then MKUTU("Müşteri seçiniz.", "T", "Uyarı") : TextBox1.Focus() : Exit Sub
        If Tsayi1.D_Deger <= 0 Then MKUTU("Tutar giriniz.", "T", "Uyarı") : Tsayi1.TextBox1.Focus() : Exit Sub
        If Val(Label6.Tag) = 0 Then MKUTU(If(RadioButton1.Checked, "Kasa", "Banka") & " seçiniz.", "T", "Uyarı") : Exit Sub
        Dim KUR As Double = doviz_kuru(Val(Label4.Tag), TTAR.TARIH), ETUR As Integer, FIS As eyaz.Nakit_Fisi
        If RadioButton1.Checked Then
            ETUR = If(TUR = "Tahsil", 29, 30)
            FIS = New eyaz.XKasa_Dekontlari With {.V01_Kasa_Id = Val(Label6.Tag), .V05_VadeTarihi = TTAR.TARIH, .V16_VardiyaId = VARDIYAID, .V20_CUser = Val(KUL.KOD)}
        Else
            ETUR = If(TUR = "Tahsil", 65, 28)
            FIS = New eyaz.XBanka_Dekontlari With {.V01_Banka_Id = Val(Label6.Tag), .V05_TahsilTarihi = TTAR.TARIH,
                .V05_VadeTarihi = If(ETUR = 65, Vade_Tahsil_TarihiBul(Val(Label6.Tag), TTAR.TARIH), TTAR.TARIH),
                .V16_Cekim_Turu = If(ETUR <> 65, "", If(Val(Label7.Tag) = -1, "Tek", If(Val(Label7.Tag) = -3, "Diğer Banka", "Taksit"))),
                .V17_Cekim_Taksit = Math.Max(1, Val(Label7.Tag)), .V18_Bloke = If(ETUR = 65, 1, 0), .V19_VardiyaId = VARDIYAID, .v26_CUser = Val(KUL.KOD)}
        End If
        FIS.V01_Cari_Id = Val(Label2.Tag) : FIS.V04_RefId = Val(Label2.Tag) : FIS.V05_Tarihi = TTAR.TARIH
        FIS.V06_Aciklama = If(Trim(TextBox2.Text) = "", Me.Text, TextBox2.Text) : FIS.V07_Tutar = kurus(Tsayi1.D_Deger * KUR, 2)
        FIS.V08_IslemYeri = If(RadioButton1.Checked, "KASA", "BANKA") : FIS.V11_Dovid = Val(Label4.Tag) : FIS.V12_Dovkur = KUR
        FIS.V13_Dovtut = Tsayi1.D_Deger : FIS.V15_SubeId = SUBE_LOCAL
        Dim ID As Long = FIS.Dekont_Ekle(ETUR)
        If ID = 0 Then MKUTU("Kayıt yapılamadı.", "T", "Uyarı") : Exit Sub
        Label8.Text = VT_BILGI(KUL.tper & "maxid", "a_id", "a_adi", ETUR) & " " & ID & " : " & Format(FIS.V07_Tutar, "##,##0.00") & " TL " & Label6.Text
        Tsayi1.TextBox1.Text = "" : TextBox2.Text = ""
        Cari_Yukle(Val(Label2.Tag))
    End Sub

    ' Taksit Tahsilatı: TAKSIT_ODE collects into the till KUL.ID_KASA names, the settings' till
    ' unless one is set, as the instalment sale sets it.
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If KUL.ID_KASA = 0 Then KUL.ID_KASA = LKASA1
        Dim T As New TAKSIT_ODE : T.ShowDialog() : T.Dispose()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
End Class
