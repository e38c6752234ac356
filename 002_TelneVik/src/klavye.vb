''' <summary>
''' An on-screen keyboard form whose buttons each type one key into the application that is active.
''' Every wired handler passes a fixed string to SendKeys.Send, which posts the keystroke to the
''' active window when the handler runs, so the text lands wherever input focus is at that moment.
''' The handlers share no state and can be clicked in any order. Letters, Turkish letters, digits,
''' arithmetic signs, space, Enter, period and Backspace are covered.
''' </summary>
Public Class klavye
    Private Sub BTQ_Click(sender As Object, e As EventArgs) Handles BTQ.Click
        ' Letters are passed as capitals, so each letter handler types an uppercase character. The
        ' other letter handlers follow the same pattern.
        SendKeys.Send("Q")

    End Sub

    Private Sub BTA_Click(sender As Object, e As EventArgs) Handles BTA.Click
        SendKeys.Send("A")
    End Sub

    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs)
        ' Curly braces tell SendKeys to read the text as a named key rather than literal
        ' characters. Here the name is CAPSLOCK.
        SendKeys.Send("{CAPSLOCK}")
    End Sub

    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles SimpleButton6.Click
        ' A bare space needs no braces, because SendKeys types it as an ordinary character.
        SendKeys.Send(" ")
    End Sub

    Private Sub SimpleButton7_Click(sender As Object, e As EventArgs) Handles SimpleButton7.Click
        ' Braces turn ENTER into a key press, where bare text would type the letters themselves.
        SendKeys.Send("{ENTER}")
    End Sub

    Private Sub BTARTI_Click(sender As Object, e As EventArgs) Handles BTARTI.Click
        ' In SendKeys a bare plus sign means Shift held with the next key, so it is wrapped in
        ' braces to type a literal plus. Sending "+" alone would type nothing and shift the next
        ' key sent.
        SendKeys.Send("{+}")
    End Sub

    Private Sub BT1_Click(sender As Object, e As EventArgs) Handles BT1.Click
        ' Digits have no special meaning in SendKeys and are sent as-is. The same holds for the
        ' other number handlers.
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
        ' Turkish letters such as this one are not SendKeys control characters, so they go through
        ' without escaping. The same applies to Ü, Ş, İ, Ö and Ç below.
        SendKeys.Send("Ğ")
    End Sub

    Private Sub BTU1_Click(sender As Object, e As EventArgs) Handles BTU1.Click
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

    Private Sub BTNO1_Click(sender As Object, e As EventArgs) Handles BTNO1.Click
        ' BTNO1 and BTNO both send a period. Changing what one types without the other makes the
        ' two buttons disagree.
        SendKeys.Send(".")
    End Sub

    Private Sub BTSIL1_Click(sender As Object, e As EventArgs) Handles BTSIL1.Click
        ' BTSIL1 and BTSIL both send Backspace as the named key BACKSPACE in braces. Keep the two
        ' in step when editing either one.
        SendKeys.Send("{BACKSPACE}")
    End Sub

    Private Sub BT0_Click(sender As Object, e As EventArgs) Handles BT0.Click
        SendKeys.Send("0")
    End Sub

    Private Sub BT2_Click(sender As Object, e As EventArgs) Handles BT2.Click
        SendKeys.Send("2")
    End Sub

    Private Sub BT3_Click(sender As Object, e As EventArgs) Handles BT3.Click
        SendKeys.Send("3")
    End Sub

    Private Sub BT4_Click(sender As Object, e As EventArgs) Handles BT4.Click
        SendKeys.Send("4")
    End Sub

    Private Sub BT5_Click(sender As Object, e As EventArgs) Handles BT5.Click
        SendKeys.Send("5")
    End Sub

    Private Sub BT6_Click(sender As Object, e As EventArgs) Handles BT6.Click
        SendKeys.Send("6")
    End Sub

    Private Sub BT7_Click(sender As Object, e As EventArgs) Handles BT7.Click
        SendKeys.Send("7")
    End Sub

    Private Sub BT8_Click(sender As Object, e As EventArgs) Handles BT8.Click
        SendKeys.Send("8")
    End Sub

    Private Sub BT9_Click(sender As Object, e As EventArgs) Handles BT9.Click
        SendKeys.Send("9")
    End Sub

    Private Sub BTBOLU_Click(sender As Object, e As EventArgs) Handles BTBOLU.Click
        ' Slash, asterisk and minus are not among the SendKeys special characters (+ ^ % ~
        ' parentheses and brackets). That is why they need no braces, unlike the plus key.
        SendKeys.Send("/")
    End Sub

    Private Sub BTCARPI_Click(sender As Object, e As EventArgs) Handles BTCARPI.Click
        SendKeys.Send("*")
    End Sub

    Private Sub BTEKSI_Click(sender As Object, e As EventArgs) Handles BTEKSI.Click
        SendKeys.Send("-")
    End Sub

    Private Sub BTSIL_Click(sender As Object, e As EventArgs) Handles BTSIL.Click
        ' Each Backspace removes one character at the caret of whatever control has focus. A click
        ' does nothing visible when the focused control holds no text.
        SendKeys.Send("{BACKSPACE}")
    End Sub

    Private Sub BTNO_Click(sender As Object, e As EventArgs) Handles BTNO.Click
        SendKeys.Send(".")
    End Sub
End Class
