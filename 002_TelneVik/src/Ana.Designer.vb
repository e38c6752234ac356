Partial Class Ana
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ımageList1 As System.Windows.Forms.ImageList
    Friend WithEvents dil_bayrak As System.Windows.Forms.PictureBox
    Friend WithEvents Btn_VardiyaKapat As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Btn_VardiyaAc As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ButKlv1 As TelneVik.ButKlv
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Pic_HS As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_Tah As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_Ext As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_Cid As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_Tan As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_Rap As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_Ode As System.Windows.Forms.PictureBox
    Friend WithEvents Lbl_KulAd As System.Windows.Forms.Label
    Friend WithEvents EyazPanel1 As eyaz.eyazPanel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
