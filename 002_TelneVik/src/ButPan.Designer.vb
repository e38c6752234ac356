<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ButPan
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.G3 = New System.Windows.Forms.Label()
        Me.G2 = New System.Windows.Forms.Label()
        Me.G1 = New System.Windows.Forms.Label()
        Me.G0 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Saga = New System.Windows.Forms.PictureBox()
        Me.Sola = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button20 = New TelneVik.pButton()
        Me.Button19 = New TelneVik.pButton()
        Me.Button18 = New TelneVik.pButton()
        Me.Button17 = New TelneVik.pButton()
        Me.Button16 = New TelneVik.pButton()
        Me.Button15 = New TelneVik.pButton()
        Me.Button14 = New TelneVik.pButton()
        Me.Button13 = New TelneVik.pButton()
        Me.Button12 = New TelneVik.pButton()
        Me.Button11 = New TelneVik.pButton()
        Me.Button10 = New TelneVik.pButton()
        Me.Button9 = New TelneVik.pButton()
        Me.Button8 = New TelneVik.pButton()
        Me.Button7 = New TelneVik.pButton()
        Me.Button6 = New TelneVik.pButton()
        Me.Button5 = New TelneVik.pButton()
        Me.Button4 = New TelneVik.pButton()
        Me.Button3 = New TelneVik.pButton()
        Me.Button2 = New TelneVik.pButton()
        Me.Button1 = New TelneVik.pButton()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Saga, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sola, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.PictureBox4)
        Me.Panel1.Controls.Add(Me.G3)
        Me.Panel1.Controls.Add(Me.G2)
        Me.Panel1.Controls.Add(Me.G1)
        Me.Panel1.Controls.Add(Me.G0)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.PictureBox3)
        Me.Panel1.Controls.Add(Me.Saga)
        Me.Panel1.Controls.Add(Me.Sola)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(534, 38)
        Me.Panel1.TabIndex = 0
        '
        'PictureBox4
        '
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox4.Image = My.Resources.Resources.upb
        Me.PictureBox4.Location = New System.Drawing.Point(41, 1)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(39, 35)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox4.TabIndex = 8
        Me.PictureBox4.TabStop = False
        '
        'G3
        '
        Me.G3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.G3.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.G3.Location = New System.Drawing.Point(419, 3)
        Me.G3.Name = "G3"
        Me.G3.Size = New System.Drawing.Size(22, 31)
        Me.G3.TabIndex = 7
        Me.G3.Text = "..."
        Me.G3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.G3.Visible = False
        '
        'G2
        '
        Me.G2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.G2.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.G2.Location = New System.Drawing.Point(399, 3)
        Me.G2.Name = "G2"
        Me.G2.Size = New System.Drawing.Size(16, 31)
        Me.G2.TabIndex = 6
        Me.G2.Text = "..."
        Me.G2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.G2.Visible = False
        '
        'G1
        '
        Me.G1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.G1.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.G1.Location = New System.Drawing.Point(378, 3)
        Me.G1.Name = "G1"
        Me.G1.Size = New System.Drawing.Size(18, 31)
        Me.G1.TabIndex = 5
        Me.G1.Text = "..."
        Me.G1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.G1.Visible = False
        '
        'G0
        '
        Me.G0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.G0.Font = New System.Drawing.Font("Century Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.G0.Location = New System.Drawing.Point(358, 3)
        Me.G0.Name = "G0"
        Me.G0.Size = New System.Drawing.Size(17, 31)
        Me.G0.TabIndex = 4
        Me.G0.Text = "..."
        Me.G0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.G0.Visible = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.Location = New System.Drawing.Point(88, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(354, 33)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "..."
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox3.Image = My.Resources.Resources.up
        Me.PictureBox3.Location = New System.Drawing.Point(-1, 1)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(39, 35)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 2
        Me.PictureBox3.TabStop = False
        '
        'Saga
        '
        Me.Saga.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Saga.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Saga.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Saga.Image = My.Resources.Resources.sag2
        Me.Saga.Location = New System.Drawing.Point(488, -1)
        Me.Saga.Name = "Saga"
        Me.Saga.Size = New System.Drawing.Size(44, 38)
        Me.Saga.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Saga.TabIndex = 1
        Me.Saga.TabStop = False
        Me.Saga.Visible = False
        '
        'Sola
        '
        Me.Sola.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Sola.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Sola.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Sola.Image = My.Resources.Resources.sol2
        Me.Sola.Location = New System.Drawing.Point(444, -1)
        Me.Sola.Name = "Sola"
        Me.Sola.Size = New System.Drawing.Size(43, 38)
        Me.Sola.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Sola.TabIndex = 0
        Me.Sola.TabStop = False
        Me.Sola.Visible = False
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.Controls.Add(Me.Button20)
        Me.Panel3.Controls.Add(Me.Button19)
        Me.Panel3.Controls.Add(Me.Button18)
        Me.Panel3.Controls.Add(Me.Button17)
        Me.Panel3.Controls.Add(Me.Button16)
        Me.Panel3.Controls.Add(Me.Button15)
        Me.Panel3.Controls.Add(Me.Button14)
        Me.Panel3.Controls.Add(Me.Button13)
        Me.Panel3.Controls.Add(Me.Button12)
        Me.Panel3.Controls.Add(Me.Button11)
        Me.Panel3.Controls.Add(Me.Button10)
        Me.Panel3.Controls.Add(Me.Button9)
        Me.Panel3.Controls.Add(Me.Button8)
        Me.Panel3.Controls.Add(Me.Button7)
        Me.Panel3.Controls.Add(Me.Button6)
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Controls.Add(Me.Button4)
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 38)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(534, 403)
        Me.Panel3.TabIndex = 3
        '
        'Button20
        '
        Me.Button20.BackColor = System.Drawing.Color.Transparent
        Me.Button20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Button20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button20.Location = New System.Drawing.Point(400, 320)
        Me.Button20.Metin = Nothing
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(131, 79)
        Me.Button20.TabIndex = 19
        Me.Button20.Tip = Nothing
        Me.Button20.Visible = False
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.Transparent
        Me.Button19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Button19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button19.Location = New System.Drawing.Point(268, 320)
        Me.Button19.Metin = Nothing
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(131, 79)
        Me.Button19.TabIndex = 18
        Me.Button19.Tip = Nothing
        Me.Button19.Visible = False
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.Transparent
        Me.Button18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Button18.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button18.Location = New System.Drawing.Point(136, 320)
        Me.Button18.Metin = Nothing
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(131, 79)
        Me.Button18.TabIndex = 17
        Me.Button18.Tip = Nothing
        Me.Button18.Visible = False
        '
        'Button17
        '
        Me.Button17.BackColor = System.Drawing.Color.Transparent
        Me.Button17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Button17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button17.Location = New System.Drawing.Point(4, 320)
        Me.Button17.Metin = Nothing
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(131, 79)
        Me.Button17.TabIndex = 16
        Me.Button17.Tip = Nothing
        Me.Button17.Visible = False
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.Color.Transparent
        Me.Button16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Button16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button16.Location = New System.Drawing.Point(400, 240)
        Me.Button16.Metin = Nothing
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(131, 79)
        Me.Button16.TabIndex = 15
        Me.Button16.Tip = Nothing
        Me.Button16.Visible = False
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.Transparent
        Me.Button15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Button15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button15.Location = New System.Drawing.Point(268, 240)
        Me.Button15.Metin = Nothing
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(131, 79)
        Me.Button15.TabIndex = 14
        Me.Button15.Tip = Nothing
        Me.Button15.Visible = False
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.Transparent
        Me.Button14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Button14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button14.Location = New System.Drawing.Point(136, 240)
        Me.Button14.Metin = Nothing
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(131, 79)
        Me.Button14.TabIndex = 13
        Me.Button14.Tip = Nothing
        Me.Button14.Visible = False
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.Transparent
        Me.Button13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Button13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button13.Location = New System.Drawing.Point(4, 240)
        Me.Button13.Metin = Nothing
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(131, 79)
        Me.Button13.TabIndex = 12
        Me.Button13.Tip = Nothing
        Me.Button13.Visible = False
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.Transparent
        Me.Button12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Button12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button12.Location = New System.Drawing.Point(400, 160)
        Me.Button12.Metin = Nothing
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(131, 79)
        Me.Button12.TabIndex = 11
        Me.Button12.Tip = Nothing
        Me.Button12.Visible = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.Transparent
        Me.Button11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Button11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button11.Location = New System.Drawing.Point(268, 160)
        Me.Button11.Metin = Nothing
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(131, 79)
        Me.Button11.TabIndex = 10
        Me.Button11.Tip = Nothing
        Me.Button11.Visible = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.Transparent
        Me.Button10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Button10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button10.Location = New System.Drawing.Point(136, 160)
        Me.Button10.Metin = Nothing
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(131, 79)
        Me.Button10.TabIndex = 9
        Me.Button10.Tip = Nothing
        Me.Button10.Visible = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.Transparent
        Me.Button9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Button9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button9.Location = New System.Drawing.Point(4, 160)
        Me.Button9.Metin = Nothing
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(131, 79)
        Me.Button9.TabIndex = 8
        Me.Button9.Tip = Nothing
        Me.Button9.Visible = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Transparent
        Me.Button8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Button8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button8.Location = New System.Drawing.Point(400, 80)
        Me.Button8.Metin = Nothing
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(131, 79)
        Me.Button8.TabIndex = 7
        Me.Button8.Tip = Nothing
        Me.Button8.Visible = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Transparent
        Me.Button7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Button7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button7.Location = New System.Drawing.Point(268, 80)
        Me.Button7.Metin = Nothing
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(131, 79)
        Me.Button7.TabIndex = 6
        Me.Button7.Tip = Nothing
        Me.Button7.Visible = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Button6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button6.Location = New System.Drawing.Point(136, 80)
        Me.Button6.Metin = Nothing
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(131, 79)
        Me.Button6.TabIndex = 5
        Me.Button6.Tip = Nothing
        Me.Button6.Visible = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Button5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button5.Location = New System.Drawing.Point(4, 80)
        Me.Button5.Metin = Nothing
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(131, 79)
        Me.Button5.TabIndex = 4
        Me.Button5.Tip = Nothing
        Me.Button5.Visible = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.Location = New System.Drawing.Point(400, 0)
        Me.Button4.Metin = Nothing
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(131, 79)
        Me.Button4.TabIndex = 3
        Me.Button4.Tip = Nothing
        Me.Button4.Visible = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.Location = New System.Drawing.Point(268, 0)
        Me.Button3.Metin = Nothing
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(131, 79)
        Me.Button3.TabIndex = 2
        Me.Button3.Tip = Nothing
        Me.Button3.Visible = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.Location = New System.Drawing.Point(136, 0)
        Me.Button2.Metin = Nothing
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(131, 79)
        Me.Button2.TabIndex = 1
        Me.Button2.Tip = Nothing
        Me.Button2.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Location = New System.Drawing.Point(4, 0)
        Me.Button1.Metin = Nothing
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(131, 79)
        Me.Button1.TabIndex = 0
        Me.Button1.Tip = Nothing
        Me.Button1.Visible = False
        '
        'ButPan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ButPan"
        Me.Size = New System.Drawing.Size(534, 441)
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Saga, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sola, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Sola As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Saga As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button18 As TelneVik.pButton
    Friend WithEvents Button17 As TelneVik.pButton
    Friend WithEvents Button16 As TelneVik.pButton
    Friend WithEvents Button15 As TelneVik.pButton
    Friend WithEvents Button14 As TelneVik.pButton
    Friend WithEvents Button13 As TelneVik.pButton
    Friend WithEvents Button12 As TelneVik.pButton
    Friend WithEvents Button11 As TelneVik.pButton
    Friend WithEvents Button10 As TelneVik.pButton
    Friend WithEvents Button9 As TelneVik.pButton
    Friend WithEvents Button8 As TelneVik.pButton
    Friend WithEvents Button7 As TelneVik.pButton
    Friend WithEvents Button6 As TelneVik.pButton
    Friend WithEvents Button5 As TelneVik.pButton
    Friend WithEvents Button4 As TelneVik.pButton
    Friend WithEvents Button3 As TelneVik.pButton
    Friend WithEvents Button2 As TelneVik.pButton
    Friend WithEvents Button1 As TelneVik.pButton
    Friend WithEvents Button20 As TelneVik.pButton
    Friend WithEvents Button19 As TelneVik.pButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents G0 As System.Windows.Forms.Label
    Friend WithEvents G3 As System.Windows.Forms.Label
    Friend WithEvents G2 As System.Windows.Forms.Label
    Friend WithEvents G1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox

End Class
