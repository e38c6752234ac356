' Closes the current shift for each cash box. On load it lists the branch's cash boxes in a grid
' and computes three amounts per box into parallel arrays: the opening amount, the net cash
' movement and the expected balance. For each box the user enters a counted amount, an amount to
' leave and a transfer cash box. The close button then validates every row, writes a closing
' record per box to two databases, posts transfer vouchers through VirmanFisiEkle, marks the shift
' closed and opens the next one through VardiyaAc. The two report buttons read the shift id back
' from LblNo and pass query results to FR_Goster.
Imports eyaz
Imports eyaz.eyazdll4

Public Class VardiyaKapat
    ''' <summary>
    ''' Backing table for the grid. Hesapla adds its rows in the order the cash box query returns
    ''' them, and leaves the counted and remaining amount columns unset for the user to fill in.
    ''' </summary>
    Dim DTR As New DataTable
    ''' <summary>
    ''' Opening amount per cash box, indexed by the same row position as DTR and the grid; the array
    ''' holds slots 0 to 100.
    ''' </summary>
    Dim AcilisTutar(100) As Double
    ''' <summary>
    ''' Net cash movement of the shift per cash box (sum of 'G' rows minus sum of 'C' rows), indexed
    ''' like AcilisTutar.
    ''' </summary>
    Dim SatisTutar(100) As Double
    ''' <summary>
    ''' Expected balance per cash box, AcilisTutar plus SatisTutar, indexed like AcilisTutar.
    ''' </summary>
    Dim HMevcut(100) As Double

    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles SimpleButton6.Click
        ' Calls this class's own parameterless Dispose overload, so the Modal_Gizle check runs
        ' before the form is really disposed.
        Dispose()
    End Sub
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            ' Starts from the base parameters so the Or below only adds one bit to the extended
            ' style, instead of replacing the styles the base form asks for.
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or 33554432
            Return cp
        End Get
    End Property
    Private Sub VardiyaKapat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim SQL As String
        Dim DT As New DataTable
        Dim DTV As New DataTable
        Dim Font10 = New Font("Arial", 10, FontStyle.Bold)
        Dim Font12 = New Font("Arial", 12, FontStyle.Bold)

        ' These column names must match the data member names passed to X_Kolon_Ekle below and the
        ' names read back in the close and cell-change handlers.
        DTR.Columns.Add("a_id", GetType(Integer))
        DTR.Columns.Add("a_kod", GetType(String))
        DTR.Columns.Add("a_adi", GetType(String))
        DTR.Columns.Add("a_kasatutar", GetType(Double))
        DTR.Columns.Add("a_kalantutar", GetType(Double))
        DTR.Columns.Add("a_kasa_id", GetType(Integer))
        DTR.Columns.Add("a_kasa_kod", GetType(String))
        DTR.Columns.Add("a_kasa_adi", GetType(String))

        DGV1.X_Kolon_Ekle("T", 0, "Id", "a_id", 5, 20, "", "", 0, True, False, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, Font10)
        DGV1.X_Kolon_Ekle("T", 1, "Kasa Kodu", "a_kod", 80, 50, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, Font10)
        DGV1.X_Kolon_Ekle("T", 2, "Kasa Adı", "a_adi", 170, 170, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, Font10)
        DGV1.X_Kolon_Ekle("HM", 3, "Kasa Tutarı", "a_kasatutar", 100, 100, "", "##,###.#0", 4, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, Font12)
        DGV1.X_Kolon_Ekle("HM", 4, "Kasa Kalan Tutarı", "a_kalantutar", 100, 100, "", "##,###.#0", 4, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, Font12)
        DGV1.X_Kolon_Ekle("T", 5, "Virman Kasa Id", "a_kasa_id", 5, 20, "", "", 0, True, False, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, Font10)
        ' a_kasa_kod is the column that the button-click and cell-change handlers react to;
        ' a_kasa_id and a_kasa_adi are filled in from it.
        DGV1.X_Kolon_Ekle("BT", 6, "Virman Kasa Kodu", "a_kasa_kod", 80, 50, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, Font10)
        DGV1.X_Kolon_Ekle("T", 7, "Virman Kasa Adı", "a_kasa_adi", 170, 170, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, Font10)


        DGV1.X_Tasarim_Yukle()

        SQL = ""
        ' Joins the shift to tbl_user on a_uid to get the shift's date and its user's name; row 0
        ' of the result fills the labels.
        SQL = "SELECT     Vardiya.a_atarih, Kullan.a_adi AS Kullanici"
        SQL += " FROM  " & KUL.tfrm & "vardiya AS Vardiya INNER JOIN"
        SQL += " tbl_user AS Kullan ON Vardiya.a_uid = Kullan.a_id"
        SQL += " WHERE Vardiya.a_id=" & VARDIYAID

        DT = eyazdll4.SQL_TABLO(SQL, "T", False, False, False)
        ' LblNo keeps the shift id shown at load. The status checks and both reports re-read it
        ' with Val, so after a close moves VARDIYAID on to the new shift they still point at the
        ' closed one.
        LblNo.Text = VARDIYAID
        LblTarih.Text = eyazdll4.NULA(DT, 0, "a_atarih")
        LblKullanıcı.Text = eyazdll4.NULA(DT, 0, "Kullanici")

        ' The current user's a_vrapor right decides whether the detailed report button is shown; a
        ' value of 0 hides it.
        sql = "select a_vrapor from  jet_yetki_user"
        sql += " WHERE a_userid=" & KUL.KOD
        DT = eyazdll4.SQL_TABLO(sql, "Dt", False, False, False)
        If eyazdll4.NULD(DT, 0, "a_vrapor") = 0 Then
            SimpleButton3.Visible = False
        Else
            SimpleButton3.Visible = True
        End If

        ' Must run after the columns are defined, because it binds DTR as the grid's data source
        ' at its end.
        Hesapla()

    End Sub
    ''' <summary>
    ''' Fills DTR with one row per cash box and fills the three arrays with that box's amounts. It
    ''' relies on DTR being empty on entry, since it writes to DTR.Rows(I) right after adding a row;
    ''' Load calls it once.
    ''' </summary>
    Private Sub Hesapla()
        Dim sql As String
        Dim DT As New DataTable
        Dim DTV As New DataTable
        Dim ACT_TUT As Double = 0
        Dim GT_TUT As Double = 0
        Dim TT_TUT As Double = 0

        sql = ""
        sql = "SELECT a_id,a_kod,a_adi "
        sql += " FROM " & KUL.tfrm & "kasa"
        ' Takes the cash boxes of the local branch list plus any box that has no branch.
        sql += " WHERE a_sube_id IN (" & SUBE_LOCAL & " ) OR a_sube_id IS NULL"

        DT = eyazdll4.SQL_TABLO(sql, "T", True, True, True)
        For I = 0 To DT.Rows.Count - 1
            DTR.Rows.Add()
            DTR.Rows(I)("a_id") = eyazdll4.NULA(DT, I, "a_id")
            DTR.Rows(I)("a_kod") = eyazdll4.NULA(DT, I, "a_kod")
            DTR.Rows(I)("a_adi") = eyazdll4.NULA(DT, I, "a_adi")
            ' The transfer box starts with id 0, which the close validation rejects for any box
            ' that has amounts.
            DTR.Rows(I)("a_kasa_id") = 0
            DTR.Rows(I)("a_kasa_kod") = ""
            DTR.Rows(I)("a_kasa_adi") = ""

            ' Opening amount recorded for this box in the current shift's opening table.
            sql = "SELECT a_acilisgtutar"
            sql += "  FROM " & KUL.tfrm & "vardiyaAcilis"
            sql += "  WHERE a_var_id=" & VARDIYAID & " AND a_kasa_id=" & eyazdll4.NULD(DT, I, "a_id")
            DTV = eyazdll4.SQL_TABLO(sql, "T", True, True, True)
            AcilisTutar(I) = eyazdll4.NULD(DTV, 0, "a_acilisgtutar")

            SQL = ""
            ' Sums a_dtut over this box's 'G' movements in the current shift; the next query does
            ' the same for 'C'.
            SQL = "SELECT    SUM(a_dtut) as a_miktar"
            SQL += "  FROM " & KUL.tper & "nakitgc"
            SQL += "  Where  a_kasa_id=" & eyazdll4.NULD(DT, I, "a_id")
            SQL += "  AND a_var_id=" & VARDIYAID & " AND a_gc='G'"
            DTV = eyazdll4.SQL_TABLO(SQL, "T", True, True, True)
            ACT_TUT = eyazdll4.NULD(DTV, 0, "a_miktar")


            SQL = ""
            SQL = "SELECT    SUM(a_dtut) as a_miktar"
            SQL += "  FROM " & KUL.tper & "nakitgc"
            SQL += "  Where  a_kasa_id=" & eyazdll4.NULD(DT, I, "a_id")
            SQL += "  AND a_var_id=" & VARDIYAID & " AND a_gc='C' "
            DTV = eyazdll4.SQL_TABLO(SQL, "T", True, True, True)
            TT_TUT = eyazdll4.NULD(DTV, 0, "a_miktar")

            ' Worked example: an opening of 500, a G sum of 1200 and a C sum of 200 give
            ' SatisTutar 1000 and HMevcut 1500.
            SatisTutar(I) = ACT_TUT - TT_TUT
            HMevcut(I) = AcilisTutar(I) + SatisTutar(I)
        Next I
        ' The grid is bound once, after the loop, so all rows appear together.
        DGV1.DataSource = DTR

    End Sub
    ''' <summary>
    ''' Closes the shift in this order: check the status, validate all rows, write closing records
    ''' and transfer vouchers, mark the shift closed, then open a new shift.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Dim sql As String
        Dim DT As New DataTable
        Dim DTV As New DataTable
        Dim Font12 = New Font("Arial", 12, FontStyle.Bold)
        Dim DKasa As Double
        Dim TSatis As Double
        Dim LKalan As Double

        sql = ""
        sql = "SELECT a_durum"
        sql += " FROM " & KUL.tfrm & "vardiya"
        ' Reads the status of the shift shown in LblNo. 'K' means it is already closed, which
        ' stops a second click from writing another set of closing records.
        sql += " WHERE a_id=" & Val(LblNo.Text)
        DT = eyazdll4.SQL_TABLO(sql, "T", False, False, False)
        If eyazdll4.NULA(DT, 0, "a_durum") = "K" Then
            eyazdll4.MKUTU("Vardiya Kapatılmıştır", "T", "Uyarı")
            Return
        End If

        ' Validation runs as a separate pass, so one bad row stops the close before any record is
        ' written.
        For I = 0 To DGV1.Rows.Count - 1
            ' Boxes with zero opening and zero movement are skipped both here and in the write
            ' loop, so they need no transfer box and get no closing record.
            If AcilisTutar(I) = 0 And SatisTutar(I) = 0 Then Continue For
            ' A box may not transfer to itself, and a transfer box must be chosen; an id of 0 is
            ' rejected.
            If DGV1.X_NULD(I, "a_id") = DGV1.X_NULD(I, "a_kasa_id") Then
                eyazdll4.MKUTU("Virman Kasa Seçimi Hatalıdır", "T", "Uyarı")
                Return
            End If
            If DGV1.X_NULD(I, "a_kasa_id") = 0 Then
                eyazdll4.MKUTU("Virman Kasa Seçimi Hatalıdır", "T", "Uyarı")
                Return
            End If
        Next I

        For I = 0 To DGV1.Rows.Count - 1
            If AcilisTutar(I) = 0 And SatisTutar(I) = 0 Then Continue For
            ' DKasa is expected minus counted, TSatis is counted minus what stays, and LKalan is
            ' expected minus TSatis. Example: HMevcut 1500, counted 1450 and remaining 300 give
            ' DKasa 50, TSatis 1150 and LKalan 350.
            DKasa = HMevcut(I) - DGV1.X_NULD(I, "a_kasatutar")
            TSatis = DGV1.X_NULD(I, "a_kasatutar") - DGV1.X_NULD(I, "a_kalantutar")
            LKalan = HMevcut(I) - TSatis

            sql = ""
            ' Writes the closing record to the KUL.tfrm table through the default connection; the
            ' same values are then written to the KUL.tfrm_L table through L_SQL.
            sql = "INSERT INTO  " & KUL.tfrm & "vardiyaKapanis"
            sql += " (a_var_id, a_kasa_id, a_acilisgtutar, a_islemtutar, a_mevcuttutar, a_kapanisgtutar, a_gonderilentutar, a_kalantutar, a_hkalantutar, a_fark, a_dkasa_id)"
            sql += " VALUES ("
            sql += " " & VARDIYAID & ","
            sql += " " & DGV1.X_NULD(I, "a_id") & ","
            sql += " " & AcilisTutar(I) & ","
            sql += " " & SatisTutar(I) & ","
            sql += " " & HMevcut(I) & ","
            sql += " " & DGV1.X_NULD(I, "a_kasatutar") & ","
            sql += " " & TSatis & ","
            sql += " " & DGV1.X_NULD(I, "a_kalantutar") & ","
            sql += " " & LKalan & ","
            sql += " " & DKasa & ","
            sql += " " & DGV1.X_NULD(I, "a_kasa_id") & ""
            sql += ")"
            eyazdll4.SQL_KOS(sql, False)

            sql = ""
            sql = "INSERT INTO  " & KUL.tfrm_L & "vardiyaKapanis"
            sql += " (a_var_id, a_kasa_id, a_acilisgtutar, a_islemtutar, a_mevcuttutar, a_kapanisgtutar, a_gonderilentutar, a_kalantutar, a_hkalantutar, a_fark, a_dkasa_id)"
            sql += " VALUES ("
            sql += " " & VARDIYAID & ","
            sql += " " & DGV1.X_NULD(I, "a_id") & ","
            sql += " " & AcilisTutar(I) & ","
            sql += " " & SatisTutar(I) & ","
            sql += " " & HMevcut(I) & ","
            sql += " " & DGV1.X_NULD(I, "a_kasatutar") & ","
            sql += " " & TSatis & ","
            sql += " " & DGV1.X_NULD(I, "a_kalantutar") & ","
            sql += " " & LKalan & ","
            sql += " " & DKasa & ","
            sql += " " & DGV1.X_NULD(I, "a_kasa_id") & ""
            sql += ")"
            eyazdll4.SQL_KOS(L_SQL, sql, False)


            ' When anything is sent, the full counted amount moves from this box to the transfer
            ' box, and any remaining amount moves back. With the example above, 1450 goes out and
            ' 300 returns, a net of 1150 that equals TSatis.
            If TSatis <> 0 Then
                VirmanFisiEkle(DGV1.X_NULD(I, "a_id"), DGV1.X_NULD(I, "a_kasa_id"), DGV1.X_NULD(I, "a_kasatutar"), DGV1.X_NULD(I, "a_id"))

                If DGV1.X_NULD(I, "a_kalantutar") <> 0 Then
                    VirmanFisiEkle(DGV1.X_NULD(I, "a_kasa_id"), DGV1.X_NULD(I, "a_id"), DGV1.X_NULD(I, "a_kalantutar"), DGV1.X_NULD(I, "a_id"))
                End If
            End If
        Next I

        ' Marks the shift closed with the current date and time in both databases, while VARDIYAID
        ' still holds the closed shift's id.
        sql = ""
        sql = "UPDATE " & KUL.tfrm & "vardiya"
        sql += " SET"

        sql += " a_ktarih ='" & TTAR.TR2UK(Date.Now.ToShortDateString) & " " & Date.Now.ToShortTimeString & "',"
        sql += " a_durum  ='K' "
        sql += " WHERE a_id= " & VARDIYAID
        eyazdll4.SQL_KOS(sql, False)

        sql = ""
        sql = "UPDATE " & KUL.tfrm_L & "vardiya"
        sql += " SET"

        sql += " a_ktarih ='" & TTAR.TR2UK(Date.Now.ToShortDateString) & " " & Date.Now.ToShortTimeString & "',"
        sql += " a_durum  ='K' "
        sql += " WHERE a_id= " & VARDIYAID
        eyazdll4.SQL_KOS(L_SQL, sql, False)

        ' Must come after the updates above, because VardiyaAc reassigns VARDIYAID to the new
        ' shift.
        VardiyaAc()
        MKUTU("Vardiya Kapatıldı.", "T", "Bilgi")

    End Sub
    ''' <summary>
    ''' Opens the next shift. Its id is the table's highest a_id plus one, and the closed shift's id
    ''' is stored in a_eid; for example, a max of 41 gives new shift 42 with a_eid 41.
    ''' </summary>
    Private Sub VardiyaAc()
        Dim SQL As String
        Dim DT As New DataTable

        SQL = ""
        SQL = "SELECT Max(a_id) as EB"
        SQL += " FROM " & KUL.tfrm & "vardiya"
        DT = eyazdll4.SQL_TABLO(SQL, "T", False, False, False)

        EVARDIYAID = VARDIYAID
        VARDIYAID = eyazdll4.NULD(DT, 0, "EB") + 1

        SQL = "INSERT INTO " & KUL.tfrm & "vardiya"
        SQL += " (a_id,a_eid,a_yid,a_durum)"
        SQL += " VALUES("
        SQL += " " & VARDIYAID & ","
        SQL += " " & EVARDIYAID & ","
        SQL += "  0  ,"
        SQL += " 'A' "
        SQL += ")"
        ' The mirror insert and the vardiya.dat write happen only if the first insert reports
        ' success.
        If eyazdll4.SQL_KOS(SQL, False) Then
            SQL = "INSERT INTO " & KUL.tfrm_L & "vardiya"
            SQL += " (a_id,a_eid,a_yid,a_durum)"
            SQL += " VALUES("
            SQL += " " & VARDIYAID & ","
            SQL += " " & EVARDIYAID & ","
            SQL += "  0  ,"
            SQL += " 'A' "
            SQL += ")"
            eyazdll4.SQL_KOS(L_SQL, SQL, False)

            ' OpenMode.Output overwrites vardiya.dat, so the file holds only the new shift id.
            FileOpen(1, "vardiya.dat", OpenMode.Output)
            PrintLine(1, VARDIYAID)
            FileClose(1)
        End If
    End Sub
    ''' <summary>
    ''' Posts a transfer of Mebla from KASA to VKASA as up to three nakitgc records. First comes a
    ''' type 72 'V' record on KASA. Then come a type 29 'G' record on VKASA and a type 30 'C' record
    ''' on KASA, which point back at the first through a_yertur 72 and a_yerid ID_N1.
    ''' </summary>
    Private Sub VirmanFisiEkle(ByVal KASA As Long, ByVal VKASA As Long, ByVal Mebla As Double, ByVal DKASA As Long)
        Dim SQL As String
        Dim ID_N1 As Long = 0
        Dim ID_N2 As Long = 0

        ' Amounts are always posted with currency id 0 and rate 1, so a_dtut equals a_mebla in all
        ' three records.
        Dim DOVID As Integer = 0
        Dim KUR As Double = 1

        Dim DOVMEB As Double = Mebla
        Dim DOVKUR As Double = 1

        'NAKİT GİRİŞ
        DOVID = 0
        DOVMEB = Mebla
        DOVKUR = 1

        Mebla = DOVMEB
        ' Type 72 id for the first record; the two records that follow reuse it as a_yerid.
        ID_N1 = TSAY.MAX_FIS_KASA(72, 1)
        SQL = ""
        SQL = "INSERT INTO " & KUL.tper & "nakitgc ( a_tur, a_id, a_gc, a_kasa_id, a_islemno, a_belgeno, a_ref_id, a_tarih, a_ack, a_mebla, a_yer, a_yertur, a_yerid, a_did, a_dtut, a_dkur,  a_sube_id, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime )"
        SQL += " SELECT "
        SQL += " " & 72 & " AS a_tur, "
        SQL += " " & ID_N1 & " AS a_id, "
        SQL += " N'V' AS a_gc, "
        SQL += " " & KASA & " AS a_kasa_id, "
        ' The document number ties the record to the shift being closed; VARDIYAID has not moved
        ' on yet when this runs.
        SQL += " N'V - " & VARDIYAID & "' AS a_islemno, "
        SQL += " N'V - " & VARDIYAID & "' AS a_belgeno, "
        SQL += "  " & VKASA & "  AS a_ref_id, "
        SQL += " N'" & TTAR.TR2UK(TTAR.TARIH) & "' AS a_tarih, "
        SQL += " N'Vardiya - " & VARDIYAID & " Kapatma İşlemi' AS a_ack, "
        SQL += " " & Mebla & " AS a_mebla, "
        SQL += " 'KASA' AS a_yer, "
        SQL += " " & 72 & " AS a_yertur, "
        SQL += " " & ID_N1 & " AS a_yerid, "
        SQL += " " & DOVID & " AS a_did, "
        SQL += " " & DOVMEB & " AS a_dtut, "
        SQL += " " & DOVKUR & " AS a_dkur, "
        ' A SUBE_LOCAL of 0 writes a NULL branch; any other value is written as it is.
        If SUBE_LOCAL = 0 Then
            SQL += "  Null As a_sube_id, "
        Else
            SQL += "  " & SUBE_LOCAL & " as a_sube_id, "
        End If

        SQL += " N'" & KUL.KOD & "' AS a_cuser, "
        SQL += " N'" & TTAR.TR2UK(Date.Now.ToShortDateString).ToString & "' AS a_cdate, "
        SQL += " N'" & Date.Now.ToShortTimeString & "' AS a_ctime, "
        SQL += " N'" & KUL.KOD & "' AS a_muser, "
        SQL += " N'" & TTAR.TR2UK(Date.Now.ToShortDateString).ToString & "' AS a_mdate, "
        SQL += " N'" & Date.Now.ToShortTimeString & "' AS a_mtime;"

        ' The 'G' and 'C' records are written only if this first insert succeeds.
        If eyazdll4.SQL_KOS(T_SQL, SQL, False) Then

            'VARDİYA KASASI SIFIRLAMA
            ID_N2 = TSAY.MAX_FIS_KASA(29, 1)
            SQL = ""
            SQL = "INSERT INTO " & KUL.tper & "nakitgc ( a_tur, a_id, a_gc, a_kasa_id, a_islemno, a_belgeno, a_ref_id, a_tarih, a_ack, a_mebla, a_yer, a_yertur, a_yerid, a_did, a_dtut, a_dkur,  a_sube_id, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime )"
            SQL += " SELECT "
            SQL += " " & 29 & " AS a_tur, "
            SQL += " " & ID_N2 & " AS a_id, "
            SQL += " N'G' AS a_gc, "
            SQL += " " & VKASA & " AS a_kasa_id, "

            SQL += " 'V-T-" & VARDIYAID & "' AS a_islemno, "
            SQL += " N'V-T-" & VARDIYAID & "' AS a_belgeno, "
            SQL += "  " & VKASA & "  AS a_ref_id, "


            SQL += " N'" & TTAR.TR2UK(TTAR.TARIH) & "' AS a_tarih, "
            SQL += " N'Vardiya - " & VARDIYAID & " Kasa Tahislatı' AS a_ack, "
            SQL += " " & Mebla & " AS a_mebla, "
            SQL += " 'VKASA' AS a_yer, "
            SQL += " " & 72 & " AS a_yertur, "
            SQL += " " & ID_N1 & " AS a_yerid, "
            SQL += " " & DOVID & " AS a_did, "
            SQL += " " & DOVMEB & " AS a_dtut, "
            SQL += " " & DOVKUR & " AS a_dkur, "
            If SUBE_LOCAL = 0 Then
                SQL += "  Null As a_sube_id, "
            Else
                SQL += "  " & SUBE_LOCAL & " as a_sube_id, "
            End If

            SQL += " N'" & KUL.KOD & "' AS a_cuser, "
            SQL += " N'" & TTAR.TR2UK(Date.Now.ToShortDateString).ToString & "' AS a_cdate, "
            SQL += " N'" & Date.Now.ToShortTimeString & "' AS a_ctime, "
            SQL += " N'" & KUL.KOD & "' AS a_muser, "
            SQL += " N'" & TTAR.TR2UK(Date.Now.ToShortDateString).ToString & "' AS a_mdate, "
            SQL += " N'" & Date.Now.ToShortTimeString & "' AS a_mtime;"

            ' BG.kasa_guncelle is called for VKASA with "B+" only when the 'G' insert succeeds.
            If eyazdll4.SQL_KOS(T_SQL, SQL, False) Then
                BG.kasa_guncelle(VKASA, Mebla, "B+")
            End If


            'NAKİT ÇIKIŞ

            ID_N2 = TSAY.MAX_FIS_KASA(30, 1)
            SQL = ""
            SQL = "INSERT INTO " & KUL.tper & "nakitgc ( a_tur, a_id, a_gc, a_kasa_id, a_islemno, a_belgeno, a_ref_id, a_tarih, a_ack, a_mebla, a_yer, a_yertur, a_yerid, a_did, a_dtut, a_dkur,  a_sube_id, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime )"
            SQL += " SELECT "
            SQL += " " & 30 & " AS a_tur, "
            SQL += " " & ID_N2 & " AS a_id, "
            SQL += " N'C' AS a_gc, "
            SQL += " " & KASA & " AS a_kasa_id, "

            SQL += " 'V-T-" & VARDIYAID & "' AS a_islemno, "
            SQL += " N'V-T-" & VARDIYAID & "' AS a_belgeno, "
            SQL += "  " & KASA & "  AS a_ref_id, "


            SQL += " N'" & TTAR.TR2UK(TTAR.TARIH) & "' AS a_tarih, "
            SQL += " N'Vardiya - " & VARDIYAID & " Kasa Tediye'  AS a_ack, "
            SQL += " " & Mebla & " AS a_mebla, "
            SQL += " 'VKASA' AS a_yer, "
            SQL += " " & 72 & " AS a_yertur, "
            SQL += " " & ID_N1 & " AS a_yerid, "
            SQL += " " & DOVID & " AS a_did, "
            SQL += " " & DOVMEB & " AS a_dtut, "
            SQL += " " & DOVKUR & " AS a_dkur, "
            If SUBE_LOCAL = 0 Then
                SQL += "  Null As a_sube_id, "
            Else
                SQL += "  " & SUBE_LOCAL & " as a_sube_id, "
            End If

            SQL += " N'" & KUL.KOD & "' AS a_cuser, "
            SQL += " N'" & TTAR.TR2UK(Date.Now.ToShortDateString).ToString & "' AS a_cdate, "
            SQL += " N'" & Date.Now.ToShortTimeString & "' AS a_ctime, "
            SQL += " N'" & KUL.KOD & "' AS a_muser, "
            SQL += " N'" & TTAR.TR2UK(Date.Now.ToShortDateString).ToString & "' AS a_mdate, "
            SQL += " N'" & Date.Now.ToShortTimeString & "' AS a_mtime;"

            ' Likewise, BG.kasa_guncelle is called for KASA with "A+" only when the 'C' record is
            ' written.
            If eyazdll4.SQL_KOS(T_SQL, SQL, False) Then
                BG.kasa_guncelle(KASA, Mebla, "A+")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Turns a typed transfer cash box code into that box's id and name on the current row.
    ''' </summary>
    Private Sub DGV1_XGrid_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles DGV1.XGrid_CellValueChanged

        Dim kolonadi As String = e.Column.Name
        Dim KodNo As String = ""
        Dim AdiNo As String = ""
        Dim KasaId As Long = 0
        Dim SQL As String
        Dim DtTmp As New DataTable

        If kolonadi = "a_kasa_kod" Then
            SQL = ""
            SQL = "SELECT a_id,a_kod,a_adi"
            SQL += " FROM " & KUL.tfrm & "kasa"
            ' Single quotes in the typed code are doubled so the code stays a single string
            ' literal.
            SQL += " WHERE a_kod= N'" & Replace(DGV1.X_NULA(DGV1.X_Secili_Satir, "a_kasa_kod"), "'", "''") & "'"
            ' Only boxes outside the local branch list, or boxes with no branch, are accepted as
            ' transfer targets.
            SQL += " AND (a_sube_id NOT IN(" & SUBE_LOCAL & ") OR a_sube_id IS NULL)"
            DtTmp = eyazdll4.SQL_TABLO(SQL, "T", False, False, False)
            If DtTmp.Rows.Count <> 0 Then
                DGV1.GridView1.SetRowCellValue(DGV1.CurrentCell.RowIndex, "a_kasa_id", eyazdll4.NULD(DtTmp, 0, "a_id"))
                DGV1.GridView1.SetRowCellValue(DGV1.CurrentCell.RowIndex, "a_kasa_adi", eyazdll4.NULA(DtTmp, 0, "a_adi"))
            Else
                eyazdll4.MKUTU("Tanımsız Kasa Kodu", "T", "Uyarı")
                DGV1.GridView1.SetRowCellValue(DGV1.CurrentCell.RowIndex, "a_kasa_id", eyazdll4.NULD(DtTmp, 0, "a_id"))
                DGV1.GridView1.SetRowCellValue(DGV1.CurrentCell.RowIndex, "a_kasa_adi", eyazdll4.NULA(DtTmp, 0, "a_adi"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks a transfer cash box through the Kartlar dialog. Only its code is written to the cell,
    ''' and the cell-change handler for a_kasa_kod then fills in the id and name.
    ''' </summary>
    Private Sub DGV1_XGrid_But_Click(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles DGV1.XGrid_But_Click
        Dim FR As New Kartlar
        Dim KODNO As String
        FR.KTUR = "KASA"
        FR.ShowDialog()

        ' A K_ID of 0 means nothing was picked, and the row is left unchanged.
        If FR.K_ID <> 0 Then
            KODNO = eyazdll4.VT_BILGI(eyazdll4.KUL.tfrm & "kasa", "a_id", "a_kod", FR.K_ID)
            DGV1.GridView1.SetRowCellValue(DGV1.CurrentCell.RowIndex, "a_kasa_kod", KODNO)
        End If
        FR.Dispose()
    End Sub

    ''' <summary>
    ''' Simple closing report, refused while the status is 'A'. It passes the shift header together
    ''' with the in-memory DTR, so the printed amounts are those still in the grid.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sql As String
        Dim DT As New DataTable
        Dim DTM As New DataTable
        Dim DTV As New DataTable

        sql = ""
        sql = "SELECT a_durum"
        sql += " FROM " & KUL.tfrm & "vardiya"
        sql += " WHERE a_id=" & Val(LblNo.Text)
        DT = eyazdll4.SQL_TABLO(sql, "T", False, False, False)
        If eyazdll4.NULA(DT, 0, "a_durum") = "A" Then
            eyazdll4.MKUTU("Vardiya Kapatılmadan Rapor Alınamaz", "T", "Uyarı")
            Return
        End If


        sql = ""
        sql = "SELECT  Vardiya.a_id,  Vardiya.a_ktarih,  Vardiya.a_atarih, Kullan.a_adi AS Kullanici"
        sql += " FROM  " & KUL.tfrm & "vardiya AS Vardiya INNER JOIN"
        sql += " tbl_user AS Kullan ON Vardiya.a_uid = Kullan.a_id"
        sql += " WHERE Vardiya.a_id=" & Val(LblNo.Text)
        DT = eyazdll4.SQL_TABLO(sql, "T", False, False, False)

        Dim FR As New FR_Goster
        FR.R_TUR = "DATA1"
        FR.R_DOSYA = "vkapat.frx"
        FR.R_VERI = DT
        FR.R_VERI1 = DTR
        FR.R_SQL = ""
        FR.Show()
        FARE(Me, 0)
    End Sub

    ''' <summary>
    ''' Detailed report, visible only with the a_vrapor right checked at load. It builds eight
    ''' tables for the shift and passes them to FR_Goster in order, from R_VERI to R_VERI7.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        Dim sql As String
        Dim DTVAR As New DataTable
        Dim DTSatis As New DataTable
        Dim DTIade As New DataTable
        Dim DTAHvVardiya As New DataTable
        Dim DTAHsVardiya As New DataTable
        Dim DTVK As New DataTable

        Dim DTVSK As New DataTable
        Dim DTVIADE As New DataTable

        Dim VAR_ID As Long = 0
        VAR_ID = Val(LblNo.Text)

        sql = ""
        ' Opening amounts per cash box for the shift, together with the user and the shift dates.
        sql = "SELECT  Vardiya.a_id, Kasa.a_adi, VardiyaAcilisi.a_acilisbtutar, VardiyaAcilisi.a_acilisgtutar, VardiyaAcilisi.a_acilisftutar, tbl_user.a_adi AS a_kullanici, Vardiya.a_atarih, "
        sql += " Vardiya.a_ktarih"
        sql += " FROM  " & KUL.tfrm & "vardiya AS Vardiya INNER JOIN"
        sql += " " & KUL.tfrm & "vardiyaAcilis as VardiyaAcilisi ON Vardiya.a_id = VardiyaAcilisi.a_var_id INNER JOIN"
        sql += " " & KUL.tfrm & "kasa AS Kasa ON VardiyaAcilisi.a_kasa_id = Kasa.a_id INNER JOIN"
        sql += " tbl_user ON Vardiya.a_uid = tbl_user.a_id "
        sql += " WHERE (Vardiya.a_id = " & VAR_ID & ")"
        DTVAR = eyazdll4.SQL_TABLO(sql, "T", False, False, False)


        sql = ""
        ' Totals per a_evrak of nakitgc amounts linked through faturakapat to final (a_kesin 1)
        ' stkcmas documents of type 10 in this shift; the next query does the same for type 12.
        sql = "SELECT KAP.a_evrak, SUM(NGC.a_mebla) AS Satis"
        sql += " FROM  " & KUL.tper & "stkcmas AS MAS INNER JOIN"
        sql += " " & KUL.tper & "faturakapat AS KAP ON MAS.a_tur = KAP.a_ftur AND MAS.a_id = KAP.a_fid INNER JOIN"
        sql += " " & KUL.tper & "nakitgc AS NGC ON KAP.a_etur = NGC.a_tur AND KAP.a_eid = NGC.a_id"
        sql += " WHERE     (MAS.a_tur IN (10)) AND (MAS.a_kesin = 1) AND (MAS.a_var_id = " & VAR_ID & ")"
        sql += " GROUP BY KAP.a_evrak"
        DTSatis = eyazdll4.SQL_TABLO(sql, "T", False, False, False)


        sql = ""
        sql = "SELECT KAP.a_evrak, SUM(NGC.a_mebla) AS Iade"
        sql += " FROM  " & KUL.tper & "stkcmas AS MAS INNER JOIN"
        sql += " " & KUL.tper & "faturakapat AS KAP ON MAS.a_tur = KAP.a_ftur AND MAS.a_id = KAP.a_fid INNER JOIN"
        sql += " " & KUL.tper & "nakitgc AS NGC ON KAP.a_etur = NGC.a_tur AND KAP.a_eid = NGC.a_id"
        sql += " WHERE     (MAS.a_tur IN (12)) AND (MAS.a_kesin = 1) AND (MAS.a_var_id = " & VAR_ID & ")"
        sql += " GROUP BY KAP.a_evrak"
        DTIade = eyazdll4.SQL_TABLO(sql, "T", False, False, False)


        sql = ""
        ' Sums per a_tur for types 29 and 65 in this shift, leaving out records already linked to
        ' type 10 documents; the following query does the same for types 30 and 28 against type 12
        ' documents.
        sql = "select a_tur ,sum(a_mebla) as AcikTahsilat"
        sql += " FROM  " & KUL.tper & "nakitgc as NakitGC"
        sql += " where a_var_id=" & VAR_ID & " and a_tur  IN( 29 ,65) and a_id not in ("
        sql += " Select NGC.a_id"
        sql += " FROM  " & KUL.tper & "stkcmas AS MAS INNER JOIN "
        sql += " " & KUL.tper & "faturakapat AS KAP ON MAS.a_tur = KAP.a_ftur AND MAS.a_id = KAP.a_fid INNER JOIN "
        sql += " " & KUL.tper & "nakitgc AS NGC ON KAP.a_etur = NGC.a_tur AND KAP.a_eid = NGC.a_id"
        sql += " WHERE     (MAS.a_tur IN (10)) AND (MAS.a_kesin = 1) AND (MAS.a_var_id =" & VAR_ID & ") )"
        sql += " GROUP BY a_tur"
        DTAHvVardiya = eyazdll4.SQL_TABLO(sql, "T", False, False, False)


        sql = "select a_tur, sum(a_mebla) as AcikOdeme"
        sql += " FROM  " & KUL.tper & "nakitgc as NakitGC"
        sql += " where a_var_id=" & VAR_ID & " and a_tur IN( 30 ,28) and a_id not in ("
        sql += " Select NGC.a_id"
        sql += " FROM  " & KUL.tper & "stkcmas AS MAS INNER JOIN "
        sql += " " & KUL.tper & "faturakapat AS KAP ON MAS.a_tur = KAP.a_ftur AND MAS.a_id = KAP.a_fid INNER JOIN "
        sql += " " & KUL.tper & "nakitgc AS NGC ON KAP.a_etur = NGC.a_tur AND KAP.a_eid = NGC.a_id"
        sql += " WHERE     (MAS.a_tur IN (12)) AND (MAS.a_kesin = 1) AND (MAS.a_var_id =" & VAR_ID & ") )"
        sql += " GROUP BY a_tur"
        DTAHsVardiya = eyazdll4.SQL_TABLO(sql, "T", False, False, False)


        sql = ""
        ' Closing records written by the close button, joined to kasa twice to get the box name
        ' and the transfer box name; the inner joins drop any row whose box is missing.
        sql = "SELECT     VardiyaKapanis.a_var_id, VardiyaKapanis.a_islemtutar, VardiyaKapanis.a_mevcuttutar, VardiyaKapanis.a_kapanisgtutar, VardiyaKapanis.a_gonderilentutar, "
        sql += " VardiyaKapanis.a_kalantutar, VardiyaKapanis.a_hkalantutar, VardiyaKapanis.a_fark, Kasa.a_adi, DKasa.a_adi AS DKasa"
        sql += " FROM    " & KUL.tfrm & "vardiyaKapanis AS VardiyaKapanis INNER JOIN"
        sql += " " & KUL.tfrm & "kasa AS Kasa ON VardiyaKapanis.a_kasa_id = Kasa.a_id INNER JOIN"
        sql += " " & KUL.tfrm & "kasa AS DKasa ON VardiyaKapanis.a_dkasa_id = DKasa.a_id"
        sql += " WHERE (VardiyaKapanis.a_var_id = " & VAR_ID & ")"
        DTVK = eyazdll4.SQL_TABLO(sql, "T", False, False, False)

        sql = ""
        ' Item totals for stkhmas type 10 documents in the shift, largest quantity first; the next
        ' query does the same for type 12.
        sql = "SELECT STK.a_id, STK.a_barkod, STK.a_kod, STK.a_adi, SUM(DET.a_mik) AS a_mik, SUM(DET.a_tutar) AS a_tutar"
        sql += " FROM "
        sql += " " & KUL.tper & "stkhmas AS MAS INNER JOIN"
        sql += " " & KUL.tper & "stkhdet AS DET ON MAS.a_tur = DET.a_tur AND MAS.a_id = DET.a_id INNER JOIN"
        sql += " " & KUL.tfrm & "stok AS STK ON DET.a_stok_id = STK.a_id"
        sql += " WHERE "
        sql += " (MAS.a_tur = 10)  AND (MAS.a_var_id =" & VAR_ID & ")"
        sql += " GROUP BY STK.a_id, STK.a_barkod, STK.a_kod, STK.a_adi"
        sql += " ORDER BY SUM(DET.a_mik) DESC "
        DTVSK = eyazdll4.SQL_TABLO(sql, "T", False, False, False)

        sql = ""
        sql = "SELECT STK.a_id, STK.a_barkod, STK.a_kod, STK.a_adi, SUM(DET.a_mik) AS a_mik, SUM(DET.a_tutar) AS a_tutar"
        sql += " FROM "
        sql += " " & KUL.tper & "stkhmas AS MAS INNER JOIN"
        sql += " " & KUL.tper & "stkhdet AS DET ON MAS.a_tur = DET.a_tur AND MAS.a_id = DET.a_id INNER JOIN"
        sql += " " & KUL.tfrm & "stok AS STK ON DET.a_stok_id = STK.a_id"
        sql += " WHERE "
        sql += " (MAS.a_tur = 12)  AND (MAS.a_var_id =" & VAR_ID & ")"
        sql += " GROUP BY STK.a_id, STK.a_barkod, STK.a_kod, STK.a_adi"
        sql += " ORDER BY SUM(DET.a_mik) DESC "
        DTVIADE = eyazdll4.SQL_TABLO(sql, "T", False, False, False)

        Dim FR As New FR_Goster
        FR.R_TUR = "DATA7"
        FR.R_DOSYA = "vkapatdetay.frx"
        FR.R_VERI = DTVAR
        FR.R_VERI1 = DTSatis
        FR.R_VERI2 = DTIade
        FR.R_VERI3 = DTAHvVardiya
        FR.R_VERI4 = DTAHsVardiya
        FR.R_VERI5 = DTVK
        FR.R_VERI6 = DTVSK
        FR.R_VERI7 = DTVIADE
        FR.R_SQL = ""
        FR.Show()
        FARE(Me, 0)

    End Sub

    ''' <summary>
    ''' Çıkış ends the dialog with Dispose(); inside ShowDialog that ends it through
    ''' Modal_Gizle (Kartlar.ModalGizleme.vb).
    ''' </summary>
    Public Overloads Sub Dispose()
        If Not Modal_Gizle(Me, False) Then MyBase.Dispose()
    End Sub
End Class
