<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Satis
    Inherits System.Windows.Forms.Form

    ' Controls and the flag Satis's code and Tahsilat (GELEN.SW) use that no file declared.
    Friend WithEvents P_Aski As System.Windows.Forms.PictureBox
    Friend WithEvents P_Biptal As System.Windows.Forms.PictureBox
    Friend WithEvents P_Uiptal As System.Windows.Forms.PictureBox
    Friend WithEvents P_Exit As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents SimpleButton8 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButPan1 As TelneVik.ButPan
    Public SW As Boolean = False

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.XGrid1 = New eyaz.XGrid()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.P_Aski = New System.Windows.Forms.PictureBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.P_Biptal = New System.Windows.Forms.PictureBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.P_Uiptal = New System.Windows.Forms.PictureBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.P_Exit = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Pic_HspH = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.DGVS = New System.Windows.Forms.DataGridView()
        Me.ButPan1 = New TelneVik.ButPan()
        Me.btn_TeklifYaz = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton8 = New DevExpress.XtraEditors.SimpleButton()
        Me.Panel2.SuspendLayout()
        CType(Me.DGVS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(10, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(380, 32)
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 14.0!)
        Me.TextBox1.Location = New System.Drawing.Point(400, 10)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(160, 30)
        Me.TextBox1.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(565, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(145, 32)
        Me.Label2.Text = "F5 Yeni Müşteri"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox3.Location = New System.Drawing.Point(10, 50)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(80, 34)
        Me.TextBox3.TabIndex = 1
        Me.TextBox3.Text = "1"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox2.Location = New System.Drawing.Point(100, 50)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(400, 34)
        Me.TextBox2.TabIndex = 0
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.ComboBox2.Location = New System.Drawing.Point(510, 53)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(200, 28)
        Me.ComboBox2.TabIndex = 2
        '
        'XGrid1
        '
        Me.XGrid1.BackColor = System.Drawing.Color.White
        Me.XGrid1.GridView1.Columns.AddVisible("a_sira", "Sıra").Width = 40
        Me.XGrid1.GridView1.Columns.AddVisible("a_barkod", "Barkod").Width = 120
        Me.XGrid1.GridView1.Columns.AddVisible("a_adi", "Ürün").Width = 200
        Me.XGrid1.GridView1.Columns.AddVisible("a_mik", "Miktar").Width = 60
        Me.XGrid1.GridView1.Columns.AddVisible("a_fiyat", "Fiyat").Width = 80
        Me.XGrid1.GridView1.Columns.AddVisible("a_iskoran", "İsk. %").Width = 60
        Me.XGrid1.GridView1.Columns.AddVisible("a_net", "Tutar").Width = 90
        Me.XGrid1.Location = New System.Drawing.Point(10, 92)
        Me.XGrid1.Name = "XGrid1"
        Me.XGrid1.Size = New System.Drawing.Size(700, 290)
        Me.XGrid1.TabIndex = 4
        '
        'ButPan1: the group buttons (jet_grup's groups, then their items)
        '
        Me.ButPan1.Location = New System.Drawing.Point(10, 390)
        Me.ButPan1.Name = "ButPan1"
        '
        'btn_TeklifYaz
        '
        Me.btn_TeklifYaz.Location = New System.Drawing.Point(720, 190)
        Me.btn_TeklifYaz.Name = "btn_TeklifYaz"
        Me.btn_TeklifYaz.Size = New System.Drawing.Size(145, 60)
        Me.btn_TeklifYaz.Text = "Teklif Yaz"
        '
        'SimpleButton8
        '
        Me.SimpleButton8.Location = New System.Drawing.Point(869, 190)
        Me.SimpleButton8.Name = "SimpleButton8"
        Me.SimpleButton8.Size = New System.Drawing.Size(145, 60)
        Me.SimpleButton8.Text = "Taksitli Satış"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 10.0!)
        Me.Label3.Location = New System.Drawing.Point(10, 890)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 24)
        Me.Label3.Text = "Kalem / Fiş"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label18.Location = New System.Drawing.Point(100, 890)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(40, 24)
        Me.Label18.Text = "0"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label19.Location = New System.Drawing.Point(140, 890)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(40, 24)
        Me.Label19.Text = "0"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'P_Aski
        '
        Me.P_Aski.Cursor = System.Windows.Forms.Cursors.Hand
        Me.P_Aski.Image = Global.TelneVik.My.Resources.Resources.askial
        Me.P_Aski.Location = New System.Drawing.Point(200, 890)
        Me.P_Aski.Name = "P_Aski"
        Me.P_Aski.Size = New System.Drawing.Size(48, 48)
        Me.P_Aski.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.P_Aski.TabStop = False
        Me.P_Aski.Visible = False
        '
        'Label28
        '
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(180, 940)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(90, 20)
        Me.Label28.Text = "Askıya Al"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'P_Biptal
        '
        Me.P_Biptal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.P_Biptal.Image = Global.TelneVik.My.Resources.Resources.biptal
        Me.P_Biptal.Location = New System.Drawing.Point(320, 890)
        Me.P_Biptal.Name = "P_Biptal"
        Me.P_Biptal.Size = New System.Drawing.Size(48, 48)
        Me.P_Biptal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.P_Biptal.TabStop = False
        Me.P_Biptal.Visible = False
        '
        'Label29
        '
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(300, 940)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(90, 20)
        Me.Label29.Text = "Belge İptal"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'P_Uiptal
        '
        Me.P_Uiptal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.P_Uiptal.Image = Global.TelneVik.My.Resources.Resources.UIptal
        Me.P_Uiptal.Location = New System.Drawing.Point(440, 890)
        Me.P_Uiptal.Name = "P_Uiptal"
        Me.P_Uiptal.Size = New System.Drawing.Size(48, 48)
        Me.P_Uiptal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.P_Uiptal.TabStop = False
        Me.P_Uiptal.Visible = False
        '
        'Label30
        '
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(141, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(420, 940)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(90, 20)
        Me.Label30.Text = "Ürün İptal"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'P_Exit
        '
        Me.P_Exit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.P_Exit.Image = Global.TelneVik.My.Resources.Resources._exit
        Me.P_Exit.Location = New System.Drawing.Point(660, 890)
        Me.P_Exit.Name = "P_Exit"
        Me.P_Exit.Size = New System.Drawing.Size(48, 48)
        Me.P_Exit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.P_Exit.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Pic_HspH)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Panel2.Location = New System.Drawing.Point(720, 10)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(294, 110)
        '
        'Pic_HspH
        '
        Me.Pic_HspH.Image = Global.TelneVik.My.Resources.Resources.hspalh
        Me.Pic_HspH.Location = New System.Drawing.Point(5, 5)
        Me.Pic_HspH.Name = "Pic_HspH"
        Me.Pic_HspH.Size = New System.Drawing.Size(40, 40)
        Me.Pic_HspH.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Pic_HspH.TabStop = False
        Me.Pic_HspH.Visible = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(50, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(239, 40)
        Me.Label7.Text = "Hesap Al"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 26.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(5, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(284, 55)
        Me.Label5.Text = ".00"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(720, 125)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(200, 26)
        Me.Label11.Text = ".00"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label14.Location = New System.Drawing.Point(925, 125)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(89, 26)
        Me.Label14.Text = "EUR"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.Location = New System.Drawing.Point(720, 155)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(200, 26)
        Me.Label12.Text = ".00"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.Label15.Location = New System.Drawing.Point(925, 155)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(89, 26)
        Me.Label15.Text = "USD"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DGVS
        '
        ' The hot-key buttons: 4 columns × 25 rows, as Tus_Tanim lays them out.
        Me.DGVS.AllowUserToAddRows = False
        Me.DGVS.AllowUserToDeleteRows = False
        Me.DGVS.AllowUserToResizeColumns = False
        Me.DGVS.AllowUserToResizeRows = False
        Me.DGVS.BackgroundColor = System.Drawing.Color.White
        Me.DGVS.ColumnCount = 4
        Me.DGVS.ColumnHeadersVisible = False
        Me.DGVS.Location = New System.Drawing.Point(720, 260)
        Me.DGVS.Name = "DGVS"
        Me.DGVS.ReadOnly = True
        Me.DGVS.RowHeadersVisible = False
        Me.DGVS.RowTemplate.Height = 70
        Me.DGVS.RowCount = 25
        Me.DGVS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGVS.Size = New System.Drawing.Size(294, 640)
        Me.DGVS.TabStop = False
        For Each K As System.Windows.Forms.DataGridViewColumn In Me.DGVS.Columns
            K.Width = 68
        Next
        '
        'Satis
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1024, 965)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.XGrid1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.P_Aski)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.P_Biptal)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.P_Uiptal)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.P_Exit)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.DGVS)
        Me.Controls.Add(Me.ButPan1)
        Me.Controls.Add(Me.btn_TeklifYaz)
        Me.Controls.Add(Me.SimpleButton8)
        Me.Name = "Satis"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Hızlı Satış"
        Me.Panel2.ResumeLayout(False)
        CType(Me.DGVS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
