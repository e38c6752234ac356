<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class klavye
    Inherits System.Windows.Forms.UserControl

    'UserControl, bileşen listesini temizlemek için dispose üzerine yazar.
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

    'Windows Form Tasarımcısı için gerekli
    Private components As System.ComponentModel.IContainer

    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gereklidir.
    'Windows Form Tasarımcısı kullanılarak değiştirilebilir.  
    'Kod düzenleyicisini kullanarak değiştirmeyin.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SimpleButton7 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton6 = New DevExpress.XtraEditors.SimpleButton()
        Me.BTL = New DevExpress.XtraEditors.SimpleButton()
        Me.BTSIL1 = New DevExpress.XtraEditors.SimpleButton()
        Me.BTNO1 = New DevExpress.XtraEditors.SimpleButton()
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
        Me.BTBOLU = New DevExpress.XtraEditors.SimpleButton()
        Me.BT9 = New DevExpress.XtraEditors.SimpleButton()
        Me.BT0 = New DevExpress.XtraEditors.SimpleButton()
        Me.BT8 = New DevExpress.XtraEditors.SimpleButton()
        Me.BTARTI = New DevExpress.XtraEditors.SimpleButton()
        Me.BTCARPI = New DevExpress.XtraEditors.SimpleButton()
        Me.BTNO = New DevExpress.XtraEditors.SimpleButton()
        Me.BT6 = New DevExpress.XtraEditors.SimpleButton()
        Me.BTSIL = New DevExpress.XtraEditors.SimpleButton()
        Me.BT5 = New DevExpress.XtraEditors.SimpleButton()
        Me.BT4 = New DevExpress.XtraEditors.SimpleButton()
        Me.BTEKSI = New DevExpress.XtraEditors.SimpleButton()
        Me.BT7 = New DevExpress.XtraEditors.SimpleButton()
        Me.BT3 = New DevExpress.XtraEditors.SimpleButton()
        Me.BT1 = New DevExpress.XtraEditors.SimpleButton()
        Me.BT2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SuspendLayout()
        '
        'SimpleButton7
        '
        Me.SimpleButton7.AllowFocus = False
        Me.SimpleButton7.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.SimpleButton7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.SimpleButton7.Appearance.Options.UseFont = True
        Me.SimpleButton7.Appearance.Options.UseForeColor = True
        Me.SimpleButton7.Location = New System.Drawing.Point(462, 175)
        Me.SimpleButton7.Name = "SimpleButton7"
        Me.SimpleButton7.Size = New System.Drawing.Size(132, 50)
        Me.SimpleButton7.TabIndex = 149
        Me.SimpleButton7.TabStop = False
        Me.SimpleButton7.Text = "Tamam"
        '
        'SimpleButton6
        '
        Me.SimpleButton6.AllowFocus = False
        Me.SimpleButton6.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.SimpleButton6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.SimpleButton6.Appearance.Options.UseFont = True
        Me.SimpleButton6.Appearance.Options.UseForeColor = True
        Me.SimpleButton6.Location = New System.Drawing.Point(113, 175)
        Me.SimpleButton6.Name = "SimpleButton6"
        Me.SimpleButton6.Size = New System.Drawing.Size(343, 50)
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
        Me.BTL.Location = New System.Drawing.Point(474, 63)
        Me.BTL.Name = "BTL"
        Me.BTL.Size = New System.Drawing.Size(50, 50)
        Me.BTL.TabIndex = 146
        Me.BTL.TabStop = False
        Me.BTL.Text = "L"
        '
        'BTSIL1
        '
        Me.BTSIL1.AllowFocus = False
        Me.BTSIL1.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTSIL1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTSIL1.Appearance.Options.UseFont = True
        Me.BTSIL1.Appearance.Options.UseForeColor = True
        Me.BTSIL1.Location = New System.Drawing.Point(617, 119)
        Me.BTSIL1.Name = "BTSIL1"
        Me.BTSIL1.Size = New System.Drawing.Size(53, 50)
        Me.BTSIL1.TabIndex = 145
        Me.BTSIL1.TabStop = False
        Me.BTSIL1.Text = "<----"
        '
        'BTNO1
        '
        Me.BTNO1.AllowFocus = False
        Me.BTNO1.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTNO1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTNO1.Appearance.Options.UseFont = True
        Me.BTNO1.Appearance.Options.UseForeColor = True
        Me.BTNO1.Location = New System.Drawing.Point(561, 119)
        Me.BTNO1.Name = "BTNO1"
        Me.BTNO1.Size = New System.Drawing.Size(50, 50)
        Me.BTNO1.TabIndex = 144
        Me.BTNO1.TabStop = False
        Me.BTNO1.Text = "."
        '
        'BTC1
        '
        Me.BTC1.AllowFocus = False
        Me.BTC1.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTC1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTC1.Appearance.Options.UseFont = True
        Me.BTC1.Appearance.Options.UseForeColor = True
        Me.BTC1.Location = New System.Drawing.Point(505, 119)
        Me.BTC1.Name = "BTC1"
        Me.BTC1.Size = New System.Drawing.Size(50, 50)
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
        Me.BTO1.Location = New System.Drawing.Point(449, 119)
        Me.BTO1.Name = "BTO1"
        Me.BTO1.Size = New System.Drawing.Size(50, 50)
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
        Me.BTM.Location = New System.Drawing.Point(393, 119)
        Me.BTM.Name = "BTM"
        Me.BTM.Size = New System.Drawing.Size(50, 50)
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
        Me.BTN.Location = New System.Drawing.Point(337, 119)
        Me.BTN.Name = "BTN"
        Me.BTN.Size = New System.Drawing.Size(50, 50)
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
        Me.BTB.Location = New System.Drawing.Point(281, 119)
        Me.BTB.Name = "BTB"
        Me.BTB.Size = New System.Drawing.Size(50, 50)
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
        Me.BTV.Location = New System.Drawing.Point(225, 119)
        Me.BTV.Name = "BTV"
        Me.BTV.Size = New System.Drawing.Size(50, 50)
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
        Me.BTC.Location = New System.Drawing.Point(169, 119)
        Me.BTC.Name = "BTC"
        Me.BTC.Size = New System.Drawing.Size(50, 50)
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
        Me.BTX.Location = New System.Drawing.Point(113, 119)
        Me.BTX.Name = "BTX"
        Me.BTX.Size = New System.Drawing.Size(50, 50)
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
        Me.BTZ.Location = New System.Drawing.Point(57, 119)
        Me.BTZ.Name = "BTZ"
        Me.BTZ.Size = New System.Drawing.Size(50, 50)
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
        Me.BTI.Location = New System.Drawing.Point(392, 7)
        Me.BTI.Name = "BTI"
        Me.BTI.Size = New System.Drawing.Size(50, 50)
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
        Me.BTS1.Location = New System.Drawing.Point(530, 63)
        Me.BTS1.Name = "BTS1"
        Me.BTS1.Size = New System.Drawing.Size(50, 50)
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
        Me.BTK.Location = New System.Drawing.Point(418, 63)
        Me.BTK.Name = "BTK"
        Me.BTK.Size = New System.Drawing.Size(50, 50)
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
        Me.BTJ.Location = New System.Drawing.Point(362, 63)
        Me.BTJ.Name = "BTJ"
        Me.BTJ.Size = New System.Drawing.Size(50, 50)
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
        Me.BTH.Location = New System.Drawing.Point(306, 63)
        Me.BTH.Name = "BTH"
        Me.BTH.Size = New System.Drawing.Size(50, 50)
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
        Me.BTG.Location = New System.Drawing.Point(250, 63)
        Me.BTG.Name = "BTG"
        Me.BTG.Size = New System.Drawing.Size(50, 50)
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
        Me.BTF.Location = New System.Drawing.Point(194, 63)
        Me.BTF.Name = "BTF"
        Me.BTF.Size = New System.Drawing.Size(50, 50)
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
        Me.BTD.Location = New System.Drawing.Point(138, 63)
        Me.BTD.Name = "BTD"
        Me.BTD.Size = New System.Drawing.Size(50, 50)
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
        Me.BTS.Location = New System.Drawing.Point(83, 63)
        Me.BTS.Name = "BTS"
        Me.BTS.Size = New System.Drawing.Size(50, 50)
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
        Me.BTA.Location = New System.Drawing.Point(27, 63)
        Me.BTA.Name = "BTA"
        Me.BTA.Size = New System.Drawing.Size(50, 50)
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
        Me.BTU1.Location = New System.Drawing.Point(616, 7)
        Me.BTU1.Name = "BTU1"
        Me.BTU1.Size = New System.Drawing.Size(50, 50)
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
        Me.BTG1.Location = New System.Drawing.Point(560, 7)
        Me.BTG1.Name = "BTG1"
        Me.BTG1.Size = New System.Drawing.Size(50, 50)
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
        Me.BTP.Location = New System.Drawing.Point(504, 7)
        Me.BTP.Name = "BTP"
        Me.BTP.Size = New System.Drawing.Size(50, 50)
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
        Me.BTO.Location = New System.Drawing.Point(448, 7)
        Me.BTO.Name = "BTO"
        Me.BTO.Size = New System.Drawing.Size(50, 50)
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
        Me.BTI1.Location = New System.Drawing.Point(586, 63)
        Me.BTI1.Name = "BTI1"
        Me.BTI1.Size = New System.Drawing.Size(50, 50)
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
        Me.BTU.Location = New System.Drawing.Point(336, 7)
        Me.BTU.Name = "BTU"
        Me.BTU.Size = New System.Drawing.Size(50, 50)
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
        Me.BTY.Location = New System.Drawing.Point(280, 7)
        Me.BTY.Name = "BTY"
        Me.BTY.Size = New System.Drawing.Size(50, 50)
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
        Me.BTT.Location = New System.Drawing.Point(224, 7)
        Me.BTT.Name = "BTT"
        Me.BTT.Size = New System.Drawing.Size(50, 50)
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
        Me.BTR.Location = New System.Drawing.Point(168, 7)
        Me.BTR.Name = "BTR"
        Me.BTR.Size = New System.Drawing.Size(50, 50)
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
        Me.BTE.Location = New System.Drawing.Point(112, 7)
        Me.BTE.Name = "BTE"
        Me.BTE.Size = New System.Drawing.Size(50, 50)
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
        Me.BTW.Location = New System.Drawing.Point(56, 7)
        Me.BTW.Name = "BTW"
        Me.BTW.Size = New System.Drawing.Size(50, 50)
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
        Me.BTQ.Location = New System.Drawing.Point(0, 7)
        Me.BTQ.Name = "BTQ"
        Me.BTQ.Size = New System.Drawing.Size(50, 50)
        Me.BTQ.TabIndex = 113
        Me.BTQ.TabStop = False
        Me.BTQ.Text = "Q"
        '
        'BTBOLU
        '
        Me.BTBOLU.AllowFocus = False
        Me.BTBOLU.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTBOLU.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTBOLU.Appearance.Options.UseFont = True
        Me.BTBOLU.Appearance.Options.UseForeColor = True
        Me.BTBOLU.Location = New System.Drawing.Point(860, 7)
        Me.BTBOLU.Name = "BTBOLU"
        Me.BTBOLU.Size = New System.Drawing.Size(50, 50)
        Me.BTBOLU.TabIndex = 112
        Me.BTBOLU.TabStop = False
        Me.BTBOLU.Text = "/"
        '
        'BT9
        '
        Me.BT9.AllowFocus = False
        Me.BT9.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BT9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BT9.Appearance.Options.UseFont = True
        Me.BT9.Appearance.Options.UseForeColor = True
        Me.BT9.Location = New System.Drawing.Point(801, 7)
        Me.BT9.Name = "BT9"
        Me.BT9.Size = New System.Drawing.Size(50, 50)
        Me.BT9.TabIndex = 111
        Me.BT9.TabStop = False
        Me.BT9.Text = "9"
        '
        'BT0
        '
        Me.BT0.AllowFocus = False
        Me.BT0.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BT0.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BT0.Appearance.Options.UseFont = True
        Me.BT0.Appearance.Options.UseForeColor = True
        Me.BT0.Location = New System.Drawing.Point(684, 175)
        Me.BT0.Name = "BT0"
        Me.BT0.Size = New System.Drawing.Size(50, 50)
        Me.BT0.TabIndex = 97
        Me.BT0.TabStop = False
        Me.BT0.Text = "0"
        '
        'BT8
        '
        Me.BT8.AllowFocus = False
        Me.BT8.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BT8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BT8.Appearance.Options.UseFont = True
        Me.BT8.Appearance.Options.UseForeColor = True
        Me.BT8.Location = New System.Drawing.Point(742, 7)
        Me.BT8.Name = "BT8"
        Me.BT8.Size = New System.Drawing.Size(50, 50)
        Me.BT8.TabIndex = 110
        Me.BT8.TabStop = False
        Me.BT8.Text = "8"
        '
        'BTARTI
        '
        Me.BTARTI.AllowFocus = False
        Me.BTARTI.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTARTI.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTARTI.Appearance.Options.UseFont = True
        Me.BTARTI.Appearance.Options.UseForeColor = True
        Me.BTARTI.Location = New System.Drawing.Point(860, 175)
        Me.BTARTI.Name = "BTARTI"
        Me.BTARTI.Size = New System.Drawing.Size(50, 50)
        Me.BTARTI.TabIndex = 98
        Me.BTARTI.TabStop = False
        Me.BTARTI.Text = "+"
        '
        'BTCARPI
        '
        Me.BTCARPI.AllowFocus = False
        Me.BTCARPI.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTCARPI.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTCARPI.Appearance.Options.UseFont = True
        Me.BTCARPI.Appearance.Options.UseForeColor = True
        Me.BTCARPI.Location = New System.Drawing.Point(861, 63)
        Me.BTCARPI.Name = "BTCARPI"
        Me.BTCARPI.Size = New System.Drawing.Size(50, 50)
        Me.BTCARPI.TabIndex = 109
        Me.BTCARPI.TabStop = False
        Me.BTCARPI.Text = "X"
        '
        'BTNO
        '
        Me.BTNO.AllowFocus = False
        Me.BTNO.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTNO.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTNO.Appearance.Options.UseFont = True
        Me.BTNO.Appearance.Options.UseForeColor = True
        Me.BTNO.Location = New System.Drawing.Point(742, 175)
        Me.BTNO.Name = "BTNO"
        Me.BTNO.Size = New System.Drawing.Size(50, 50)
        Me.BTNO.TabIndex = 99
        Me.BTNO.TabStop = False
        Me.BTNO.Text = "."
        '
        'BT6
        '
        Me.BT6.AllowFocus = False
        Me.BT6.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BT6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BT6.Appearance.Options.UseFont = True
        Me.BT6.Appearance.Options.UseForeColor = True
        Me.BT6.Location = New System.Drawing.Point(802, 63)
        Me.BT6.Name = "BT6"
        Me.BT6.Size = New System.Drawing.Size(50, 50)
        Me.BT6.TabIndex = 108
        Me.BT6.TabStop = False
        Me.BT6.Text = "6"
        '
        'BTSIL
        '
        Me.BTSIL.AllowFocus = False
        Me.BTSIL.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTSIL.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTSIL.Appearance.Options.UseFont = True
        Me.BTSIL.Appearance.Options.UseForeColor = True
        Me.BTSIL.Location = New System.Drawing.Point(801, 175)
        Me.BTSIL.Name = "BTSIL"
        Me.BTSIL.Size = New System.Drawing.Size(50, 50)
        Me.BTSIL.TabIndex = 100
        Me.BTSIL.TabStop = False
        Me.BTSIL.Text = "SİL"
        '
        'BT5
        '
        Me.BT5.AllowFocus = False
        Me.BT5.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BT5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BT5.Appearance.Options.UseFont = True
        Me.BT5.Appearance.Options.UseForeColor = True
        Me.BT5.Location = New System.Drawing.Point(742, 63)
        Me.BT5.Name = "BT5"
        Me.BT5.Size = New System.Drawing.Size(50, 50)
        Me.BT5.TabIndex = 107
        Me.BT5.TabStop = False
        Me.BT5.Text = "5"
        '
        'BT4
        '
        Me.BT4.AllowFocus = False
        Me.BT4.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BT4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BT4.Appearance.Options.UseFont = True
        Me.BT4.Appearance.Options.UseForeColor = True
        Me.BT4.Location = New System.Drawing.Point(683, 63)
        Me.BT4.Name = "BT4"
        Me.BT4.Size = New System.Drawing.Size(50, 50)
        Me.BT4.TabIndex = 102
        Me.BT4.TabStop = False
        Me.BT4.Text = "4"
        '
        'BTEKSI
        '
        Me.BTEKSI.AllowFocus = False
        Me.BTEKSI.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BTEKSI.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BTEKSI.Appearance.Options.UseFont = True
        Me.BTEKSI.Appearance.Options.UseForeColor = True
        Me.BTEKSI.Location = New System.Drawing.Point(860, 119)
        Me.BTEKSI.Name = "BTEKSI"
        Me.BTEKSI.Size = New System.Drawing.Size(50, 50)
        Me.BTEKSI.TabIndex = 106
        Me.BTEKSI.TabStop = False
        Me.BTEKSI.Text = "-"
        '
        'BT7
        '
        Me.BT7.AllowFocus = False
        Me.BT7.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BT7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BT7.Appearance.Options.UseFont = True
        Me.BT7.Appearance.Options.UseForeColor = True
        Me.BT7.Location = New System.Drawing.Point(683, 7)
        Me.BT7.Name = "BT7"
        Me.BT7.Size = New System.Drawing.Size(50, 50)
        Me.BT7.TabIndex = 103
        Me.BT7.TabStop = False
        Me.BT7.Text = "7"
        '
        'BT3
        '
        Me.BT3.AllowFocus = False
        Me.BT3.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BT3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BT3.Appearance.Options.UseFont = True
        Me.BT3.Appearance.Options.UseForeColor = True
        Me.BT3.Location = New System.Drawing.Point(802, 119)
        Me.BT3.Name = "BT3"
        Me.BT3.Size = New System.Drawing.Size(50, 50)
        Me.BT3.TabIndex = 105
        Me.BT3.TabStop = False
        Me.BT3.Text = "3"
        '
        'BT1
        '
        Me.BT1.AllowFocus = False
        Me.BT1.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BT1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BT1.Appearance.Options.UseFont = True
        Me.BT1.Appearance.Options.UseForeColor = True
        Me.BT1.Location = New System.Drawing.Point(684, 119)
        Me.BT1.Name = "BT1"
        Me.BT1.Size = New System.Drawing.Size(50, 50)
        Me.BT1.TabIndex = 101
        Me.BT1.TabStop = False
        Me.BT1.Text = "1"
        '
        'BT2
        '
        Me.BT2.AllowFocus = False
        Me.BT2.Appearance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BT2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BT2.Appearance.Options.UseFont = True
        Me.BT2.Appearance.Options.UseForeColor = True
        Me.BT2.Location = New System.Drawing.Point(742, 119)
        Me.BT2.Name = "BT2"
        Me.BT2.Size = New System.Drawing.Size(50, 50)
        Me.BT2.TabIndex = 104
        Me.BT2.TabStop = False
        Me.BT2.Text = "2"
        '
        'klavye
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.SimpleButton7)
        Me.Controls.Add(Me.SimpleButton6)
        Me.Controls.Add(Me.BTL)
        Me.Controls.Add(Me.BTSIL1)
        Me.Controls.Add(Me.BTNO1)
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
        Me.Controls.Add(Me.BTBOLU)
        Me.Controls.Add(Me.BT9)
        Me.Controls.Add(Me.BT0)
        Me.Controls.Add(Me.BT8)
        Me.Controls.Add(Me.BTARTI)
        Me.Controls.Add(Me.BTCARPI)
        Me.Controls.Add(Me.BTNO)
        Me.Controls.Add(Me.BT6)
        Me.Controls.Add(Me.BTSIL)
        Me.Controls.Add(Me.BT5)
        Me.Controls.Add(Me.BT4)
        Me.Controls.Add(Me.BTEKSI)
        Me.Controls.Add(Me.BT7)
        Me.Controls.Add(Me.BT3)
        Me.Controls.Add(Me.BT1)
        Me.Controls.Add(Me.BT2)
        Me.Name = "klavye"
        Me.Size = New System.Drawing.Size(916, 230)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SimpleButton7 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTSIL1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTNO1 As DevExpress.XtraEditors.SimpleButton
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
    Friend WithEvents BTBOLU As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BT9 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BT0 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BT8 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTARTI As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTCARPI As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTNO As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BT6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTSIL As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BT5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BT4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BTEKSI As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BT7 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BT3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BT1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BT2 As DevExpress.XtraEditors.SimpleButton

End Class
