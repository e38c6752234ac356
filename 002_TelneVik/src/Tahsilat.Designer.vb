Partial Class Tahsilat
    Inherits System.Windows.Forms.Form

    ' Controls Tahsilat's code uses that no file declared.
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Dot_Bas As System.Windows.Forms.CheckBox
    Friend WithEvents Laz_Bas As System.Windows.Forms.CheckBox
    Friend WithEvents Dot_BS As eyaz.Tsayi
    Friend WithEvents Laz_BS As eyaz.Tsayi
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.EyazPanel1 = New eyaz.eyazPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Lbl_CariBakiye = New System.Windows.Forms.Label()
        Me.Cari_Sec = New DevExpress.XtraEditors.PictureEdit()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.EyazPanel2 = New eyaz.eyazPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.L_Tutar = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.L_Odenen = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.L_Kalan = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox2 = New eyaz.Tmetin()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PNL_Fatura = New System.Windows.Forms.Panel()
        Me.RB_Fis = New System.Windows.Forms.RadioButton()
        Me.RB_Fatura = New System.Windows.Forms.RadioButton()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.NakitGrup = New eyaz.eyazPanel()
        Me.LannolixPanel1 = New eyaz.eyazPanel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Tsayi1 = New eyaz.Tsayi()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.EyazPanel5 = New eyaz.eyazPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.EyazPanel3 = New eyaz.eyazPanel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Tsayi4 = New eyaz.Tsayi()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.EyazPanel4 = New eyaz.eyazPanel()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Tsayi9 = New eyaz.Tsayi()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.EyazPanel6 = New eyaz.eyazPanel()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Tsayi6 = New eyaz.Tsayi()
        Me.EyazPanel9 = New eyaz.eyazPanel()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Tsayi10 = New eyaz.Tsayi()
        Me.EyazPanel8 = New eyaz.eyazPanel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Tsayi7 = New eyaz.Tsayi()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Tsayi8 = New eyaz.Tsayi()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Tsayi11 = New eyaz.Tsayi()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Dot_Bas = New System.Windows.Forms.CheckBox()
        Me.Dot_BS = New eyaz.Tsayi()
        Me.Laz_Bas = New System.Windows.Forms.CheckBox()
        Me.Laz_BS = New eyaz.Tsayi()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.EyazPanel7 = New eyaz.eyazPanel()
        Me.EyazPanel10 = New eyaz.eyazPanel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.EyazPanel11 = New eyaz.eyazPanel()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.FlyoutPanel1 = New DevExpress.Utils.FlyoutPanel()
        Me.FlyoutPanelControl1 = New DevExpress.Utils.FlyoutPanelControl()
        Me.pcbLira200 = New DevExpress.XtraEditors.PictureEdit()
        Me.pcbLira100 = New DevExpress.XtraEditors.PictureEdit()
        Me.pcbLira50 = New DevExpress.XtraEditors.PictureEdit()
        Me.pcbLira20 = New DevExpress.XtraEditors.PictureEdit()
        Me.pcbLira10 = New DevExpress.XtraEditors.PictureEdit()
        Me.pcbLira5 = New DevExpress.XtraEditors.PictureEdit()
        Me.btnPcbVazgec = New DevExpress.XtraEditors.SimpleButton()
        Me.Klavyenumpadsiz1 = New TelneVik.klavyenumpadsiz()
        Me.EyazPanel1.SuspendLayout()
        Me.EyazPanel2.SuspendLayout()
        Me.PNL_Fatura.SuspendLayout()
        Me.NakitGrup.SuspendLayout()
        Me.LannolixPanel1.SuspendLayout()
        Me.EyazPanel5.SuspendLayout()
        Me.EyazPanel3.SuspendLayout()
        Me.EyazPanel4.SuspendLayout()
        Me.EyazPanel6.SuspendLayout()
        Me.EyazPanel9.SuspendLayout()
        Me.EyazPanel8.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.EyazPanel7.SuspendLayout()
        Me.EyazPanel10.SuspendLayout()
        Me.EyazPanel11.SuspendLayout()
        Me.FlyoutPanel1.SuspendLayout()
        Me.FlyoutPanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'EyazPanel1
        '
        Me.EyazPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.EyazPanel1.Controls.Add(Me.Label1)
        Me.EyazPanel1.Controls.Add(Me.Label17)
        Me.EyazPanel1.Controls.Add(Me.Cari_Sec)
        Me.EyazPanel1.Controls.Add(Me.Lbl_CariBakiye)
        Me.EyazPanel1.Controls.Add(Me.Label38)
        Me.EyazPanel1.Controls.Add(Me.Label3)
        Me.EyazPanel1.Controls.Add(Me.PictureBox1)
        Me.EyazPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.EyazPanel1.Name = "EyazPanel1"
        Me.EyazPanel1.Size = New System.Drawing.Size(1000, 60)
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.TelneVik.My.Resources.Resources.e_yaz_logo
        Me.PictureBox1.Location = New System.Drawing.Point(10, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(150, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 16!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(170, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(190, 30)
        Me.Label3.Text = "TAHSİLAT"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Bold)
        Me.Label38.ForeColor = System.Drawing.Color.White
        Me.Label38.Location = New System.Drawing.Point(370, 6)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(330, 26)
        Me.Label38.Text = ""
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_CariBakiye
        '
        Me.Lbl_CariBakiye.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Lbl_CariBakiye.ForeColor = System.Drawing.Color.Gainsboro
        Me.Lbl_CariBakiye.Location = New System.Drawing.Point(370, 32)
        Me.Lbl_CariBakiye.Name = "Lbl_CariBakiye"
        Me.Lbl_CariBakiye.Size = New System.Drawing.Size(330, 22)
        Me.Lbl_CariBakiye.Text = ""
        Me.Lbl_CariBakiye.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Cari_Sec
        '
        Me.Cari_Sec.BackColor = System.Drawing.Color.Gray
        Me.Cari_Sec.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cari_Sec.Image = Global.TelneVik.My.Resources.Resources.cr_bul
        Me.Cari_Sec.Location = New System.Drawing.Point(705, 10)
        Me.Cari_Sec.Name = "Cari_Sec"
        Me.Cari_Sec.Size = New System.Drawing.Size(40, 40)
        Me.Cari_Sec.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 14!, System.Drawing.FontStyle.Bold)
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(755, 15)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(90, 30)
        Me.Label17.Text = "İADE"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label17.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(855, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(135, 30)
        Me.Label1.Text = ""
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'EyazPanel2
        '
        Me.EyazPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.EyazPanel2.Controls.Add(Me.L_Kalan)
        Me.EyazPanel2.Controls.Add(Me.Label2)
        Me.EyazPanel2.Controls.Add(Me.L_Odenen)
        Me.EyazPanel2.Controls.Add(Me.Label7)
        Me.EyazPanel2.Controls.Add(Me.L_Tutar)
        Me.EyazPanel2.Controls.Add(Me.Label5)
        Me.EyazPanel2.Location = New System.Drawing.Point(10, 70)
        Me.EyazPanel2.Name = "EyazPanel2"
        Me.EyazPanel2.Size = New System.Drawing.Size(320, 170)
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(10, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 40)
        Me.Label5.Text = "Tutar"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Tutar
        '
        Me.L_Tutar.Font = New System.Drawing.Font("Tahoma", 20!, System.Drawing.FontStyle.Bold)
        Me.L_Tutar.ForeColor = System.Drawing.Color.White
        Me.L_Tutar.Location = New System.Drawing.Point(100, 10)
        Me.L_Tutar.Name = "L_Tutar"
        Me.L_Tutar.Size = New System.Drawing.Size(210, 40)
        Me.L_Tutar.Text = "0.00"
        Me.L_Tutar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(10, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 40)
        Me.Label7.Text = "Ödenen"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Odenen
        '
        Me.L_Odenen.Font = New System.Drawing.Font("Tahoma", 20!, System.Drawing.FontStyle.Bold)
        Me.L_Odenen.ForeColor = System.Drawing.Color.White
        Me.L_Odenen.Location = New System.Drawing.Point(100, 62)
        Me.L_Odenen.Name = "L_Odenen"
        Me.L_Odenen.Size = New System.Drawing.Size(210, 40)
        Me.L_Odenen.Text = "0.00"
        Me.L_Odenen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(10, 114)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 40)
        Me.Label2.Text = "Kalan"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_Kalan
        '
        Me.L_Kalan.Font = New System.Drawing.Font("Tahoma", 20!, System.Drawing.FontStyle.Bold)
        Me.L_Kalan.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.L_Kalan.Location = New System.Drawing.Point(100, 114)
        Me.L_Kalan.Name = "L_Kalan"
        Me.L_Kalan.Size = New System.Drawing.Size(210, 40)
        Me.L_Kalan.Text = "0.00"
        Me.L_Kalan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.ListBox1.HorizontalScrollbar = True
        Me.ListBox1.IntegralHeight = False
        Me.ListBox1.Location = New System.Drawing.Point(10, 250)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(320, 150)
        '
        'Label13
        '
        ' The note box sits below the on-screen keyboard, which Load places at (0, 190).
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(10, 520)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(290, 22)
        Me.Label13.Text = "Açıklama"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox2.Location = New System.Drawing.Point(10, 544)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(285, 28)
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = Global.TelneVik.My.Resources.Resources.keyboard
        Me.PictureBox4.Location = New System.Drawing.Point(302, 544)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(28, 28)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox4.TabStop = False
        '
        'PNL_Fatura
        '
        Me.PNL_Fatura.BackColor = System.Drawing.Color.Gainsboro
        Me.PNL_Fatura.Controls.Add(Me.RB_Fatura)
        Me.PNL_Fatura.Controls.Add(Me.RB_Fis)
        Me.PNL_Fatura.Location = New System.Drawing.Point(10, 408)
        Me.PNL_Fatura.Name = "PNL_Fatura"
        Me.PNL_Fatura.Size = New System.Drawing.Size(320, 36)
        '
        'RB_Fis
        '
        Me.RB_Fis.Font = New System.Drawing.Font("Tahoma", 11!, System.Drawing.FontStyle.Bold)
        Me.RB_Fis.Location = New System.Drawing.Point(10, 6)
        Me.RB_Fis.Name = "RB_Fis"
        Me.RB_Fis.Size = New System.Drawing.Size(130, 24)
        Me.RB_Fis.Text = "Satış Fişi"
        '
        'RB_Fatura
        '
        Me.RB_Fatura.Font = New System.Drawing.Font("Tahoma", 11!, System.Drawing.FontStyle.Bold)
        Me.RB_Fatura.Location = New System.Drawing.Point(160, 6)
        Me.RB_Fatura.Name = "RB_Fatura"
        Me.RB_Fatura.Size = New System.Drawing.Size(130, 24)
        Me.RB_Fatura.Text = "Fatura"
        '
        'Label50
        '
        Me.Label50.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label50.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Location = New System.Drawing.Point(10, 452)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(110, 26)
        Me.Label50.Text = "Teslim Eden :"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label52
        '
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label52.ForeColor = System.Drawing.Color.Black
        Me.Label52.Location = New System.Drawing.Point(120, 452)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(210, 26)
        Me.Label52.Text = ""
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NakitGrup
        '
        Me.NakitGrup.BackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.NakitGrup.Controls.Add(Me.LannolixPanel1)
        Me.NakitGrup.Location = New System.Drawing.Point(340, 70)
        Me.NakitGrup.Name = "NakitGrup"
        Me.NakitGrup.Size = New System.Drawing.Size(330, 130)
        '
        'LannolixPanel1
        '
        Me.LannolixPanel1.BackgroundImage = Global.TelneVik.My.Resources.Resources.TL_Tahsil
        Me.LannolixPanel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.LannolixPanel1.Controls.Add(Me.EyazPanel5)
        Me.LannolixPanel1.Controls.Add(Me.Label8)
        Me.LannolixPanel1.Controls.Add(Me.Label4)
        Me.LannolixPanel1.Controls.Add(Me.Tsayi1)
        Me.LannolixPanel1.Controls.Add(Me.Label16)
        Me.LannolixPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LannolixPanel1.Name = "LannolixPanel1"
        Me.LannolixPanel1.Size = New System.Drawing.Size(330, 130)
        '
        'Label16
        '
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Bold)
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(10, 6)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(310, 26)
        Me.Label16.Text = "TL Tahsilatı [F9]"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tsayi1
        '
        Me.Tsayi1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Tsayi1.Location = New System.Drawing.Point(10, 38)
        Me.Tsayi1.Name = "Tsayi1"
        Me.Tsayi1.Size = New System.Drawing.Size(200, 32)
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 11!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(220, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 32)
        Me.Label4.Text = "Ekle"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 11!, System.Drawing.FontStyle.Bold)
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(10, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(200, 38)
        Me.Label8.Text = "Kalanı Nakit Al"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EyazPanel5
        '
        Me.EyazPanel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.EyazPanel5.BackgroundImage = Global.TelneVik.My.Resources.Resources.nakit
        Me.EyazPanel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.EyazPanel5.Controls.Add(Me.Label6)
        Me.EyazPanel5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EyazPanel5.Location = New System.Drawing.Point(220, 80)
        Me.EyazPanel5.Name = "EyazPanel5"
        Me.EyazPanel5.Size = New System.Drawing.Size(100, 38)
        '
        'Label6
        '
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 11!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Banknot"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EyazPanel3
        '
        Me.EyazPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(166, Byte), Integer))
        Me.EyazPanel3.BackgroundImage = Global.TelneVik.My.Resources.Resources.BANK_Tahsil
        Me.EyazPanel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.EyazPanel3.Controls.Add(Me.Label59)
        Me.EyazPanel3.Controls.Add(Me.Label9)
        Me.EyazPanel3.Controls.Add(Me.Tsayi4)
        Me.EyazPanel3.Controls.Add(Me.Label27)
        Me.EyazPanel3.Location = New System.Drawing.Point(340, 210)
        Me.EyazPanel3.Name = "EyazPanel3"
        Me.EyazPanel3.Size = New System.Drawing.Size(330, 100)
        '
        'Label27
        '
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 11!, System.Drawing.FontStyle.Bold)
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(10, 4)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(310, 26)
        Me.Label27.Text = "Kredi Kartı 1"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tsayi4
        '
        Me.Tsayi4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Tsayi4.Location = New System.Drawing.Point(10, 32)
        Me.Tsayi4.Name = "Tsayi4"
        Me.Tsayi4.Size = New System.Drawing.Size(200, 32)
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 10!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(220, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 32)
        Me.Label9.Text = "Kalanı [F10]"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label59
        '
        Me.Label59.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label59.Font = New System.Drawing.Font("Tahoma", 10!, System.Drawing.FontStyle.Bold)
        Me.Label59.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label59.Location = New System.Drawing.Point(10, 70)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(310, 24)
        Me.Label59.Tag = "-1"
        Me.Label59.Text = "TEK"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'EyazPanel4
        '
        Me.EyazPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(166, Byte), Integer))
        Me.EyazPanel4.BackgroundImage = Global.TelneVik.My.Resources.Resources.BANK_Tahsil
        Me.EyazPanel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.EyazPanel4.Controls.Add(Me.Label58)
        Me.EyazPanel4.Controls.Add(Me.Label12)
        Me.EyazPanel4.Controls.Add(Me.Tsayi9)
        Me.EyazPanel4.Controls.Add(Me.Label46)
        Me.EyazPanel4.Location = New System.Drawing.Point(340, 320)
        Me.EyazPanel4.Name = "EyazPanel4"
        Me.EyazPanel4.Size = New System.Drawing.Size(330, 100)
        '
        'Label46
        '
        Me.Label46.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 11!, System.Drawing.FontStyle.Bold)
        Me.Label46.ForeColor = System.Drawing.Color.White
        Me.Label46.Location = New System.Drawing.Point(10, 4)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(310, 26)
        Me.Label46.Text = "Kredi Kartı 2"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tsayi9
        '
        Me.Tsayi9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Tsayi9.Location = New System.Drawing.Point(10, 32)
        Me.Tsayi9.Name = "Tsayi9"
        Me.Tsayi9.Size = New System.Drawing.Size(200, 32)
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(120, Byte), Integer))
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 10!, System.Drawing.FontStyle.Bold)
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(220, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 32)
        Me.Label12.Text = "Kalanı"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label58
        '
        Me.Label58.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label58.Font = New System.Drawing.Font("Tahoma", 10!, System.Drawing.FontStyle.Bold)
        Me.Label58.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label58.Location = New System.Drawing.Point(10, 70)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(310, 24)
        Me.Label58.Tag = "-1"
        Me.Label58.Text = "TEK"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'EyazPanel6
        '
        Me.EyazPanel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(120, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.EyazPanel6.BackgroundImage = Global.TelneVik.My.Resources.Resources.Puan_Tahsil
        Me.EyazPanel6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.EyazPanel6.Controls.Add(Me.Tsayi6)
        Me.EyazPanel6.Controls.Add(Me.Label43)
        Me.EyazPanel6.Controls.Add(Me.Label34)
        Me.EyazPanel6.Location = New System.Drawing.Point(340, 430)
        Me.EyazPanel6.Name = "EyazPanel6"
        Me.EyazPanel6.Size = New System.Drawing.Size(330, 72)
        '
        'Label34
        '
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 11!, System.Drawing.FontStyle.Bold)
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Location = New System.Drawing.Point(10, 4)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(150, 24)
        Me.Label34.Text = "Puan ile Öde"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 11!, System.Drawing.FontStyle.Bold)
        Me.Label43.ForeColor = System.Drawing.Color.White
        Me.Label43.Location = New System.Drawing.Point(170, 4)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(150, 24)
        Me.Label43.Text = "0"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Tsayi6
        '
        Me.Tsayi6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Tsayi6.Location = New System.Drawing.Point(10, 32)
        Me.Tsayi6.Name = "Tsayi6"
        Me.Tsayi6.Size = New System.Drawing.Size(310, 32)
        '
        'EyazPanel9
        '
        Me.EyazPanel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(160, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.EyazPanel9.Controls.Add(Me.Tsayi10)
        Me.EyazPanel9.Controls.Add(Me.Label49)
        Me.EyazPanel9.Controls.Add(Me.Label48)
        Me.EyazPanel9.Location = New System.Drawing.Point(340, 512)
        Me.EyazPanel9.Name = "EyazPanel9"
        Me.EyazPanel9.Size = New System.Drawing.Size(330, 78)
        '
        'Label48
        '
        Me.Label48.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 11!, System.Drawing.FontStyle.Bold)
        Me.Label48.ForeColor = System.Drawing.Color.White
        Me.Label48.Location = New System.Drawing.Point(10, 4)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(200, 24)
        Me.Label48.Text = "Veresiye (Kalanı)"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.Font = New System.Drawing.Font("Tahoma", 11!, System.Drawing.FontStyle.Bold)
        Me.Label49.ForeColor = System.Drawing.Color.White
        Me.Label49.Location = New System.Drawing.Point(210, 4)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(110, 24)
        Me.Label49.Text = "Mal Borcu"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label49.Visible = False
        '
        'Tsayi10
        '
        Me.Tsayi10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Tsayi10.Location = New System.Drawing.Point(10, 34)
        Me.Tsayi10.Name = "Tsayi10"
        Me.Tsayi10.Size = New System.Drawing.Size(310, 32)
        '
        'EyazPanel8
        '
        Me.EyazPanel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(34, Byte), Integer))
        Me.EyazPanel8.BackgroundImage = Global.TelneVik.My.Resources.Resources.indirimpan
        Me.EyazPanel8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.EyazPanel8.Controls.Add(Me.Label57)
        Me.EyazPanel8.Controls.Add(Me.Label53)
        Me.EyazPanel8.Controls.Add(Me.Tsayi11)
        Me.EyazPanel8.Controls.Add(Me.Label56)
        Me.EyazPanel8.Controls.Add(Me.Label36)
        Me.EyazPanel8.Controls.Add(Me.Tsayi8)
        Me.EyazPanel8.Controls.Add(Me.Label35)
        Me.EyazPanel8.Controls.Add(Me.Tsayi7)
        Me.EyazPanel8.Controls.Add(Me.Label29)
        Me.EyazPanel8.Controls.Add(Me.Label31)
        Me.EyazPanel8.Location = New System.Drawing.Point(680, 70)
        Me.EyazPanel8.Name = "EyazPanel8"
        Me.EyazPanel8.Size = New System.Drawing.Size(310, 170)
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Tahoma", 11!, System.Drawing.FontStyle.Bold)
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(10, 4)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(290, 24)
        Me.Label31.Text = "İndirim / Yuvarlama"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 10!, System.Drawing.FontStyle.Bold)
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(10, 34)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(125, 32)
        Me.Label29.Text = "İndirim Tutarı"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tsayi7
        '
        Me.Tsayi7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Tsayi7.Location = New System.Drawing.Point(140, 34)
        Me.Tsayi7.Name = "Tsayi7"
        Me.Tsayi7.Size = New System.Drawing.Size(160, 32)
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 10!, System.Drawing.FontStyle.Bold)
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Location = New System.Drawing.Point(10, 74)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(125, 32)
        Me.Label35.Text = "Hedef Tutar"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tsayi8
        '
        Me.Tsayi8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Tsayi8.Location = New System.Drawing.Point(140, 74)
        Me.Tsayi8.Name = "Tsayi8"
        Me.Tsayi8.Size = New System.Drawing.Size(115, 32)
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 14!, System.Drawing.FontStyle.Bold)
        Me.Label36.ForeColor = System.Drawing.Color.White
        Me.Label36.Location = New System.Drawing.Point(260, 74)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(40, 32)
        Me.Label36.Text = "="
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label56
        '
        Me.Label56.Font = New System.Drawing.Font("Tahoma", 10!, System.Drawing.FontStyle.Bold)
        Me.Label56.ForeColor = System.Drawing.Color.White
        Me.Label56.Location = New System.Drawing.Point(10, 114)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(125, 32)
        Me.Label56.Text = "İndirim %"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tsayi11
        '
        Me.Tsayi11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Tsayi11.Location = New System.Drawing.Point(140, 114)
        Me.Tsayi11.Name = "Tsayi11"
        Me.Tsayi11.Size = New System.Drawing.Size(90, 32)
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.Label53.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label53.Font = New System.Drawing.Font("Tahoma", 14!, System.Drawing.FontStyle.Bold)
        Me.Label53.ForeColor = System.Drawing.Color.White
        Me.Label53.Location = New System.Drawing.Point(235, 114)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(30, 32)
        Me.Label53.Text = "-"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.FromArgb(CType(CType(180, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(20, Byte), Integer))
        Me.Label57.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label57.Font = New System.Drawing.Font("Tahoma", 14!, System.Drawing.FontStyle.Bold)
        Me.Label57.ForeColor = System.Drawing.Color.White
        Me.Label57.Location = New System.Drawing.Point(270, 114)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(30, 32)
        Me.Label57.Text = "+"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckBox3
        '
        Me.CheckBox3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.CheckBox3.Location = New System.Drawing.Point(680, 248)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(310, 24)
        Me.CheckBox3.Text = "Açık Hesap (Veresiye)"
        '
        'CheckBox5
        '
        Me.CheckBox5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.CheckBox5.Location = New System.Drawing.Point(680, 274)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(310, 24)
        Me.CheckBox5.Text = "Yazarkasaya Gönder"
        '
        'CheckBox1
        '
        Me.CheckBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.CheckBox1.Location = New System.Drawing.Point(680, 300)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(310, 24)
        Me.CheckBox1.Text = "Onayda Yazdır"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox4)
        Me.GroupBox1.Controls.Add(Me.CheckBox2)
        Me.GroupBox1.Controls.Add(Me.Laz_BS)
        Me.GroupBox1.Controls.Add(Me.Laz_Bas)
        Me.GroupBox1.Controls.Add(Me.Dot_BS)
        Me.GroupBox1.Controls.Add(Me.Dot_Bas)
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.GroupBox1.Location = New System.Drawing.Point(680, 326)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(310, 112)
        Me.GroupBox1.Text = "Yazdırma"
        Me.GroupBox1.Visible = False
        '
        'Dot_Bas
        '
        Me.Dot_Bas.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Dot_Bas.Location = New System.Drawing.Point(10, 22)
        Me.Dot_Bas.Name = "Dot_Bas"
        Me.Dot_Bas.Size = New System.Drawing.Size(170, 24)
        Me.Dot_Bas.Text = "Nokta Vuruşlu"
        '
        'Dot_BS
        '
        Me.Dot_BS.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Dot_BS.Location = New System.Drawing.Point(190, 20)
        Me.Dot_BS.Name = "Dot_BS"
        Me.Dot_BS.Size = New System.Drawing.Size(60, 26)
        '
        'Laz_Bas
        '
        Me.Laz_Bas.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Laz_Bas.Location = New System.Drawing.Point(10, 52)
        Me.Laz_Bas.Name = "Laz_Bas"
        Me.Laz_Bas.Size = New System.Drawing.Size(170, 24)
        Me.Laz_Bas.Text = "Lazer / Grafik"
        '
        'Laz_BS
        '
        Me.Laz_BS.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Laz_BS.Location = New System.Drawing.Point(190, 50)
        Me.Laz_BS.Name = "Laz_BS"
        Me.Laz_BS.Size = New System.Drawing.Size(60, 26)
        '
        'CheckBox2
        '
        Me.CheckBox2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.CheckBox2.Location = New System.Drawing.Point(10, 82)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(140, 24)
        Me.CheckBox2.Text = "Kalem Birleştir"
        '
        'CheckBox4
        '
        Me.CheckBox4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.CheckBox4.Location = New System.Drawing.Point(155, 82)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox4.Text = "Ön İzle"
        '
        'EyazPanel7
        '
        Me.EyazPanel7.BackColor = System.Drawing.Color.White
        Me.EyazPanel7.Controls.Add(Me.EyazPanel11)
        Me.EyazPanel7.Controls.Add(Me.EyazPanel10)
        Me.EyazPanel7.Location = New System.Drawing.Point(680, 446)
        Me.EyazPanel7.Name = "EyazPanel7"
        Me.EyazPanel7.Size = New System.Drawing.Size(310, 144)
        '
        'EyazPanel10
        '
        Me.EyazPanel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.EyazPanel10.BackgroundImage = Global.TelneVik.My.Resources.Resources.Tahsil_Onay
        Me.EyazPanel10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.EyazPanel10.Controls.Add(Me.Label14)
        Me.EyazPanel10.Controls.Add(Me.PictureBox2)
        Me.EyazPanel10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EyazPanel10.Location = New System.Drawing.Point(0, 0)
        Me.EyazPanel10.Name = "EyazPanel10"
        Me.EyazPanel10.Size = New System.Drawing.Size(150, 144)
        '
        'PictureBox2
        '
        ' The panel and its caption are the button (their Click is handled); the picture stays hidden.
        Me.PictureBox2.Location = New System.Drawing.Point(45, 20)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(60, 60)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'Label14
        '
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Bold)
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(150, 50)
        Me.Label14.Text = "ONAYLA [F8]"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EyazPanel11
        '
        Me.EyazPanel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.EyazPanel11.BackgroundImage = Global.TelneVik.My.Resources.Resources.Tahsil_Cikis
        Me.EyazPanel11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.EyazPanel11.Controls.Add(Me.Label15)
        Me.EyazPanel11.Controls.Add(Me.PictureBox3)
        Me.EyazPanel11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.EyazPanel11.Location = New System.Drawing.Point(160, 0)
        Me.EyazPanel11.Name = "EyazPanel11"
        Me.EyazPanel11.Size = New System.Drawing.Size(150, 144)
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(45, 20)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(60, 60)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Visible = False
        '
        'Label15
        '
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Bold)
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(150, 50)
        Me.Label15.Text = "VAZGEÇ"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FlyoutPanel1
        '
        Me.FlyoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FlyoutPanel1.Controls.Add(Me.FlyoutPanelControl1)
        Me.FlyoutPanel1.Location = New System.Drawing.Point(298, 81)
        Me.FlyoutPanel1.Name = "FlyoutPanel1"
        Me.FlyoutPanel1.Size = New System.Drawing.Size(429, 399)
        '
        'FlyoutPanelControl1
        '
        Me.FlyoutPanelControl1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.FlyoutPanelControl1.Controls.Add(Me.btnPcbVazgec)
        Me.FlyoutPanelControl1.Controls.Add(Me.pcbLira5)
        Me.FlyoutPanelControl1.Controls.Add(Me.pcbLira10)
        Me.FlyoutPanelControl1.Controls.Add(Me.pcbLira20)
        Me.FlyoutPanelControl1.Controls.Add(Me.pcbLira50)
        Me.FlyoutPanelControl1.Controls.Add(Me.pcbLira100)
        Me.FlyoutPanelControl1.Controls.Add(Me.pcbLira200)
        Me.FlyoutPanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlyoutPanelControl1.Name = "FlyoutPanelControl1"
        Me.FlyoutPanelControl1.Size = New System.Drawing.Size(429, 399)
        '
        'pcbLira200
        '
        Me.pcbLira200.BackColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.pcbLira200.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pcbLira200.Image = Global.TelneVik.My.Resources.Resources.lira_200
        Me.pcbLira200.Location = New System.Drawing.Point(10, 10)
        Me.pcbLira200.Name = "pcbLira200"
        Me.pcbLira200.Size = New System.Drawing.Size(199, 100)
        Me.pcbLira200.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'pcbLira100
        '
        Me.pcbLira100.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pcbLira100.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pcbLira100.Image = Global.TelneVik.My.Resources.Resources.lira_100
        Me.pcbLira100.Location = New System.Drawing.Point(220, 10)
        Me.pcbLira100.Name = "pcbLira100"
        Me.pcbLira100.Size = New System.Drawing.Size(199, 100)
        Me.pcbLira100.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'pcbLira50
        '
        Me.pcbLira50.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.pcbLira50.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pcbLira50.Image = Global.TelneVik.My.Resources.Resources.lira_50
        Me.pcbLira50.Location = New System.Drawing.Point(10, 120)
        Me.pcbLira50.Name = "pcbLira50"
        Me.pcbLira50.Size = New System.Drawing.Size(199, 100)
        Me.pcbLira50.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'pcbLira20
        '
        Me.pcbLira20.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.pcbLira20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pcbLira20.Image = Global.TelneVik.My.Resources.Resources.lira_20
        Me.pcbLira20.Location = New System.Drawing.Point(220, 120)
        Me.pcbLira20.Name = "pcbLira20"
        Me.pcbLira20.Size = New System.Drawing.Size(199, 100)
        Me.pcbLira20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'pcbLira10
        '
        Me.pcbLira10.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.pcbLira10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pcbLira10.Image = Global.TelneVik.My.Resources.Resources.lira_10
        Me.pcbLira10.Location = New System.Drawing.Point(10, 230)
        Me.pcbLira10.Name = "pcbLira10"
        Me.pcbLira10.Size = New System.Drawing.Size(199, 100)
        Me.pcbLira10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'pcbLira5
        '
        Me.pcbLira5.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.pcbLira5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pcbLira5.Image = Global.TelneVik.My.Resources.Resources.lira_5
        Me.pcbLira5.Location = New System.Drawing.Point(220, 230)
        Me.pcbLira5.Name = "pcbLira5"
        Me.pcbLira5.Size = New System.Drawing.Size(199, 100)
        Me.pcbLira5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'btnPcbVazgec
        '
        Me.btnPcbVazgec.Font = New System.Drawing.Font("Tahoma", 12!, System.Drawing.FontStyle.Bold)
        Me.btnPcbVazgec.Location = New System.Drawing.Point(10, 340)
        Me.btnPcbVazgec.Name = "btnPcbVazgec"
        Me.btnPcbVazgec.Size = New System.Drawing.Size(409, 48)
        Me.btnPcbVazgec.Text = "Vazgeç"
        '
        'Klavyenumpadsiz1
        '
        Me.Klavyenumpadsiz1.Location = New System.Drawing.Point(0, 190)
        Me.Klavyenumpadsiz1.Name = "Klavyenumpadsiz1"
        Me.Klavyenumpadsiz1.Size = New System.Drawing.Size(1000, 328)
        Me.Klavyenumpadsiz1.Visible = False
        '
        'Tahsilat
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.Controls.Add(Me.Klavyenumpadsiz1)
        Me.Controls.Add(Me.FlyoutPanel1)
        Me.Controls.Add(Me.EyazPanel7)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.CheckBox5)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.EyazPanel8)
        Me.Controls.Add(Me.EyazPanel9)
        Me.Controls.Add(Me.EyazPanel6)
        Me.Controls.Add(Me.EyazPanel4)
        Me.Controls.Add(Me.EyazPanel3)
        Me.Controls.Add(Me.NakitGrup)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.PNL_Fatura)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.EyazPanel2)
        Me.Controls.Add(Me.EyazPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Tahsilat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tahsilat"
        Me.FlyoutPanelControl1.ResumeLayout(False)
        Me.FlyoutPanel1.ResumeLayout(False)
        Me.EyazPanel11.ResumeLayout(False)
        Me.EyazPanel10.ResumeLayout(False)
        Me.EyazPanel7.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.EyazPanel8.ResumeLayout(False)
        Me.EyazPanel9.ResumeLayout(False)
        Me.EyazPanel6.ResumeLayout(False)
        Me.EyazPanel4.ResumeLayout(False)
        Me.EyazPanel3.ResumeLayout(False)
        Me.EyazPanel5.ResumeLayout(False)
        Me.LannolixPanel1.ResumeLayout(False)
        Me.NakitGrup.ResumeLayout(False)
        Me.PNL_Fatura.ResumeLayout(False)
        Me.EyazPanel2.ResumeLayout(False)
        Me.EyazPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

End Class
