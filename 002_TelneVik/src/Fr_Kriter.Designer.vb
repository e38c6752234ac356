<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fr_Kriter
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Tmetin3 = New eyaz.Tmetin()
        Me.TbTarih2 = New eyaz.TbTarih()
        Me.TbTarih1 = New eyaz.TbTarih()
        Me.TNsayi2 = New eyaz.TNsayi()
        Me.TNsayi1 = New eyaz.TNsayi()
        Me.Tmetin2 = New eyaz.Tmetin()
        Me.Button3 = New DevExpress.XtraEditors.SimpleButton()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Tmetin1 = New eyaz.Tmetin()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button1 = New DevExpress.XtraEditors.SimpleButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button6 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button5 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button4 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button2 = New DevExpress.XtraEditors.SimpleButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.CBv1 = New System.Windows.Forms.ComboBox()
        Me.CB3 = New System.Windows.Forms.ComboBox()
        Me.CB2 = New System.Windows.Forms.ComboBox()
        Me.TS1 = New eyaz.TNsayi()
        Me.TM1 = New eyaz.Tmetin()
        Me.TB1 = New eyaz.TbTarih()
        Me.CB1 = New System.Windows.Forms.ComboBox()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(6, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(189, 18)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Saha Adı"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.ComboBox1)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Tmetin3)
        Me.Panel2.Controls.Add(Me.TbTarih2)
        Me.Panel2.Controls.Add(Me.TbTarih1)
        Me.Panel2.Controls.Add(Me.TNsayi2)
        Me.Panel2.Controls.Add(Me.TNsayi1)
        Me.Panel2.Controls.Add(Me.Tmetin2)
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Controls.Add(Me.ComboBox4)
        Me.Panel2.Controls.Add(Me.Tmetin1)
        Me.Panel2.Controls.Add(Me.ComboBox3)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.ComboBox2)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(962, 99)
        Me.Panel2.TabIndex = 33
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(6, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(952, 18)
        Me.Label3.TabIndex = 53
        Me.Label3.Text = "Örnek Satır SQL :  SELECT a_id as a_kod, a_altad as a_adi  FROM tbl_grup"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(637, 9)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(189, 21)
        Me.ComboBox1.TabIndex = 53
        Me.ComboBox1.Visible = False
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(6, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(189, 18)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "Sahaya Bağlanacak SQL Cümlesi"
        '
        'Tmetin3
        '
        Me.Tmetin3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tmetin3.BackColor = System.Drawing.Color.White
        Me.Tmetin3.Location = New System.Drawing.Point(201, 55)
        Me.Tmetin3.Name = "Tmetin3"
        Me.Tmetin3.Size = New System.Drawing.Size(757, 19)
        Me.Tmetin3.TabIndex = 51
        '
        'TbTarih2
        '
        Me.TbTarih2.AccessibleRole = System.Windows.Forms.AccessibleRole.Text
        Me.TbTarih2.BackColor = System.Drawing.Color.White
        Me.TbTarih2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TbTarih2.Location = New System.Drawing.Point(440, 148)
        Me.TbTarih2.Name = "TbTarih2"
        Me.TbTarih2.Size = New System.Drawing.Size(100, 23)
        Me.TbTarih2.TabIndex = 50
        '
        'TbTarih1
        '
        Me.TbTarih1.AccessibleRole = System.Windows.Forms.AccessibleRole.Text
        Me.TbTarih1.BackColor = System.Drawing.Color.White
        Me.TbTarih1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TbTarih1.Location = New System.Drawing.Point(335, 148)
        Me.TbTarih1.Name = "TbTarih1"
        Me.TbTarih1.Size = New System.Drawing.Size(100, 23)
        Me.TbTarih1.TabIndex = 49
        '
        'TNsayi2
        '
        Me.TNsayi2.BackColor = System.Drawing.Color.White
        Me.TNsayi2.Location = New System.Drawing.Point(439, 117)
        Me.TNsayi2.Name = "TNsayi2"
        Me.TNsayi2.Size = New System.Drawing.Size(100, 24)
        Me.TNsayi2.TabIndex = 48
        '
        'TNsayi1
        '
        Me.TNsayi1.BackColor = System.Drawing.Color.White
        Me.TNsayi1.Location = New System.Drawing.Point(335, 117)
        Me.TNsayi1.Name = "TNsayi1"
        Me.TNsayi1.Size = New System.Drawing.Size(100, 24)
        Me.TNsayi1.TabIndex = 47
        '
        'Tmetin2
        '
        Me.Tmetin2.BackColor = System.Drawing.Color.White
        Me.Tmetin2.Location = New System.Drawing.Point(440, 29)
        Me.Tmetin2.Name = "Tmetin2"
        Me.Tmetin2.Size = New System.Drawing.Size(100, 19)
        Me.Tmetin2.TabIndex = 46
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(37, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.Button3.Appearance.Options.UseForeColor = True
        Me.Button3.Location = New System.Drawing.Point(880, 8)
        Me.Button3.LookAndFeel.SkinName = "Money Twins"
        Me.Button3.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(78, 40)
        Me.Button3.TabIndex = 45
        Me.Button3.Text = "Ekle"
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(6, 28)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(189, 21)
        Me.ComboBox4.TabIndex = 44
        '
        'Tmetin1
        '
        Me.Tmetin1.BackColor = System.Drawing.Color.White
        Me.Tmetin1.Location = New System.Drawing.Point(335, 29)
        Me.Tmetin1.Name = "Tmetin1"
        Me.Tmetin1.Size = New System.Drawing.Size(100, 19)
        Me.Tmetin1.TabIndex = 43
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(548, 28)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(78, 21)
        Me.ComboBox3.TabIndex = 41
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Location = New System.Drawing.Point(548, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 18)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = "Bağlaç"
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Location = New System.Drawing.Point(440, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(99, 18)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "Değer(2)"
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(335, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 18)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "Değer(1)"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(201, 28)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(130, 21)
        Me.ComboBox2.TabIndex = 37
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(201, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 18)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "Koşul"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(37, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.Button1.Appearance.Options.UseForeColor = True
        Me.Button1.Location = New System.Drawing.Point(86, 6)
        Me.Button1.LookAndFeel.SkinName = "Money Twins"
        Me.Button1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(78, 40)
        Me.Button1.TabIndex = 42
        Me.Button1.Text = "Kaydet"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Button6)
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Controls.Add(Me.Button4)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 452)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(962, 51)
        Me.Panel3.TabIndex = 34
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button6.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(37, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.Button6.Appearance.Options.UseForeColor = True
        Me.Button6.Location = New System.Drawing.Point(2, 6)
        Me.Button6.LookAndFeel.SkinName = "Money Twins"
        Me.Button6.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(78, 40)
        Me.Button6.TabIndex = 46
        Me.Button6.Text = "Raporla"
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button5.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(37, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.Button5.Appearance.Options.UseForeColor = True
        Me.Button5.Location = New System.Drawing.Point(170, 6)
        Me.Button5.LookAndFeel.SkinName = "Money Twins"
        Me.Button5.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(78, 40)
        Me.Button5.TabIndex = 45
        Me.Button5.Text = "Seç.Sil"
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button4.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(37, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.Button4.Appearance.Options.UseForeColor = True
        Me.Button4.Location = New System.Drawing.Point(254, 6)
        Me.Button4.LookAndFeel.SkinName = "Money Twins"
        Me.Button4.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(78, 40)
        Me.Button4.TabIndex = 44
        Me.Button4.Text = "Tablo Kaydet"
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(37, Byte), Integer), CType(CType(127, Byte), Integer))
        Me.Button2.Appearance.Options.UseForeColor = True
        Me.Button2.Location = New System.Drawing.Point(880, 7)
        Me.Button2.LookAndFeel.SkinName = "Money Twins"
        Me.Button2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(78, 40)
        Me.Button2.TabIndex = 43
        Me.Button2.Text = "Kapat"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.CBv1)
        Me.Panel4.Controls.Add(Me.CB3)
        Me.Panel4.Controls.Add(Me.CB2)
        Me.Panel4.Controls.Add(Me.TS1)
        Me.Panel4.Controls.Add(Me.TM1)
        Me.Panel4.Controls.Add(Me.TB1)
        Me.Panel4.Controls.Add(Me.CB1)
        Me.Panel4.Controls.Add(Me.DGV1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 99)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(962, 353)
        Me.Panel4.TabIndex = 36
        '
        'CBv1
        '
        Me.CBv1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBv1.FormattingEnabled = True
        Me.CBv1.Location = New System.Drawing.Point(637, 94)
        Me.CBv1.Name = "CBv1"
        Me.CBv1.Size = New System.Drawing.Size(100, 21)
        Me.CBv1.TabIndex = 56
        '
        'CB3
        '
        Me.CB3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB3.FormattingEnabled = True
        Me.CB3.Location = New System.Drawing.Point(512, 149)
        Me.CB3.Name = "CB3"
        Me.CB3.Size = New System.Drawing.Size(100, 21)
        Me.CB3.TabIndex = 54
        '
        'CB2
        '
        Me.CB2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB2.FormattingEnabled = True
        Me.CB2.Location = New System.Drawing.Point(512, 122)
        Me.CB2.Name = "CB2"
        Me.CB2.Size = New System.Drawing.Size(100, 21)
        Me.CB2.TabIndex = 53
        '
        'TS1
        '
        Me.TS1.BackColor = System.Drawing.Color.White
        Me.TS1.Location = New System.Drawing.Point(512, 278)
        Me.TS1.Name = "TS1"
        Me.TS1.Size = New System.Drawing.Size(100, 24)
        Me.TS1.TabIndex = 52
        '
        'TM1
        '
        Me.TM1.BackColor = System.Drawing.Color.White
        Me.TM1.Location = New System.Drawing.Point(512, 253)
        Me.TM1.Name = "TM1"
        Me.TM1.Size = New System.Drawing.Size(100, 19)
        Me.TM1.TabIndex = 51
        '
        'TB1
        '
        Me.TB1.AccessibleRole = System.Windows.Forms.AccessibleRole.Text
        Me.TB1.BackColor = System.Drawing.Color.White
        Me.TB1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TB1.Location = New System.Drawing.Point(512, 224)
        Me.TB1.Name = "TB1"
        Me.TB1.Size = New System.Drawing.Size(100, 23)
        Me.TB1.TabIndex = 50
        '
        'CB1
        '
        Me.CB1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB1.FormattingEnabled = True
        Me.CB1.Location = New System.Drawing.Point(512, 94)
        Me.CB1.Name = "CB1"
        Me.CB1.Size = New System.Drawing.Size(100, 21)
        Me.CB1.TabIndex = 42
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.AllowUserToDeleteRows = False
        Me.DGV1.AllowUserToOrderColumns = True
        Me.DGV1.AllowUserToResizeRows = False
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV1.Location = New System.Drawing.Point(0, 0)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.Size = New System.Drawing.Size(962, 353)
        Me.DGV1.TabIndex = 1
        '
        'Fr_Kriter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(962, 503)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Name = "Fr_Kriter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rapor Filtreleri"
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Tmetin1 As eyaz.Tmetin
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Button3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TbTarih2 As eyaz.TbTarih
    Friend WithEvents TbTarih1 As eyaz.TbTarih
    Friend WithEvents TNsayi2 As eyaz.TNsayi
    Friend WithEvents TNsayi1 As eyaz.TNsayi
    Friend WithEvents Tmetin2 As eyaz.Tmetin
    Friend WithEvents Button4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CB1 As System.Windows.Forms.ComboBox
    Friend WithEvents TB1 As eyaz.TbTarih
    Friend WithEvents TS1 As eyaz.TNsayi
    Friend WithEvents TM1 As eyaz.Tmetin
    Friend WithEvents CB2 As System.Windows.Forms.ComboBox
    Friend WithEvents CB3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Tmetin3 As eyaz.Tmetin
    Friend WithEvents CBv1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label3 As Label
End Class
