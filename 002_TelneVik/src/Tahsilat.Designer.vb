Partial Class Tahsilat
    Inherits System.Windows.Forms.Form

    ' Controls Tahsilat's code uses that no file declared.
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Dot_Bas As System.Windows.Forms.CheckBox
    Friend WithEvents Laz_Bas As System.Windows.Forms.CheckBox
    Friend WithEvents Dot_BS As eyaz.Tsayi
    Friend WithEvents Laz_BS As eyaz.Tsayi
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label

    ' The payment screen's layout is not here yet (no issue brings it so far): its constructor
    ' needs the method, the controls stay Nothing until the layout comes.
    Private Sub InitializeComponent()
    End Sub
End Class
