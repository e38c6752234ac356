''' <summary>
''' Turns a set of labels into an on-screen keypad that types into whichever control has keyboard
''' focus. The load handler attaches the same pair of mouse handlers to every key label, so
''' behaviour depends only on which label raised the event. Pressing a key shows the picture held by
''' PictureBox1 on it. Releasing it plays a click sound, sends the matching keystroke through
''' SendKeys and then shows the picture held by PictureBox2.
''' </summary>
Public Class keypad

    Private Sub X_MouseDown(sender As Object, e As MouseEventArgs)
        ' sender is late-bound, so this works on any control with an Image property.
        sender.Image = Me.PictureBox1.Image

    End Sub
    Private Sub X_MouseUp(sender As Object, e As MouseEventArgs)
        Try
            ' A sound failure is swallowed, so a missing or unplayable file never stops the
            ' keystroke below.
            PlaySound("tik.wav", 0, 131072)
        Catch ex As Exception

        End Try

        Try
            ' Matching is on the control's Name, so renaming a label stops it typing; an unmatched
            ' name sends nothing but still gets its picture restored.
            Select Case (sender.name)
                Case "Label0" : SendKeys.Send("{0}")
                Case "Label1" : SendKeys.Send("{1}")
                Case "Label2" : SendKeys.Send("{2}")
                Case "Label3" : SendKeys.Send("{3}")
                Case "Label4" : SendKeys.Send("{4}")
                Case "Label5" : SendKeys.Send("{5}")
                Case "Label6" : SendKeys.Send("{6}")
                Case "Label7" : SendKeys.Send("{7}")
                Case "Label8" : SendKeys.Send("{8}")
                Case "Label9" : SendKeys.Send("{9}")

                Case "LabelE" : SendKeys.Send("{ENTER}")
                Case "LabelS" : SendKeys.Send("{BACKSPACE}")
                Case "LabelNOKTA" : SendKeys.Send("{.}")

                ' Braces make SendKeys send the character literally; a bare plus would be read as
                ' the Shift modifier.
                Case "LabelARTI" : SendKeys.Send("{+}")
                Case "LabelEKSI" : SendKeys.Send("{-}")

            End Select
        Catch ex As Exception

        End Try

        ' This runs after both Try blocks, so the released picture returns even if the sound or
        ' the key send failed.
        sender.Image = Me.PictureBox2.Image


    End Sub


    ''' <summary>
    ''' Keys respond only after the form has loaded, because their handlers are attached here rather
    ''' than through Handles clauses.
    ''' </summary>
    Private Sub keypad_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddHandler Label0.MouseDown, AddressOf X_MouseDown
        AddHandler Label0.MouseUp, AddressOf X_MouseUp
        AddHandler Label1.MouseDown, AddressOf X_MouseDown
        AddHandler Label1.MouseUp, AddressOf X_MouseUp
        AddHandler Label2.MouseDown, AddressOf X_MouseDown
        AddHandler Label2.MouseUp, AddressOf X_MouseUp
        AddHandler Label3.MouseDown, AddressOf X_MouseDown
        AddHandler Label3.MouseUp, AddressOf X_MouseUp
        AddHandler Label4.MouseDown, AddressOf X_MouseDown
        AddHandler Label4.MouseUp, AddressOf X_MouseUp
        AddHandler Label5.MouseDown, AddressOf X_MouseDown
        AddHandler Label5.MouseUp, AddressOf X_MouseUp
        AddHandler Label6.MouseDown, AddressOf X_MouseDown
        AddHandler Label6.MouseUp, AddressOf X_MouseUp
        AddHandler Label7.MouseDown, AddressOf X_MouseDown
        AddHandler Label7.MouseUp, AddressOf X_MouseUp
        AddHandler Label8.MouseDown, AddressOf X_MouseDown
        AddHandler Label8.MouseUp, AddressOf X_MouseUp
        AddHandler Label9.MouseDown, AddressOf X_MouseDown
        AddHandler Label9.MouseUp, AddressOf X_MouseUp
        AddHandler LabelS.MouseDown, AddressOf X_MouseDown
        AddHandler LabelS.MouseUp, AddressOf X_MouseUp
        AddHandler LabelE.MouseDown, AddressOf X_MouseDown
        AddHandler LabelE.MouseUp, AddressOf X_MouseUp
        AddHandler LabelNOKTA.MouseDown, AddressOf X_MouseDown
        AddHandler LabelNOKTA.MouseUp, AddressOf X_MouseUp
        AddHandler LabelARTI.MouseDown, AddressOf X_MouseDown
        AddHandler LabelARTI.MouseUp, AddressOf X_MouseUp
        AddHandler LabelEKSI.MouseDown, AddressOf X_MouseDown
        AddHandler LabelEKSI.MouseUp, AddressOf X_MouseUp
    End Sub
End Class
