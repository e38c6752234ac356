<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GrupSatis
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GrupSatis))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.B_SIFIRLA = New DevExpress.XtraEditors.SimpleButton()
        Me.B_KAYIT = New DevExpress.XtraEditors.SimpleButton()
        Me.B_CIK = New DevExpress.XtraEditors.SimpleButton()
        Me.CH_Liste = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.Panel1.SuspendLayout()
        CType(Me.CH_Liste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.B_SIFIRLA)
        Me.Panel1.Controls.Add(Me.B_KAYIT)
        Me.Panel1.Controls.Add(Me.B_CIK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 440)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(386, 49)
        Me.Panel1.TabIndex = 1
        '
        'B_SIFIRLA
        '
        Me.B_SIFIRLA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.B_SIFIRLA.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.B_SIFIRLA.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.B_SIFIRLA.Appearance.Options.UseFont = True
        Me.B_SIFIRLA.Appearance.Options.UseForeColor = True
        Me.B_SIFIRLA.Appearance.Options.UseTextOptions = True
        Me.B_SIFIRLA.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.B_SIFIRLA.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.B_SIFIRLA.ImageOptions.Image = CType(resources.GetObject("B_SIFIRLA.ImageOptions.Image"), System.Drawing.Image)
        Me.B_SIFIRLA.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.B_SIFIRLA.Location = New System.Drawing.Point(150, 6)
        Me.B_SIFIRLA.LookAndFeel.SkinName = "Lilian"
        Me.B_SIFIRLA.LookAndFeel.UseDefaultLookAndFeel = False
        Me.B_SIFIRLA.Name = "B_SIFIRLA"
        Me.B_SIFIRLA.Size = New System.Drawing.Size(83, 39)
        Me.B_SIFIRLA.TabIndex = 11
        Me.B_SIFIRLA.Tag = "0"
        Me.B_SIFIRLA.Text = "&Sıfırla"
        '
        'B_KAYIT
        '
        Me.B_KAYIT.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.B_KAYIT.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.B_KAYIT.Appearance.Options.UseFont = True
        Me.B_KAYIT.Appearance.Options.UseForeColor = True
        Me.B_KAYIT.Appearance.Options.UseTextOptions = True
        Me.B_KAYIT.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.B_KAYIT.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.B_KAYIT.ImageOptions.Image = CType(resources.GetObject("B_KAYIT.ImageOptions.Image"), System.Drawing.Image)
        Me.B_KAYIT.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.B_KAYIT.Location = New System.Drawing.Point(3, 6)
        Me.B_KAYIT.LookAndFeel.SkinName = "Lilian"
        Me.B_KAYIT.LookAndFeel.UseDefaultLookAndFeel = False
        Me.B_KAYIT.Name = "B_KAYIT"
        Me.B_KAYIT.Size = New System.Drawing.Size(83, 39)
        Me.B_KAYIT.TabIndex = 9
        Me.B_KAYIT.Text = "&Kaydet"
        '
        'B_CIK
        '
        Me.B_CIK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.B_CIK.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.B_CIK.Appearance.ForeColor = System.Drawing.Color.DimGray
        Me.B_CIK.Appearance.Options.UseFont = True
        Me.B_CIK.Appearance.Options.UseForeColor = True
        Me.B_CIK.Appearance.Options.UseTextOptions = True
        Me.B_CIK.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.B_CIK.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.B_CIK.ImageOptions.Image = CType(resources.GetObject("B_CIK.ImageOptions.Image"), System.Drawing.Image)
        Me.B_CIK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.B_CIK.Location = New System.Drawing.Point(299, 6)
        Me.B_CIK.LookAndFeel.SkinName = "Lilian"
        Me.B_CIK.LookAndFeel.UseDefaultLookAndFeel = False
        Me.B_CIK.Name = "B_CIK"
        Me.B_CIK.Size = New System.Drawing.Size(83, 39)
        Me.B_CIK.TabIndex = 10
        Me.B_CIK.Tag = "0"
        Me.B_CIK.Text = "&Çıkış"
        '
        'CH_Liste
        '
        Me.CH_Liste.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.CH_Liste.Appearance.ForeColor = System.Drawing.Color.Gray
        Me.CH_Liste.Appearance.Options.UseFont = True
        Me.CH_Liste.Appearance.Options.UseForeColor = True
        Me.CH_Liste.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.CH_Liste.CheckOnClick = True
        Me.CH_Liste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CH_Liste.Location = New System.Drawing.Point(0, 0)
        Me.CH_Liste.Name = "CH_Liste"
        Me.CH_Liste.Size = New System.Drawing.Size(386, 440)
        Me.CH_Liste.TabIndex = 15
        '
        'GrupSatis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(386, 489)
        Me.Controls.Add(Me.CH_Liste)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GrupSatis"
        Me.Text = "Satışı Yapılacak Grup Bilgisi"
        Me.Panel1.ResumeLayout(False)
        CType(Me.CH_Liste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents B_SIFIRLA As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents B_KAYIT As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents B_CIK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents CH_Liste As DevExpress.XtraEditors.CheckedListBoxControl
End Class
