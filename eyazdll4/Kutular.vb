' eyazdll4's entry boxes: a UserControl around one TextBox (TextBox1 of the number and date boxes,
' Metin of the text box) that passes the box's keys, mouse and focus on as its xEYAZ_* events.
' Enter moves focus to ENT_GIT and Up to YUK_GIT; after Yukle the box takes the focus colours
' while it has the focus and the normal colours otherwise.
Public MustInherit Class TKutu
    Inherits UserControl

    Public Event xEYAZ_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
    Public Event xEYAZ_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
    Public Event xEYAZ_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
    Public Event xEYAZ_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
    Public Event xEYAZ_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
    Public Event xEYAZ_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)

    Public ENT_GIT As Control
    Public YUK_GIT As Control
    Protected WithEvents Kutu As New TextBox With {.Dock = DockStyle.Fill}
    Private Renkli As Boolean
    Private ODAK_YAZI, ODAK_ZEMIN, YAZI, ZEMIN As Color

    Public Sub New()
        Controls.Add(Kutu)
    End Sub

    ' AD names the inner box; the first two colours are used while the box has the focus, the
    ' last two otherwise. ILK is the starting text. FORM is the owner form (not needed here).
    Public Sub Yukle(ByVal AD As String, ByVal ODAK_YAZI As Color, ByVal ODAK_ZEMIN As Color, ByVal YAZI As Color, ByVal ZEMIN As Color,
            ByVal UZUNLUK As Integer, ByVal ILK As String, ByVal FORM As Form)
        Me.ODAK_YAZI = ODAK_YAZI : Me.ODAK_ZEMIN = ODAK_ZEMIN : Me.YAZI = YAZI : Me.ZEMIN = ZEMIN
        Renkli = True
        Kutu.Name = AD
        Kutu.MaxLength = If(UZUNLUK > 0, UZUNLUK, Kutu.MaxLength)
        Kutu.Text = ILK
        Boya()
    End Sub

    Public Sub Yukle2(ByVal AD As String, ByVal ENTER As Control, ByVal YUKARI As Control, ByVal ODAK_YAZI As Color, ByVal ODAK_ZEMIN As Color,
            ByVal YAZI As Color, ByVal ZEMIN As Color, ByVal UZUNLUK As Integer, ByVal ILK As String, ByVal FORM As Form)
        ENT_GIT = ENTER
        YUK_GIT = YUKARI
        Yukle(AD, ODAK_YAZI, ODAK_ZEMIN, YAZI, ZEMIN, UZUNLUK, ILK, FORM)
    End Sub

    Private Sub Boya()
        If Not Renkli Then Exit Sub
        Kutu.ForeColor = If(Kutu.Focused, ODAK_YAZI, YAZI)
        Kutu.BackColor = If(Kutu.Focused, ODAK_ZEMIN, ZEMIN)
    End Sub

    ' Focus given to the box itself goes to its TextBox.
    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        MyBase.OnGotFocus(e)
        Kutu.Focus()
    End Sub

    ' What each kind of box does with a key, after the form's own handler.
    Protected Overridable Sub Tus_Indir(ByVal e As KeyEventArgs)
    End Sub

    Protected Overridable Sub Tus_Bas(ByVal e As KeyPressEventArgs)
    End Sub

    Protected Overridable Sub Odak_Birak()
    End Sub

    Private Sub Kutu_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Kutu.KeyDown
        RaiseEvent xEYAZ_KeyDown(Me, e)
        If e.Handled Then Exit Sub
        If e.KeyCode = Keys.Enter AndAlso ENT_GIT IsNot Nothing Then
            ENT_GIT.Focus()
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up AndAlso YUK_GIT IsNot Nothing Then
            YUK_GIT.Focus()
            e.Handled = True
        Else
            Tus_Indir(e)
        End If
    End Sub

    Private Sub Kutu_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Kutu.KeyPress
        RaiseEvent xEYAZ_KeyPress(Me, e)
        If Not e.Handled Then Tus_Bas(e)
    End Sub

    Private Sub Kutu_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Kutu.GotFocus
        Boya()
        RaiseEvent xEYAZ_GotFocus(Me, e)
    End Sub

    Private Sub Kutu_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Kutu.LostFocus
        Boya()
        Odak_Birak()
        RaiseEvent xEYAZ_LostFocus(Me, e)
    End Sub

    Private Sub Kutu_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Kutu.MouseDown
        RaiseEvent xEYAZ_MouseDown(Me, e)
    End Sub

    Private Sub Kutu_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Kutu.MouseUp
        RaiseEvent xEYAZ_MouseUp(Me, e)
    End Sub
End Class

''' <summary>Number box: digits, one decimal point, thousands commas and a leading minus.</summary>
Public Class Tsayi
    Inherits TKutu

    Public ReadOnly Property TextBox1 As TextBox
        Get
            Return Kutu
        End Get
    End Property

    Public ReadOnly Property D_Deger As Double
        Get
            Return Val(V_SIL(Kutu.Text))
        End Get
    End Property

    Public ReadOnly Property L_Deger As Long
        Get
            Return CLng(D_Deger)
        End Get
    End Property

    Protected Overrides Sub Tus_Bas(ByVal e As KeyPressEventArgs)
        If e.KeyChar = "-"c AndAlso Kutu.SelectionStart = 0 AndAlso Not Kutu.Text.Contains("-") Then Exit Sub
        If Not filtre_s(Kutu, e.KeyChar) Then e.Handled = True
    End Sub
End Class

''' <summary>The same number box, as the grid editors and the instalment form place it.</summary>
Public Class TNsayi
    Inherits Tsayi
End Class

''' <summary>Date box: dd.MM.yyyy; + and - move a day, the text is read as a date on leaving.</summary>
Public Class TbTarih
    Inherits TKutu

    Public ReadOnly Property TextBox1 As TextBox
        Get
            Return Kutu
        End Get
    End Property

    ' The date as SQL takes it (yyyy-MM-dd).
    Public ReadOnly Property TarihUk As String
        Get
            Return TTAR.TR2UK(Kutu.Text)
        End Get
    End Property

    Public Sub Deger_Ata(ByVal DEGER As Object)
        Kutu.Text = TTAR.KTAR(DEGER)
    End Sub

    Protected Overrides Sub Tus_Indir(ByVal e As KeyEventArgs)
        KeyDown_DATE(Kutu, e)
    End Sub

    Protected Overrides Sub Tus_Bas(ByVal e As KeyPressEventArgs)
        KeyPress_DATE(Kutu, e)
    End Sub

    Protected Overrides Sub Odak_Birak()
        Kutu.Text = tarih_mi(Kutu)
    End Sub
End Class

''' <summary>Text box.</summary>
Public Class Tmetin
    Inherits TKutu

    Public ReadOnly Property Metin As TextBox
        Get
            Return Kutu
        End Get
    End Property
End Class
