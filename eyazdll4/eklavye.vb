' eyazdll4's on-screen keyboard (Turkish Q layout, no number pad). Its keys are SimpleButtons that
' never take the focus (AllowFocus = False), so a key sent with SendKeys reaches the control that
' has the focus; "Gizle" hides the keyboard.
Imports DevExpress.XtraEditors

Public Class eklavye
    Inherits UserControl

    Private Shared ReadOnly Satirlar()() As String = {
        New String() {"Q", "W", "E", "R", "T", "Y", "U", "I", "O", "P", "Ğ", "Ü"},
        New String() {"A", "S", "D", "F", "G", "H", "J", "K", "L", "Ş", "İ"},
        New String() {"Z", "X", "C", "V", "B", "N", "M", "Ö", "Ç", "."},
        New String() {"Boşluk", "Sil", "Enter", "Gizle"}}
    Private Shared ReadOnly Ozel As New Dictionary(Of String, String) From {{"Boşluk", " "}, {"Sil", "{BACKSPACE}"}, {"Enter", "{ENTER}"}, {"Gizle", ""}}

    Public Sub New()
        SuspendLayout()
        For Each S As String() In Satirlar
            For Each K As String In S
                Dim B As New SimpleButton With {.Text = K, .Tag = If(Ozel.ContainsKey(K), Ozel(K), K), .AllowFocus = False}
                AddHandler B.Click, AddressOf Tus_Click
                Controls.Add(B)
            Next
        Next
        Size = New Size(1000, 328)
        ResumeLayout()
    End Sub

    ' Each row's keys share the width, the rows share the height.
    Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
        MyBase.OnLayout(e)
        Dim N As Integer = 0, H As Integer = Height \ Satirlar.Length
        For R As Integer = 0 To Satirlar.Length - 1
            Dim W As Integer = Width \ Satirlar(R).Length
            For I As Integer = 0 To Satirlar(R).Length - 1
                Controls(N).Bounds = New Rectangle(I * W, R * H, W - 2, H - 2)
                N += 1
            Next
        Next
    End Sub

    Private Sub Tus_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim K As String = CType(sender, Control).Tag
        If K = "" Then Visible = False Else SendKeys.Send(K)
    End Sub
End Class
