<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FIS_DIZ
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.LT_SABLON = New System.Windows.Forms.Label()
        Me.T_SABLON = New System.Windows.Forms.TextBox()
        Me.LT_EBOY = New System.Windows.Forms.Label()
        Me.T_EBOY = New System.Windows.Forms.TextBox()
        Me.LT_EGEN = New System.Windows.Forms.Label()
        Me.T_EGEN = New System.Windows.Forms.TextBox()
        Me.LT_EFONT = New System.Windows.Forms.Label()
        Me.T_EFONT = New System.Windows.Forms.TextBox()
        Me.LT_SIFIR = New System.Windows.Forms.Label()
        Me.T_SIFIR = New System.Windows.Forms.TextBox()
        Me.LT_KURUS = New System.Windows.Forms.Label()
        Me.T_KURUS = New System.Windows.Forms.TextBox()
        Me.LT_SSONU = New System.Windows.Forms.Label()
        Me.T_SSONU = New System.Windows.Forms.TextBox()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.B_EKLE = New System.Windows.Forms.Button()
        Me.B_SIL = New System.Windows.Forms.Button()
        Me.B_KAYIT = New System.Windows.Forms.Button()
        Me.B_CIK = New System.Windows.Forms.Button()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1: the document type, its template file and the page settings
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.ComboBox1)
        Me.Panel1.Controls.Add(Me.LT_SABLON)
        Me.Panel1.Controls.Add(Me.T_SABLON)
        Me.Panel1.Controls.Add(Me.LT_EBOY)
        Me.Panel1.Controls.Add(Me.T_EBOY)
        Me.Panel1.Controls.Add(Me.LT_EGEN)
        Me.Panel1.Controls.Add(Me.T_EGEN)
        Me.Panel1.Controls.Add(Me.LT_EFONT)
        Me.Panel1.Controls.Add(Me.T_EFONT)
        Me.Panel1.Controls.Add(Me.LT_SIFIR)
        Me.Panel1.Controls.Add(Me.T_SIFIR)
        Me.Panel1.Controls.Add(Me.LT_KURUS)
        Me.Panel1.Controls.Add(Me.T_KURUS)
        Me.Panel1.Controls.Add(Me.LT_SSONU)
        Me.Panel1.Controls.Add(Me.T_SSONU)
        Me.Panel1.AutoSize = True
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(900, 34)
        Me.Label1.AutoSize = True
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 8, 0, 0)
        Me.Label1.Text = "Evrak"
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(220, 21)
        Me.LT_SABLON.AutoSize = True
        Me.LT_SABLON.Margin = New System.Windows.Forms.Padding(3, 8, 0, 0)
        Me.LT_SABLON.Text = "Şablon"
        Me.T_SABLON.Name = "T_SABLON"
        Me.T_SABLON.Size = New System.Drawing.Size(120, 20)
        Me.LT_EBOY.AutoSize = True
        Me.LT_EBOY.Margin = New System.Windows.Forms.Padding(3, 8, 0, 0)
        Me.LT_EBOY.Text = "Boy"
        Me.T_EBOY.Name = "T_EBOY"
        Me.T_EBOY.Size = New System.Drawing.Size(45, 20)
        Me.LT_EGEN.AutoSize = True
        Me.LT_EGEN.Margin = New System.Windows.Forms.Padding(3, 8, 0, 0)
        Me.LT_EGEN.Text = "En"
        Me.T_EGEN.Name = "T_EGEN"
        Me.T_EGEN.Size = New System.Drawing.Size(45, 20)
        Me.LT_EFONT.AutoSize = True
        Me.LT_EFONT.Margin = New System.Windows.Forms.Padding(3, 8, 0, 0)
        Me.LT_EFONT.Text = "Font"
        Me.T_EFONT.Name = "T_EFONT"
        Me.T_EFONT.Size = New System.Drawing.Size(45, 20)
        Me.LT_SIFIR.AutoSize = True
        Me.LT_SIFIR.Margin = New System.Windows.Forms.Padding(3, 8, 0, 0)
        Me.LT_SIFIR.Text = "Sıfır"
        Me.T_SIFIR.Name = "T_SIFIR"
        Me.T_SIFIR.Size = New System.Drawing.Size(45, 20)
        Me.LT_KURUS.AutoSize = True
        Me.LT_KURUS.Margin = New System.Windows.Forms.Padding(3, 8, 0, 0)
        Me.LT_KURUS.Text = "Kuruş"
        Me.T_KURUS.Name = "T_KURUS"
        Me.T_KURUS.Size = New System.Drawing.Size(45, 20)
        Me.LT_SSONU.AutoSize = True
        Me.LT_SSONU.Margin = New System.Windows.Forms.Padding(3, 8, 0, 0)
        Me.LT_SSONU.Text = "Sayfa Sonu"
        Me.T_SSONU.Name = "T_SSONU"
        Me.T_SSONU.Size = New System.Drawing.Size(45, 20)
        '
        'DGV1: the layout rows
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV1.Name = "DGV1"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.B_EKLE)
        Me.B_EKLE.Name = "B_EKLE"
        Me.B_EKLE.Size = New System.Drawing.Size(100, 36)
        Me.B_EKLE.Text = "Satır Ekle"
        Me.Panel2.Controls.Add(Me.B_SIL)
        Me.B_SIL.Name = "B_SIL"
        Me.B_SIL.Size = New System.Drawing.Size(100, 36)
        Me.B_SIL.Text = "Satır Sil"
        Me.Panel2.Controls.Add(Me.B_KAYIT)
        Me.B_KAYIT.Name = "B_KAYIT"
        Me.B_KAYIT.Size = New System.Drawing.Size(100, 36)
        Me.B_KAYIT.Text = "Kaydet"
        Me.Panel2.Controls.Add(Me.B_CIK)
        Me.B_CIK.Name = "B_CIK"
        Me.B_CIK.Size = New System.Drawing.Size(100, 36)
        Me.B_CIK.Text = "Çıkış"
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(900, 44)
        '
        'FIS_DIZ
        '
        Me.ClientSize = New System.Drawing.Size(900, 520)
        Me.Controls.Add(Me.DGV1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FIS_DIZ"
        Me.Text = "Matbu Form Tasarımı"
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents LT_SABLON As System.Windows.Forms.Label
    Friend WithEvents T_SABLON As System.Windows.Forms.TextBox
    Friend WithEvents LT_EBOY As System.Windows.Forms.Label
    Friend WithEvents T_EBOY As System.Windows.Forms.TextBox
    Friend WithEvents LT_EGEN As System.Windows.Forms.Label
    Friend WithEvents T_EGEN As System.Windows.Forms.TextBox
    Friend WithEvents LT_EFONT As System.Windows.Forms.Label
    Friend WithEvents T_EFONT As System.Windows.Forms.TextBox
    Friend WithEvents LT_SIFIR As System.Windows.Forms.Label
    Friend WithEvents T_SIFIR As System.Windows.Forms.TextBox
    Friend WithEvents LT_KURUS As System.Windows.Forms.Label
    Friend WithEvents T_KURUS As System.Windows.Forms.TextBox
    Friend WithEvents LT_SSONU As System.Windows.Forms.Label
    Friend WithEvents T_SSONU As System.Windows.Forms.TextBox
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents B_EKLE As System.Windows.Forms.Button
    Friend WithEvents B_SIL As System.Windows.Forms.Button
    Friend WithEvents B_KAYIT As System.Windows.Forms.Button
    Friend WithEvents B_CIK As System.Windows.Forms.Button
End Class
