''' <summary>
''' Shows one text and an integer Id on Label1 and Button1, and turns clicks on either into one
''' XLB_Click event. Callers set it up with one of the two Yukle overloads: the first applies the
''' caller's font, colours and background image to both, and the second picks colours from Tip and
''' shows only the button.
''' </summary>
Public Class pButton

    ''' <summary>
    ''' The sender is the clicked control, and its Tag holds the Id from Yukle, so handlers can tell
    ''' instances apart.
    ''' </summary>
    Public Event XLB_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    Private newPropertyValue As String
    Private Txt As String

    Public Property Tip As String
        Get
            Return newPropertyValue
        End Get
        Set(ByVal value As String)
            newPropertyValue = value
        End Set
    End Property

    Public Property Metin As String
        Get
            Return Txt
        End Get
        Set(ByVal value As String)
            Txt = value
        End Set
    End Property


    Public Sub Yukle(ByVal Tip As String, ByVal Text As String, ByVal Id As Integer, ByVal font As Font, ByVal BackColor As Color, ByVal ForeColor As Color, ByVal image As Image, imageLayout As ImageLayout)
        Me.Tip = Tip
        Me.Metin = Text
        Me.Label1.Text = Text
        Me.Label1.Tag = Id
        Me.Label1.Font = font
        Me.Label1.BackColor = BackColor
        Me.Label1.ForeColor = ForeColor
        Me.Button1.Tag = Id
        Me.Button1.BackgroundImageLayout = imageLayout
        Me.Button1.BackgroundImage = image
        Me.Button1.BackColor = Color.White
        ' Only this last assignment takes effect, so the button ends up with the caller's
        ' BackColor.
        Me.Button1.BackColor = BackColor
        Me.Button1.ForeColor = ForeColor
    End Sub

    Public Sub Yukle(ByVal Tip As String, ByVal Text As String, ByVal Id As Integer, ByVal font As Font, ByVal BackColor As Color, ByVal ForeColor As Color)
        Me.Tip = Tip
        Me.Metin = Text

        ' Tip overrides the passed colours: "G2", for example, gives yellow with blue text
        ' whatever BackColor and ForeColor were, while the passed font is kept.
        Select Case Tip
            Case "G0"
                BackColor = Color.Red
                ForeColor = Color.Black
            Case "G1"
                BackColor = Color.Orange
                ForeColor = Color.Black
            Case "G2"
                BackColor = Color.Yellow
                ForeColor = Color.Blue
            Case "G3"
                BackColor = Color.Green
                ForeColor = Color.Black
            Case Else
                ' Any other Tip also swaps the font for 10-point regular Arial.
                BackColor = Color.Transparent
                ForeColor = Color.Blue
                font = New Font("Arial", 10, FontStyle.Regular)
        End Select

        Me.Label1.Text = Text
        Me.Label1.Tag = Id
        Me.Label1.Font = font
        Me.Label1.BackColor = BackColor
        Me.Label1.ForeColor = ForeColor
        ' With the label hidden, only Button1 shows the text and takes clicks.
        Me.Label1.Visible = False

        Me.Button1.Tag = Id
        Me.Button1.Text = Text
        Me.Button1.BackColor = BackColor
        Me.Button1.ForeColor = ForeColor
        Me.Button1.Font = font
        Me.Button1.FlatStyle = FlatStyle.Flat
        Me.Button1.UseVisualStyleBackColor = True
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click, Button1.Click
        RaiseEvent XLB_Click(sender, e)
    End Sub

End Class
