Imports eyaz

Partial Public Class TAKSIT_ODE
    Inherits System.Windows.Forms.Form

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        Dim SQL As String
        Dim TERS As New EYAZDLL4.ters_islem
        Dim w As New DataTable
        Dim Q As New DataTable

        Dim a As Long
        Dim tur As Long
        Dim id As Long

        ' A zero or non-numeric amount is rejected before any query runs. Val returns 0 for text
        ' it cannot parse, so an empty box also stops here.
        If Val(TextBox4.Text) = 0 Then
            EYAZDLL4.SORU("Dikkat!!!", "Tutarı sıfırdan büyük olmalıdır!!!", "T")
            Exit Sub
        End If

        SQL = ""
        SQL = "SELECT a_tur, a_id, a_sira, a_cari, a_tbtarih, a_tutar, a_pesinat, a_gun, a_ttarih, a_borcu, a_otarih, a_odenen, a_odetur, a_kalan, a_ack, a_fisno"
        SQL = SQL & " FROM " & EYAZDLL4.kul.tper & "takdet"
        ' The query selects every installment of the customer keyed by TextBox6.Tag that still has
        ' a non-zero remainder and whose due date is before the TbTarih1 date. Rows are sorted by
        ' due date, oldest first, so the last row is the overdue installment with the latest due
        ' date.
        SQL = SQL & " WHERE a_cari = " & Val(TextBox6.Tag) & " AND a_kalan <> 0" & "AND (a_ttarih < N'" & TbTarih1.TarihUk & "')"
        SQL = SQL & " ORDER BY a_ttarih ASC"

        w = EYAZDLL4.SQL_TABLO(SQL)

        Dim s As Double
        Dim c As Double

        s = Val(EYAZDLL4.V_SIL(TextBox4.Text))

        If w.Rows.Count > 0 Then

            ' The loop keeps no totals. Each pass overwrites tur, id and c, so after it ends they
            ' hold the last row's values. After the loop, a equals Rows.Count, which is why a - 1
            ' is used below to read that same last row.
            For a = 0 To w.Rows.Count - 1

                tur = eyazdll4.NULN(w, a, "a_tur")
                id = eyazdll4.NULN(w, a, "a_id")
                c = eyazdll4.NULD(w, a, "a_borcu")

            Next


            Dim Sira As Long

            SQL = ""
            ' The next line number for the plan is computed as MAX(a_sira) + 1 within the
            ' installment group a_tur/a_id taken from the last overdue row. For example, if that
            ' plan's highest a_sira is 6, the new row gets 7.
            SQL = "Select MAX(a_sira) + 1 as sira"
            SQL = SQL & " FROM " & EYAZDLL4.KUL.tper & "takdet"
            SQL = SQL & " WHERE (a_tur = " & tur & ") AND (a_id = " & id & ")"

            Q = EYAZDLL4.SQL_TABLO(SQL)

            Sira = EYAZDLL4.NULN(Q, 0, "sira")

            SQL = ""
            SQL = "INSERT INTO " & EYAZDLL4.KUL.tper & "takdet"
            SQL = SQL & " (a_tur, a_id, a_sira, a_cari, a_tbtarih, a_tutar, a_pesinat, a_gun, a_ttarih, a_borcu, a_odenen, a_kalan, a_otarih, a_vadefark, a_ack)"
            SQL = SQL & " VALUES("
            ' The new installment copies the plan dates, amounts and due date from the last
            ' overdue row. Its debt (a_borcu) and remainder (a_kalan) are both set to the entered
            ' amount s, and its paid amount is set to 0. For example, entering 150 gives a row
            ' with borcu 150, odenen 0 and kalan 150, marked 'GETAKSIT'.
            SQL = SQL & " " & tur & ", "
            SQL = SQL & id & ", "
            SQL = SQL & Sira & ", "
            SQL = SQL & "" & TextBox6.Tag & ", "
            SQL = SQL & "'" & EYAZDLL4.TTAR.TR2UK(EYAZDLL4.NULA(w, a - 1, "a_tbtarih")) & "', "
            SQL = SQL & Val(EYAZDLL4.V_SIL(EYAZDLL4.NULA(w, a - 1, "a_tutar"))) & ","
            SQL = SQL & Val(EYAZDLL4.V_SIL(EYAZDLL4.NULA(w, a - 1, "a_pesinat"))) & ","
            SQL = SQL & Val(EYAZDLL4.NULN(w, a - 1, "a_gun")) & ","
            SQL = SQL & "'" & EYAZDLL4.TTAR.TR2UK(EYAZDLL4.NULA(w, a - 1, "a_ttarih")) & "',"
            SQL = SQL & s & ","
            SQL = SQL & 0 & ","
            SQL = SQL & s & ","
            SQL = SQL & "'" & EYAZDLL4.TTAR.TR2UK(EYAZDLL4.NULA(w, a - 1, "a_ttarih")) & "',"
            SQL = SQL & 0 & ","
            SQL = SQL & "'GETAKSIT')"


            ' The account posting and the balance update run only if the installment insert
            ' succeeded. The movement's location id and type point back at the same installment
            ' group the new row was added to.
            If EYAZDLL4.SQL_KOS(SQL) = True Then

                TERS.T03_T_ID = EYAZDLL4.VT_BILGI(EYAZDLL4.KUL.tfrm & "cari", "a_kod", "a_id", TextBox6.Text)
                TERS.T05_BELGE_NO = "0"
                TERS.T06_REF_ID = EYAZDLL4.VT_BILGI(EYAZDLL4.KUL.tfrm & "cari", "a_kod", "a_id", TextBox6.Text)
                TERS.T07_TARIH = EYAZDLL4.TTAR.TARIH
                TERS.T08_ACK = TextBox6.Text & " Nolu Müşterinin, Geciken Taksitlerine Uygulanan Vade Farkı"
                TERS.T09_MEBLA = s
                TERS.T10_YER = "GETAKSIT"
                TERS.T11_YER_ID = id
                TERS.T12_YER_TUR = tur
                TERS.T13_TIP = "FAİZ"
                If TERS.CARI_EKLE(24) Then

                    ' The customer balance is changed by s with the "B+" mode, only after
                    ' CARI_EKLE(24) reports success. Then the panel is closed through
                    ' Button9_Click and Button1_Click is invoked with the same arguments.
                    EYAZDLL4.BG.cari_guncelle(TextBox6.Tag, s, "B+")

                    EYAZDLL4.SORU("İşlem Tamamlandı.", "Gecikma Zammı Başarıyla Uygulandı.", "T")

                    Button9_Click(sender, e)
                    Button1_Click(sender, e)

                End If

            End If


        End If

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' Hides the surcharge panel and returns focus to the customer code box.
        GroupBox2.Visible = False
        TextBox6.Focus()
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        GroupBox3.Visible = False
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' Saves the note in TextBox8 onto the customer's cari record keyed by TextBox6.Tag. Single
        ' quotes are doubled so an apostrophe in the note stays inside the N'...' literal.
        Dim SQL As String
        GroupBox3.Visible = False
        SQL = ""
        SQL = "Update " & EYAZDLL4.KUL.tfrm & "cari"
        SQL = SQL & " SET a_ack = N'" & Replace(TextBox8.Text, "'", "''") & "'"
        SQL = SQL & " WHERE(a_id = " & Val(TextBox6.Tag) & ")"
        EYAZDLL4.SQL_KOS(SQL, False)
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Dim w As New Data.DataTable
        Dim SQL As String

        Dim IZ As New EYAZDLL4.IZGARA
        ' The DG3 grid is set up with a date column and a formatted total column before the data
        ' is bound. The second column's field name Odeme_Top matches the SUM alias in the query
        ' below.
        IZ.Yeni(("TABLO"), 15)
        IZ.Kolon_Ekle(("Tahsil Tarihi"), ("a_otarih"), 100)
        IZ.Kolon_Ekle(("Tahsil Tutarı"), ("Odeme_Top"), 100, "0", "###,###.00", 1)
        IZ.Yukle(DG3)

        SQL = ""
        ' Payment rows (takdetode) are joined to their installment rows on tur, id and sira. This
        ' is needed because only takdet carries the customer id. The results are grouped by
        ' payment date, so the grid shows one total per collection day.
        SQL = "SELECT " & EYAZDLL4.kul.tper & "takdetode.a_otarih, SUM(" & EYAZDLL4.kul.tper & "takdetode.a_odenen) AS Odeme_Top"
        SQL = SQL & " FROM " & EYAZDLL4.kul.tper & "takdetode INNER JOIN"
        SQL = SQL & " " & EYAZDLL4.kul.tper & "takdet ON " & EYAZDLL4.kul.tper & "takdetode.a_tur = " & EYAZDLL4.kul.tper & "takdet.a_tur AND " & EYAZDLL4.kul.tper & "takdetode.a_id = " & EYAZDLL4.kul.tper & "takdet.a_id AND "
        SQL = SQL & " " & EYAZDLL4.kul.tper & "takdetode.a_sira = " & EYAZDLL4.kul.tper & "takdet.a_sira"
        SQL = SQL & " WHERE(" & EYAZDLL4.kul.tper & "takdet.a_cari = " & Val(TextBox6.Tag) & ")"
        SQL = SQL & " GROUP BY " & EYAZDLL4.kul.tper & "takdetode.a_otarih"
        SQL = SQL & " ORDER BY " & EYAZDLL4.kul.tper & "takdetode.a_otarih"

        w = EYAZDLL4.SQL_TABLO(SQL)

        DG3.DataSource = w

        ' The panel is given a fixed size, moved to the top-left of the form and brought to the
        ' front, so that it covers the main controls while it is open.
        GroupBox4.Size = New System.Drawing.Size(328, 202)
        GroupBox4.Location = New System.Drawing.Point(0, 0)

        GroupBox4.Visible = True
        GroupBox4.BringToFront()

    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        GroupBox4.Visible = False
    End Sub

    Private Sub DG1_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles DG1.Navigate

    End Sub

    Private Sub DG1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DG1.KeyDown

    End Sub

    Private Sub DG1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DG1.KeyPress

    End Sub

    Private Sub Label43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label43.Click

    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click

        Dim o_id As Long
        Dim o_tur As Long
        Dim Sira As Long = 0
        Dim a As Long = 0
        Dim SQL As String = ""

        Dim w As New Data.DataTable

        Dim ISLEMNO = ""


        Dim OzelAlanlar(110) As String

        ' The print staging rows for this form are keyed by type 73 plus the numeric user code.
        ' Different users therefore never overwrite each other's receipt data.
        o_tur = 73

        o_id = Val(EYAZDLL4.kul.KOD)

        SQL = ""
        ' Earlier staging rows for this user are deleted first. Otherwise rows from a previous
        ' print would be mixed into this receipt.
        SQL = "DELETE FROM tbl_gtaktahsil"
        SQL = SQL & " WHERE (a_tur = 73) AND (a_id = " & Val(EYAZDLL4.kul.KOD) & ")"


        EYAZDLL4.SQL_KOS(SQL, False)


        SQL = ""
        SQL = "SELECT " & EYAZDLL4.kul.tper & "takdetode.a_otarih, SUM(" & EYAZDLL4.kul.tper & "takdetode.a_odenen) AS Odeme_Top"
        SQL = SQL & " FROM " & EYAZDLL4.kul.tper & "takdetode INNER JOIN"
        SQL = SQL & " " & EYAZDLL4.kul.tper & "takdet ON " & EYAZDLL4.kul.tper & "takdetode.a_tur = " & EYAZDLL4.kul.tper & "takdet.a_tur AND " & EYAZDLL4.kul.tper & "takdetode.a_id = " & EYAZDLL4.kul.tper & "takdet.a_id AND "
        SQL = SQL & " " & EYAZDLL4.kul.tper & "takdetode.a_sira = " & EYAZDLL4.kul.tper & "takdet.a_sira"
        SQL = SQL & " WHERE(" & EYAZDLL4.kul.tper & "takdet.a_cari = " & Val(TextBox6.Tag) & ")"
        ' Sums what this customer paid on the TbTarih3 date only. Because of the GROUP BY, the
        ' result has at most one row, and row 0 is read into toplaodenen.
        SQL = SQL & " AND (" & EYAZDLL4.kul.tper & "takdetode.a_otarih = N'" & TbTarih3.TarihUk & "')"
        SQL = SQL & " GROUP BY " & EYAZDLL4.kul.tper & "takdetode.a_otarih"
        SQL = SQL & " ORDER BY " & EYAZDLL4.kul.tper & "takdetode.a_otarih"

        Dim toplaodenen As Double = 0
        w = EYAZDLL4.SQL_TABLO(SQL, "TABLO", False, False, False)

        toplaodenen = EYAZDLL4.NULD(w, 0, "Odeme_Top")



        SQL = ""
        ' Looks up the cash movement for this customer on the same date with place 'TAKSIT', place
        ' type 24 and type 23. Sorting by a_id descending makes row 0 the newest matching
        ' movement, whose transaction number goes on the receipt.
        SQL = "Select a_islemno"
        SQL = SQL & " FROM " & EYAZDLL4.kul.tper & "nakitgc"
        SQL = SQL & " WHERE (a_cari_id = " & Val(TextBox6.Tag) & ") "
        SQL = SQL & " AND (a_yer = N'TAKSIT') "
        SQL = SQL & " AND (a_yertur = 24) "
        SQL = SQL & " AND (a_tarih = N'" & TbTarih3.TarihUk & "') "
        SQL = SQL & " AND (a_tur = 23)"
        SQL = SQL & " ORDER BY a_id DESC"
        w = EYAZDLL4.SQL_TABLO(SQL, "TABLO", False, False, False)
        ISLEMNO = EYAZDLL4.NULA(w, 0, "a_islemno")


        ' Slots 1 to 100 are blanked. Slot 0 and slots above 100 are never read, so every one of
        ' the 100 text columns below receives a string.
        a = 1
        Do Until a > 100
            OzelAlanlar(a) = ""
            a = a + 1
        Loop

        SQL = ""
        SQL = "SELECT a_tur, a_cari, a_ttarih, a_kalan"
        SQL = SQL & " FROM " & EYAZDLL4.KUL.tper & "takdet"
        SQL = SQL & " WHERE   (a_cari = " & Val(TextBox6.Tag) & ") AND (a_kalan > 0)"
        SQL = SQL & " ORDER BY a_ttarih"
        w = EYAZDLL4.SQL_TABLO(SQL, "BORC", False, False, False)


        ' Each still-unpaid installment, oldest due date first, fills one slot as its due date
        ' followed by the remainder right-aligned in 10 characters. Installments after the
        ' hundredth are dropped. When there are fewer, the remaining slots stay empty.
        For a = 0 To (w.Rows.Count - 1)
            If a + 1 > 100 Then
                Exit For
            End If
            OzelAlanlar(a + 1) = EYAZDLL4.NULA(w, a, "a_ttarih") & "  " & EYAZDLL4.Yasla(Format((EYAZDLL4.NULD(w, a, "a_kalan")), "##,###.#0"), "10", "SAG")
        Next

        ' One staging row is written per row of tablo, with a_sira numbered from 1. The header
        ' fields, the day's total, the transaction number and the 100 open-installment slots are
        ' the same on every row. Only the per-installment columns change.
        For a = 0 To tablo.Rows.Count - 1

            SQL = ""

            SQL = "INSERT INTO tbl_gtaktahsil (a_tur, a_id, a_sira, a_user, a_cid, a_kid, a_fid, a_tarih, "
            SQL = SQL & " a_eborc, a_odeme, a_tkalan, a_gun, a_ttarih, a_borcu, a_otarih, a_odenen, a_sodenen, "
            SQL = SQL & " a_odetur, a_kalan, a_ack, a_topode, a_fisno, "
            SQL = SQL & " a_t1, a_t2, a_t3, a_t4, a_t5, a_t6, a_t7, a_t8, a_t9, a_t10, "
            SQL = SQL & " a_t11, a_t12, a_t13, a_t14, a_t15, a_t16, a_t17, a_t18, a_t19, a_t20,"
            SQL = SQL & " a_t21, a_t22, a_t23, a_t24, a_t25, a_t26, a_t27, a_t28, a_t29, a_t30,"
            SQL = SQL & " a_t31, a_t32, a_t33, a_t34, a_t35, a_t36, a_t37, a_t38, a_t39, a_t40,"
            SQL = SQL & " a_t41, a_t42, a_t43, a_t44, a_t45, a_t46, a_t47, a_t48, a_t49, a_t50,"
            SQL = SQL & " a_t51, a_t52, a_t53, a_t54, a_t55, a_t56, a_t57, a_t58, a_t59, a_t60,"
            SQL = SQL & " a_t61, a_t62, a_t63, a_t64, a_t65, a_t66, a_t67, a_t68, a_t69, a_t70,"
            SQL = SQL & " a_t71, a_t72, a_t73, a_t74, a_t75, a_t76, a_t77, a_t78, a_t79, a_t80,"
            SQL = SQL & " a_t81, a_t82, a_t83, a_t84, a_t85, a_t86, a_t87, a_t88, a_t89, a_t90,"
            SQL = SQL & " a_t91, a_t92, a_t93, a_t94, a_t95, a_t96, a_t97, a_t98, a_t99, a_t100)"
            SQL = SQL & " Values ( "

            SQL = SQL & " " & o_tur & " ,"
            SQL = SQL & " " & o_id & " ,"
            SQL = SQL & " " & a + 1 & " ,"
            SQL = SQL & " " & Val(EYAZDLL4.kul.KOD) & " ,"
            SQL = SQL & " " & Val(TextBox6.Tag) & " ,"
            SQL = SQL & " " & Val(TextBox11.Tag) & " ,"
            SQL = SQL & " " & Val(EYAZDLL4.kul.FIRMA) & " ,"
            SQL = SQL & " N'" & TbTarih3.TarihUk & "' ,"

            ' The three label totals are stored as numbers after V_SIL and Val. Val yields 0 for
            ' any label whose text it cannot parse.
            SQL = SQL & " " & Val(EYAZDLL4.V_SIL(Label16.Text)) & " ,"
            SQL = SQL & " " & Val(EYAZDLL4.V_SIL(Label10.Text)) & " ,"
            SQL = SQL & " " & Val(EYAZDLL4.V_SIL(Label11.Text)) & " ,"

            SQL = SQL & " " & EYAZDLL4.NULN(tablo, a, "a_gun") & " ,"
            SQL = SQL & " N'" & EYAZDLL4.TTAR.TR2UK(EYAZDLL4.NULA(tablo, a, "a_ttarih")) & "' ,"
            SQL = SQL & " " & EYAZDLL4.NULD(tablo, a, "a_borcu") & " ,"
            SQL = SQL & " N'" & EYAZDLL4.TTAR.TR2UK(EYAZDLL4.NULA(tablo, a, "a_otarih")) & "' ,"
            SQL = SQL & " " & EYAZDLL4.NULD(tablo, a, "a_odenen") & " ,"
            SQL = SQL & " " & EYAZDLL4.NULD(tablo, a, "a_sodenen") & " ,"
            SQL = SQL & " N'" & Replace(EYAZDLL4.NULA(tablo, a, "a_odetur"), "'", "''") & "' ,"
            SQL = SQL & " " & EYAZDLL4.NULD(tablo, a, "a_kalan") & " ,"
            SQL = SQL & " N'" & Replace(EYAZDLL4.NULA(tablo, a, "a_ack"), "'", "''") & "', "


            SQL = SQL & " " & toplaodenen & " ,"

            SQL = SQL & " N'" & Replace(ISLEMNO, "'", "''") & "', "

            ' Slots 1 to 99 are each written with a trailing comma. Slot 100 is added separately
            ' without one, so the value list closes with exactly 100 text values matching a_t1 to
            ' a_t100.
            Sira = 1
            Do While Sira <= 99
                SQL = SQL & " N'" & Replace(OzelAlanlar(Sira), "'", "''") & "', "
                Sira = Sira + 1
            Loop

            SQL = SQL & " N'" & Replace(OzelAlanlar(100), "'", "''") & "' "

            SQL = SQL & " )"


            EYAZDLL4.SQL_KOS(SQL, False)

        Next a

        Dim i5 As New sinifmatbu

        ' The printer class receives the same 73 / user code pair that keys the staging rows just
        ' written.
        i5.YAZDIR(o_tur, o_id, "yaz.bat")

        TbTarih1.Focus()

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        ' Any selection held in TextBox11 and Label15 is cleared whenever the combo changes.
        ' TextBox11.Tag is what Button18 stores as a_kid, so a stale value cannot be carried
        ' across.
        TextBox11.Text = ""
        TextBox11.Tag = ""

        Label15.Text = ""

    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click

        Dim SQL As String = ""

        Dim w As New DataTable

        Dim Z_Tur As Long = 0
        Dim Z_Id As Long = 0
        Dim Z_Sira As Long = 0
        Dim Odenen As Double = 0

        Try
            ' The key of the focused grid row is read inside Try. If reading it throws, for
            ' example when there is no current cell, the user is warned and nothing is deleted.
            Z_Tur = EYAZDLL4.NULN(XGrid1, XGrid1.CurrentCell.RowIndex, "a_tur")
            Z_Id = EYAZDLL4.NULN(XGrid1, XGrid1.CurrentCell.RowIndex, "a_id")
            Z_Sira = EYAZDLL4.NULN(XGrid1, XGrid1.CurrentCell.RowIndex, "a_sira")
            Odenen = EYAZDLL4.NULD(XGrid1, XGrid1.CurrentCell.RowIndex, "a_odenen")

        Catch ex As Exception

            EYAZDLL4.SORU("Uyarı", "Silinmek İstenilen Satır Seçilmemiş.", "T")
            XGrid1.Focus()
            Exit Sub

        End Try

        ' A zero type is also treated as "no row selected", since every stored installment key is
        ' read as a number and 0 is taken as absent.
        If Z_Tur = 0 Then

            EYAZDLL4.SORU("Uyarı", "Silinmek İstenilen Satır Seçilmemiş.", "T")
            XGrid1.Focus()
            Exit Sub

        End If

        ' Installments with any recorded payment are protected, so a deletion can never orphan
        ' takdetode payment rows.
        If Odenen <> 0 Then

            EYAZDLL4.SORU("Uyarı", "Ödemesi olan taksit kareketi silinemez.", "T")
            XGrid1.Focus()
            Exit Sub

        End If


        Dim sor As String
        sor = EYAZDLL4.SORU("Uyarı", "Seçilen Satırı Silmek İstiyormusunuz?", "HE")
        If sor = EYAZDLL4.XL_Hayir Then
            XGrid1.Focus()
            Exit Sub
        End If

        SQL = ""
        SQL = "DELETE "
        SQL = SQL & " FROM " & EYAZDLL4.KUL.tper & "takdet"
        SQL = SQL & " WHERE a_tur = " & Z_Tur & " AND a_id = " & Z_Id & " AND a_sira = " & Z_Sira & " "


        ' Only the one row matching all three key parts is deleted. The grid is reloaded by
        ' TAKSIT_ODE_oku whether or not the delete reported success.
        If EYAZDLL4.SQL_KOS(SQL, False) Then
            EYAZDLL4.SORU("Bilgi", "Taksit Satırı Silindi.", "T")
            XGrid1.Focus()
        End If

        TAKSIT_ODE_oku()

    End Sub


    Private Sub XGrid1_XGrid_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles XGrid1.XGrid_CellValueChanged

        ' SW is a re-entrancy guard. SetRowCellValue raises this same event again, so SW is set to
        ' True around each programmatic write, which makes the nested call return at once.
        If SW = True Then
            Exit Sub
        End If

        Dim A As Double = 0

        Dim lstrColumnName As String = ""

        lstrColumnName = e.Column.Name

        Select Case lstrColumnName

            Case "a_sodenen"

                ' A collection amount is rejected and reset to 0 if it is negative, larger than
                ' the installment, larger than what is still owed, or if the installment is
                ' already fully paid. For example, with borcu 500 and odenen 200, entering 350
                ' passes the first check but fails the remaining-amount check, because 350 > 300.
                If Val(e.Value) < 0 Then
                    EYAZDLL4.SORU("Dikkat!!!", "Sıfırdan Küçük Tahsilat Yapılamaz.", "T")
                    SW = True
                    XGrid1.GridView1.SetRowCellValue(e.RowHandle, "a_sodenen", 0)
                    SW = False
                    Exit Sub
                End If

                If Val(e.Value) > XGrid1.X_NULD(XGrid1.X_Secili_Satir, "a_borcu") Then
                    EYAZDLL4.SORU("Dikkat!!!", "Taksit Tutarından Büyük Bir değer Giremezsiniz!!!", "T")
                    SW = True
                    XGrid1.GridView1.SetRowCellValue(e.RowHandle, "a_sodenen", 0)
                    SW = False
                    Exit Sub
                End If

                If Val(e.Value) > XGrid1.X_NULD(XGrid1.X_Secili_Satir, "a_borcu") - XGrid1.X_NULD(XGrid1.X_Secili_Satir, "a_odenen") Then
                    EYAZDLL4.SORU("Dikkat!!!", "Kalan Tutardan Büyük Bir değer Giremezsiniz!!!", "T")
                    SW = True
                    XGrid1.GridView1.SetRowCellValue(e.RowHandle, "a_sodenen", 0)
                    SW = False
                    Exit Sub
                End If

                If XGrid1.X_NULD(XGrid1.X_Secili_Satir, "a_borcu") <= 0 Then
                    EYAZDLL4.SORU("Dikkat!!!", "Kalan Tutar Sıfırdan Küçük Olamaz!!!", "T")
                    SW = True
                    XGrid1.GridView1.SetRowCellValue(e.RowHandle, "a_sodenen", 0)
                    SW = False
                    Exit Sub
                End If

                If XGrid1.X_NULD(XGrid1.X_Secili_Satir, "a_borcu") = XGrid1.X_NULD(XGrid1.X_Secili_Satir, "a_odenen") Then
                    EYAZDLL4.SORU("Dikkat!!!", "Taksit Ödenmiştir!!!", "T")
                    SW = True
                    XGrid1.GridView1.SetRowCellValue(e.RowHandle, "a_sodenen", 0)
                    SW = False
                    Exit Sub
                End If

                SW = True

                ' The remaining amount is derived as debt minus (this collection + earlier
                ' payments). For example, with borcu 500, odenen 200 and sodenen 250, a_kalan
                ' becomes 50. Setting isaret to 1 flags the row as edited.
                A = XGrid1.X_NULD(XGrid1.X_Secili_Satir, "a_borcu") - (XGrid1.X_NULD(XGrid1.X_Secili_Satir, "a_sodenen") + XGrid1.X_NULD(XGrid1.X_Secili_Satir, "a_odenen"))

                XGrid1.GridView1.SetRowCellValue(XGrid1.X_Secili_Satir, "a_kalan", A)

                XGrid1.GridView1.SetRowCellValue(XGrid1.X_Secili_Satir, "isaret", 1)

                SW = False

            Case "a_ttarih"

                ' For date, remainder and note edits, the only effect is flagging the row through
                ' isaret. SW suppresses the event this write raises.
                SW = True
                XGrid1.GridView1.SetRowCellValue(XGrid1.X_Secili_Satir, "isaret", 1)
                SW = False

            Case "a_kalan"
                SW = True
                XGrid1.GridView1.SetRowCellValue(XGrid1.X_Secili_Satir, "isaret", 1)
                SW = False

            Case "a_ack"
                SW = True
                XGrid1.GridView1.SetRowCellValue(XGrid1.X_Secili_Satir, "isaret", 1)
                SW = False

            Case "a_borcu"

                SW = True
                ' a_borcu2 is the value the debt is restored from when an edit is refused. A debt
                ' change is undone when that value is negative, or when the installment already
                ' has payments.
                If XGrid1.X_NULD(XGrid1.X_Secili_Satir, "a_borcu2") < 0 Then
                    EYAZDLL4.SORU("Dikkat!!!", "Sıfırdan Küçük Yansıtma Satırı Değiştirilemez.", "T")
                    SW = True
                    XGrid1.GridView1.SetRowCellValue(e.RowHandle, "a_borcu", XGrid1.X_NULD(XGrid1.X_Secili_Satir, "a_borcu2"))
                    SW = False
                    Exit Sub
                End If

                If XGrid1.X_NULD(XGrid1.X_Secili_Satir, "a_odenen") <> 0 Then
                    EYAZDLL4.SORU("Dikkat!!!", "Ödemesi Olan Taksit Satırı Tutarı Değiştirilemez.", "T")
                    SW = True
                    XGrid1.GridView1.SetRowCellValue(e.RowHandle, "a_borcu", XGrid1.X_NULD(XGrid1.X_Secili_Satir, "a_borcu2"))
                    SW = False
                    Exit Sub
                End If

                SW = True

                ' An accepted debt change recalculates the remainder with the same formula used
                ' for collection edits. The row is then flagged as edited.
                A = XGrid1.X_NULD(XGrid1.X_Secili_Satir, "a_borcu") - (XGrid1.X_NULD(XGrid1.X_Secili_Satir, "a_sodenen") + XGrid1.X_NULD(XGrid1.X_Secili_Satir, "a_odenen"))

                XGrid1.GridView1.SetRowCellValue(XGrid1.X_Secili_Satir, "a_kalan", A)

                SW = True
                XGrid1.GridView1.SetRowCellValue(XGrid1.X_Secili_Satir, "isaret", 1)
                SW = False

        End Select

        ' The totals are recalculated after every handled change and after edits to any other
        ' column. Early exits on rejected values skip the recalculation.
        Toplam_Hesapla()

    End Sub


End Class
