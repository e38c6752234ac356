Partial Class TAKSIT
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label11 As Label
    Friend WithEvents L_Tak_Top As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Button3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents L_Odeme_Top As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Button5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents L_Vade_Farki As TextBox
    Friend WithEvents Button6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Ttextbox1 As eyaz.TbTarih
    Friend WithEvents Tsayi1 As eyaz.Tsayi
    Friend WithEvents Button7 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Button8 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label24 As Label
    Friend WithEvents L_Ode_Top As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Button9 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents TbTarih1 As eyaz.TbTarih
    Friend WithEvents LBL_SUBEID As Label
    Friend WithEvents XGrid1 As eyaz.XGrid
    Friend WithEvents TN_Pesin As eyaz.TNsayi
    Friend WithEvents TN_TakTut As eyaz.TNsayi
    Friend WithEvents TN_TakSay As eyaz.TNsayi
    Friend WithEvents Label14 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents L_ORT_VGUN As Label
    Friend WithEvents L_ORT_VTAR As Label
    Friend WithEvents TbTarih2 As eyaz.TbTarih
    Friend WithEvents Label19 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents L_BanKas As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents BT_Bul As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ButKlv1 As ButKlv
    Friend WithEvents L_Kal_Top As Label

    ' The instalment screen's layout is not here yet (no issue brings it so far): its constructor
    ' needs the method, the controls stay Nothing until the layout comes.
    Private Sub InitializeComponent()
    End Sub
End Class
