<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A_SQL_DEBUG
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DGV1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DGV1.Name = "DGV1"
        Me.DGV1.ReadOnly = True
        Me.DGV1.Columns.Add("Zaman", "Zaman")
        Me.DGV1.Columns.Add("Hata", "Hata")
        Me.DGV1.Columns.Add("Baglanti", "Bağlantı")
        Me.DGV1.Columns.Add("Cumle", "SQL Cümlesi")
        Me.DGV1.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.True
        Me.DGV1.Columns(0).Width = 130 : Me.DGV1.Columns(1).Width = 220 : Me.DGV1.Columns(2).Width = 250 : Me.DGV1.Columns(3).Width = 350
        '
        'A_SQL_DEBUG
        '
        Me.ClientSize = New System.Drawing.Size(1000, 500)
        Me.Controls.Add(Me.DGV1)
        Me.Name = "A_SQL_DEBUG"
        Me.Text = "SQL Hataları"
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents DGV1 As System.Windows.Forms.DataGridView
End Class
