' Handles the button that rebuilds the installment grid from the debt, down payment, installment
' amount and count. It stops when payments are already recorded or the debt or count is not
' positive, then clears the grid, adds one row per installment and calls one of two splitting
' routines chosen by the radio buttons.
Imports eyaz
Partial Public Class TAKSIT
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim BORC As Double = Val(V_SIL(L_BORC_TOPLAMI.Text))
        Dim TAKSIT_TUTAR As Double = TN_TakTut.D_Deger
        TAKSIT_TUTAR = kurus(TAKSIT_TUTAR, 2)
        Dim PESNAT As Double = TN_Pesin.D_Deger
        Dim TAKSIT_SAYI As Long = TN_TakSay.L_Deger
        ' A zero amount is derived from the rest: debt 1000, down payment 100 and 3 installments
        ' give (1000-100)/3 = 300.
        If TAKSIT_TUTAR = 0 Then
            If TAKSIT_SAYI <> 0 Then
                TAKSIT_TUTAR = (BORC - PESNAT) / TAKSIT_SAYI
            End If
        End If
        TAKSIT_TUTAR = kurus(TAKSIT_TUTAR, 2)
        'ANLIK KONTROL
        If Val(V_SIL(L_Odeme_Top.Text)) <> 0 Then
            SORU("Uyarı", "Ödeme yapılmış plan değiştirilemez. Önce ödemeleri iptal edin.", "T")
            Exit Sub
        End If
        ' Rewrites the day-interval box as its numeric value, so the later interval check reads a
        ' normalized number.
        Me.TextBox2.Text = Val(Me.TextBox2.Text)
        If BORC <= 0 Then
            SORU("Uyarı", "Borç tutarı taksitlendirilemez. ", "T")
            Me.TN_TakSay.Focus()
            Exit Sub
        End If
        If TAKSIT_SAYI <= 0 Then
            SORU("Uyarı", "Taksit sayısı belirtilmemiş", "T")
            Me.TN_TakSay.Focus()
            Exit Sub
        End If
        If RadioButton1.Checked = True Then 'eşit aralıklı
            XGrid1.GridView1.SelectAll()
            XGrid1.GridView1.DeleteSelectedRows()
            SATIR_EKLE(TN_TakSay.L_Deger)
            TAKSIT_BOL_GUN()
        ElseIf RadioButton2.Checked = True Then
            ' The day-count split needs a positive interval; otherwise the existing grid rows are
            ' left untouched.
            If Val(Me.TextBox2.Text) <= 0 Then
                SORU("Uyarı", "Gün aralığı belirtilmemiş", "T")
                Me.TextBox2.Focus()
            Else
                XGrid1.GridView1.SelectAll()
                XGrid1.GridView1.DeleteSelectedRows()
                SATIR_EKLE(TN_TakSay.L_Deger)
                TAKSIT_BOL_GUN_SAY()
            End If
        End If
    End Sub

End Class
