<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ulkeil
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Tmetin2 = New eyaz.Tmetin()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Tmetin1 = New eyaz.Tmetin()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Tmetin4 = New eyaz.Tmetin()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Tmetin3 = New eyaz.Tmetin()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.DGV1 = New eyaz.XGrid()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.DGV2 = New eyaz.XGrid()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button2 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button1 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button3 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button4 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button5 = New DevExpress.XtraEditors.SimpleButton()
        Me.Button6 = New DevExpress.XtraEditors.SimpleButton()
        Me.CIKIS = New DevExpress.XtraEditors.SimpleButton()
        Me.Panel1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tmetin2
        '
        Me.Tmetin2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tmetin2.BackColor = System.Drawing.Color.White
        Me.Tmetin2.ForeColor = System.Drawing.Color.DimGray
        Me.Tmetin2.Location = New System.Drawing.Point(445, 33)
        Me.Tmetin2.Name = "Tmetin2"
        Me.Tmetin2.Size = New System.Drawing.Size(55, 24)
        Me.Tmetin2.TabIndex = 1
        Me.Tmetin2.Visible = False
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DimGray
        Me.Label8.Location = New System.Drawing.Point(445, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 24)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "Sırası"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.Visible = False
        '
        'Tmetin1
        '
        Me.Tmetin1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tmetin1.BackColor = System.Drawing.Color.White
        Me.Tmetin1.ForeColor = System.Drawing.Color.DimGray
        Me.Tmetin1.Location = New System.Drawing.Point(5, 33)
        Me.Tmetin1.Name = "Tmetin1"
        Me.Tmetin1.Size = New System.Drawing.Size(436, 24)
        Me.Tmetin1.TabIndex = 0
        Me.Tmetin1.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DimGray
        Me.Label9.Location = New System.Drawing.Point(5, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(439, 24)
        Me.Label9.TabIndex = 51
        Me.Label9.Text = "İl Adı"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.CIKIS)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 480)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(985, 63)
        Me.Panel1.TabIndex = 3
        '
        'Tmetin4
        '
        Me.Tmetin4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tmetin4.BackColor = System.Drawing.Color.White
        Me.Tmetin4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tmetin4.ForeColor = System.Drawing.Color.DimGray
        Me.Tmetin4.Location = New System.Drawing.Point(409, 33)
        Me.Tmetin4.Name = "Tmetin4"
        Me.Tmetin4.Size = New System.Drawing.Size(55, 24)
        Me.Tmetin4.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(409, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 24)
        Me.Label1.TabIndex = 60
        Me.Label1.Text = "Sırası"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tmetin3
        '
        Me.Tmetin3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tmetin3.BackColor = System.Drawing.Color.White
        Me.Tmetin3.ForeColor = System.Drawing.Color.DimGray
        Me.Tmetin3.Location = New System.Drawing.Point(5, 33)
        Me.Tmetin3.Name = "Tmetin3"
        Me.Tmetin3.Size = New System.Drawing.Size(399, 24)
        Me.Tmetin3.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(5, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(399, 24)
        Me.Label2.TabIndex = 59
        Me.Label2.Text = "İlçe Adı"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel5)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel4)
        Me.SplitContainer1.Size = New System.Drawing.Size(985, 480)
        Me.SplitContainer1.SplitterDistance = 505
        Me.SplitContainer1.SplitterWidth = 9
        Me.SplitContainer1.TabIndex = 61
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.DGV1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 107)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(505, 373)
        Me.Panel3.TabIndex = 1
        '
        'DGV1
        '
        Me.DGV1.BackColor = System.Drawing.Color.White
        Me.DGV1.DataSource = Nothing
        Me.DGV1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV1.Location = New System.Drawing.Point(0, 0)
        Me.DGV1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.RowCount = 0
        Me.DGV1.Size = New System.Drawing.Size(505, 373)
        Me.DGV1.TabIndex = 1
        Me.DGV1.X_RowCount = 0
        Me.DGV1.X_Secili_Satir = 0
        Me.DGV1.X_Secili_Sutun = ""
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Tmetin1)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Tmetin2)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(505, 107)
        Me.Panel2.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.DGV2)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 107)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(471, 373)
        Me.Panel5.TabIndex = 1
        '
        'DGV2
        '
        Me.DGV2.BackColor = System.Drawing.Color.White
        Me.DGV2.DataSource = Nothing
        Me.DGV2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV2.Location = New System.Drawing.Point(0, 0)
        Me.DGV2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DGV2.Name = "DGV2"
        Me.DGV2.RowCount = 0
        Me.DGV2.Size = New System.Drawing.Size(471, 373)
        Me.DGV2.TabIndex = 1
        Me.DGV2.X_RowCount = 0
        Me.DGV2.X_Secili_Satir = 0
        Me.DGV2.X_Secili_Sutun = ""
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Tmetin3)
        Me.Panel4.Controls.Add(Me.Button4)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.Button5)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.Button6)
        Me.Panel4.Controls.Add(Me.Tmetin4)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(471, 107)
        Me.Panel4.TabIndex = 0
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button2.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.Button2.Appearance.Options.UseFont = True
        Me.Button2.Appearance.Options.UseForeColor = True
        Me.Button2.Appearance.Options.UseTextOptions = True
        Me.Button2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.Button2.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.Button2.Location = New System.Drawing.Point(181, 60)
        Me.Button2.LookAndFeel.SkinName = "Lilian"
        Me.Button2.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(81, 44)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "&Ekle"
        Me.Button2.Visible = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button1.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.Button1.Appearance.Options.UseFont = True
        Me.Button1.Appearance.Options.UseForeColor = True
        Me.Button1.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.Button1.Location = New System.Drawing.Point(265, 60)
        Me.Button1.LookAndFeel.SkinName = "Lilian"
        Me.Button1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(91, 44)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "&Güncelle"
        Me.Button1.Visible = False
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button3.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.Button3.Appearance.Options.UseFont = True
        Me.Button3.Appearance.Options.UseForeColor = True
        Me.Button3.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.Button3.Location = New System.Drawing.Point(358, 60)
        Me.Button3.LookAndFeel.SkinName = "Lilian"
        Me.Button3.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(81, 44)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "&Sil"
        Me.Button3.Visible = False
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button4.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.Button4.Appearance.Options.UseFont = True
        Me.Button4.Appearance.Options.UseForeColor = True
        Me.Button4.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.Button4.Location = New System.Drawing.Point(323, 60)
        Me.Button4.LookAndFeel.SkinName = "Lilian"
        Me.Button4.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(81, 44)
        Me.Button4.TabIndex = 10
        Me.Button4.Text = "&Sil"
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button5.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.Button5.Appearance.Options.UseFont = True
        Me.Button5.Appearance.Options.UseForeColor = True
        Me.Button5.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.Button5.Location = New System.Drawing.Point(231, 60)
        Me.Button5.LookAndFeel.SkinName = "Lilian"
        Me.Button5.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(91, 44)
        Me.Button5.TabIndex = 9
        Me.Button5.Text = "&Güncelle"
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button6.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.Button6.Appearance.Options.UseFont = True
        Me.Button6.Appearance.Options.UseForeColor = True
        Me.Button6.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.Button6.Location = New System.Drawing.Point(147, 60)
        Me.Button6.LookAndFeel.SkinName = "Lilian"
        Me.Button6.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(81, 44)
        Me.Button6.TabIndex = 8
        Me.Button6.Text = "&Ekle"
        '
        'CIKIS
        '
        Me.CIKIS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CIKIS.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.CIKIS.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.CIKIS.Appearance.Options.UseFont = True
        Me.CIKIS.Appearance.Options.UseForeColor = True
        Me.CIKIS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.CIKIS.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.CIKIS.Location = New System.Drawing.Point(883, 5)
        Me.CIKIS.LookAndFeel.SkinName = "Lilian"
        Me.CIKIS.LookAndFeel.UseDefaultLookAndFeel = False
        Me.CIKIS.Name = "CIKIS"
        Me.CIKIS.Size = New System.Drawing.Size(99, 54)
        Me.CIKIS.TabIndex = 0
        Me.CIKIS.Text = "&Çıkış"
        '
        'ulkeil
        '
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.Appearance.Options.UseBackColor = True
        Me.Appearance.Options.UseForeColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(985, 543)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Shadow
        Me.LookAndFeel.SkinName = "Office 2016 Colorful"
        Me.LookAndFeel.UseDefaultLookAndFeel = False
        Me.Name = "ulkeil"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "İl / İlçe Tanıtma"
        Me.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Tmetin2 As eyaz.Tmetin
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Tmetin1 As eyaz.Tmetin
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CIKIS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Tmetin4 As eyaz.Tmetin
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Tmetin3 As eyaz.Tmetin
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents DGV1 As eyaz.XGrid
    Friend WithEvents DGV2 As eyaz.XGrid
End Class
