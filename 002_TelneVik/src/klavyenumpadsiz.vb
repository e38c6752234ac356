' Provides an on-screen letter keyboard whose buttons each type one character or special key into
' whatever control has focus. Inside this class, every SendKeys.Send call binds to the nested
' SendKeys class instead of the framework one, so all keystrokes pass through one routing point.
' That router sends characters up to code 255 through the framework's SendKeys and writes any
' higher character straight into the focused text box. The close button only hides the form, so
' the same instance can be shown again.
Imports DevExpress.XtraEditors

Public Class klavyenumpadsiz

    ''' <summary>
    ''' Each letter handler sends one capital character. Codes such as 81 for Q are below 256, so
    ''' these take the framework SendKeys path in the nested router.
    ''' </summary>
    Private Sub BTQ_Click(sender As Object, e As EventArgs) Handles BTQ.Click
        SendKeys.Send("Q")
    End Sub

    Private Sub BTA_Click(sender As Object, e As EventArgs) Handles BTA.Click
        SendKeys.Send("A")
    End Sub

    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs)
        SendKeys.Send("{CAPSLOCK}")
    End Sub

    ''' <summary>
    ''' A plain space has no special meaning in SendKeys syntax, so it is typed as it is.
    ''' </summary>
    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles SimpleButton6.Click
        SendKeys.Send(" ")
    End Sub

    ''' <summary>
    ''' Braces mark a named key, so this presses Enter rather than typing the word ENTER. Its first
    ''' character, the brace, is code 123, which keeps it on the framework path.
    ''' </summary>
    Private Sub SimpleButton7_Click(sender As Object, e As EventArgs) Handles SimpleButton7.Click
        SendKeys.Send("{ENTER}")
    End Sub

    Private Sub BTARTI_Click(sender As Object, e As EventArgs)
        SendKeys.Send("+")
    End Sub

    Private Sub BT1_Click(sender As Object, e As EventArgs)
        SendKeys.Send("1")
    End Sub

    Private Sub BTW_Click(sender As Object, e As EventArgs) Handles BTW.Click
        SendKeys.Send("W")
    End Sub

    Private Sub BTE_Click(sender As Object, e As EventArgs) Handles BTE.Click
        SendKeys.Send("E")
    End Sub

    Private Sub BTR_Click(sender As Object, e As EventArgs) Handles BTR.Click
        SendKeys.Send("R")
    End Sub

    Private Sub BTT_Click(sender As Object, e As EventArgs) Handles BTT.Click
        SendKeys.Send("T")
    End Sub

    Private Sub BTY_Click(sender As Object, e As EventArgs) Handles BTY.Click
        SendKeys.Send("Y")
    End Sub

    Private Sub BTU_Click(sender As Object, e As EventArgs) Handles BTU.Click
        SendKeys.Send("U")
    End Sub

    Private Sub BTI_Click(sender As Object, e As EventArgs) Handles BTI.Click
        SendKeys.Send("I")
    End Sub


    Private Sub BTO_Click(sender As Object, e As EventArgs) Handles BTO.Click
        SendKeys.Send("O")
    End Sub

    Private Sub BTP_Click(sender As Object, e As EventArgs) Handles BTP.Click
        SendKeys.Send("P")
    End Sub

    Private Sub BTG1_Click(sender As Object, e As EventArgs) Handles BTG1.Click
        ' Ğ is U+011E, code 286. That is above 255, so the router inserts it directly into the
        ' focused text box instead of sending a keystroke.
        SendKeys.Send("Ğ")
    End Sub

    Private Sub BTU1_Click(sender As Object, e As EventArgs) Handles BTU1.Click
        ' Ü is U+00DC, code 220, so unlike Ğ it stays on the framework SendKeys path. Ö (214) and
        ' Ç (199) behave the same way.
        SendKeys.Send("Ü")
    End Sub

    Private Sub BTS_Click(sender As Object, e As EventArgs) Handles BTS.Click
        SendKeys.Send("S")
    End Sub

    Private Sub BTD_Click(sender As Object, e As EventArgs) Handles BTD.Click
        SendKeys.Send("D")
    End Sub

    Private Sub BTF_Click(sender As Object, e As EventArgs) Handles BTF.Click
        SendKeys.Send("F")
    End Sub

    Private Sub BTG_Click(sender As Object, e As EventArgs) Handles BTG.Click
        SendKeys.Send("G")
    End Sub

    Private Sub BTH_Click(sender As Object, e As EventArgs) Handles BTH.Click
        SendKeys.Send("H")
    End Sub

    Private Sub BTJ_Click(sender As Object, e As EventArgs) Handles BTJ.Click
        SendKeys.Send("J")
    End Sub

    Private Sub BTK_Click(sender As Object, e As EventArgs) Handles BTK.Click
        SendKeys.Send("K")
    End Sub

    Private Sub BTL_Click(sender As Object, e As EventArgs) Handles BTL.Click
        SendKeys.Send("L")
    End Sub

    Private Sub BTS1_Click(sender As Object, e As EventArgs) Handles BTS1.Click
        ' Ş is U+015E, code 350, and İ in the next handler is U+0130, code 304. Both take the
        ' direct-insert route, so they reach only a focused TextBoxBase.
        SendKeys.Send("Ş")
    End Sub

    Private Sub BTI1_Click(sender As Object, e As EventArgs) Handles BTI1.Click
        SendKeys.Send("İ")
    End Sub

    Private Sub BTZ_Click(sender As Object, e As EventArgs) Handles BTZ.Click
        SendKeys.Send("Z")
    End Sub

    Private Sub BTX_Click(sender As Object, e As EventArgs) Handles BTX.Click
        SendKeys.Send("X")
    End Sub

    Private Sub BTC_Click(sender As Object, e As EventArgs) Handles BTC.Click
        SendKeys.Send("C")
    End Sub

    Private Sub BTV_Click(sender As Object, e As EventArgs) Handles BTV.Click
        SendKeys.Send("V")
    End Sub

    Private Sub BTB_Click(sender As Object, e As EventArgs) Handles BTB.Click
        SendKeys.Send("B")
    End Sub

    Private Sub BTN_Click(sender As Object, e As EventArgs) Handles BTN.Click
        SendKeys.Send("N")
    End Sub

    Private Sub BTM_Click(sender As Object, e As EventArgs) Handles BTM.Click
        SendKeys.Send("M")
    End Sub


    Private Sub BTO1_Click(sender As Object, e As EventArgs) Handles BTO1.Click
        SendKeys.Send("Ö")
    End Sub

    Private Sub BTC1_Click(sender As Object, e As EventArgs) Handles BTC1.Click
        SendKeys.Send("Ç")
    End Sub

    Private Sub BTNO1_Click(sender As Object, e As EventArgs)
        SendKeys.Send(".")
    End Sub

    ''' <summary>
    ''' Backspace is sent as a real keystroke, so it deletes to the left in any control that handles
    ''' that key, not only in text boxes.
    ''' </summary>
    Private Sub BTSIL1_Click(sender As Object, e As EventArgs) Handles BTSIL1.Click
        SendKeys.Send("{BACKSPACE}")
    End Sub

    Private Sub BT0_Click(sender As Object, e As EventArgs)
        SendKeys.Send("0")
    End Sub

    Private Sub BT2_Click(sender As Object, e As EventArgs)
        SendKeys.Send("2")
    End Sub

    Private Sub BT3_Click(sender As Object, e As EventArgs)
        SendKeys.Send("3")
    End Sub

    Private Sub BT4_Click(sender As Object, e As EventArgs)
        SendKeys.Send("4")
    End Sub

    Private Sub BT5_Click(sender As Object, e As EventArgs)
        SendKeys.Send("5")
    End Sub

    Private Sub BT6_Click(sender As Object, e As EventArgs)
        SendKeys.Send("6")
    End Sub

    Private Sub BT7_Click(sender As Object, e As EventArgs)
        SendKeys.Send("7")
    End Sub

    Private Sub BT8_Click(sender As Object, e As EventArgs)
        SendKeys.Send("8")
    End Sub

    Private Sub BT9_Click(sender As Object, e As EventArgs)
        SendKeys.Send("9")
    End Sub

    Private Sub BTBOLU_Click(sender As Object, e As EventArgs)
        SendKeys.Send("/")
    End Sub

    Private Sub BTCARPI_Click(sender As Object, e As EventArgs)
        SendKeys.Send("*")
    End Sub

    Private Sub BTEKSI_Click(sender As Object, e As EventArgs)
        SendKeys.Send("-")
    End Sub

    Private Sub BTSIL_Click(sender As Object, e As EventArgs)
        SendKeys.Send("{BACKSPACE}")
    End Sub

    Private Sub BTNO_Click(sender As Object, e As EventArgs)
        SendKeys.Send(".")
    End Sub

    ''' <summary>
    ''' Hide keeps the form and its buttons alive for reuse, and whatever code shows the form
    ''' decides when it appears again.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Mono's SendKeys cannot send a character above U+00FF (its X11 key table has 256 entries and
    ''' throws), so Ş, Ğ and İ go straight into the focused text box, as typing them would; every
    ''' other key goes to the framework's SendKeys, which finds it on the X server's Turkish layout.
    ''' </summary>
    Private Class SendKeys
        Public Shared Sub Send(ByVal Tuslar As String)
            ' AscW reads only the first character. A named-key string such as "{BACKSPACE}" is
            ' therefore judged by its opening brace, code 123, and always goes to the framework.
            If AscW(Tuslar) <= 255 Then
                Global.System.Windows.Forms.SendKeys.Send(Tuslar)
                Exit Sub
            End If
            ' Typing must target the control that has focus, so the search starts at the
            ' application's active form and works inward.
            Dim C As Control = Form.ActiveForm
            ' Each ContainerControl reports its focused child, and descending until a control has
            ' none, or is not a container, reaches the innermost focused control. If no form is
            ' active, C is Nothing, the loop never runs and nothing is typed.
            Do While TypeOf C Is ContainerControl AndAlso DirectCast(C, ContainerControl).ActiveControl IsNot Nothing
                C = DirectCast(C, ContainerControl).ActiveControl
            Loop
            ' Assigning SelectedText replaces any selection, or inserts at the caret, and moves
            ' the caret past the new text, as a typed key would. A focused control that is not a
            ' TextBoxBase receives nothing.
            If TypeOf C Is TextBoxBase Then DirectCast(C, TextBoxBase).SelectedText = Tuslar
        End Sub
    End Class
End Class
