Partial Class TAKSIT
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label11 As Label
    Friend WithEvents L_Tak_Top As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Button3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents L_Odeme_Top As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Button5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents L_Vade_Farki As TextBox
    Friend WithEvents Button6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Ttextbox1 As eyaz.TbTarih
    Friend WithEvents Tsayi1 As eyaz.Tsayi
    Friend WithEvents Button7 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button8 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label24 As Label
    Friend WithEvents L_Ode_Top As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Button9 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents TbTarih1 As eyaz.TbTarih
    Friend WithEvents LBL_SUBEID As Label
    Friend WithEvents XGrid1 As eyaz.XGrid
    Friend WithEvents TN_Pesin As eyaz.TNsayi
    Friend WithEvents TN_TakTut As eyaz.TNsayi
    Friend WithEvents TN_TakSay As eyaz.TNsayi
    Friend WithEvents Label14 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents L_ORT_VGUN As Label
    Friend WithEvents L_ORT_VTAR As Label
    Friend WithEvents TbTarih2 As eyaz.TbTarih
    Friend WithEvents Label19 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents L_BanKas As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents BT_Bul As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButKlv1 As ButKlv
    Friend WithEvents L_Kal_Top As Label

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FTUR = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.K_ID = New System.Windows.Forms.Label()
        Me.LBL_SUBEID = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.L_BORC_TOPLAMI = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TbTarih1 = New eyaz.TbTarih()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TN_TakSay = New eyaz.TNsayi()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TN_Pesin = New eyaz.TNsayi()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TN_TakTut = New eyaz.TNsayi()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button1 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button2 = New DevExpress.XtraEditors.SimpleButton()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.L_BanKas = New System.Windows.Forms.Label()
        Me.BT_Bul = New DevExpress.XtraEditors.SimpleButton()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TbTarih2 = New eyaz.TbTarih()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.L_Vade_Farki = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.XGrid1 = New eyaz.XGrid()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.L_Tak_Top = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.L_Odeme_Top = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.L_Kal_Top = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.L_ORT_VGUN = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.L_ORT_VTAR = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.L_Ode_Top = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Ttextbox1 = New eyaz.TbTarih()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Tsayi1 = New eyaz.Tsayi()
        Me.Button7 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button8 = New DevExpress.XtraEditors.SimpleButton()
        Me.B_KAYIT = New DevExpress.XtraEditors.SimpleButton()
        Me.Button4 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button3 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button5 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button6 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button9 = New DevExpress.XtraEditors.SimpleButton()
        Me.B_CIK = New DevExpress.XtraEditors.SimpleButton()
        Me.ButKlv1 = New ButKlv()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1: the document (FTUR, Tag = its type; K_ID, Tag = its id), the customer (Label3 code,
        'Tag = id; Label5 name), the branch (LBL_SUBEID) and the debt to split (L_BORC_TOPLAMI)
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(1010, 72)
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.FTUR, Me.Label2, Me.K_ID, Me.LBL_SUBEID, Me.Label4, Me.Label3, Me.Label5, Me.Label6, Me.L_BORC_TOPLAMI})
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Size = New System.Drawing.Size(70, 22)
        Me.Label1.Text = "Belge"
        Me.FTUR.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.FTUR.Location = New System.Drawing.Point(80, 10)
        Me.FTUR.Size = New System.Drawing.Size(260, 22)
        Me.Label2.Location = New System.Drawing.Point(350, 10)
        Me.Label2.Size = New System.Drawing.Size(80, 22)
        Me.Label2.Text = "İşlem No"
        Me.K_ID.Location = New System.Drawing.Point(430, 10)
        Me.K_ID.Size = New System.Drawing.Size(100, 22)
        Me.LBL_SUBEID.Location = New System.Drawing.Point(540, 10)
        Me.LBL_SUBEID.Size = New System.Drawing.Size(40, 22)
        Me.LBL_SUBEID.Visible = False
        Me.Label4.Location = New System.Drawing.Point(10, 40)
        Me.Label4.Size = New System.Drawing.Size(70, 22)
        Me.Label4.Text = "Müşteri"
        Me.Label3.Location = New System.Drawing.Point(80, 40)
        Me.Label3.Size = New System.Drawing.Size(120, 22)
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(205, 40)
        Me.Label5.Size = New System.Drawing.Size(380, 22)
        Me.Label6.Location = New System.Drawing.Point(620, 22)
        Me.Label6.Size = New System.Drawing.Size(120, 24)
        Me.Label6.Text = "Borç Toplamı"
        Me.L_BORC_TOPLAMI.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold)
        Me.L_BORC_TOPLAMI.ForeColor = System.Drawing.Color.Maroon
        Me.L_BORC_TOPLAMI.Location = New System.Drawing.Point(740, 16)
        Me.L_BORC_TOPLAMI.Size = New System.Drawing.Size(250, 32)
        Me.L_BORC_TOPLAMI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'The plan: start date, count, down payment and instalment amount (Enter moves on, TAKSIT_Load),
        'monthly (ComboBox1 months apart) or every TextBox2 days; Button1 builds it, Button2 clears it
        '
        Me.Label7.Location = New System.Drawing.Point(10, 88)
        Me.Label7.Size = New System.Drawing.Size(150, 22)
        Me.Label7.Text = "Başlangıç Tarihi"
        Me.TbTarih1.Location = New System.Drawing.Point(165, 85)
        Me.TbTarih1.Size = New System.Drawing.Size(130, 26)
        Me.TbTarih1.TabIndex = 0
        Me.Label8.Location = New System.Drawing.Point(10, 120)
        Me.Label8.Size = New System.Drawing.Size(150, 22)
        Me.Label8.Text = "Taksit Sayısı"
        Me.TN_TakSay.Location = New System.Drawing.Point(165, 117)
        Me.TN_TakSay.Size = New System.Drawing.Size(130, 26)
        Me.TN_TakSay.TabIndex = 1
        Me.Label9.Location = New System.Drawing.Point(10, 152)
        Me.Label9.Size = New System.Drawing.Size(150, 22)
        Me.Label9.Text = "Peşinat"
        Me.TN_Pesin.Location = New System.Drawing.Point(165, 149)
        Me.TN_Pesin.Size = New System.Drawing.Size(130, 26)
        Me.TN_Pesin.TabIndex = 2
        Me.Label10.Location = New System.Drawing.Point(10, 184)
        Me.Label10.Size = New System.Drawing.Size(150, 22)
        Me.Label10.Text = "Taksit Tutarı"
        Me.TN_TakTut.Location = New System.Drawing.Point(165, 181)
        Me.TN_TakTut.Size = New System.Drawing.Size(130, 26)
        Me.TN_TakTut.TabIndex = 3
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(10, 215)
        Me.RadioButton1.Size = New System.Drawing.Size(150, 24)
        Me.RadioButton1.TabIndex = 5
        Me.RadioButton1.Text = "Aylık (ay arası)"
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(165, 215)
        Me.ComboBox1.Size = New System.Drawing.Size(70, 24)
        Me.ComboBox1.TabIndex = 6
        Me.RadioButton2.Location = New System.Drawing.Point(10, 247)
        Me.RadioButton2.Size = New System.Drawing.Size(150, 24)
        Me.RadioButton2.TabIndex = 7
        Me.RadioButton2.Text = "Gün aralığı"
        Me.TextBox2.Location = New System.Drawing.Point(165, 247)
        Me.TextBox2.Size = New System.Drawing.Size(70, 24)
        Me.TextBox2.TabIndex = 8
        Me.Button1.Location = New System.Drawing.Point(10, 282)
        Me.Button1.Size = New System.Drawing.Size(140, 40)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Taksitlendir"
        Me.Button2.Location = New System.Drawing.Point(160, 282)
        Me.Button2.Size = New System.Drawing.Size(135, 40)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "Temizle"
        '
        'The down payment: none, till or bank (ComboBox2), which one (L_BanKas, Tag = its id; BT_Bul picks it)
        'and its date; the maturity charge as a rate (TextBox6) or an amount (L_Vade_Farki)
        '
        Me.Label19.Location = New System.Drawing.Point(10, 340)
        Me.Label19.Size = New System.Drawing.Size(150, 22)
        Me.Label19.Text = "Peşinat Türü"
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Location = New System.Drawing.Point(165, 337)
        Me.ComboBox2.Size = New System.Drawing.Size(130, 24)
        Me.ComboBox2.TabIndex = 10
        Me.Label27.Location = New System.Drawing.Point(10, 372)
        Me.Label27.Size = New System.Drawing.Size(150, 22)
        Me.Label27.Text = "Kasa/Banka"
        Me.L_BanKas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.L_BanKas.Location = New System.Drawing.Point(165, 370)
        Me.L_BanKas.Size = New System.Drawing.Size(130, 24)
        Me.L_BanKas.Tag = "0"
        Me.BT_Bul.Location = New System.Drawing.Point(300, 368)
        Me.BT_Bul.Size = New System.Drawing.Size(40, 28)
        Me.BT_Bul.TabIndex = 11
        Me.BT_Bul.Text = "..."
        Me.Label25.Location = New System.Drawing.Point(10, 404)
        Me.Label25.Size = New System.Drawing.Size(150, 22)
        Me.Label25.Text = "Peşinat Tarihi"
        Me.TbTarih2.Location = New System.Drawing.Point(165, 401)
        Me.TbTarih2.Size = New System.Drawing.Size(130, 26)
        Me.TbTarih2.TabIndex = 12
        Me.Label16.Location = New System.Drawing.Point(10, 446)
        Me.Label16.Size = New System.Drawing.Size(150, 22)
        Me.Label16.Text = "Vade Farkı %"
        Me.TextBox6.Location = New System.Drawing.Point(165, 443)
        Me.TextBox6.Size = New System.Drawing.Size(70, 24)
        Me.TextBox6.TabIndex = 13
        Me.Label17.Location = New System.Drawing.Point(10, 478)
        Me.Label17.Size = New System.Drawing.Size(150, 22)
        Me.Label17.Text = "Vade Farkı"
        Me.L_Vade_Farki.Location = New System.Drawing.Point(165, 475)
        Me.L_Vade_Farki.Size = New System.Drawing.Size(130, 24)
        Me.L_Vade_Farki.TabIndex = 14
        Me.L_Vade_Farki.Tag = "0"
        '
        'Panel2, XGrid1 (the instalments: day, date, amount, paid; columns from XGrid1_Olustur)
        '
        Me.Panel2.Location = New System.Drawing.Point(355, 82)
        Me.Panel2.Size = New System.Drawing.Size(645, 410)
        Me.Panel2.Controls.Add(Me.XGrid1)
        Me.XGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XGrid1.TabIndex = 15
        '
        'Panel3: the totals and the average maturity
        '
        Me.Panel3.Location = New System.Drawing.Point(355, 497)
        Me.Panel3.Size = New System.Drawing.Size(645, 62)
        Me.Panel3.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label11, Me.L_Tak_Top, Me.Label13, Me.L_Odeme_Top, Me.Label26, Me.L_Kal_Top, Me.Label14, Me.L_ORT_VGUN, Me.Label12, Me.L_ORT_VTAR})
        Me.Label11.Location = New System.Drawing.Point(0, 5)
        Me.Label11.Size = New System.Drawing.Size(115, 22)
        Me.Label11.Text = "Taksit Toplamı"
        Me.L_Tak_Top.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.L_Tak_Top.Location = New System.Drawing.Point(115, 5)
        Me.L_Tak_Top.Size = New System.Drawing.Size(100, 22)
        Me.L_Tak_Top.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label13.Location = New System.Drawing.Point(230, 5)
        Me.Label13.Size = New System.Drawing.Size(110, 22)
        Me.Label13.Text = "Ödenen"
        Me.L_Odeme_Top.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.L_Odeme_Top.Location = New System.Drawing.Point(340, 5)
        Me.L_Odeme_Top.Size = New System.Drawing.Size(100, 22)
        Me.L_Odeme_Top.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label26.Location = New System.Drawing.Point(460, 5)
        Me.Label26.Size = New System.Drawing.Size(70, 22)
        Me.Label26.Text = "Kalan"
        Me.L_Kal_Top.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.L_Kal_Top.Location = New System.Drawing.Point(530, 5)
        Me.L_Kal_Top.Size = New System.Drawing.Size(100, 22)
        Me.L_Kal_Top.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label14.Location = New System.Drawing.Point(0, 35)
        Me.Label14.Size = New System.Drawing.Size(115, 22)
        Me.Label14.Text = "Ort. Vade (Gün)"
        Me.L_ORT_VGUN.Location = New System.Drawing.Point(115, 35)
        Me.L_ORT_VGUN.Size = New System.Drawing.Size(100, 22)
        Me.L_ORT_VGUN.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label12.Location = New System.Drawing.Point(230, 35)
        Me.Label12.Size = New System.Drawing.Size(110, 22)
        Me.Label12.Text = "Ort. Vade Tarihi"
        Me.L_ORT_VTAR.Location = New System.Drawing.Point(340, 35)
        Me.L_ORT_VTAR.Size = New System.Drawing.Size(100, 22)
        Me.L_ORT_VTAR.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox1: splitting the rest again (Button6 opens it; Label21 the debt left, Ttextbox1 the
        'start, Tsayi1 the count; Button7 builds, Button8 closes)
        '
        Me.GroupBox1.Location = New System.Drawing.Point(455, 160)
        Me.GroupBox1.Size = New System.Drawing.Size(460, 190)
        Me.GroupBox1.Text = "Yeniden Taksitlendir"
        Me.GroupBox1.Visible = False
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label24, Me.L_Ode_Top, Me.Label23, Me.Label21, Me.Label20, Me.Ttextbox1, Me.Label22, Me.Tsayi1, Me.Button7, Me.Button8})
        Me.Label24.Location = New System.Drawing.Point(15, 30)
        Me.Label24.Size = New System.Drawing.Size(130, 22)
        Me.Label24.Text = "Ödenen"
        Me.L_Ode_Top.Location = New System.Drawing.Point(150, 30)
        Me.L_Ode_Top.Size = New System.Drawing.Size(120, 22)
        Me.Label23.Location = New System.Drawing.Point(15, 60)
        Me.Label23.Size = New System.Drawing.Size(130, 22)
        Me.Label23.Text = "Kalan Borç"
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label21.Location = New System.Drawing.Point(150, 60)
        Me.Label21.Size = New System.Drawing.Size(120, 22)
        Me.Label20.Location = New System.Drawing.Point(15, 95)
        Me.Label20.Size = New System.Drawing.Size(130, 22)
        Me.Label20.Text = "Başlangıç Tarihi"
        Me.Ttextbox1.Location = New System.Drawing.Point(150, 92)
        Me.Ttextbox1.Size = New System.Drawing.Size(130, 26)
        Me.Label22.Location = New System.Drawing.Point(15, 130)
        Me.Label22.Size = New System.Drawing.Size(130, 22)
        Me.Label22.Text = "Taksit Sayısı"
        Me.Tsayi1.Location = New System.Drawing.Point(150, 127)
        Me.Tsayi1.Size = New System.Drawing.Size(80, 26)
        Me.Button7.Location = New System.Drawing.Point(295, 85)
        Me.Button7.Size = New System.Drawing.Size(150, 40)
        Me.Button7.Text = "Oluştur"
        Me.Button8.Location = New System.Drawing.Point(295, 132)
        Me.Button8.Size = New System.Drawing.Size(150, 40)
        Me.Button8.Text = "İptal"
        '
        'The actions along the bottom; ButKlv1 (the keypad) stays hidden
        '
        Me.B_KAYIT.Location = New System.Drawing.Point(10, 575)
        Me.B_KAYIT.Size = New System.Drawing.Size(135, 55)
        Me.B_KAYIT.TabIndex = 16
        Me.B_KAYIT.Text = "Kaydet"
        Me.Button4.Location = New System.Drawing.Point(153, 575)
        Me.Button4.Size = New System.Drawing.Size(135, 55)
        Me.Button4.TabIndex = 17
        Me.Button4.Text = "Yazdır"
        Me.Button3.Location = New System.Drawing.Point(296, 575)
        Me.Button3.Size = New System.Drawing.Size(135, 55)
        Me.Button3.TabIndex = 18
        Me.Button3.Text = "Planı Sil"
        Me.Button5.Location = New System.Drawing.Point(439, 575)
        Me.Button5.Size = New System.Drawing.Size(135, 55)
        Me.Button5.TabIndex = 19
        Me.Button5.Text = "Satırı Sil"
        Me.Button6.Location = New System.Drawing.Point(582, 575)
        Me.Button6.Size = New System.Drawing.Size(135, 55)
        Me.Button6.TabIndex = 20
        Me.Button6.Text = "Yeniden Taksitlendir"
        Me.Button9.Location = New System.Drawing.Point(725, 575)
        Me.Button9.Size = New System.Drawing.Size(135, 55)
        Me.Button9.TabIndex = 21
        Me.Button9.Text = "Ajandaya Aktar"
        Me.B_CIK.Location = New System.Drawing.Point(868, 575)
        Me.B_CIK.Size = New System.Drawing.Size(132, 55)
        Me.B_CIK.TabIndex = 22
        Me.B_CIK.Text = "Çıkış"
        Me.ButKlv1.Location = New System.Drawing.Point(680, 150)
        Me.ButKlv1.Visible = False
        '
        'TAKSIT
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1010, 640)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ButKlv1, Me.GroupBox1, Me.Panel1, Me.Label7, Me.TbTarih1, Me.Label8, Me.TN_TakSay, Me.Label9, Me.TN_Pesin,
            Me.Label10, Me.TN_TakTut, Me.RadioButton1, Me.ComboBox1, Me.RadioButton2, Me.TextBox2, Me.Button1, Me.Button2, Me.Label19, Me.ComboBox2, Me.Label27,
            Me.L_BanKas, Me.BT_Bul, Me.Label25, Me.TbTarih2, Me.Label16, Me.TextBox6, Me.Label17, Me.L_Vade_Farki, Me.Panel2, Me.Panel3,
            Me.B_KAYIT, Me.Button4, Me.Button3, Me.Button5, Me.Button6, Me.Button9, Me.B_CIK})
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "TAKSIT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Taksitlendirme"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
