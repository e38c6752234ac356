' Builds and maintains an installment plan for one record identified by FTUR.Tag and K_ID.Tag.
' Button7 regenerates the plan in the takdet table: it first deletes the unpaid rows, then closes
' the partly paid ones, then appends new rows numbered after the highest remaining a_sira, and
' finally reloads the grid through Taksit_Oku. Button9 checks the grid rows, clears the earlier
' agenda entries for the same record and writes one agenda entry per row. The down payment,
' installment count and amount fields recalculate the per-installment amount and average due date
' when they lose focus. In the grid, the day-count and due-date columns are kept in step with the
' base date in TbTarih1. ComboBox2 and BT_Bul choose whether the down payment has no source, a
' cash account or a bank account.
Imports eyaz.eyazdll4

Partial Public Class TAKSIT
    Inherits System.Windows.Forms.Form

    '========================================================================================================
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim s As String, xi As Long
        Dim t2 As New DataTable                     'takdet tablosundan a_sira kısmının max değerini bulmak için okunacak
        ' Val turns an empty or non-numeric count into 0, so the plan is never rebuilt without at
        ' least one installment.
        If Val(Tsayi1.TextBox1.Text) = 0 Then Tsayi1.Focus() : Exit Sub
        '=================================================================
        'İlk Eldeki eski kayıtlar sil.
        '=================================================================
        Dim Gtutar As Double, Ttutar As Double
        Gtutar = Val(V_SIL(Label21.Text))           'Toplam Alacak Tutarı
        ' The total in Label21 is split evenly with no down payment taken off, e.g. 1200 over 4
        ' installments gives 300 per row.
        Ttutar = Gtutar / Val(Tsayi1.TextBox1.Text) 'Taksit Tutarı
        '=================================================================
        s = ""
        ' Only rows with nothing paid are removed, and rows carrying a payment survive the
        ' rebuild.
        s = "DELETE FROM " & KUL.tper & "takdet"
        s = s & " WHERE "
        s = s & " (a_tur = " & Val(FTUR.Tag) & ") AND "
        s = s & " (a_id = " & Val(K_ID.Tag) & ") AND "
        s = s & " (a_odenen = " & 0 & ")"
        SQL_KOS(s, False)
        '=================================================================
        'borcu= odenen
        '=================================================================
        s = ""
        ' Surviving paid rows are closed by lowering their debt to the amount already paid with
        ' nothing remaining. This keeps their payment history while their unpaid remainder is
        ' moved into the new rows.
        s = "Update " & KUL.tper & "takdet"
        s = s & " SET a_borcu = a_odenen, a_kalan = 0"
        s = s & " WHERE (a_tur = " & Val(FTUR.Tag) & ") AND (a_id = " & Val(K_ID.Tag) & ") AND (a_odenen <> 0)"
        SQL_KOS(s, False)
        '=================================================================
        'a_sira maxda bir değer varmı/ var ise sonuna eklenecek.
        '=================================================================
        s = ""
        ' The highest sequence left after the delete decides where numbering resumes. For example,
        ' if rows 1 and 2 were paid, three new installments become 3, 4 and 5.
        s = "SELECT     MAX(a_sira) AS Expr1"
        s = s & " FROM " & KUL.tper & "takdet "
        s = s & " WHERE "
        s = s & " (a_tur = " & Val(FTUR.Tag) & ") AND "
        s = s & " (a_id = " & Val(K_ID.Tag) & ")"
        t2 = SQL_TABLO(s, "T", False, False, False)
        '=================================================================
        Dim vv As Date, vx As Date, vxg As Date, vxk As Long
        '=================================================================
        For xi = 1 To Val(Tsayi1.TextBox1.Text)
            ' Due dates start one month after the date in Ttextbox1, not on it, and step monthly.
            ' DateAdd clamps to month end, so 31 Jan plus one month falls on the last day of
            ' February.
            vv = DateAdd(DateInterval.Month, xi, CDate(Ttextbox1.TextBox1.Text))
            vx = vv
            vxg = TbTarih1.TextBox1.Text
            ' The day offset is counted from the entry date in TbTarih1, e.g. 10 Jan to 10 Feb
            ' gives 31. The grid's a_gun/a_ttarih sync uses the same base date.
            vxk = DateDiff(DateInterval.Day, vxg, vx)
            '=================================================================
            ' Ttarih ()=sonraki taksitin tarihi
            '=================================================================
            s = ""
            ' Each new row starts with the full installment as both debt and remaining and zero
            ' paid, and its due date is also written as a_otarih. a_tutar, a_pesinat and
            ' a_vadefark repeat the plan-wide totals on every row.
            s = "INSERT INTO " & KUL.tper & "takdet"
            s = s & " (a_tur, a_id, a_sira, a_cari, a_tbtarih, a_tutar, a_pesinat, a_gun, a_ttarih, a_borcu, a_odenen, a_kalan, a_otarih, a_vadefark)"
            s = s & " VALUES("
            s = s & Val(FTUR.Tag) & ", "                                'kurulus turu
            s = s & Val(K_ID.Tag) & ", "                                'kurulus id
            s = s & xi + NULN(t2, 0, "Expr1") & ", "                    'satistaki sira numarası
            s = s & Val(Label3.Tag) & ", "                              'Cari hespa id numarası
            s = s & "'" & TTAR.TR2UK(TbTarih1.TextBox1.Text) & "', "      'Tabloya işlendiği tarih
            s = s & Val(V_SIL(L_BORC_TOPLAMI.Text)) & ","
            s = s & TN_Pesin.D_Deger() & ","
            s = s & vxk & ","
            '=================================================================
            s = s & "'" & TTAR.TR2UK(vv) & "',"
            s = s & Ttutar & ","
            s = s & 0 & ","
            s = s & Ttutar & ","
            '=================================================================
            s = s & "'" & TTAR.TR2UK(vv) & "',"
            s = s & Val(V_SIL(L_Vade_Farki.Text)) & ")"
            SQL_KOS(s, False)
        Next
        ' After the inserts the input panel is hidden and the grid is reread, so it shows the
        ' merged paid and new rows from the table.
        GroupBox1.Visible = False
        Taksit_Oku()
    End Sub
    '=================================================================
    '=================================================================
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dim s As String = "", xi As Integer = 0, xAciklama As String = ""
        '===========================================================================
        'Taksit tutarı 0 ise Mesaj göster
        '===========================================================================
        For xi = 0 To XGrid1.RowCount - 1
            If XGrid1.X_NULD(xi, "a_borcu") = 0 Then
                SORU("Uyarı", "Taksit tutarı 0 olan satırlar var. Planı tekrar kontrol ediniz.", "T")
                TN_TakSay.Focus()
                Exit Sub
            End If
        Next
        '===========================================================================
        ' Eğer önceki taksitler ajandaya aktarıldı ise onları siliniyor.
        '===========================================================================
        Ajanda_Kayit_Sil(Val(FTUR.Tag), Val(K_ID.Tag))
        '===========================================================================
        For xi = 0 To XGrid1.RowCount - 1
            s = ""
            s = "Taksitli Satış Tahsilat " & vbCrLf
            s = s & " Vade Tarihi : " & XGrid1.X_NULA(xi, "a_ttarih") & vbCrLf
            s = s & " Cari Kodu   : " & Label3.Text & vbCrLf
            s = s & " Cari Adı    : " & Label5.Text & vbCrLf
            s = s & " Tutar       : " & XGrid1.X_NULD(xi, "a_borcu")
            ' The row index is passed as a string, together with the same FTUR/K_ID pair used by
            ' Ajanda_Kayit_Sil, so the next transfer can find and replace these entries.
            Ajanda_Kayit(XGrid1.X_NULA(xi, "a_ttarih"), 1, s, CStr(xi), Val(FTUR.Tag), Val(K_ID.Tag), 0)
        Next
        SORU("Bilgi", "Taksitler Ajandaya Aktarıldı.", "T")
        TN_TakSay.Focus()
    End Sub

    '=========================================================================================
    'Taksit Tutarını Hesaplar
    '=========================================================================================
    Private Sub TaksitTutariHesapla()
        Dim lToplam As Double = 0, lSay As Integer = 0, PesinatTutar As Double = 0, GenelToplam As Double = 0
        lToplam = Val(V_SIL(L_BORC_TOPLAMI.Text))
        '=========================================================================================
        'Taksit sayısı alınıyor.
        '=========================================================================================
        lSay = TN_TakSay.L_Deger()
        '=========================================================================================
        'Peşinat Tutarı Alınıyor.
        '=========================================================================================
        PesinatTutar = TN_Pesin.D_Deger()
        '=========================================================================================
        'Taksit Tutarı aşağıdaki formül ile hesaplanıyor.
        '=========================================================================================
        If lSay <> 0 Then
            ' The down payment is taken off before dividing, e.g. (1000 - 200) / 4 = 200. With a
            ' count of 0 the amount field keeps its old value, but the average due date is still
            ' recalculated.
            GenelToplam = (lToplam - PesinatTutar) / lSay
            TN_TakTut.TextBox1.Text = kurus(GenelToplam, 1)
        End If
        '=========================================================================================
        'Hesap yapıldıktan sonra ortalama vade hesaplanıyor.
        '=========================================================================================
        Ortalama_Vade_Hesapla()
    End Sub
    Private Sub XGrid1_XGrid_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles XGrid1.XGrid_CellValueChanged
        ' Returns at once while the flag is set. The a_gun branch sets it around its own write, so
        ' the nested change event fired by that write does nothing.
        If SW Then Exit Sub
        Dim s = ""
        s = e.Column.Name
        Dim vGun As Long = 0
        Select Case s
            Case "sira"
            Case "a_gun"
                ' An edited day count moves the due date, e.g. 30 days on a base date of 1 Mar
                ' gives 31 Mar.
                vGun = XGrid1.X_NULN(e.RowHandle, "a_gun")
                Dim vxg As Date = TbTarih1.TextBox1.Text
                Dim vx As Date = DateAdd(DateInterval.Day, vGun, vxg)
                SW = True
                XGrid1.GridView1.SetRowCellValue(e.RowHandle, "a_ttarih", vx)
                SW = False
            ' An edited due date rewrites a_gun without the guard. The nested event then runs the
            ' a_gun branch, which writes the due date back from the day count with the guard set,
            ' so the loop stops after one round.
            Case "a_ttarih"
                Dim vt As Date = XGrid1.X_NULA(e.RowHandle, "a_ttarih")
                Dim vxg As Date = TbTarih1.TextBox1.Text
                vGun = DateDiff(DateInterval.Day, vxg, vt)
                XGrid1.GridView1.SetRowCellValue(e.RowHandle, "a_gun", vGun)
            Case "a_borcu"
            Case "a_odenen"
        End Select
        '===========================================================================
        'sıranaları tekrar düzenler.
        '===========================================================================
        Toplam_Hesapla()
    End Sub

    Private Sub TN_TakSay_xEYAZ_LostFocus(sender As Object, e As EventArgs) Handles TN_TakSay.xEYAZ_LostFocus
        ' The installment amount is recalculated when the count field loses focus, which also
        ' refreshes the average due date.
        TaksitTutariHesapla()
    End Sub

    Private Sub TN_Pesin_xEYAZ_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TN_Pesin.xEYAZ_KeyPress
        Dim GenelToplam As Double = 0
        '=========================================================================================
        'ic tutarı girilirken * ile boyup önceki kutudaki tutarın yüzde kaçı olduğunu girebilirsiniz.
        '=========================================================================================
        'Peşinat Tutarı alınıyor.
        '=========================================================================================
        If e.KeyChar = "*" Then
            ' Pressing * treats the value already typed as a percentage of the debt total, e.g. 10
            ' with a total of 2500 becomes 250.
            GenelToplam = (Val(V_SIL(L_BORC_TOPLAMI.Text)) / 100) * TN_Pesin.D_Deger
            TN_Pesin.TextBox1.Text = kurus(GenelToplam, 2)
        End If
    End Sub
    Private Sub TN_Pesin_xEYAZ_LostFocus(sender As Object, e As EventArgs) Handles TN_Pesin.xEYAZ_LostFocus
        ' Leaving the down payment field recomputes the per-installment amount with the new down
        ' payment.
        TaksitTutariHesapla()
    End Sub


    Private Sub XGrid1_XGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles XGrid1.XGrid_KeyDown
        '=========================================================================================
        'a_odenen kısmında para varsa silme yapılamaz. O zaman ilgili tutarın iskontosu yapılabilir.
        '=========================================================================================
        If e.KeyCode = Keys.Delete And XGrid1.X_NULD(XGrid1.GridView1.FocusedRowHandle, "a_odenen") = 0 Then
            If MKUTU("Seçilen Satırın Silinmesini İstiyormusunu?", "HE", "Uyarı") = XL_Hayir Then Exit Sub
            XGrid1.GridView1.DeleteRow(XGrid1.GridView1.FocusedRowHandle)
            ' If the delete empties the grid, a fresh row is added with focus on a_gun, so the
            ' user always has a row to type into.
            If XGrid1.Rows.Count = 0 Then
                XGrid1.GridView1.AddNewRow()
                XGrid1.GridView1.FocusedRowHandle = XGrid1.GridView1.RowCount
                XGrid1.GridView1.FocusedColumn = XGrid1.GridView1.Columns("a_gun")
            End If
            Toplam_Hesapla()
        End If
        '=========================================================================================
        'Bir önceki satırın tutarı yoksa yeni satır Ekletmez.
        '=========================================================================================
        If e.KeyCode = Keys.Insert Then
            ' A new row is added only when the last row already has an amount or the grid is
            ' empty. Otherwise the incomplete last row is selected and focused on a_gun instead.
            If XGrid1.X_NULD(XGrid1.RowCount - 1, "a_borcu") <> 0 Or XGrid1.RowCount <= 0 Then
                XGrid1.GridView1.AddNewRow()
                XGrid1.GridView1.FocusedRowHandle = XGrid1.GridView1.RowCount
                XGrid1.GridView1.FocusedColumn = XGrid1.GridView1.Columns("a_gun")
            Else
                XGrid1.GridView1.ClearSelection()
                XGrid1.X_Secili_Satir = XGrid1.GridView1.RowCount - 1
                XGrid1.Focus()                                  'Datagrid in focusunu ver
                XGrid1.GridView1.SelectRow(XGrid1.GridView1.RowCount - 1)   'Satir isaretle
                XGrid1.GridView1.FocusedColumn = XGrid1.GridView1.Columns("a_gun")
            End If
        End If
    End Sub


    Private Sub TN_TakTut_xEYAZ_LostFocus(sender As Object, e As EventArgs) Handles TN_TakTut.xEYAZ_LostFocus
        ' Changing the installment amount by hand skips the split calculation and only refreshes
        ' the average due date.
        Ortalama_Vade_Hesapla()
    End Sub

    Private Sub TbTarih2_xEYAZ_LostFocus(sender As Object, e As EventArgs) Handles TbTarih2.xEYAZ_LostFocus
        ' A new date in TbTarih2 changes the average due date, so it is recalculated here.
        Ortalama_Vade_Hesapla()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' Index 0 means no down payment source, so the down payment field and the picker are
        ' disabled and the source is cleared to tag 0. Indexes 1 and 2 enable them and preload the
        ' default cash or bank account from KUL.
        Select Case ComboBox2.SelectedIndex
            Case 0
                TN_Pesin.Enabled = False : Label27.Text = "Kasa/Banka" : L_BanKas.Enabled = False
                Me.BT_Bul.Enabled = False
                L_BanKas.Text = "" : L_BanKas.Tag = "0"
            Case 1
                TN_Pesin.Enabled = True : Label27.Text = "Kasa" : L_BanKas.Enabled = True
                Me.BT_Bul.Enabled = True
                L_BanKas.Text = VT_BILGI(KUL.tfrm & "kasa", "a_id", "a_adi", KUL.ID_KASA)
                L_BanKas.Tag = KUL.ID_KASA
            Case 2
                TN_Pesin.Enabled = True : Label27.Text = "Banka" : L_BanKas.Enabled = True
                Me.BT_Bul.Enabled = True
                L_BanKas.Text = VT_BILGI(KUL.tfrm & "banka", "a_id", "a_adi", KUL.ID_BANKA)
                L_BanKas.Tag = KUL.ID_BANKA
        End Select

    End Sub

    Private Sub BT_Bul_Click(sender As Object, e As EventArgs) Handles BT_Bul.Click
        Select Case ComboBox2.SelectedIndex
            Case 1
                Dim FKartlar As Kartlar
                FKartlar = New Kartlar
                FKartlar.KTUR = "KASA"
                FKartlar.ShowDialog()
                ' A K_ID of 0 after the dialog closes means nothing was picked, so the previous
                ' account stays in L_BanKas.
                If FKartlar.K_ID <> 0 Then
                    L_BanKas.Text = FKartlar.K_AD
                    L_BanKas.Tag = FKartlar.K_ID
                End If
                ' The picker's values are read before Dispose, and focus then moves on to
                ' TbTarih2.
                FKartlar.Dispose()
                TbTarih2.Focus()
            Case 2
                Dim FKartlar As Kartlar
                FKartlar = New Kartlar
                FKartlar.KTUR = "BANKA"
                FKartlar.ShowDialog()
                If FKartlar.K_ID <> 0 Then
                    L_BanKas.Text = FKartlar.K_AD
                    L_BanKas.Tag = FKartlar.K_ID
                End If
                FKartlar.Dispose()
                TbTarih2.Focus()
        End Select
    End Sub

    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint

    End Sub
End Class
