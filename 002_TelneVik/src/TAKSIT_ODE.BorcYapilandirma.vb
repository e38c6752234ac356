' Handles the debt restructuring side of the installment payment form. The code rewrites a
' customer's installment rows in takdet and keeps the panels and grids in step. SimpleButton1
' checks the customer's open balance and opens the GroupBox5 panel, and the TNsayi1 handler
' suggests an amount per installment from that balance. SimpleButton3 then closes partly paid
' rows, deletes unpaid ones, negates the keys of the rest and inserts a new monthly schedule. The
' customer id is read from TextBox6.Tag throughout, and Tahsilat_Listesi shows the payments for
' XGrid1's focused row.
Imports eyaz.eyazdll4
Imports DevExpress.XtraGrid

Partial Public Class TAKSIT_ODE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pressing Delete in the paid-amount column opens the GroupBox1 overlay for the focused row
    ''' and disables the grid, Button1 and B_KAYIT while it is open; rows with nothing paid are
    ''' ignored.
    ''' </summary>
    Private Sub XGrid1_XGrid_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles XGrid1.XGrid_KeyDown
        Select Case XGrid1.X_Secili_Sutun
            Case "a_odenen"
                If e.KeyCode = Keys.Delete Then
                    If XGrid1.X_NULD(XGrid1.X_Secili_Satir, "a_odenen") = 0 Then
                        Exit Sub
                    End If
                    GroupBox1.Visible = True
                    GroupBox1.BringToFront()
                    XGrid1.Enabled = False
                    Button1.Enabled = False
                    B_KAYIT.Enabled = False
                    TAKSIT_ODEDET_oku()
                    DG1.Focus()

                End If

        End Select
    End Sub

    Private Sub TextBox11_TextChanged(sender As Object, e As EventArgs) Handles TextBox11.TextChanged

    End Sub

    ''' <summary>
    ''' First step of restructuring: validates the selected customer and shows GroupBox5 with the
    ''' outstanding balance, which SimpleButton3 and the TNsayi1 handler later read back from
    ''' Label34.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sql As String = ""
        Dim tbl As DataTable = New DataTable
        Dim ln As Long = 0
        Dim k As Double = 0
        Dim m1 As Double = 0
        Dim m2 As Double = 0

        ' A zero tag means no customer is selected.
        If Val(TextBox6.Tag) = 0 Then
            Exit Sub
        End If

        sql = ""
        sql = sql & "SELECT SUM(a_kalan) AS Kalan"
        sql = sql & " FROM " & KUL.tper & "takdet"
        sql = sql & " WHERE(a_cari = " & Val(TextBox6.Tag) & ")"
        tbl = SQL_TABLO(sql, "T", False, False, False)
        m2 = NULD(tbl, 0, "Kalan")

        ' The open total across all of the customer's installment rows must be positive to
        ' continue.
        If m2 <= 0 Then
            MKUTU("Kalan Tutar Yeniden Yapılandırmaya Uygun Değil.", "T", "Uyarı")
            Exit Sub
        End If

        If MKUTU("Borç Yapılandırma Taksit Evrak Bağlantılarını Kopartacaktır. Onaylıyor musunuz?", "HE", "Uyarı") = XL_Hayir Then
            Exit Sub
        End If

        ' The panel opens only if Taksit_Ekstre_Hatasi returns True for the customer id and the
        ' numeric value of Label11.
        If Not Taksit_Ekstre_Hatasi(Val(TextBox6.Tag), Val(V_SIL(Label11.Text))) Then
            Exit Sub
        End If


        ' The first due date of the new schedule defaults to the current date held by TTAR.
        TbTarih4.TextBox1.Text = TTAR.TARIH

        ' Label34 holds the balance as formatted text; later handlers parse it back with V_SIL and
        ' Val.
        Label34.Text = Format(m2, "##,###.#0")
        GroupBox5.Visible = True
    End Sub

    ''' <summary>
    ''' Rebuilds the customer's schedule. m1 is the amount to spread, m6 is the installment amount
    ''' from Tsayi2, and m4 tracks what is still unscheduled.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        Dim sql As String = ""
        Dim tbl As DataTable = New DataTable
        Dim xln As Long = 0
        Dim m3 As Double = 0
        Dim m4 As Double = 0
        Dim m1 As Double = 0
        Dim m2 As Double = 0
        Dim m0 As Long = 0
        Dim m6 As Double = 0
        Dim dt0 As String = ""
        Dim yenibas As Long = 0
        Dim yeniana As Long = 0
        Dim yenisira As Long = 0
        Dim m7 As Long = 0

        If Val(TextBox6.Tag) = 0 Then
            Exit Sub
        End If

        ' The installment amount is checked against the balance that SimpleButton1 put in Label34.
        If Tsayi2.D_Deger > Val(V_SIL(Label34.Text)) Then
            MKUTU("Kalan Tutar dan Büyük Taksit Tutarı Girilemez.", "T", "Uyarı")
            Exit Sub
        End If

        sql = "SELECT SUM(a_tutar) AS toplam"
        sql = sql & " FROM " & KUL.tfrm & "caritaksit"
        sql = sql & " WHERE(a_cari_id = " & Val(TextBox6.Tag) & ")"
        tbl = SQL_TABLO(sql, "T", False, False, False)
        m1 = NULD(tbl, 0, "toplam")


        sql = ""
        sql = "SELECT SUM(a_odenen) AS toplam"
        sql = sql & " FROM " & KUL.tper & "takdet"
        sql = sql & " WHERE(a_cari = " & Val(TextBox6.Tag) & ")"
        tbl = SQL_TABLO(sql, "T", False, False, False)
        m2 = NULD(tbl, 0, "toplam")
        ' m1 becomes the contracted total minus all payments, so 5000 contracted and 4000 paid
        ' leaves 1000 to reschedule.
        m1 = m1 - m2

        m4 = m1
        m6 = Tsayi2.D_Deger
        If m6 <= 0 Then
            MKUTU("Taksit tutarı Uygun Değil.", "T", "Uyarı")
            Exit Sub
        End If

        If m1 <= 0 Then
            MKUTU("Kalan Tutar Yeniden Yapılandırmaya Uygun Değil.", "T", "Uyarı")
            Exit Sub
        End If

        If MKUTU("Borç Yapılandırma Taksit Evrak Bağlantılarını Kopartacaktır. Onaylıyor musunuz?", "HE", "Uyarı") = XL_Hayir Then
            Exit Sub
        End If


        ' Partly paid rows are closed at what was actually paid: a_borcu drops to a_odenen and
        ' a_kalan to 0, so their payment history stays while their open part moves into the new
        ' schedule.
        sql = "SELECT a_tur, a_id, a_sira, a_cari, a_tbtarih, a_tutar, a_pesinat, a_gun, a_ttarih, a_borcu, a_odenen, a_kalan"
        sql = sql & " FROM " & KUL.tper & "takdet"
        sql = sql & " WHERE (a_cari = " & Val(TextBox6.Tag) & ") AND (a_odenen > 0) AND (a_kalan > 0)"
        tbl = SQL_TABLO(sql, "T", False, False, False)
        For xln = 0 To tbl.Rows.Count - 1
            sql = ""
            sql = sql & "UPDATE " & KUL.tper & "takdet"
            sql = sql & " SET "
            sql = sql & " a_borcu = a_odenen, "
            sql = sql & " a_kalan = 0 "
            sql = sql & " WHERE "
            sql = sql & "     a_tur  = " & NULN(tbl, xln, "a_tur") & " "
            sql = sql & " AND a_id   = " & NULN(tbl, xln, "a_id") & " "
            sql = sql & " AND a_sira = " & NULN(tbl, xln, "a_sira") & " "
            SQL_KOS(sql, False)
        Next

        ' After the update above, the rows still open are those with nothing paid, and they are
        ' removed.
        sql = ""
        sql = "DELETE "
        sql = sql & " FROM " & KUL.tper & "takdet"
        sql = sql & " WHERE (a_cari = " & Val(TextBox6.Tag) & ") AND (a_kalan > 0)"
        SQL_KOS(sql, False)

        ' Each remaining row with positive type and id has both keys negated in takdet and in
        ' takdetode, so the row and its payment records stay paired but no longer match the keys
        ' they were stored under. Rows of the customer's own 1000000-based type are positive too,
        ' so earlier restructured rows are negated as well.
        sql = "SELECT a_tur, a_id, a_sira, a_cari, a_tbtarih, a_tutar, a_pesinat, a_gun, a_ttarih, a_borcu, a_odenen, a_kalan"
        sql = sql & " FROM " & KUL.tper & "takdet"
        sql = sql & " WHERE (a_cari = " & Val(TextBox6.Tag) & ") AND (a_tur > 0) AND (a_id > 0)"
        tbl = SQL_TABLO(sql, "T", False, False, False)
        For xln = 0 To tbl.Rows.Count - 1
            sql = ""
            sql = "UPDATE " & KUL.tper & "takdet"
            sql = sql & " SET "
            sql = sql & " a_tur   = a_tur * -1 , "
            sql = sql & " a_id    = a_id * -1  "
            sql = sql & " WHERE "
            sql = sql & "     a_tur  = " & NULN(tbl, xln, "a_tur") & " "
            sql = sql & " AND a_id   = " & NULN(tbl, xln, "a_id") & " "
            sql = sql & " AND a_sira = " & NULN(tbl, xln, "a_sira") & " "
            SQL_KOS(sql, False)


            sql = ""
            sql = "UPDATE " & KUL.tper & "takdetode"
            sql = sql & " SET "
            sql = sql & " a_tur    = a_tur * -1 , "
            sql = sql & " a_id     = a_id * -1  "
            sql = sql & " WHERE "
            sql = sql & "     a_tur  = " & NULN(tbl, xln, "a_tur") & " "
            sql = sql & " AND a_id   = " & NULN(tbl, xln, "a_id") & " "
            sql = sql & " AND a_sira = " & NULN(tbl, xln, "a_sira") & " "
            SQL_KOS(sql, False)
        Next

        ' Restructured and manually added rows use a_tur = 1000000 + customer id, so customer 42
        ' gives 1000042. yenibas is one above the highest a_id under that type, negated or not.
        m7 = 1000000 + Val(TextBox6.Tag)
        sql = ""
        sql = "SELECT MAX(ABS(a_id)) AS EB"
        sql = sql & " FROM " & KUL.tper & "takdet"
        sql = sql & " WHERE(a_tur = " & m7 & " OR a_tur = " & -m7 & ")"
        tbl = SQL_TABLO(sql, "T", False, False, False)
        yenibas = NULN(tbl, 0, "EB") + 1
        ' Installment numbers restart at 1 under the new a_id.
        yenisira = 1
        ' Clamping here means the first pass always inserts, so the update branch never targets
        ' a_sira 0.
        If m4 < m6 Then m6 = m4

' Each pass either inserts one installment of m6 or adds a remainder smaller than m6 to the last
' inserted row. With m1 = 1000 and m6 = 300 it inserts 300, 300, 300 and then raises the third to
' 400, leaving three rows.
kedi:
        ' Due dates step one month per installment from the date in TbTarih4, so installment 3
        ' falls two months after the start.
        dt0 = DateAdd(DateInterval.Month, yenisira - 1, CDate(TbTarih4.TextBox1.Text))
        ' yenisira - 1 is the row inserted last, because yenisira was advanced past it.
        If m4 < m6 Then
            m6 = m4
            sql = ""
            sql = "UPDATE " & KUL.tper & "takdet"
            sql = sql & " SET "
            sql = sql & " a_borcu = a_borcu + " & m4 & " , "
            sql = sql & " a_kalan = a_kalan + " & m4 & " "
            sql = sql & " WHERE  "
            sql = sql & " a_tur = " & m7 & " "
            sql = sql & " and a_id = " & yenibas & ""
            sql = sql & " and a_sira = " & yenisira - 1 & ""
            SQL_KOS(sql, False)
        Else
            sql = ""
            sql = "INSERT INTO " & KUL.tper & "takdet"
            ' Each new row stores the whole rescheduled total m1 in a_tutar and 30 days per
            ' installment number in a_gun. It sets m6 as both debt and remainder, with nothing
            ' paid.
            sql = sql & " (a_tur, a_id, a_sira, a_cari, a_tbtarih, a_tutar, a_pesinat, a_gun, a_ttarih, a_borcu, a_odenen, a_kalan, a_otarih, a_vadefark,a_sube_id)"
            sql = sql & " VALUES("
            sql = sql & m7 & ", "
            sql = sql & yenibas & ", "
            sql = sql & yenisira & ", "
            sql = sql & Val(TextBox6.Tag) & ", "
            sql = sql & "'" & TbTarih4.TarihUk & "', "
            sql = sql & m1 & ","
            sql = sql & 0 & ","
            sql = sql & 30 * yenisira & ","
            sql = sql & "'" & TTAR.TR2UK(dt0) & "',"
            sql = sql & m6 & ","
            sql = sql & 0 & ","
            sql = sql & m6 & ","
            sql = sql & "'" & TTAR.TR2UK(dt0) & "',"
            sql = sql & 0 & ","

            ' A branch id of zero or less is stored as NULL.
            If KUL.ID_SUBE > 0 Then
                sql = sql & " " & KUL.ID_SUBE & ")"
            Else
                sql = sql & " NULL)"
            End If
            SQL_KOS(sql, False)

            yenisira = yenisira + 1
        End If

        ' In the update branch m6 was set to m4, so m4 reaches zero and the loop ends.
        m4 = m4 - m6
        If m4 > 0 Then
            GoTo kedi
        End If


        ' Once the new schedule is in place, the customer's rows with a negative a_borcu are
        ' removed.
        sql = ""
        sql = "DELETE "
        sql = sql & " FROM " & KUL.tper & "takdet"
        sql = sql & " WHERE (a_cari = " & Val(TextBox6.Tag) & ") AND (a_borcu < 0)"
        SQL_KOS(sql, False)


        GroupBox5.Visible = False
        ' Runs Button1's click handler before confirming completion.
        Button1.PerformClick()
        MKUTU("Taksit Yeniden Yapılandırması Tamamlandı.", "T", "Bilgi")
    End Sub

    ''' <summary>
    ''' Closes the restructuring panel without changing any data.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        GroupBox5.Visible = False
    End Sub

    ''' <summary>
    ''' Suggests an installment amount from the balance in Label34 and the installment count in
    ''' TNsayi1.
    ''' </summary>
    Private Sub TNsayi1_xEYAZ_LostFocus(sender As Object, e As EventArgs) Handles TNsayi1.xEYAZ_LostFocus
        Dim mkalan As Double = 0
        Dim mta As Long = 0
        Dim msonuc As Double = 0

        mkalan = Val(V_SIL(Label34.Text))
        ' A count of zero is replaced with 1 before it is used as the divisor.
        If TNsayi1.L_Deger = 0 Then
            TNsayi1.TextBox1.Text = "1"
        End If
        mta = TNsayi1.L_Deger


        ' CLng rounds the balance to a whole number first, so 1000.60 over 3 installments gives
        ' 1001 / 3 = 333.666...; Tsayi2 receives that quotient as text without further rounding.
        msonuc = CLng(mkalan) / mta
        Tsayi2.TextBox1.Text = msonuc
    End Sub

    Private Sub XGrid1_Load(sender As Object, e As EventArgs) Handles XGrid1.Load

    End Sub

    ''' <summary>
    ''' Colours a row red when its due date a_ttarih is earlier than now and a_kalan is still open.
    ''' fark counts days from now to the due date, so an overdue row gives a negative value.
    ''' </summary>
    Private Sub XGrid1_XGrid_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles XGrid1.XGrid_RowCellStyle
        Dim ddurum As Date = Nothing
        Dim gun As Date = Nothing
        Dim fark As Long = 0
        Dim borc As Double = 0


        ddurum = XGrid1.X_NULA(e.RowHandle, "a_ttarih")

        gun = Now
        borc = XGrid1.X_NULD(e.RowHandle, "a_kalan")

        fark = DateDiff(DateInterval.Day, gun, ddurum)

        If fark < 0 And borc > 0 Then
            e.Appearance.BackColor = Color.Red
            e.Appearance.ForeColor = Color.Black
        End If


    End Sub

    ''' <summary>
    ''' Shows GroupBox3 at the form's top-left corner with a fixed size and moves focus to TextBox8.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        GroupBox3.Size = New Size(333, 211)
        GroupBox3.Location = New System.Drawing.Point(0, 0)
        GroupBox3.Visible = True
        GroupBox3.BringToFront()
        TextBox8.Focus()
    End Sub

    ''' <summary>
    ''' ButKlv1 is shown when one of these inputs is clicked and hidden again when several of them
    ''' lose focus, as in the handlers below.
    ''' </summary>
    Private Sub Tsayi2_xEYAZ_MouseDown(sender As Object, e As MouseEventArgs) Handles Tsayi2.xEYAZ_MouseDown
        Tsayi2.TextBox1.SelectAll()
        ButKlv1.Visible = True
    End Sub

    Private Sub Tsayi1_xEYAZ_LostFocus(sender As Object, e As EventArgs) Handles Tsayi1.xEYAZ_LostFocus
        ButKlv1.Visible = False
    End Sub

    ''' <summary>
    ''' Appends one zero-amount installment row under type 1000000 + customer id, both to the
    ''' in-memory tablo and to takdet. It continues the newest row: a highest row of a_id 3, a_sira
    ''' 5 gives a_id 3, a_sira 6, and no rows gives 1, 1.
    ''' </summary>
    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        Dim sql As String = ""
        Dim st As DataTable = New DataTable
        Dim tbl As DataTable = New DataTable
        Dim xln As Long = 0
        Dim xrow As DataRow
        Dim xtur As Long = 0
        Dim tt As Double = 0
        xtur = 1000000 + Val(TextBox6.Tag)
        Dim xid As Long = 0
        Dim xsira As Long = 0

        sql = ""
        sql = "SELECT SUM(a_kalan) AS Kalan"
        sql = sql & " FROM " & KUL.tper & "takdet"
        sql = sql & " WHERE(a_cari = " & Val(TextBox6.Tag) & ")"
        st = SQL_TABLO(sql, "T", False, False, False)
        ' tt, the customer's current open total, becomes the new row's a_tutar while all its
        ' amounts stay zero.
        tt = NULD(st, 0, "Kalan")

        sql = ""
        sql = "SELECT  a_cari, a_tur, a_id, a_sira"
        sql = sql & " FROM " & KUL.tper & "takdet "
        sql = sql & " WHERE (a_cari = " & Val(TextBox6.Tag) & ") AND (a_tur = " & xtur & ")"
        sql = sql & " ORDER BY a_id DESC, a_sira DESC"
        ' Only rows with the positive type are found, so rows negated by SimpleButton3 are not
        ' counted here.
        st = SQL_TABLO(sql, "T", False, False, False)
        If NULN(st, 0, "a_id") = 0 Then
            xid = 1
        Else
            xid = NULN(st, 0, "a_id")
        End If

        If NULN(st, 0, "a_sira") = 0 Then
            xsira = 1
        Else
            xsira = NULN(st, 0, "a_sira") + 1
        End If

        ' The grid row also fills columns such as bos, a_borcu2 and isaret, which are not part of
        ' the INSERT below.
        xrow = Me.tablo.NewRow
        xrow.Item("bos") = ""
        xrow.Item("sira") = xsira
        xrow.Item("a_gun") = 1
        xrow.Item("a_ttarih") = TTAR.TARIH
        xrow.Item("a_borcu") = 0
        xrow.Item("a_borcu2") = 0
        xrow.Item("a_otarih") = TTAR.TARIH
        xrow.Item("a_odenen") = 0
        xrow.Item("a_sodenen") = 0
        xrow.Item("a_odetur") = ""
        xrow.Item("a_kalan") = 0
        xrow.Item("a_ack") = ""
        xrow.Item("a_tur") = xtur
        xrow.Item("a_id") = xid
        xrow.Item("a_sira") = xsira
        xrow.Item("a_fisno") = 0
        xrow.Item("isaret") = 0
        Me.tablo.Rows.Add(xrow)

        sql = ""
        sql = "INSERT INTO " & KUL.tper & "takdet"
        sql = sql & " (a_tur, a_id, a_sira, a_cari, a_tbtarih, a_tutar, a_pesinat, a_gun, a_ttarih, a_borcu, a_odenen, a_kalan, a_otarih, a_vadefark,a_sube_id)"
        sql = sql & " VALUES("
        sql = sql & xtur & ", "
        sql = sql & xid & ", "
        sql = sql & xsira & ", "
        sql = sql & Val(TextBox6.Tag) & ", "
        sql = sql & "'" & TTAR.TR2UK(TTAR.TARIH) & "', "
        sql = sql & tt & ","
        sql = sql & 0 & ","
        sql = sql & 1 & ","
        sql = sql & "'" & TTAR.TR2UK(TTAR.TARIH) & "',"
        sql = sql & 0 & ","
        sql = sql & 0 & ","
        sql = sql & 0 & ","
        sql = sql & "'" & TTAR.TR2UK(TTAR.TARIH) & "',"
        sql = sql & 0 & ","


        ' The branch id is written as NULL whatever KUL.ID_SUBE holds, unlike the rows that
        ' SimpleButton3 inserts.
        sql = sql & " NULL)"

        SQL_KOS(sql, False)


    End Sub

    ''' <summary>
    ''' Lists the payments recorded in takdetode for the installment focused in XGrid1 and binds
    ''' them to XGrid3. Each payment's a_adi comes from maxid, matched through a_otur.
    ''' </summary>
    Public Sub Tahsilat_Listesi()

        Dim sql As String = ""
        Dim tbl As DataTable = New DataTable
        Dim m1 As Long = 0
        Dim m2 As Long = 0
        Dim m3 As Long = 0

        ' If reading the focused row throws, the keys fall back to 0 and the query filters on zero
        ' keys.
        Try
            m1 = XGrid1.X_NULN(XGrid1.X_Secili_Satir, "a_tur")
            m2 = XGrid1.X_NULN(XGrid1.X_Secili_Satir, "a_id")
            m3 = XGrid1.X_NULN(XGrid1.X_Secili_Satir, "a_sira")
        Catch ex As Exception
            m1 = 0
            m2 = 0
            m3 = 0
        End Try

        sql = "SELECT takdetode.a_otur, takdetode.a_oid, maxid.a_adi, takdetode.a_otarih, takdetode.a_odenen, takdetode.a_tur, takdetode.a_id, takdetode.a_sira, takdetode.a_osira"
        sql = sql & " FROM "
        sql = sql & " " & KUL.tper & "takdetode AS takdetode INNER JOIN"
        sql = sql & " " & KUL.tper & "maxid AS maxid ON takdetode.a_otur = maxid.a_id"
        sql = sql & " WHERE (takdetode.a_tur = " & m1 & ") AND (takdetode.a_id = " & m2 & ") AND (takdetode.a_sira = " & m3 & ")"

        tbl = SQL_TABLO(sql, "T", False, False, False)
        XGrid3.DataSource = tbl
    End Sub


    ''' <summary>
    ''' Refreshed on both row and column focus changes, so the payment list follows the focused
    ''' installment.
    ''' </summary>
    Private Sub XGrid1_XGrid_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles XGrid1.XGrid_FocusedRowChanged
        Tahsilat_Listesi()
    End Sub


    Private Sub XGrid1_XGrid_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles XGrid1.XGrid_FocusedColumnChanged
        Tahsilat_Listesi()
    End Sub

    Private Sub XGrid2_Load(sender As Object, e As EventArgs) Handles XGrid2.Load

    End Sub

    ''' <summary>
    ''' Double-clicking XGrid2 runs Button14's click handler.
    ''' </summary>
    Private Sub XGrid2_XGrid_DoubleClick(sender As Object, e As EventArgs) Handles XGrid2.XGrid_DoubleClick
        Button14.PerformClick()

    End Sub


    Private Sub TextBox6_MouseDown(sender As Object, e As MouseEventArgs) Handles TextBox6.MouseDown
        ButKlv1.Visible = True
    End Sub

    Private Sub TbTarih3_xEYAZ_LostFocus(sender As Object, e As EventArgs) Handles TbTarih3.xEYAZ_LostFocus
        ButKlv1.Visible = False
    End Sub

    Private Sub TbTarih3_xEYAZ_MouseDown(sender As Object, e As MouseEventArgs) Handles TbTarih3.xEYAZ_MouseDown
        ButKlv1.Visible = True
    End Sub

    Private Sub TbTarih1_xEYAZ_LostFocus(sender As Object, e As EventArgs) Handles TbTarih1.xEYAZ_LostFocus
        ButKlv1.Visible = False

    End Sub

    Private Sub TbTarih1_xEYAZ_MouseDown(sender As Object, e As MouseEventArgs) Handles TbTarih1.xEYAZ_MouseDown
        ButKlv1.Visible = True

    End Sub

    Private Sub TbTarih2_xEYAZ_LostFocus(sender As Object, e As EventArgs) Handles TbTarih2.xEYAZ_LostFocus
        ButKlv1.Visible = False
    End Sub

    Private Sub TbTarih2_xEYAZ_MouseDown(sender As Object, e As MouseEventArgs) Handles TbTarih2.xEYAZ_MouseDown
        ButKlv1.Visible = True
    End Sub


    ''' <summary>
    ''' Clicking Tsayi1 selects the text of TNsayi1, the installment count box, and shows ButKlv1.
    ''' </summary>
    Private Sub Tsayi1_xEYAZ_MouseDown(sender As Object, e As MouseEventArgs) Handles Tsayi1.xEYAZ_MouseDown
        TNsayi1.TextBox1.SelectAll()
        ButKlv1.Visible = True
    End Sub

    Private Sub TextBox11_MouseDown(sender As Object, e As MouseEventArgs) Handles TextBox11.MouseDown
        ButKlv1.Visible = True
    End Sub


    Private Sub Tsayi1_xEYAZ_GotFocus(sender As Object, e As EventArgs) Handles Tsayi1.xEYAZ_GotFocus
        TNsayi1.TextBox1.SelectAll()
    End Sub


End Class
