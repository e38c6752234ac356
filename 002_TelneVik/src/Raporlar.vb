Imports eyaz.eyazdll4
''' <summary>
''' The reports menu that Ana's Raporlar item opens when shifts are off: the receipt list for a
''' date range (Rapor_Liste), the shift reports (RaporVardiya) and the saved reports of
''' TBL_FR_RAPOR, each opened as the code opens it elsewhere.
''' </summary>
Public Class Raporlar
    Private Sub Raporlar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DTP1.Value = Today
        DTP2.Value = Today.AddDays(1).AddMinutes(-1)
        Dim DT As DataTable = SQL_TABLO("SELECT a_id, a_adi FROM tbl_user ORDER BY a_adi", "T", False, False, False)
        Dim R As DataRow = DT.NewRow
        R("a_id") = 0 : R("a_adi") = "Tümü"
        DT.Rows.InsertAt(R, 0)
        CB_Kul.DisplayMember = "a_adi" : CB_Kul.ValueMember = "a_id" : CB_Kul.DataSource = DT
        ListBox1.DisplayMember = "a_adi" : ListBox1.ValueMember = "a_id"
        ListBox1.DataSource = SQL_TABLO("SELECT a_id, a_adi, a_file FROM TBL_FR_RAPOR ORDER BY a_adi", "T", False, False, False)
    End Sub

    ''' <summary>
    ''' The receipts (sales, or returns with İade) between the two dates and times, of the chosen
    ''' cashier or of every one.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim Rapor_Liste As New Rapor_Liste
        Rapor_Liste.Show()
        Rapor_Liste.SDATE = TTAR.TR2UK(DTP1.Value) : Rapor_Liste.STIME = DTP1.Value.ToString("HH:mm")
        Rapor_Liste.EDATE = TTAR.TR2UK(DTP2.Value) : Rapor_Liste.ETIME = DTP2.Value.ToString("HH:mm")
        Rapor_Liste.KU = If(Val(CB_Kul.SelectedValue) = 0, "", CB_Kul.SelectedValue.ToString)
        Rapor_Liste.FIS_IADE = If(RB_Iade.Checked, 12, 10)
        Rapor_Liste.Doldur()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Dim VRD As New RaporVardiya
        VRD.Show()
    End Sub

    ''' <summary>
    ''' The chosen saved report: FR_Goster builds its data from the report's SQL and criteria, and
    ''' its Kriter button edits them.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click, ListBox1.DoubleClick
        If ListBox1.SelectedIndex < 0 Then Exit Sub
        Dim FR As New FR_Goster
        FR.R_TUR = "SQL"
        FR.R_ID = Val(ListBox1.SelectedValue)
        FR.R_DOSYA = NULA(ListBox1.DataSource, ListBox1.SelectedIndex, "a_file")
        ' FR_Goster deletes an SQL report's layout when it closes, so it gets a copy of the stored one.
        If IO.File.Exists(ryol & FR.R_DOSYA) Then
            Dim KOPYA As String = Now.Ticks & "-" & FR.R_DOSYA
            IO.File.Copy(ryol & FR.R_DOSYA, ryol & KOPYA)
            FR.R_DOSYA = KOPYA
        End If
        FR.Show()
    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        Me.Dispose()
    End Sub
End Class
