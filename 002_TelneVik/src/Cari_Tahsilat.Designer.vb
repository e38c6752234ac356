<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Cari_Tahsilat
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Tsayi1 As eyaz.Tsayi
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Tsayi1 = New eyaz.Tsayi()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1, TextBox1 (customer code; Enter finds it), Button1 (customer picker), Label2 (name; Tag = id)
        '
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Size = New System.Drawing.Size(100, 22)
        Me.Label1.Text = "Müşteri"
        Me.TextBox1.Location = New System.Drawing.Point(120, 15)
        Me.TextBox1.Size = New System.Drawing.Size(140, 26)
        Me.TextBox1.TabIndex = 0
        Me.Button1.Location = New System.Drawing.Point(266, 14)
        Me.Button1.Size = New System.Drawing.Size(40, 28)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "..."
        Me.Label2.Location = New System.Drawing.Point(315, 18)
        Me.Label2.Size = New System.Drawing.Size(275, 22)
        Me.Label2.Tag = "0"
        '
        'Label9, Label3 (the customer's balance)
        '
        Me.Label9.Location = New System.Drawing.Point(12, 53)
        Me.Label9.Size = New System.Drawing.Size(100, 22)
        Me.Label9.Text = "Bakiye"
        Me.Label3.Location = New System.Drawing.Point(120, 53)
        Me.Label3.Size = New System.Drawing.Size(300, 22)
        '
        'Label10, Tsayi1 (amount), Label4 (currency; Tag = tbl_doviz id, 0 TL), Label5 (rate and TL amount)
        '
        Me.Label10.Location = New System.Drawing.Point(12, 91)
        Me.Label10.Size = New System.Drawing.Size(100, 22)
        Me.Label10.Text = "Tutar"
        Me.Tsayi1.Location = New System.Drawing.Point(120, 88)
        Me.Tsayi1.Size = New System.Drawing.Size(140, 26)
        Me.Tsayi1.TabIndex = 2
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(270, 91)
        Me.Label4.Size = New System.Drawing.Size(120, 22)
        Me.Label4.Tag = "0"
        Me.Label4.Text = "TL"
        Me.Label5.Location = New System.Drawing.Point(395, 91)
        Me.Label5.Size = New System.Drawing.Size(195, 22)
        '
        'RadioButton1 (till), RadioButton2 (bank), Label6 (till or bank; Tag = id)
        '
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(120, 124)
        Me.RadioButton1.Size = New System.Drawing.Size(90, 24)
        Me.RadioButton1.TabIndex = 3
        Me.RadioButton1.Text = "Kasa"
        Me.RadioButton2.Location = New System.Drawing.Point(215, 124)
        Me.RadioButton2.Size = New System.Drawing.Size(90, 24)
        Me.RadioButton2.TabIndex = 4
        Me.RadioButton2.Text = "Banka"
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(315, 127)
        Me.Label6.Size = New System.Drawing.Size(275, 22)
        Me.Label6.Tag = "0"
        '
        'Label11, Label7 (a card collection's charge: Tag -1 single, -3 other bank, n instalments)
        '
        Me.Label11.Location = New System.Drawing.Point(12, 162)
        Me.Label11.Size = New System.Drawing.Size(100, 22)
        Me.Label11.Text = "Çekim"
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(184, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(120, 162)
        Me.Label7.Size = New System.Drawing.Size(200, 22)
        Me.Label7.Tag = "-1"
        Me.Label7.Text = "TEK"
        '
        'Label12, TextBox2 (description)
        '
        Me.Label12.Location = New System.Drawing.Point(12, 200)
        Me.Label12.Size = New System.Drawing.Size(100, 22)
        Me.Label12.Text = "Açıklama"
        Me.TextBox2.Location = New System.Drawing.Point(120, 197)
        Me.TextBox2.Size = New System.Drawing.Size(470, 26)
        Me.TextBox2.TabIndex = 5
        '
        'Label8 (the last voucher saved)
        '
        Me.Label8.ForeColor = System.Drawing.Color.DarkGreen
        Me.Label8.Location = New System.Drawing.Point(12, 240)
        Me.Label8.Size = New System.Drawing.Size(578, 22)
        '
        'Button2 (save), Button3 (close); Button4 (the customer's instalments, TAKSIT_ODE) at the bottom left
        '
        Me.Button2.Location = New System.Drawing.Point(340, 280)
        Me.Button2.Size = New System.Drawing.Size(120, 40)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "Kaydet"
        Me.Button3.Location = New System.Drawing.Point(470, 280)
        Me.Button3.Size = New System.Drawing.Size(120, 40)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "Kapat"
        Me.Button4.Location = New System.Drawing.Point(12, 280)
        Me.Button4.Size = New System.Drawing.Size(160, 40)
        Me.Button4.TabIndex = 8
        Me.Button4.Text = "Taksit Tahsilatı"
        '
        'Cari_Tahsilat
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(604, 334)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.TextBox1, Me.Button1, Me.Label2, Me.Label9, Me.Label3, Me.Label10, Me.Tsayi1,
            Me.Label4, Me.Label5, Me.RadioButton1, Me.RadioButton2, Me.Label6, Me.Label11, Me.Label7, Me.Label12, Me.TextBox2, Me.Label8, Me.Button2, Me.Button3, Me.Button4})
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Cari_Tahsilat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cari Tahsilat"
        Me.ResumeLayout(False)
    End Sub
End Class
