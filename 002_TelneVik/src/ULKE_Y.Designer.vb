<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ULKE_Y
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DG1 As System.Windows.Forms.DataGrid
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents XCIK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents XBUL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents XSEC As DevExpress.XtraEditors.SimpleButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.XCIK = New DevExpress.XtraEditors.SimpleButton()
        Me.XBUL = New DevExpress.XtraEditors.SimpleButton()
        Me.XSEC = New DevExpress.XtraEditors.SimpleButton()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DG1 = New System.Windows.Forms.DataGrid()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DG1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.XCIK)
        Me.GroupBox1.Controls.Add(Me.XBUL)
        Me.GroupBox1.Controls.Add(Me.XSEC)
        Me.GroupBox1.Controls.Add(Me.ComboBox4)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.GroupBox1.ForeColor = System.Drawing.Color.SteelBlue
        Me.GroupBox1.Location = New System.Drawing.Point(4, 236)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(568, 78)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Kayıt arama filtreleri"
        '
        'XCIK
        '
        Me.XCIK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.XCIK.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.XCIK.Appearance.ForeColor = System.Drawing.Color.Black
        Me.XCIK.Appearance.Options.UseFont = True
        Me.XCIK.Appearance.Options.UseForeColor = True
        Me.XCIK.Location = New System.Drawing.Point(501, 22)
        Me.XCIK.LookAndFeel.SkinName = "Lilian"
        Me.XCIK.LookAndFeel.UseDefaultLookAndFeel = False
        Me.XCIK.Name = "XCIK"
        Me.XCIK.Size = New System.Drawing.Size(64, 47)
        Me.XCIK.TabIndex = 129
        Me.XCIK.Text = "&Çıkış"
        '
        'XBUL
        '
        Me.XBUL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.XBUL.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.XBUL.Appearance.ForeColor = System.Drawing.Color.Black
        Me.XBUL.Appearance.Options.UseFont = True
        Me.XBUL.Appearance.Options.UseForeColor = True
        Me.XBUL.Location = New System.Drawing.Point(435, 22)
        Me.XBUL.LookAndFeel.SkinName = "Lilian"
        Me.XBUL.LookAndFeel.UseDefaultLookAndFeel = False
        Me.XBUL.Name = "XBUL"
        Me.XBUL.Size = New System.Drawing.Size(64, 47)
        Me.XBUL.TabIndex = 128
        Me.XBUL.Text = "&Bul"
        '
        'XSEC
        '
        Me.XSEC.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.XSEC.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.XSEC.Appearance.ForeColor = System.Drawing.Color.Black
        Me.XSEC.Appearance.Options.UseFont = True
        Me.XSEC.Appearance.Options.UseForeColor = True
        Me.XSEC.Location = New System.Drawing.Point(5, 23)
        Me.XSEC.LookAndFeel.SkinName = "Lilian"
        Me.XSEC.LookAndFeel.UseDefaultLookAndFeel = False
        Me.XSEC.Name = "XSEC"
        Me.XSEC.Size = New System.Drawing.Size(64, 45)
        Me.XSEC.TabIndex = 127
        Me.XSEC.Text = "&Seç"
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.Location = New System.Drawing.Point(219, 45)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(58, 21)
        Me.ComboBox4.TabIndex = 1
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(75, 45)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(142, 21)
        Me.ComboBox1.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label3.Location = New System.Drawing.Point(221, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 20)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Kriter"
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Location = New System.Drawing.Point(281, 46)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(150, 20)
        Me.TextBox1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label1.Location = New System.Drawing.Point(75, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(142, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Arama yapılacak alanlar"
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label4.Location = New System.Drawing.Point(281, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(148, 20)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Aranacak değerler"
        '
        'DG1
        '
        Me.DG1.BackgroundColor = System.Drawing.Color.LightSteelBlue
        Me.DG1.CaptionText = "Ülke Listesi"
        Me.DG1.DataMember = ""
        Me.DG1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DG1.Location = New System.Drawing.Point(2, 2)
        Me.DG1.Name = "DG1"
        Me.DG1.Size = New System.Drawing.Size(568, 232)
        Me.DG1.TabIndex = 5
        '
        'ULKE_Y
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(572, 319)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.DG1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ULKE_Y"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ülke Listesi"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DG1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
