<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tanim
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Lbl_I1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.CB_Offline = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Lbl_G1 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Lbl_I2 = New System.Windows.Forms.Label()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.KASA1 = New DevExpress.XtraEditors.SimpleButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.KASA2 = New DevExpress.XtraEditors.SimpleButton()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.KASA3 = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.BANKA1 = New DevExpress.XtraEditors.SimpleButton()
        Me.BANKA2 = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Tsayi1 = New eyaz.Tsayi()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Tsayi2 = New eyaz.Tsayi()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Lbl_G2 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Lbl_I3 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.CB_Fatura = New System.Windows.Forms.ComboBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.RadioButton1 = New System.Windows.Forms.CheckBox()
        Me.RadioButton2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox15 = New System.Windows.Forms.CheckBox()
        Me.CheckBox16 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.CheckBox14 = New System.Windows.Forms.CheckBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.Tsayi3 = New eyaz.Tsayi()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cmbYazarKasaSecimi = New System.Windows.Forms.ComboBox()
        Me.YK_KDV = New System.Windows.Forms.RadioButton()
        Me.YK_BARKOD = New System.Windows.Forms.RadioButton()
        Me.YK_SPEEDY = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Lbl_G3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Lbl_Kaydet = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Lbl_Mtasarım = New System.Windows.Forms.Label()
        Me.Lbl_Yetki = New System.Windows.Forms.Label()
        Me.Lbl_HPanel = New System.Windows.Forms.Label()
        Me.Lbl_DovKur = New System.Windows.Forms.Label()
        Me.Lbl_Guncelle = New System.Windows.Forms.Label()
        Me.Lbl_Cikis = New System.Windows.Forms.Label()
        Me.Lbl_Ulke = New System.Windows.Forms.Label()
        Me.Lbl_Il = New System.Windows.Forms.Label()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.ButKlv1 = New TelneVik.ButKlv()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(10, 10)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(760, 640)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.Lbl_I1)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Veritabanı"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.Lbl_G1)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.Lbl_I2)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Firma"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox15)
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.TabPage3.Controls.Add(Me.GroupBox7)
        Me.TabPage3.Controls.Add(Me.GroupBox8)
        Me.TabPage3.Controls.Add(Me.GroupBox9)
        Me.TabPage3.Controls.Add(Me.GroupBox10)
        Me.TabPage3.Controls.Add(Me.GroupBox14)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.Lbl_G2)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.Lbl_I3)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Kasa / Banka / Depo"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox11)
        Me.TabPage4.Controls.Add(Me.GroupBox12)
        Me.TabPage4.Controls.Add(Me.GroupBox13)
        Me.TabPage4.Controls.Add(Me.Label8)
        Me.TabPage4.Controls.Add(Me.Lbl_G3)
        Me.TabPage4.Controls.Add(Me.Label9)
        Me.TabPage4.Controls.Add(Me.Lbl_Kaydet)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Text = "Satış"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TextBox8)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TextBox4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TextBox5)
        Me.GroupBox1.Location = New System.Drawing.Point(20, 20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(700, 260)
        Me.GroupBox1.Text = "Veritabanı Bağlantısı"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(180, 24)
        Me.Label1.Text = "Sunucu"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(210, 32)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(300, 24)
        Me.TextBox1.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(20, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(180, 24)
        Me.Label2.Text = "Veritabanı"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(210, 74)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(300, 24)
        Me.TextBox2.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(20, 119)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(180, 24)
        Me.Label3.Text = "Persist Security Info"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(210, 116)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(300, 24)
        Me.TextBox8.TabIndex = 11
        Me.TextBox8.Text = "True"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(20, 161)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(180, 24)
        Me.Label4.Text = "Kullanıcı"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(210, 158)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(300, 24)
        Me.TextBox4.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(20, 203)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(180, 24)
        Me.Label5.Text = "Şifre"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(210, 200)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(300, 24)
        Me.TextBox5.TabIndex = 15
        Me.TextBox5.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'Lbl_I1
        '
        Me.Lbl_I1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lbl_I1.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_I1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Lbl_I1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_I1.Location = New System.Drawing.Point(560, 540)
        Me.Lbl_I1.Name = "Lbl_I1"
        Me.Lbl_I1.Size = New System.Drawing.Size(120, 40)
        Me.Lbl_I1.Text = "İleri"
        '
        'Label7
        '
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label7.Location = New System.Drawing.Point(680, 540)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 40)
        Me.Label7.Text = ">"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.CB_Offline)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.TextBox13)
        Me.GroupBox3.Controls.Add(Me.TextBox14)
        Me.GroupBox3.Location = New System.Drawing.Point(20, 20)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(700, 200)
        Me.GroupBox3.Text = "Firma"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(20, 35)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(180, 24)
        Me.Label17.Text = "Firma"
        '
        'CB_Offline
        '
        Me.CB_Offline.Location = New System.Drawing.Point(210, 32)
        Me.CB_Offline.Name = "CB_Offline"
        Me.CB_Offline.Size = New System.Drawing.Size(300, 24)
        Me.CB_Offline.TabIndex = 20
        Me.CB_Offline.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(20, 77)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(180, 24)
        Me.Label15.Text = "Tablo Önekleri"
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(210, 74)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(140, 24)
        Me.TextBox13.TabIndex = 22
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(360, 74)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(150, 24)
        Me.TextBox14.TabIndex = 23
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(20, 240)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(700, 120)
        Me.GroupBox2.Text = "Bilgi"
        '
        'Label26
        '
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label26.Location = New System.Drawing.Point(20, 540)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(40, 40)
        Me.Label26.Text = "<"
        '
        'Lbl_G1
        '
        Me.Lbl_G1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lbl_G1.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_G1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Lbl_G1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_G1.Location = New System.Drawing.Point(60, 540)
        Me.Lbl_G1.Name = "Lbl_G1"
        Me.Lbl_G1.Size = New System.Drawing.Size(120, 40)
        Me.Lbl_G1.Text = "Geri"
        '
        'Label12
        '
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label12.Location = New System.Drawing.Point(680, 540)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 40)
        Me.Label12.Text = ">"
        '
        'Lbl_I2
        '
        Me.Lbl_I2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lbl_I2.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_I2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Lbl_I2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_I2.Location = New System.Drawing.Point(560, 540)
        Me.Lbl_I2.Name = "Lbl_I2"
        Me.Lbl_I2.Size = New System.Drawing.Size(120, 40)
        Me.Lbl_I2.Text = "İleri"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label35)
        Me.GroupBox15.Controls.Add(Me.ComboBox10)
        Me.GroupBox15.Location = New System.Drawing.Point(10, 5)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(360, 60)
        Me.GroupBox15.Text = "Şube"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(10, 25)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(80, 22)
        Me.Label35.Text = "Şube"
        '
        'ComboBox10
        '
        Me.ComboBox10.Location = New System.Drawing.Point(100, 22)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(240, 24)
        Me.ComboBox10.TabIndex = 31
        Me.ComboBox10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.ComboBox1)
        Me.GroupBox5.Location = New System.Drawing.Point(380, 5)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(360, 60)
        Me.GroupBox5.Text = "Depo"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(10, 25)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(80, 22)
        Me.Label25.Text = "Depo"
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(100, 22)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(240, 24)
        Me.ComboBox1.TabIndex = 34
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label13)
        Me.GroupBox7.Controls.Add(Me.KASA1)
        Me.GroupBox7.Controls.Add(Me.Label14)
        Me.GroupBox7.Controls.Add(Me.KASA2)
        Me.GroupBox7.Controls.Add(Me.Label16)
        Me.GroupBox7.Controls.Add(Me.KASA3)
        Me.GroupBox7.Location = New System.Drawing.Point(10, 70)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(360, 140)
        Me.GroupBox7.Text = "Kasalar"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(10, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 22)
        Me.Label13.Text = "Kasa 1"
        '
        'KASA1
        '
        Me.KASA1.Location = New System.Drawing.Point(100, 24)
        Me.KASA1.Name = "KASA1"
        Me.KASA1.Size = New System.Drawing.Size(240, 30)
        Me.KASA1.TabIndex = 37
        Me.KASA1.Text = ""
        Me.KASA1.Tag = 0
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(10, 64)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 22)
        Me.Label14.Text = "Kasa 2"
        '
        'KASA2
        '
        Me.KASA2.Location = New System.Drawing.Point(100, 60)
        Me.KASA2.Name = "KASA2"
        Me.KASA2.Size = New System.Drawing.Size(240, 30)
        Me.KASA2.TabIndex = 39
        Me.KASA2.Text = ""
        Me.KASA2.Tag = 0
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(10, 100)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 22)
        Me.Label16.Text = "Kasa 3"
        '
        'KASA3
        '
        Me.KASA3.Location = New System.Drawing.Point(100, 96)
        Me.KASA3.Name = "KASA3"
        Me.KASA3.Size = New System.Drawing.Size(240, 30)
        Me.KASA3.TabIndex = 41
        Me.KASA3.Text = ""
        Me.KASA3.Tag = 0
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.BANKA1)
        Me.GroupBox8.Controls.Add(Me.BANKA2)
        Me.GroupBox8.Location = New System.Drawing.Point(380, 70)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(360, 140)
        Me.GroupBox8.Text = "Bankalar"
        '
        'BANKA1
        '
        Me.BANKA1.Location = New System.Drawing.Point(100, 24)
        Me.BANKA1.Name = "BANKA1"
        Me.BANKA1.Size = New System.Drawing.Size(240, 30)
        Me.BANKA1.TabIndex = 43
        Me.BANKA1.Text = ""
        Me.BANKA1.Tag = 0
        '
        'BANKA2
        '
        Me.BANKA2.Location = New System.Drawing.Point(100, 60)
        Me.BANKA2.Name = "BANKA2"
        Me.BANKA2.Size = New System.Drawing.Size(240, 30)
        Me.BANKA2.TabIndex = 44
        Me.BANKA2.Text = ""
        Me.BANKA2.Tag = 0
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label23)
        Me.GroupBox9.Controls.Add(Me.ComboBox3)
        Me.GroupBox9.Controls.Add(Me.Tsayi1)
        Me.GroupBox9.Controls.Add(Me.Label24)
        Me.GroupBox9.Controls.Add(Me.ComboBox4)
        Me.GroupBox9.Controls.Add(Me.Tsayi2)
        Me.GroupBox9.Location = New System.Drawing.Point(10, 215)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(360, 110)
        Me.GroupBox9.Text = "Döviz"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(10, 30)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(80, 22)
        Me.Label23.Text = "Euro"
        '
        'ComboBox3
        '
        Me.ComboBox3.Location = New System.Drawing.Point(100, 27)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(110, 24)
        Me.ComboBox3.TabIndex = 47
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Tsayi1
        '
        Me.Tsayi1.Location = New System.Drawing.Point(220, 27)
        Me.Tsayi1.Name = "Tsayi1"
        Me.Tsayi1.Size = New System.Drawing.Size(120, 24)
        Me.Tsayi1.TabIndex = 48
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(10, 66)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(80, 22)
        Me.Label24.Text = "Dolar"
        '
        'ComboBox4
        '
        Me.ComboBox4.Location = New System.Drawing.Point(100, 63)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(110, 24)
        Me.ComboBox4.TabIndex = 50
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Tsayi2
        '
        Me.Tsayi2.Location = New System.Drawing.Point(220, 63)
        Me.Tsayi2.Name = "Tsayi2"
        Me.Tsayi2.Size = New System.Drawing.Size(120, 24)
        Me.Tsayi2.TabIndex = 51
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label28)
        Me.GroupBox10.Controls.Add(Me.TextBox20)
        Me.GroupBox10.Location = New System.Drawing.Point(380, 215)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(360, 110)
        Me.GroupBox10.Text = "Raporlar"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(10, 30)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(90, 22)
        Me.Label28.Text = "Rapor Yolu"
        '
        'TextBox20
        '
        Me.TextBox20.Location = New System.Drawing.Point(100, 27)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Text = "Raporlar/"
        Me.TextBox20.Size = New System.Drawing.Size(240, 24)
        Me.TextBox20.TabIndex = 54
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label18)
        Me.GroupBox14.Controls.Add(Me.TextBox15)
        Me.GroupBox14.Controls.Add(Me.Label19)
        Me.GroupBox14.Controls.Add(Me.TextBox16)
        Me.GroupBox14.Controls.Add(Me.Label20)
        Me.GroupBox14.Controls.Add(Me.TextBox17)
        Me.GroupBox14.Controls.Add(Me.Label21)
        Me.GroupBox14.Controls.Add(Me.TextBox18)
        Me.GroupBox14.Controls.Add(Me.Label22)
        Me.GroupBox14.Controls.Add(Me.TextBox19)
        Me.GroupBox14.Location = New System.Drawing.Point(10, 330)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(730, 110)
        Me.GroupBox14.Text = "Terazi Barkodları"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(10, 25)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(30, 22)
        Me.Label18.Text = "25"
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(45, 22)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(180, 24)
        Me.TextBox15.TabIndex = 57
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(250, 25)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(30, 22)
        Me.Label19.Text = "26"
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(285, 22)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(180, 24)
        Me.TextBox16.TabIndex = 59
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(490, 25)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(30, 22)
        Me.Label20.Text = "27"
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(525, 22)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(180, 24)
        Me.TextBox17.TabIndex = 61
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(10, 65)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(30, 22)
        Me.Label21.Text = "28"
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(45, 62)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(180, 24)
        Me.TextBox18.TabIndex = 63
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(250, 65)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(30, 22)
        Me.Label22.Text = "29"
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(285, 62)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(180, 24)
        Me.TextBox19.TabIndex = 65
        '
        'Label11
        '
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label11.Location = New System.Drawing.Point(20, 540)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 40)
        Me.Label11.Text = "<"
        '
        'Lbl_G2
        '
        Me.Lbl_G2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lbl_G2.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_G2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Lbl_G2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_G2.Location = New System.Drawing.Point(60, 540)
        Me.Lbl_G2.Name = "Lbl_G2"
        Me.Lbl_G2.Size = New System.Drawing.Size(120, 40)
        Me.Lbl_G2.Text = "Geri"
        '
        'Label10
        '
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label10.Location = New System.Drawing.Point(680, 540)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 40)
        Me.Label10.Text = ">"
        '
        'Lbl_I3
        '
        Me.Lbl_I3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lbl_I3.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_I3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Lbl_I3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_I3.Location = New System.Drawing.Point(560, 540)
        Me.Lbl_I3.Name = "Lbl_I3"
        Me.Lbl_I3.Size = New System.Drawing.Size(120, 40)
        Me.Lbl_I3.Text = "İleri"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label30)
        Me.GroupBox11.Controls.Add(Me.Label32)
        Me.GroupBox11.Controls.Add(Me.Label33)
        Me.GroupBox11.Controls.Add(Me.Label27)
        Me.GroupBox11.Controls.Add(Me.ComboBox5)
        Me.GroupBox11.Controls.Add(Me.ComboBox6)
        Me.GroupBox11.Controls.Add(Me.ComboBox7)
        Me.GroupBox11.Controls.Add(Me.CB_Fatura)
        Me.GroupBox11.Controls.Add(Me.CheckBox1)
        Me.GroupBox11.Controls.Add(Me.RadioButton1)
        Me.GroupBox11.Controls.Add(Me.RadioButton2)
        Me.GroupBox11.Controls.Add(Me.CheckBox2)
        Me.GroupBox11.Controls.Add(Me.CheckBox3)
        Me.GroupBox11.Controls.Add(Me.CheckBox5)
        Me.GroupBox11.Controls.Add(Me.CheckBox10)
        Me.GroupBox11.Controls.Add(Me.CheckBox11)
        Me.GroupBox11.Controls.Add(Me.CheckBox15)
        Me.GroupBox11.Controls.Add(Me.CheckBox16)
        Me.GroupBox11.Controls.Add(Me.CheckBox4)
        Me.GroupBox11.Controls.Add(Me.CheckBox6)
        Me.GroupBox11.Controls.Add(Me.CheckBox7)
        Me.GroupBox11.Controls.Add(Me.CheckBox8)
        Me.GroupBox11.Controls.Add(Me.CheckBox13)
        Me.GroupBox11.Controls.Add(Me.CheckBox14)
        Me.GroupBox11.Location = New System.Drawing.Point(10, 5)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(730, 300)
        Me.GroupBox11.Text = "Satış"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(10, 28)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(120, 22)
        Me.Label30.Text = "Satış Fiyatı"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(10, 62)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(120, 22)
        Me.Label32.Text = "İmleç"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(10, 96)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(120, 22)
        Me.Label33.Text = "Tahsilat Ekranı"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(10, 130)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(120, 22)
        Me.Label27.Text = "Öndeğer Belge"
        '
        'ComboBox5
        '
        Me.ComboBox5.Location = New System.Drawing.Point(135, 25)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(200, 24)
        Me.ComboBox5.TabIndex = 75
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'ComboBox6
        '
        Me.ComboBox6.Location = New System.Drawing.Point(135, 59)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(200, 24)
        Me.ComboBox6.TabIndex = 76
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'ComboBox7
        '
        Me.ComboBox7.Location = New System.Drawing.Point(135, 93)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(200, 24)
        Me.ComboBox7.TabIndex = 77
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'CB_Fatura
        '
        Me.CB_Fatura.Location = New System.Drawing.Point(135, 127)
        Me.CB_Fatura.Name = "CB_Fatura"
        Me.CB_Fatura.Size = New System.Drawing.Size(200, 24)
        Me.CB_Fatura.TabIndex = 78
        Me.CB_Fatura.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(360, 20)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(350, 24)
        Me.CheckBox1.TabIndex = 79
        Me.CheckBox1.Text = "Onayda fatura"
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(360, 47)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(350, 24)
        Me.RadioButton1.TabIndex = 80
        Me.RadioButton1.Text = "Nokta vuruşlu yazıcı"
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(360, 74)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(350, 24)
        Me.RadioButton2.TabIndex = 81
        Me.RadioButton2.Text = "Mürekkep / lazer yazıcı"
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(360, 101)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(350, 24)
        Me.CheckBox2.TabIndex = 82
        Me.CheckBox2.Text = "Aynı kalemleri birleştir"
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(360, 128)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(350, 24)
        Me.CheckBox3.TabIndex = 83
        Me.CheckBox3.Text = "Stok seviyesi kontrolü"
        '
        'CheckBox5
        '
        Me.CheckBox5.Location = New System.Drawing.Point(360, 155)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(350, 24)
        Me.CheckBox5.TabIndex = 84
        Me.CheckBox5.Text = "Açık hesap satış"
        '
        'CheckBox10
        '
        Me.CheckBox10.Location = New System.Drawing.Point(360, 182)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(350, 24)
        Me.CheckBox10.TabIndex = 85
        Me.CheckBox10.Text = "Barkod opsiyonu"
        '
        'CheckBox11
        '
        Me.CheckBox11.Location = New System.Drawing.Point(360, 209)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(350, 24)
        Me.CheckBox11.TabIndex = 86
        Me.CheckBox11.Text = "Fiyat değişikliği uyarısı"
        '
        'CheckBox15
        '
        Me.CheckBox15.Location = New System.Drawing.Point(360, 236)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.Size = New System.Drawing.Size(350, 24)
        Me.CheckBox15.TabIndex = 87
        Me.CheckBox15.Text = "Ürün resmi göster"
        '
        'CheckBox16
        '
        Me.CheckBox16.Location = New System.Drawing.Point(360, 263)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(350, 24)
        Me.CheckBox16.TabIndex = 88
        Me.CheckBox16.Text = "İkinci ekran"
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(10, 165)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(170, 24)
        Me.CheckBox4.TabIndex = 89
        Me.CheckBox4.Text = "Döviz kullanımı"
        '
        'CheckBox6
        '
        Me.CheckBox6.Location = New System.Drawing.Point(180, 165)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(170, 24)
        Me.CheckBox6.TabIndex = 90
        Me.CheckBox6.Text = "Barkodda sıfırı atla"
        '
        'CheckBox7
        '
        Me.CheckBox7.Location = New System.Drawing.Point(10, 192)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(170, 24)
        Me.CheckBox7.TabIndex = 91
        Me.CheckBox7.Text = "Fiyatsız ürünü satma"
        '
        'CheckBox8
        '
        Me.CheckBox8.Location = New System.Drawing.Point(180, 192)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(170, 24)
        Me.CheckBox8.TabIndex = 92
        Me.CheckBox8.Text = "Onayda dekont basımı"
        '
        'CheckBox13
        '
        Me.CheckBox13.Location = New System.Drawing.Point(10, 219)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(170, 24)
        Me.CheckBox13.TabIndex = 93
        Me.CheckBox13.Text = "Satış personel zorunluluğu"
        '
        'CheckBox14
        '
        Me.CheckBox14.Location = New System.Drawing.Point(180, 219)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.Size = New System.Drawing.Size(170, 24)
        Me.CheckBox14.TabIndex = 94
        Me.CheckBox14.Text = "Barkod zorunluluğu"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label34)
        Me.GroupBox12.Controls.Add(Me.ComboBox8)
        Me.GroupBox12.Controls.Add(Me.ComboBox9)
        Me.GroupBox12.Controls.Add(Me.Tsayi3)
        Me.GroupBox12.Location = New System.Drawing.Point(10, 310)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(360, 130)
        Me.GroupBox12.Text = "Yazıcı"
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(10, 25)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(200, 22)
        Me.Label34.Text = "Kopya (nokta / lazer), bekleme"
        '
        'ComboBox8
        '
        Me.ComboBox8.Location = New System.Drawing.Point(10, 55)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(100, 24)
        Me.ComboBox8.TabIndex = 97
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'ComboBox9
        '
        Me.ComboBox9.Location = New System.Drawing.Point(120, 55)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(100, 24)
        Me.ComboBox9.TabIndex = 98
        Me.ComboBox9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Tsayi3
        '
        Me.Tsayi3.Location = New System.Drawing.Point(230, 55)
        Me.Tsayi3.Name = "Tsayi3"
        Me.Tsayi3.Size = New System.Drawing.Size(110, 24)
        Me.Tsayi3.TabIndex = 99
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label36)
        Me.GroupBox13.Controls.Add(Me.cmbYazarKasaSecimi)
        Me.GroupBox13.Controls.Add(Me.YK_KDV)
        Me.GroupBox13.Controls.Add(Me.YK_BARKOD)
        Me.GroupBox13.Controls.Add(Me.YK_SPEEDY)
        Me.GroupBox13.Location = New System.Drawing.Point(380, 310)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(360, 130)
        Me.GroupBox13.Text = "Yazar Kasa"
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(10, 25)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(120, 22)
        Me.Label36.Text = "Veri Yollama"
        '
        'cmbYazarKasaSecimi
        '
        Me.cmbYazarKasaSecimi.Location = New System.Drawing.Point(135, 22)
        Me.cmbYazarKasaSecimi.Name = "cmbYazarKasaSecimi"
        Me.cmbYazarKasaSecimi.Size = New System.Drawing.Size(200, 24)
        Me.cmbYazarKasaSecimi.TabIndex = 102
        Me.cmbYazarKasaSecimi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYazarKasaSecimi.Items.AddRange(New Object() {"Yok", "KDV", "BARKOD", "SPEEDY", "SYBENOKDV", "SYBENOSTOKADI"})
        '
        'YK_KDV
        '
        Me.YK_KDV.Location = New System.Drawing.Point(10, 60)
        Me.YK_KDV.Name = "YK_KDV"
        Me.YK_KDV.Size = New System.Drawing.Size(100, 24)
        Me.YK_KDV.TabIndex = 103
        Me.YK_KDV.Text = "KDV"
        '
        'YK_BARKOD
        '
        Me.YK_BARKOD.Location = New System.Drawing.Point(120, 60)
        Me.YK_BARKOD.Name = "YK_BARKOD"
        Me.YK_BARKOD.Size = New System.Drawing.Size(100, 24)
        Me.YK_BARKOD.TabIndex = 104
        Me.YK_BARKOD.Text = "BARKOD"
        '
        'YK_SPEEDY
        '
        Me.YK_SPEEDY.Location = New System.Drawing.Point(230, 60)
        Me.YK_SPEEDY.Name = "YK_SPEEDY"
        Me.YK_SPEEDY.Size = New System.Drawing.Size(100, 24)
        Me.YK_SPEEDY.TabIndex = 105
        Me.YK_SPEEDY.Text = "SPEEDY"
        '
        'Label8
        '
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label8.Location = New System.Drawing.Point(20, 540)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 40)
        Me.Label8.Text = "<"
        '
        'Lbl_G3
        '
        Me.Lbl_G3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lbl_G3.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_G3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Lbl_G3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_G3.Location = New System.Drawing.Point(60, 540)
        Me.Lbl_G3.Name = "Lbl_G3"
        Me.Lbl_G3.Size = New System.Drawing.Size(120, 40)
        Me.Lbl_G3.Text = "Geri"
        '
        'Label9
        '
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label9.Location = New System.Drawing.Point(680, 540)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 40)
        Me.Label9.Text = ">"
        '
        'Lbl_Kaydet
        '
        Me.Lbl_Kaydet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lbl_Kaydet.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Kaydet.ForeColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Lbl_Kaydet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_Kaydet.Location = New System.Drawing.Point(560, 540)
        Me.Lbl_Kaydet.Name = "Lbl_Kaydet"
        Me.Lbl_Kaydet.Size = New System.Drawing.Size(120, 40)
        Me.Lbl_Kaydet.Text = "Kaydet"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Lbl_Mtasarım)
        Me.Panel1.Controls.Add(Me.Lbl_Yetki)
        Me.Panel1.Controls.Add(Me.Lbl_HPanel)
        Me.Panel1.Controls.Add(Me.Lbl_DovKur)
        Me.Panel1.Controls.Add(Me.Lbl_Guncelle)
        Me.Panel1.Controls.Add(Me.Lbl_Cikis)
        Me.Panel1.Controls.Add(Me.Lbl_Ulke)
        Me.Panel1.Controls.Add(Me.Lbl_Il)
        Me.Panel1.Controls.Add(Me.SimpleButton1)
        Me.Panel1.Controls.Add(Me.ButKlv1)
        Me.Panel1.Location = New System.Drawing.Point(780, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(330, 682)
        Me.Panel1.TabIndex = 110
        '
        'Lbl_Mtasarım
        '
        Me.Lbl_Mtasarım.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lbl_Mtasarım.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Mtasarım.ForeColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Lbl_Mtasarım.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_Mtasarım.Location = New System.Drawing.Point(10, 10)
        Me.Lbl_Mtasarım.Name = "Lbl_Mtasarım"
        Me.Lbl_Mtasarım.Size = New System.Drawing.Size(310, 36)
        Me.Lbl_Mtasarım.Text = "Matbu Tasarım"
        '
        'Lbl_Yetki
        '
        Me.Lbl_Yetki.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lbl_Yetki.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Yetki.ForeColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Lbl_Yetki.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_Yetki.Location = New System.Drawing.Point(10, 52)
        Me.Lbl_Yetki.Name = "Lbl_Yetki"
        Me.Lbl_Yetki.Size = New System.Drawing.Size(310, 36)
        Me.Lbl_Yetki.Text = "Yetkiler"
        '
        'Lbl_HPanel
        '
        Me.Lbl_HPanel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lbl_HPanel.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_HPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Lbl_HPanel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_HPanel.Location = New System.Drawing.Point(10, 94)
        Me.Lbl_HPanel.Name = "Lbl_HPanel"
        Me.Lbl_HPanel.Size = New System.Drawing.Size(310, 36)
        Me.Lbl_HPanel.Text = "Hızlı Satış Paneli"
        '
        'Lbl_DovKur
        '
        Me.Lbl_DovKur.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lbl_DovKur.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_DovKur.ForeColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Lbl_DovKur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_DovKur.Location = New System.Drawing.Point(10, 136)
        Me.Lbl_DovKur.Name = "Lbl_DovKur"
        Me.Lbl_DovKur.Size = New System.Drawing.Size(310, 36)
        Me.Lbl_DovKur.Text = "Döviz Kurları"
        '
        'Lbl_Guncelle
        '
        Me.Lbl_Guncelle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lbl_Guncelle.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Guncelle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Lbl_Guncelle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_Guncelle.Location = New System.Drawing.Point(10, 178)
        Me.Lbl_Guncelle.Name = "Lbl_Guncelle"
        Me.Lbl_Guncelle.Size = New System.Drawing.Size(310, 36)
        Me.Lbl_Guncelle.Text = "Güncelle"
        '
        '
        'Lbl_Ulke
        '
        Me.Lbl_Ulke.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lbl_Ulke.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Ulke.ForeColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Lbl_Ulke.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_Ulke.Location = New System.Drawing.Point(10, 220)
        Me.Lbl_Ulke.Name = "Lbl_Ulke"
        Me.Lbl_Ulke.Size = New System.Drawing.Size(150, 36)
        Me.Lbl_Ulke.Text = "Ülkeler"
        '
        'Lbl_Il
        '
        Me.Lbl_Il.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lbl_Il.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Il.ForeColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Lbl_Il.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_Il.Location = New System.Drawing.Point(170, 220)
        Me.Lbl_Il.Name = "Lbl_Il"
        Me.Lbl_Il.Size = New System.Drawing.Size(150, 36)
        Me.Lbl_Il.Text = "İl / İlçe"
        '
        'Lbl_Cikis
        '
        Me.Lbl_Cikis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lbl_Cikis.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Cikis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Lbl_Cikis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_Cikis.Location = New System.Drawing.Point(10, 262)
        Me.Lbl_Cikis.Name = "Lbl_Cikis"
        Me.Lbl_Cikis.Size = New System.Drawing.Size(310, 36)
        Me.Lbl_Cikis.Text = "Çıkış"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Location = New System.Drawing.Point(10, 307)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(310, 40)
        Me.SimpleButton1.TabIndex = 117
        Me.SimpleButton1.Text = "Grup Satış Tanımları"
        '
        'ButKlv1
        '
        Me.ButKlv1.Location = New System.Drawing.Point(8, 362)
        Me.ButKlv1.Name = "ButKlv1"
        Me.ButKlv1.Size = New System.Drawing.Size(315, 310)
        Me.ButKlv1.TabIndex = 118
        Me.ButKlv1.TabStop = False
        '
        'Tanim
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1120, 702)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Tanim"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tanımlar"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label17 As Label
    Friend WithEvents TextBox13 As TextBox
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label25 As Label
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents KASA1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents KASA2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents KASA3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents BANKA2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BANKA1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupBox9 As GroupBox
    Friend WithEvents ComboBox4 As ComboBox
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents Tsayi2 As eyaz.Tsayi
    Friend WithEvents Tsayi1 As eyaz.Tsayi
    Friend WithEvents Label24 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents TextBox20 As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents GroupBox11 As GroupBox
    Friend WithEvents CheckBox11 As CheckBox
    Friend WithEvents CheckBox10 As CheckBox
    Friend WithEvents CheckBox5 As CheckBox
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents ComboBox7 As ComboBox
    Friend WithEvents Label33 As Label
    Friend WithEvents GroupBox12 As GroupBox
    Friend WithEvents Tsayi3 As eyaz.Tsayi
    Friend WithEvents Label34 As Label
    Friend WithEvents ComboBox9 As ComboBox
    Friend WithEvents ComboBox8 As ComboBox
    Friend WithEvents RadioButton2 As CheckBox
    Friend WithEvents RadioButton1 As CheckBox
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents ComboBox6 As ComboBox
    Friend WithEvents Label32 As Label
    Friend WithEvents ComboBox5 As ComboBox
    Friend WithEvents Label30 As Label
    Friend WithEvents GroupBox13 As GroupBox
    Friend WithEvents YK_BARKOD As RadioButton
    Friend WithEvents YK_KDV As RadioButton
    Friend WithEvents GroupBox14 As GroupBox
    Friend WithEvents TextBox19 As TextBox
    Friend WithEvents TextBox18 As TextBox
    Friend WithEvents TextBox17 As TextBox
    Friend WithEvents TextBox16 As TextBox
    Friend WithEvents TextBox15 As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents GroupBox15 As GroupBox
End Class
