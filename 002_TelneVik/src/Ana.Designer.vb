Partial Class Ana
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ımageList1 As System.Windows.Forms.ImageList
    Friend WithEvents dil_bayrak As System.Windows.Forms.PictureBox
    Friend WithEvents Btn_VardiyaKapat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Btn_VardiyaAc As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ButKlv1 As TelneVik.ButKlv
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Pic_HS As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_Tah As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_Ext As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_Cid As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_Tan As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_Rap As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_Ode As System.Windows.Forms.PictureBox
    Friend WithEvents Lbl_KulAd As System.Windows.Forms.Label
    Friend WithEvents EyazPanel1 As eyaz.eyazPanel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.EyazPanel1 = New eyaz.eyazPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Lbl_KulAd = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Pic_HS = New System.Windows.Forms.PictureBox()
        Me.Pic_Tah = New System.Windows.Forms.PictureBox()
        Me.Pic_Ode = New System.Windows.Forms.PictureBox()
        Me.Pic_Rap = New System.Windows.Forms.PictureBox()
        Me.Pic_Tan = New System.Windows.Forms.PictureBox()
        Me.Pic_Cid = New System.Windows.Forms.PictureBox()
        Me.Pic_Ext = New System.Windows.Forms.PictureBox()
        Me.Btn_VardiyaAc = New DevExpress.XtraEditors.SimpleButton()
        Me.Btn_VardiyaKapat = New DevExpress.XtraEditors.SimpleButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dil_bayrak = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.ButKlv1 = New TelneVik.ButKlv()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ımageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.EyazPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.EyazPanel1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1024, 700)
        Me.Panel1.TabIndex = 0
        '
        'EyazPanel1
        '
        Me.EyazPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.EyazPanel1.Controls.Add(Me.Lbl_KulAd)
        Me.EyazPanel1.Controls.Add(Me.PictureBox1)
        Me.EyazPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.EyazPanel1.Name = "EyazPanel1"
        Me.EyazPanel1.Size = New System.Drawing.Size(1024, 90)
        Me.EyazPanel1.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.TelneVik.My.Resources.Resources.e_yaz_logo
        Me.PictureBox1.Location = New System.Drawing.Point(20, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(240, 70)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabStop = False
        '
        'Lbl_KulAd
        '
        Me.Lbl_KulAd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_KulAd.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_KulAd.ForeColor = System.Drawing.Color.White
        Me.Lbl_KulAd.Location = New System.Drawing.Point(620, 30)
        Me.Lbl_KulAd.Name = "Lbl_KulAd"
        Me.Lbl_KulAd.Size = New System.Drawing.Size(390, 30)
        Me.Lbl_KulAd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Pic_HS)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Pic_Tah)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.Pic_Ode)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.Pic_Rap)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.Pic_Tan)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.Pic_Cid)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.Pic_Ext)
        Me.Panel3.Controls.Add(Me.Btn_VardiyaAc)
        Me.Panel3.Controls.Add(Me.Btn_VardiyaKapat)
        Me.Panel3.Location = New System.Drawing.Point(20, 110)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(370, 570)
        Me.Panel3.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(70, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(290, 56)
        Me.Label6.Text = "Hızlı Satış"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pic_HS
        '
        Me.Pic_HS.Image = Global.TelneVik.My.Resources.Resources.hs_iko
        Me.Pic_HS.Location = New System.Drawing.Point(10, 10)
        Me.Pic_HS.Name = "Pic_HS"
        Me.Pic_HS.Size = New System.Drawing.Size(56, 56)
        Me.Pic_HS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_HS.TabStop = False
        Me.Pic_HS.Visible = False
        '
        'Label7
        '
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(70, 78)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(290, 56)
        Me.Label7.Text = "Tahsilat"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pic_Tah
        '
        Me.Pic_Tah.Image = Global.TelneVik.My.Resources.Resources.tah_iko
        Me.Pic_Tah.Location = New System.Drawing.Point(10, 78)
        Me.Pic_Tah.Name = "Pic_Tah"
        Me.Pic_Tah.Size = New System.Drawing.Size(56, 56)
        Me.Pic_Tah.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_Tah.TabStop = False
        Me.Pic_Tah.Visible = False
        '
        'Label8
        '
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(70, 146)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(290, 56)
        Me.Label8.Text = "Ödeme"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pic_Ode
        '
        Me.Pic_Ode.Image = Global.TelneVik.My.Resources.Resources.ode_iko
        Me.Pic_Ode.Location = New System.Drawing.Point(10, 146)
        Me.Pic_Ode.Name = "Pic_Ode"
        Me.Pic_Ode.Size = New System.Drawing.Size(56, 56)
        Me.Pic_Ode.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_Ode.TabStop = False
        Me.Pic_Ode.Visible = False
        '
        'Label9
        '
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(70, 214)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(290, 56)
        Me.Label9.Text = "Raporlar"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pic_Rap
        '
        Me.Pic_Rap.Image = Global.TelneVik.My.Resources.Resources.rap_iko
        Me.Pic_Rap.Location = New System.Drawing.Point(10, 214)
        Me.Pic_Rap.Name = "Pic_Rap"
        Me.Pic_Rap.Size = New System.Drawing.Size(56, 56)
        Me.Pic_Rap.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_Rap.TabStop = False
        Me.Pic_Rap.Visible = False
        '
        'Label10
        '
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(70, 282)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(290, 56)
        Me.Label10.Text = "Tanımlar"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pic_Tan
        '
        Me.Pic_Tan.Image = Global.TelneVik.My.Resources.Resources.tan_iko
        Me.Pic_Tan.Location = New System.Drawing.Point(10, 282)
        Me.Pic_Tan.Name = "Pic_Tan"
        Me.Pic_Tan.Size = New System.Drawing.Size(56, 56)
        Me.Pic_Tan.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_Tan.TabStop = False
        Me.Pic_Tan.Visible = False
        '
        'Label11
        '
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(70, 350)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(290, 56)
        Me.Label11.Text = "Caller ID"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pic_Cid
        '
        Me.Pic_Cid.Image = Global.TelneVik.My.Resources.Resources.cid_iko
        Me.Pic_Cid.Location = New System.Drawing.Point(10, 350)
        Me.Pic_Cid.Name = "Pic_Cid"
        Me.Pic_Cid.Size = New System.Drawing.Size(56, 56)
        Me.Pic_Cid.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_Cid.TabStop = False
        Me.Pic_Cid.Visible = False
        '
        'Label12
        '
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(70, 418)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(290, 56)
        Me.Label12.Text = "Çıkış"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Pic_Ext
        '
        Me.Pic_Ext.Image = Global.TelneVik.My.Resources.Resources.ext_iko
        Me.Pic_Ext.Location = New System.Drawing.Point(10, 418)
        Me.Pic_Ext.Name = "Pic_Ext"
        Me.Pic_Ext.Size = New System.Drawing.Size(56, 56)
        Me.Pic_Ext.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_Ext.TabStop = False
        Me.Pic_Ext.Visible = False
        '
        'Btn_VardiyaAc
        '
        Me.Btn_VardiyaAc.Appearance.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_VardiyaAc.Appearance.Options.UseFont = True
        Me.Btn_VardiyaAc.Location = New System.Drawing.Point(10, 500)
        Me.Btn_VardiyaAc.Name = "Btn_VardiyaAc"
        Me.Btn_VardiyaAc.Size = New System.Drawing.Size(170, 50)
        Me.Btn_VardiyaAc.Text = "Vardiya Aç"
        '
        'Btn_VardiyaKapat
        '
        Me.Btn_VardiyaKapat.Appearance.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_VardiyaKapat.Appearance.Options.UseFont = True
        Me.Btn_VardiyaKapat.Location = New System.Drawing.Point(190, 500)
        Me.Btn_VardiyaKapat.Name = "Btn_VardiyaKapat"
        Me.Btn_VardiyaKapat.Size = New System.Drawing.Size(170, 50)
        Me.Btn_VardiyaKapat.Text = "Vardiya Kapat"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.TextBox1)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.TextBox2)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.dil_bayrak)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.ComboBox3)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.SimpleButton2)
        Me.Panel2.Controls.Add(Me.ButKlv1)
        Me.Panel2.Location = New System.Drawing.Point(400, 110)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(610, 360)
        Me.Panel2.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(10, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(250, 22)
        Me.Label2.Text = "Kullanıcı Kodu"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(10, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(250, 22)
        Me.Label3.Text = "Kullanıcı Şifresi"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 11.0!)
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(10, 170)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(250, 22)
        Me.Label4.Text = "Dil Seçimi"
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.TextBox1.Location = New System.Drawing.Point(10, 45)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(250, 33)
        Me.TextBox1.TabIndex = 0
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 16.0!)
        Me.TextBox2.Location = New System.Drawing.Point(10, 120)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox2.Size = New System.Drawing.Size(250, 33)
        Me.TextBox2.TabIndex = 1
        '
        'dil_bayrak
        '
        Me.dil_bayrak.Location = New System.Drawing.Point(10, 195)
        Me.dil_bayrak.Name = "dil_bayrak"
        Me.dil_bayrak.Size = New System.Drawing.Size(40, 28)
        Me.dil_bayrak.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.dil_bayrak.TabStop = False
        '
        'Label1
        '
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(60, 195)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 28)
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.ComboBox3.Location = New System.Drawing.Point(60, 195)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(200, 28)
        Me.ComboBox3.TabIndex = 2
        Me.ComboBox3.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(10, 250)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(250, 56)
        Me.Label5.Text = "Onayla"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Location = New System.Drawing.Point(10, 320)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(75, 23)
        Me.SimpleButton2.Visible = False
        '
        'ButKlv1
        '
        Me.ButKlv1.BackColor = System.Drawing.Color.Transparent
        Me.ButKlv1.Location = New System.Drawing.Point(285, 20)
        Me.ButKlv1.Name = "ButKlv1"
        Me.ButKlv1.Size = New System.Drawing.Size(315, 310)
        Me.ButKlv1.TabStop = False
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(930, 670)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 20)
        Me.Label13.Text = "Lisans"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Timer1
        '
        Me.Timer1.Interval = 60000
        '
        'ımageList1
        '
        Me.ımageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ımageList1.ImageSize = New System.Drawing.Size(40, 28)
        ' One flag per language (0 Azeri, 1 German, 2 French, 3 English, 4 Russian, 5 Turkish, 6 Arabic).
        Me.ımageList1.Images.AddRange(New System.Drawing.Image() {New System.Drawing.Bitmap(40, 28), New System.Drawing.Bitmap(40, 28), New System.Drawing.Bitmap(40, 28), New System.Drawing.Bitmap(40, 28), New System.Drawing.Bitmap(40, 28), New System.Drawing.Bitmap(40, 28), New System.Drawing.Bitmap(40, 28)})
        '
        'Ana
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1024, 700)
        Me.Controls.Add(Me.Panel1)
        Me.KeyPreview = True
        Me.Name = "Ana"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TelneVik"
        Me.EyazPanel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

End Class
