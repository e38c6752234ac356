<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class keypad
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
        Me.LabelEKSI = New System.Windows.Forms.Label()
        Me.LabelARTI = New System.Windows.Forms.Label()
        Me.LabelNOKTA = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LabelE = New System.Windows.Forms.Label()
        Me.LabelS = New System.Windows.Forms.Label()
        Me.Label0 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelEKSI
        '
        Me.LabelEKSI.BackColor = System.Drawing.Color.Transparent
        Me.LabelEKSI.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LabelEKSI.ForeColor = System.Drawing.Color.White
        Me.LabelEKSI.Image = Global.TelneVik.My.Resources.Resources.dm2
        Me.LabelEKSI.Location = New System.Drawing.Point(166, 325)
        Me.LabelEKSI.Name = "LabelEKSI"
        Me.LabelEKSI.Size = New System.Drawing.Size(82, 77)
        Me.LabelEKSI.TabIndex = 19
        Me.LabelEKSI.Text = "-"
        Me.LabelEKSI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelARTI
        '
        Me.LabelARTI.BackColor = System.Drawing.Color.Transparent
        Me.LabelARTI.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LabelARTI.ForeColor = System.Drawing.Color.White
        Me.LabelARTI.Image = Global.TelneVik.My.Resources.Resources.dm2
        Me.LabelARTI.Location = New System.Drawing.Point(84, 325)
        Me.LabelARTI.Name = "LabelARTI"
        Me.LabelARTI.Size = New System.Drawing.Size(82, 77)
        Me.LabelARTI.TabIndex = 18
        Me.LabelARTI.Text = "+"
        Me.LabelARTI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelNOKTA
        '
        Me.LabelNOKTA.BackColor = System.Drawing.Color.Transparent
        Me.LabelNOKTA.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LabelNOKTA.ForeColor = System.Drawing.Color.White
        Me.LabelNOKTA.Image = Global.TelneVik.My.Resources.Resources.dm2
        Me.LabelNOKTA.Location = New System.Drawing.Point(2, 325)
        Me.LabelNOKTA.Name = "LabelNOKTA"
        Me.LabelNOKTA.Size = New System.Drawing.Size(82, 77)
        Me.LabelNOKTA.TabIndex = 17
        Me.LabelNOKTA.Text = "."
        Me.LabelNOKTA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.TelneVik.My.Resources.Resources.dm2
        Me.PictureBox2.Location = New System.Drawing.Point(132, 442)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(102, 90)
        Me.PictureBox2.TabIndex = 15
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.TelneVik.My.Resources.Resources.dm1
        Me.PictureBox1.Location = New System.Drawing.Point(15, 442)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(102, 90)
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'LabelE
        '
        Me.LabelE.BackColor = System.Drawing.Color.Transparent
        Me.LabelE.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LabelE.ForeColor = System.Drawing.Color.White
        Me.LabelE.Image = Global.TelneVik.My.Resources.Resources.dm2
        Me.LabelE.Location = New System.Drawing.Point(166, 246)
        Me.LabelE.Name = "LabelE"
        Me.LabelE.Size = New System.Drawing.Size(82, 77)
        Me.LabelE.TabIndex = 13
        Me.LabelE.Text = "Enter"
        Me.LabelE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelS
        '
        Me.LabelS.BackColor = System.Drawing.Color.Transparent
        Me.LabelS.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LabelS.ForeColor = System.Drawing.Color.White
        Me.LabelS.Image = Global.TelneVik.My.Resources.Resources.dm2
        Me.LabelS.Location = New System.Drawing.Point(84, 246)
        Me.LabelS.Name = "LabelS"
        Me.LabelS.Size = New System.Drawing.Size(82, 77)
        Me.LabelS.TabIndex = 12
        Me.LabelS.Text = "Sil"
        Me.LabelS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label0
        '
        Me.Label0.BackColor = System.Drawing.Color.Transparent
        Me.Label0.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label0.ForeColor = System.Drawing.Color.White
        Me.Label0.Image = Global.TelneVik.My.Resources.Resources.dm2
        Me.Label0.Location = New System.Drawing.Point(2, 246)
        Me.Label0.Name = "Label0"
        Me.Label0.Size = New System.Drawing.Size(82, 77)
        Me.Label0.TabIndex = 11
        Me.Label0.Text = "0"
        Me.Label0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Image = Global.TelneVik.My.Resources.Resources.dm2
        Me.Label9.Location = New System.Drawing.Point(166, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 77)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "9"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Image = Global.TelneVik.My.Resources.Resources.dm2
        Me.Label8.Location = New System.Drawing.Point(84, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 77)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "8"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Image = Global.TelneVik.My.Resources.Resources.dm2
        Me.Label7.Location = New System.Drawing.Point(2, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 77)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "7"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Image = Global.TelneVik.My.Resources.Resources.dm2
        Me.Label6.Location = New System.Drawing.Point(166, 86)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 77)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "6"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Image = Global.TelneVik.My.Resources.Resources.dm2
        Me.Label5.Location = New System.Drawing.Point(84, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 77)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "5"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Image = Global.TelneVik.My.Resources.Resources.dm2
        Me.Label4.Location = New System.Drawing.Point(2, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 77)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Image = Global.TelneVik.My.Resources.Resources.dm2
        Me.Label3.Location = New System.Drawing.Point(166, 166)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 77)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "3"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Image = Global.TelneVik.My.Resources.Resources.dm2
        Me.Label2.Location = New System.Drawing.Point(84, 166)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 77)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Image = Global.TelneVik.My.Resources.Resources.dm2
        Me.Label1.Location = New System.Drawing.Point(2, 166)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 77)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'keypad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.LabelEKSI)
        Me.Controls.Add(Me.LabelARTI)
        Me.Controls.Add(Me.LabelNOKTA)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LabelE)
        Me.Controls.Add(Me.LabelS)
        Me.Controls.Add(Me.Label0)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "keypad"
        Me.Size = New System.Drawing.Size(250, 417)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label0 As System.Windows.Forms.Label
    Friend WithEvents LabelS As System.Windows.Forms.Label
    Friend WithEvents LabelE As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelNOKTA As System.Windows.Forms.Label
    Friend WithEvents LabelARTI As System.Windows.Forms.Label
    Friend WithEvents LabelEKSI As System.Windows.Forms.Label
End Class
