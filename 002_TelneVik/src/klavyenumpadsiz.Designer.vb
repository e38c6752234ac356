<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class klavyenumpadsiz
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.SimpleButton7 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton6 = New DevExpress.XtraEditors.SimpleButton()
        Me.BTL = New DevExpress.XtraEditors.SimpleButton()
        Me.BTSIL1 = New DevExpress.XtraEditors.SimpleButton()
        Me.BTC1 = New DevExpress.XtraEditors.SimpleButton()
        Me.BTO1 = New DevExpress.XtraEditors.SimpleButton()
        Me.BTM = New DevExpress.XtraEditors.SimpleButton()
        Me.BTN = New DevExpress.XtraEditors.SimpleButton()
        Me.BTB = New DevExpress.XtraEditors.SimpleButton()
        Me.BTV = New DevExpress.XtraEditors.SimpleButton()
        Me.BTC = New DevExpress.XtraEditors.SimpleButton()
        Me.BTX = New DevExpress.XtraEditors.SimpleButton()
        Me.BTZ = New DevExpress.XtraEditors.SimpleButton()
        Me.BTI = New DevExpress.XtraEditors.SimpleButton()
        Me.BTS1 = New DevExpress.XtraEditors.SimpleButton()
        Me.BTK = New DevExpress.XtraEditors.SimpleButton()
        Me.BTJ = New DevExpress.XtraEditors.SimpleButton()
        Me.BTH = New DevExpress.XtraEditors.SimpleButton()
        Me.BTG = New DevExpress.XtraEditors.SimpleButton()
        Me.BTF = New DevExpress.XtraEditors.SimpleButton()
        Me.BTD = New DevExpress.XtraEditors.SimpleButton()
        Me.BTS = New DevExpress.XtraEditors.SimpleButton()
        Me.BTA = New DevExpress.XtraEditors.SimpleButton()
        Me.BTU1 = New DevExpress.XtraEditors.SimpleButton()
        Me.BTG1 = New DevExpress.XtraEditors.SimpleButton()
        Me.BTP = New DevExpress.XtraEditors.SimpleButton()
        Me.BTO = New DevExpress.XtraEditors.SimpleButton()
        Me.BTI1 = New DevExpress.XtraEditors.SimpleButton()
        Me.BTU = New DevExpress.XtraEditors.SimpleButton()
        Me.BTY = New DevExpress.XtraEditors.SimpleButton()
        Me.BTT = New DevExpress.XtraEditors.SimpleButton()
        Me.BTR = New DevExpress.XtraEditors.SimpleButton()
        Me.BTE = New DevExpress.XtraEditors.SimpleButton()
        Me.BTW = New DevExpress.XtraEditors.SimpleButton()
        Me.BTQ = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'SimpleButton7
        '
        Me.SimpleButton7.AllowFocus = False
        Me.SimpleButton7.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.SimpleButton7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.SimpleButton7.Appearance.Options.UseFont = True
        Me.SimpleButton7.Appearance.Options.UseForeColor = True
        Me.SimpleButton7.Location = New System.Drawing.Point(655, 62)
        Me.SimpleButton7.Name = "SimpleButton7"
        Me.SimpleButton7.Size = New System.Drawing.Size(124, 47)
        Me.SimpleButton7.TabIndex = 149
        Me.SimpleButton7.TabStop = False
        Me.SimpleButton7.Text = "Enter"
        '
        'SimpleButton6
        '
        Me.SimpleButton6.AllowFocus = False
        Me.SimpleButton6.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.SimpleButton6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.SimpleButton6.Appearance.Options.UseFont = True
        Me.SimpleButton6.Appearance.Options.UseForeColor = True
        Me.SimpleButton6.Location = New System.Drawing.Point(88, 169)
        Me.SimpleButton6.Name = "SimpleButton6"
        Me.SimpleButton6.Size = New System.Drawing.Size(495, 36)
        Me.SimpleButton6.TabIndex = 148
        Me.SimpleButton6.TabStop = False
        Me.SimpleButton6.Text = "Boşluk"
        '
        'BTL
        '
        Me.BTL.AllowFocus = False
        Me.BTL.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTL.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTL.Appearance.Options.UseFont = True
        Me.BTL.Appearance.Options.UseForeColor = True
        Me.BTL.Location = New System.Drawing.Point(479, 61)
        Me.BTL.Name = "BTL"
        Me.BTL.Size = New System.Drawing.Size(48, 48)
        Me.BTL.TabIndex = 146
        Me.BTL.TabStop = False
        Me.BTL.Text = "L"
        '
        'BTSIL1
        '
        Me.BTSIL1.AllowFocus = False
        Me.BTSIL1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.BTSIL1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTSIL1.Appearance.Options.UseFont = True
        Me.BTSIL1.Appearance.Options.UseForeColor = True
        Me.BTSIL1.Location = New System.Drawing.Point(688, 8)
        Me.BTSIL1.Name = "BTSIL1"
        Me.BTSIL1.Size = New System.Drawing.Size(91, 48)
        Me.BTSIL1.TabIndex = 145
        Me.BTSIL1.TabStop = False
        Me.BTSIL1.Text = "BCKSPACE"
        '
        'BTC1
        '
        Me.BTC1.AllowFocus = False
        Me.BTC1.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTC1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTC1.Appearance.Options.UseFont = True
        Me.BTC1.Appearance.Options.UseForeColor = True
        Me.BTC1.Location = New System.Drawing.Point(513, 115)
        Me.BTC1.Name = "BTC1"
        Me.BTC1.Size = New System.Drawing.Size(48, 48)
        Me.BTC1.TabIndex = 143
        Me.BTC1.TabStop = False
        Me.BTC1.Text = "Ç"
        '
        'BTO1
        '
        Me.BTO1.AllowFocus = False
        Me.BTO1.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTO1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTO1.Appearance.Options.UseFont = True
        Me.BTO1.Appearance.Options.UseForeColor = True
        Me.BTO1.Location = New System.Drawing.Point(457, 115)
        Me.BTO1.Name = "BTO1"
        Me.BTO1.Size = New System.Drawing.Size(48, 48)
        Me.BTO1.TabIndex = 142
        Me.BTO1.TabStop = False
        Me.BTO1.Text = "Ö"
        '
        'BTM
        '
        Me.BTM.AllowFocus = False
        Me.BTM.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTM.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTM.Appearance.Options.UseFont = True
        Me.BTM.Appearance.Options.UseForeColor = True
        Me.BTM.Location = New System.Drawing.Point(401, 115)
        Me.BTM.Name = "BTM"
        Me.BTM.Size = New System.Drawing.Size(48, 48)
        Me.BTM.TabIndex = 141
        Me.BTM.TabStop = False
        Me.BTM.Text = "M"
        '
        'BTN
        '
        Me.BTN.AllowFocus = False
        Me.BTN.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTN.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTN.Appearance.Options.UseFont = True
        Me.BTN.Appearance.Options.UseForeColor = True
        Me.BTN.Location = New System.Drawing.Point(345, 115)
        Me.BTN.Name = "BTN"
        Me.BTN.Size = New System.Drawing.Size(48, 48)
        Me.BTN.TabIndex = 140
        Me.BTN.TabStop = False
        Me.BTN.Text = "N"
        '
        'BTB
        '
        Me.BTB.AllowFocus = False
        Me.BTB.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTB.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTB.Appearance.Options.UseFont = True
        Me.BTB.Appearance.Options.UseForeColor = True
        Me.BTB.Location = New System.Drawing.Point(289, 115)
        Me.BTB.Name = "BTB"
        Me.BTB.Size = New System.Drawing.Size(48, 48)
        Me.BTB.TabIndex = 139
        Me.BTB.TabStop = False
        Me.BTB.Text = "B"
        '
        'BTV
        '
        Me.BTV.AllowFocus = False
        Me.BTV.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTV.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTV.Appearance.Options.UseFont = True
        Me.BTV.Appearance.Options.UseForeColor = True
        Me.BTV.Location = New System.Drawing.Point(233, 115)
        Me.BTV.Name = "BTV"
        Me.BTV.Size = New System.Drawing.Size(48, 48)
        Me.BTV.TabIndex = 138
        Me.BTV.TabStop = False
        Me.BTV.Text = "V"
        '
        'BTC
        '
        Me.BTC.AllowFocus = False
        Me.BTC.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTC.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTC.Appearance.Options.UseFont = True
        Me.BTC.Appearance.Options.UseForeColor = True
        Me.BTC.Location = New System.Drawing.Point(177, 115)
        Me.BTC.Name = "BTC"
        Me.BTC.Size = New System.Drawing.Size(48, 48)
        Me.BTC.TabIndex = 137
        Me.BTC.TabStop = False
        Me.BTC.Text = "C"
        '
        'BTX
        '
        Me.BTX.AllowFocus = False
        Me.BTX.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTX.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTX.Appearance.Options.UseFont = True
        Me.BTX.Appearance.Options.UseForeColor = True
        Me.BTX.Location = New System.Drawing.Point(121, 115)
        Me.BTX.Name = "BTX"
        Me.BTX.Size = New System.Drawing.Size(48, 48)
        Me.BTX.TabIndex = 136
        Me.BTX.TabStop = False
        Me.BTX.Text = "X"
        '
        'BTZ
        '
        Me.BTZ.AllowFocus = False
        Me.BTZ.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTZ.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTZ.Appearance.Options.UseFont = True
        Me.BTZ.Appearance.Options.UseForeColor = True
        Me.BTZ.Location = New System.Drawing.Point(65, 115)
        Me.BTZ.Name = "BTZ"
        Me.BTZ.Size = New System.Drawing.Size(48, 48)
        Me.BTZ.TabIndex = 135
        Me.BTZ.TabStop = False
        Me.BTZ.Text = "Z"
        '
        'BTI
        '
        Me.BTI.AllowFocus = False
        Me.BTI.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTI.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTI.Appearance.Options.UseFont = True
        Me.BTI.Appearance.Options.UseForeColor = True
        Me.BTI.Location = New System.Drawing.Point(400, 7)
        Me.BTI.Name = "BTI"
        Me.BTI.Size = New System.Drawing.Size(48, 48)
        Me.BTI.TabIndex = 120
        Me.BTI.TabStop = False
        Me.BTI.Text = "I"
        '
        'BTS1
        '
        Me.BTS1.AllowFocus = False
        Me.BTS1.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTS1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTS1.Appearance.Options.UseFont = True
        Me.BTS1.Appearance.Options.UseForeColor = True
        Me.BTS1.Location = New System.Drawing.Point(535, 61)
        Me.BTS1.Name = "BTS1"
        Me.BTS1.Size = New System.Drawing.Size(48, 48)
        Me.BTS1.TabIndex = 133
        Me.BTS1.TabStop = False
        Me.BTS1.Text = "Ş"
        '
        'BTK
        '
        Me.BTK.AllowFocus = False
        Me.BTK.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTK.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTK.Appearance.Options.UseFont = True
        Me.BTK.Appearance.Options.UseForeColor = True
        Me.BTK.Location = New System.Drawing.Point(423, 61)
        Me.BTK.Name = "BTK"
        Me.BTK.Size = New System.Drawing.Size(48, 48)
        Me.BTK.TabIndex = 132
        Me.BTK.TabStop = False
        Me.BTK.Text = "K"
        '
        'BTJ
        '
        Me.BTJ.AllowFocus = False
        Me.BTJ.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTJ.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTJ.Appearance.Options.UseFont = True
        Me.BTJ.Appearance.Options.UseForeColor = True
        Me.BTJ.Location = New System.Drawing.Point(367, 61)
        Me.BTJ.Name = "BTJ"
        Me.BTJ.Size = New System.Drawing.Size(48, 48)
        Me.BTJ.TabIndex = 131
        Me.BTJ.TabStop = False
        Me.BTJ.Text = "J"
        '
        'BTH
        '
        Me.BTH.AllowFocus = False
        Me.BTH.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTH.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTH.Appearance.Options.UseFont = True
        Me.BTH.Appearance.Options.UseForeColor = True
        Me.BTH.Location = New System.Drawing.Point(311, 61)
        Me.BTH.Name = "BTH"
        Me.BTH.Size = New System.Drawing.Size(48, 48)
        Me.BTH.TabIndex = 130
        Me.BTH.TabStop = False
        Me.BTH.Text = "H"
        '
        'BTG
        '
        Me.BTG.AllowFocus = False
        Me.BTG.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTG.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTG.Appearance.Options.UseFont = True
        Me.BTG.Appearance.Options.UseForeColor = True
        Me.BTG.Location = New System.Drawing.Point(255, 61)
        Me.BTG.Name = "BTG"
        Me.BTG.Size = New System.Drawing.Size(48, 48)
        Me.BTG.TabIndex = 129
        Me.BTG.TabStop = False
        Me.BTG.Text = "G"
        '
        'BTF
        '
        Me.BTF.AllowFocus = False
        Me.BTF.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTF.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTF.Appearance.Options.UseFont = True
        Me.BTF.Appearance.Options.UseForeColor = True
        Me.BTF.Location = New System.Drawing.Point(199, 61)
        Me.BTF.Name = "BTF"
        Me.BTF.Size = New System.Drawing.Size(48, 48)
        Me.BTF.TabIndex = 128
        Me.BTF.TabStop = False
        Me.BTF.Text = "F"
        '
        'BTD
        '
        Me.BTD.AllowFocus = False
        Me.BTD.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTD.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTD.Appearance.Options.UseFont = True
        Me.BTD.Appearance.Options.UseForeColor = True
        Me.BTD.Location = New System.Drawing.Point(143, 61)
        Me.BTD.Name = "BTD"
        Me.BTD.Size = New System.Drawing.Size(48, 48)
        Me.BTD.TabIndex = 127
        Me.BTD.TabStop = False
        Me.BTD.Text = "D"
        '
        'BTS
        '
        Me.BTS.AllowFocus = False
        Me.BTS.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTS.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTS.Appearance.Options.UseFont = True
        Me.BTS.Appearance.Options.UseForeColor = True
        Me.BTS.Location = New System.Drawing.Point(88, 61)
        Me.BTS.Name = "BTS"
        Me.BTS.Size = New System.Drawing.Size(48, 48)
        Me.BTS.TabIndex = 126
        Me.BTS.TabStop = False
        Me.BTS.Text = "S"
        '
        'BTA
        '
        Me.BTA.AllowFocus = False
        Me.BTA.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTA.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTA.Appearance.Options.UseFont = True
        Me.BTA.Appearance.Options.UseForeColor = True
        Me.BTA.Location = New System.Drawing.Point(32, 61)
        Me.BTA.Name = "BTA"
        Me.BTA.Size = New System.Drawing.Size(48, 48)
        Me.BTA.TabIndex = 125
        Me.BTA.TabStop = False
        Me.BTA.Text = "A"
        '
        'BTU1
        '
        Me.BTU1.AllowFocus = False
        Me.BTU1.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTU1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTU1.Appearance.Options.UseFont = True
        Me.BTU1.Appearance.Options.UseForeColor = True
        Me.BTU1.Location = New System.Drawing.Point(624, 7)
        Me.BTU1.Name = "BTU1"
        Me.BTU1.Size = New System.Drawing.Size(48, 48)
        Me.BTU1.TabIndex = 124
        Me.BTU1.TabStop = False
        Me.BTU1.Text = "Ü"
        '
        'BTG1
        '
        Me.BTG1.AllowFocus = False
        Me.BTG1.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTG1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTG1.Appearance.Options.UseFont = True
        Me.BTG1.Appearance.Options.UseForeColor = True
        Me.BTG1.Location = New System.Drawing.Point(568, 7)
        Me.BTG1.Name = "BTG1"
        Me.BTG1.Size = New System.Drawing.Size(48, 48)
        Me.BTG1.TabIndex = 123
        Me.BTG1.TabStop = False
        Me.BTG1.Text = "Ğ"
        '
        'BTP
        '
        Me.BTP.AllowFocus = False
        Me.BTP.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTP.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTP.Appearance.Options.UseFont = True
        Me.BTP.Appearance.Options.UseForeColor = True
        Me.BTP.Location = New System.Drawing.Point(512, 7)
        Me.BTP.Name = "BTP"
        Me.BTP.Size = New System.Drawing.Size(48, 48)
        Me.BTP.TabIndex = 122
        Me.BTP.TabStop = False
        Me.BTP.Text = "P"
        '
        'BTO
        '
        Me.BTO.AllowFocus = False
        Me.BTO.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTO.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTO.Appearance.Options.UseFont = True
        Me.BTO.Appearance.Options.UseForeColor = True
        Me.BTO.Location = New System.Drawing.Point(456, 7)
        Me.BTO.Name = "BTO"
        Me.BTO.Size = New System.Drawing.Size(48, 48)
        Me.BTO.TabIndex = 121
        Me.BTO.TabStop = False
        Me.BTO.Text = "O"
        '
        'BTI1
        '
        Me.BTI1.AllowFocus = False
        Me.BTI1.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTI1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTI1.Appearance.Options.UseFont = True
        Me.BTI1.Appearance.Options.UseForeColor = True
        Me.BTI1.Location = New System.Drawing.Point(591, 61)
        Me.BTI1.Name = "BTI1"
        Me.BTI1.Size = New System.Drawing.Size(48, 48)
        Me.BTI1.TabIndex = 134
        Me.BTI1.TabStop = False
        Me.BTI1.Text = "İ"
        '
        'BTU
        '
        Me.BTU.AllowFocus = False
        Me.BTU.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTU.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTU.Appearance.Options.UseFont = True
        Me.BTU.Appearance.Options.UseForeColor = True
        Me.BTU.Location = New System.Drawing.Point(344, 7)
        Me.BTU.Name = "BTU"
        Me.BTU.Size = New System.Drawing.Size(48, 48)
        Me.BTU.TabIndex = 119
        Me.BTU.TabStop = False
        Me.BTU.Text = "U"
        '
        'BTY
        '
        Me.BTY.AllowFocus = False
        Me.BTY.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTY.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTY.Appearance.Options.UseFont = True
        Me.BTY.Appearance.Options.UseForeColor = True
        Me.BTY.Location = New System.Drawing.Point(288, 7)
        Me.BTY.Name = "BTY"
        Me.BTY.Size = New System.Drawing.Size(48, 48)
        Me.BTY.TabIndex = 118
        Me.BTY.TabStop = False
        Me.BTY.Text = "Y"
        '
        'BTT
        '
        Me.BTT.AllowFocus = False
        Me.BTT.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTT.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTT.Appearance.Options.UseFont = True
        Me.BTT.Appearance.Options.UseForeColor = True
        Me.BTT.Location = New System.Drawing.Point(232, 7)
        Me.BTT.Name = "BTT"
        Me.BTT.Size = New System.Drawing.Size(48, 48)
        Me.BTT.TabIndex = 117
        Me.BTT.TabStop = False
        Me.BTT.Text = "T"
        '
        'BTR
        '
        Me.BTR.AllowFocus = False
        Me.BTR.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTR.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTR.Appearance.Options.UseFont = True
        Me.BTR.Appearance.Options.UseForeColor = True
        Me.BTR.Location = New System.Drawing.Point(176, 7)
        Me.BTR.Name = "BTR"
        Me.BTR.Size = New System.Drawing.Size(48, 48)
        Me.BTR.TabIndex = 116
        Me.BTR.TabStop = False
        Me.BTR.Text = "R"
        '
        'BTE
        '
        Me.BTE.AllowFocus = False
        Me.BTE.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTE.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTE.Appearance.Options.UseFont = True
        Me.BTE.Appearance.Options.UseForeColor = True
        Me.BTE.Location = New System.Drawing.Point(120, 7)
        Me.BTE.Name = "BTE"
        Me.BTE.Size = New System.Drawing.Size(48, 48)
        Me.BTE.TabIndex = 115
        Me.BTE.TabStop = False
        Me.BTE.Text = "E"
        '
        'BTW
        '
        Me.BTW.AllowFocus = False
        Me.BTW.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTW.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTW.Appearance.Options.UseFont = True
        Me.BTW.Appearance.Options.UseForeColor = True
        Me.BTW.Location = New System.Drawing.Point(64, 7)
        Me.BTW.Name = "BTW"
        Me.BTW.Size = New System.Drawing.Size(48, 48)
        Me.BTW.TabIndex = 114
        Me.BTW.TabStop = False
        Me.BTW.Text = "W"
        '
        'BTQ
        '
        Me.BTQ.AllowFocus = False
        Me.BTQ.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTQ.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTQ.Appearance.Options.UseFont = True
        Me.BTQ.Appearance.Options.UseForeColor = True
        Me.BTQ.Location = New System.Drawing.Point(8, 7)
        Me.BTQ.Name = "BTQ"
        Me.BTQ.Size = New System.Drawing.Size(48, 48)
        Me.BTQ.TabIndex = 113
        Me.BTQ.TabStop = False
        Me.BTQ.Text = "Q"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.AllowFocus = False
        Me.SimpleButton1.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.SimpleButton1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.SimpleButton1.Appearance.Options.UseFont = True
        Me.SimpleButton1.Appearance.Options.UseForeColor = True
        Me.SimpleButton1.Location = New System.Drawing.Point(591, 169)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(178, 36)
        Me.SimpleButton1.TabIndex = 149
        Me.SimpleButton1.TabStop = False
        Me.SimpleButton1.Text = "Gizle"
        '
        'klavyenumpadsiz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.SimpleButton1)
        Me.Controls.Add(Me.SimpleButton7)
        Me.Controls.Add(Me.SimpleButton6)
        Me.Controls.Add(Me.BTL)
        Me.Controls.Add(Me.BTSIL1)
        Me.Controls.Add(Me.BTC1)
        Me.Controls.Add(Me.BTO1)
        Me.Controls.Add(Me.BTM)
        Me.Controls.Add(Me.BTN)
        Me.Controls.Add(Me.BTB)
        Me.Controls.Add(Me.BTV)
        Me.Controls.Add(Me.BTC)
        Me.Controls.Add(Me.BTX)
        Me.Controls.Add(Me.BTZ)
        Me.Controls.Add(Me.BTI)
        Me.Controls.Add(Me.BTS1)
        Me.Controls.Add(Me.BTK)
        Me.Controls.Add(Me.BTJ)
        Me.Controls.Add(Me.BTH)
        Me.Controls.Add(Me.BTG)
        Me.Controls.Add(Me.BTF)
        Me.Controls.Add(Me.BTD)
        Me.Controls.Add(Me.BTS)
        Me.Controls.Add(Me.BTA)
        Me.Controls.Add(Me.BTU1)
        Me.Controls.Add(Me.BTG1)
        Me.Controls.Add(Me.BTP)
        Me.Controls.Add(Me.BTO)
        Me.Controls.Add(Me.BTI1)
        Me.Controls.Add(Me.BTU)
        Me.Controls.Add(Me.BTY)
        Me.Controls.Add(Me.BTT)
        Me.Controls.Add(Me.BTR)
        Me.Controls.Add(Me.BTE)
        Me.Controls.Add(Me.BTW)
        Me.Controls.Add(Me.BTQ)
        Me.Name = "klavyenumpadsiz"
        Me.Size = New System.Drawing.Size(772, 212)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents SimpleButton7 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTSIL1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTC1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTO1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTM As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTN As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTB As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTV As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTC As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTX As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTZ As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTI As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTS1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTJ As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTH As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTG As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTF As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTD As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTS As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTA As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTU1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTG1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTP As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTO As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTI1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTU As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTY As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTT As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTR As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTE As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTW As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTQ As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton

End Class
