' Opens a work shift for the logged-in user by listing the cash registers in DGV1, where an
' opening amount is typed for each, and then writing a vardiya row plus one vardiyaAcilis row per
' register. The Durum field picks the path: "Yeni" updates the existing shift row VARDIYAID and
' takes each register's carried balance from the closing record of EVARDIYAID, while "İlk" inserts
' a fresh shift row numbered one past the current maximum. When B_DURUM is "ONLINE",
' offline_kaydet then copies the shift and its opening rows to the local database by temporarily
' switching eyazdll4's connection and table prefixes. Closing or exiting runs VAcKontrol, which
' deletes the shift row VARDIYAID when its a_durum reads empty.
Imports eyaz

Public Class VardiyaAc
    ''' <summary>
    ''' Must be set by the caller before the open button is pressed; only "Yeni" and "İlk" lead to
    ''' any write, and any other value returns after the open-shift check.
    ''' </summary>
    Public Durum As String = ""
    ''' <summary>
    ''' ORs WS_EX_COMPOSITED (&amp;H2000000) into the extended style, so Windows paints the form and
    ''' its child controls double-buffered, which cuts flicker when the grid redraws.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As System.Windows.Forms.CreateParams
        Get
            Dim cp = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property
    Private Sub VardiyaAc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Sqls As String
        Dim T1 As New DataTable
        Dim T2 As New DataTable
        Dim FNT As New Font("Arial", 9, FontStyle.Bold)
        Dim FNT1 As New Font("Arial", 12, FontStyle.Bold)

        ' The column field names (a_id, a_kod, a_adi, a_acilisgtutar) must match the aliases in
        ' the query below, because the grid is bound to that table and the open button reads cells
        ' by these names.
        DGV1.X_Kolon_Ekle("T", 0, "Id", "a_id", 5, 20, "", "", 0, True, False, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, FNT)
        DGV1.X_Kolon_Ekle("T", 1, "Kasa Kodu", "a_kod", 120, 50, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, FNT)
        DGV1.X_Kolon_Ekle("T", 2, "Kasa Adı", "a_adi", 170, 170, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, FNT)
        DGV1.X_Kolon_Ekle("HM", 3, "Açılış Tutarı", "a_acilisgtutar", 200, 200, "", "##,###.##", 4, False, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, FNT1)
        DGV1.X_Tasarim_Yukle()

        Label3.Text = eyazdll4.KUL.KOD
        Label4.Text = eyazdll4.KUL.ADI

        Sqls = ""
        ' Selecting 0.00 as a_acilisgtutar gives every register a zero opening amount that the
        ' user then overwrites in the grid.
        Sqls = "SELECT   a_id,a_kod,a_adi,0.00 as a_acilisgtutar"
        Sqls = Sqls + " FROM " + eyazdll4.KUL.tfrm + "kasa"
        ' Keeps registers belonging to the branches in SUBE_LOCAL as well as registers with no
        ' branch set.
        Sqls = Sqls + " WHERE a_sube_id IN(" & SUBE_LOCAL & ") OR a_sube_id IS NULL"
        T2 = eyazdll4.SQL_TABLO(eyazdll4.B_SQL, Sqls, "T", True, True, True)
        '----------------------------------------------------------------
        If T2.Rows.Count = 0 Then
            eyazdll4.MKUTU("Kasa Tanımları Yapılmadan Vardiya Açılamaz", "T", "Uyarı")

        Else
            DGV1.DataSource = T2

        End If
    End Sub

    ''' <summary>
    ''' Runs VAcKontrol before Dispose so that an unused, empty shift row is removed when leaving;
    ''' the open button also calls this handler after a successful open.
    ''' </summary>
    Private Sub SimpleButton6_Click(sender As Object, e As EventArgs) Handles SimpleButton6.Click
        VAcKontrol()
        Me.Dispose()

    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Dim SQLS As String
        Dim T1 As New DataTable
        If DGV1.Rows.Count = 0 Then
            eyazdll4.MKUTU("Lütfen Kasa Tanımlarını Yapınız", "T", "Uyarı")
            Exit Sub
        End If
        'açık vardiya olma durumunu kontrol et - BaşLANGIÇ
        SQLS = ""
        SQLS = "SELECT  a_durum"
        SQLS = SQLS + " FROM " + eyazdll4.KUL.tfrm + "vardiya"
        ' Blocks a second open shift: any row for this user code with status 'A' stops the open,
        ' whichever Durum is set.
        SQLS = SQLS + " WHERE (a_uid = " & eyazdll4.KUL.KOD & ") AND (a_durum = N'A')"
        T1 = eyazdll4.SQL_TABLO(SQLS, "T")
        If T1.Rows.Count <> 0 Then
            eyazdll4.MKUTU("Kullanıcınızın Zaten Açık olan bir Vardıya Kaydı Var.", "T", "Uyarı")
            Exit Sub
        End If
        'açık vardiya olma durumunu kontrol et - Bİtİş


        Dim KACTB, KACFK As Double
        If Durum = "Yeni" Then
            'YENI VARDIYA İLK AÇMA ---------------------------
            SQLS = ""
            SQLS = "UPDATE " + eyazdll4.KUL.tfrm + "vardiya"
            SQLS = SQLS + " SET "
            SQLS = SQLS + " a_uid      = " & eyazdll4.KUL.KOD & ","
            SQLS = SQLS + " a_atarih   = '" + eyazdll4.TTAR.TR2UK(Date.Now.ToShortDateString) & " " & Date.Now.ToShortTimeString & "'"
            SQLS = SQLS + " WHERE ( a_id= " & VARDIYAID & ")"
            ' The opening rows are written only if the shift row update reports success.
            If eyazdll4.SQL_KOS(SQLS) = True Then


                For SNH As Integer = 0 To DGV1.Rows.Count - 1
                    SQLS = ""
                    SQLS = "SELECT a_kalantutar "
                    SQLS = SQLS + " FROM " + eyazdll4.KUL.tfrm + "vardiyakapanis"
                    ' Reads the remaining amount that the closing of shift EVARDIYAID left in this
                    ' register; that value becomes the carried balance KACTB.
                    SQLS = SQLS + " WHERE a_var_id=" & EVARDIYAID & " AND a_kasa_id=" & DGV1.X_NULD(SNH, "a_id")
                    T1 = eyazdll4.SQL_TABLO(SQLS, "F")
                    KACTB = eyazdll4.NULD(T1, 0, "a_kalantutar")
                    ' The difference is the carried balance minus the counted amount; for example,
                    ' 500 remaining and 450 entered gives a_acilisftutar 50.
                    KACFK = KACTB - DGV1.X_NULD(SNH, "a_acilisgtutar")
                    SQLS = ""
                    SQLS = "INSERT INTO  " + eyazdll4.KUL.tfrm + "vardiyaAcilis"
                    SQLS = SQLS + " (a_var_id,a_kasa_id,a_acilisbtutar,a_acilisgtutar,a_acilisftutar)"
                    SQLS = SQLS + " VALUES ( "
                    SQLS = SQLS + " " & VARDIYAID & ","
                    SQLS = SQLS + " " & DGV1.X_NULD(SNH, "a_id") & ","
                    SQLS = SQLS + " " & KACTB & ","
                    SQLS = SQLS + " " & DGV1.X_NULD(SNH, "a_acilisgtutar") & ","
                    SQLS = SQLS + " " & KACFK & ""
                    SQLS = SQLS + " )"
                    eyazdll4.SQL_KOS(SQLS)
                Next

                ' The open is mirrored to the local database only in online mode, and only after
                ' the central writes are done.
                If B_DURUM = "ONLINE" Then
                    offline_kaydet(VARDIYAID, "Yeni")
                End If

                eyazdll4.MKUTU("Vardiya Kaydı Açıldı", "T", "Bilgi")

                SimpleButton6_Click(sender, e)
            Else
                eyazdll4.MKUTU("Vardiya Kaydı Açılamadı", "T", "Uyarı")
            End If


        ElseIf Durum = "İlk" Then
            'ILK VARDIYA İLK AÇMA ---------------------------
            SQLS = ""
            ' The new shift number is one past the highest a_id; for example, a maximum of 41
            ' gives 42 for both VARDIYAID and EVARDIYAID.
            SQLS = "SELECT Max(a_id) as EB"
            SQLS = SQLS + " FROM " + eyazdll4.KUL.tfrm + "vardiya"
            T1 = eyazdll4.SQL_TABLO(SQLS, "T")

            EVARDIYAID = CLng(eyazdll4.NULD(T1, 0, "EB") + 1)
            VARDIYAID = CLng(eyazdll4.NULD(T1, 0, "EB") + 1)


            SQLS = "INSERT INTO " + eyazdll4.KUL.tfrm + "vardiya"
            SQLS = SQLS + " (a_id,a_eid,a_yid,a_uid,a_atarih,a_durum)"
            SQLS = SQLS + " VALUES("
            SQLS = SQLS + " " & VARDIYAID & ","
            SQLS = SQLS + " " & VARDIYAID & ","
            ' a_eid repeats the new id and a_yid is 0, and the row is inserted directly with
            ' status 'A', so VAcKontrol keeps it afterwards.
            SQLS = SQLS + "  0  ,"
            SQLS = SQLS + " " & eyazdll4.KUL.KOD & ","
            SQLS = SQLS + " '" + eyazdll4.TTAR.TR2UK(Now) + "',"
            SQLS = SQLS + " 'A' "
            SQLS = SQLS + ")"
            If eyazdll4.SQL_KOS(SQLS) = True Then
                For SNH As Integer = 0 To DGV1.Rows.Count - 1
                    ' There is no earlier closing to carry from, so the carried balance is 0 and
                    ' the difference equals the entered amount.
                    KACTB = 0
                    KACFK = DGV1.X_NULD(SNH, "a_acilisgtutar") - KACTB
                    ' Because KACTB is always 0 here, only registers with a nonzero entered amount
                    ' get an opening row; in the "Yeni" path every register is written.
                    If KACTB = 0 And DGV1.X_NULD(SNH, "a_acilisgtutar") = 0 Then
                        Continue For
                    End If

                    SQLS = ""
                    SQLS = "INSERT INTO  " + eyazdll4.KUL.tfrm + "vardiyaAcilis"
                    SQLS = SQLS + " (a_var_id,a_kasa_id,a_acilisbtutar,a_acilisgtutar,a_acilisftutar)"
                    SQLS = SQLS + " VALUES ( "
                    SQLS = SQLS + " " & VARDIYAID & ","
                    SQLS = SQLS + " " & DGV1.X_NULD(SNH, "a_id") & ","
                    SQLS = SQLS + " " & KACTB & ","
                    SQLS = SQLS + " " & DGV1.X_NULD(SNH, "a_acilisgtutar") & ","
                    SQLS = SQLS + " " & KACFK & ""
                    SQLS = SQLS + " )"
                    eyazdll4.SQL_KOS(SQLS)
                Next

                ' OpenMode.Output overwrites vardiya.dat in the working directory, leaving only
                ' the new shift number on a single line.
                FileOpen(1, "vardiya.dat", OpenMode.Output)
                PrintLine(1, VARDIYAID)
                FileClose(1)

                If B_DURUM = "ONLINE" Then
                    offline_kaydet(VARDIYAID, "İlk")
                End If

                eyazdll4.MKUTU("Vardiya Kaydı Açıldı", "T", "Bilgi")

                SimpleButton6_Click(sender, e)
            Else
                eyazdll4.MKUTU("Vardiya Kaydı Açılamadı", "T", "Uyarı")
            End If
        End If

    End Sub

    Private Sub VAcKontrol()
        Dim SQLS As String
        Dim T1 As New DataTable
        SQLS = ""
        SQLS = "SELECT a_durum ,a_id,a_eid"
        SQLS = SQLS + " FROM " + eyazdll4.KUL.tfrm + "vardiya"
        SQLS = SQLS + " WHERE a_id=" & VARDIYAID
        ' This check runs against the T_SQL connection passed explicitly, not the current B_SQL.
        T1 = eyazdll4.SQL_TABLO(eyazdll4.T_SQL, SQLS, "T")


        ' An empty status marks a shift row that was never opened, and that row is then deleted.
        If eyazdll4.NULA(T1, 0, "a_durum") = "" Then
            'VARDİYA Kaydı BOŞ İSE SON KAYDI İPTAL ET
            SQLS = ""
            SQLS = "DELETE " + eyazdll4.KUL.tfrm + "vardiya"
            SQLS = SQLS + " WHERE a_id=" & VARDIYAID
            eyazdll4.SQL_KOS(eyazdll4.T_SQL, SQLS)
        End If

    End Sub

    ''' <summary>
    ''' Closing the window by any route runs the same empty-shift cleanup as the exit button.
    ''' </summary>
    Private Sub VardiyaAc_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        VAcKontrol()

    End Sub
    ''' <summary>
    ''' The swap of B_SQL and the tfrm/tper prefixes to their local counterparts has to happen
    ''' before any SQL_KOS call, because those calls use whatever is current; reads from the central
    ''' side pass the saved KAYKSQL and KAYKTAB explicitly. The originals are restored at the end.
    ''' </summary>
    Private Sub offline_kaydet(ByVal IDD As Long, ByVal Vdurum As String)
        Dim SQLS As String
        Dim T1 As New DataTable
        Dim KAYKSQL As String = ""
        KAYKSQL = eyazdll4.B_SQL
        eyazdll4.B_SQL = eyazdll4.L_SQL
        Dim KAYKTAB As String = ""
        Dim KAYLTAB As String = ""
        KAYKTAB = eyazdll4.KUL.tfrm
        KAYLTAB = eyazdll4.KUL.tper
        eyazdll4.KUL.tfrm = eyazdll4.KUL.tfrm_L
        eyazdll4.KUL.tper = eyazdll4.KUL.tper_L

        ' For "İlk" the new shift row is read from the central database and inserted locally with
        ' the same values; any other value repeats the user and time UPDATE on the local row.
        If Vdurum = "İlk" Then

            SQLS = ""
            SQLS = "SELECT a_id,a_eid,a_yid,a_uid,a_atarih,a_durum"
            SQLS = SQLS + " FROM " + KAYKTAB + "vardiya"
            ' The vardiya row is located by VARDIYAID while the opening rows below use IDD; both
            ' callers pass VARDIYAID, so the two match.
            SQLS = SQLS + " WHERE a_id=" & VARDIYAID
            T1 = eyazdll4.SQL_TABLO(KAYKSQL, SQLS, "T")

            SQLS = "INSERT INTO " + eyazdll4.KUL.tfrm + "vardiya"
            SQLS = SQLS + " (a_id,a_eid,a_yid,a_uid,a_atarih,a_durum)"
            SQLS = SQLS + " VALUES("
            SQLS = SQLS + " " & eyazdll4.NULD(T1, 0, "a_id") & ","
            SQLS = SQLS + " " & eyazdll4.NULD(T1, 0, "a_eid") & ","
            SQLS = SQLS + "  " & eyazdll4.NULD(T1, 0, "a_yid") & " ,"
            SQLS = SQLS + " " & eyazdll4.NULD(T1, 0, "a_uid") & ","
            SQLS = SQLS + " '" & eyazdll4.NULA(T1, 0, "a_atarih") & "',"
            SQLS = SQLS + " '" & eyazdll4.NULA(T1, 0, "a_durum") & "' "
            SQLS = SQLS + ")"
            eyazdll4.SQL_KOS(SQLS)
        Else
            SQLS = ""
            SQLS = "UPDATE " + eyazdll4.KUL.tfrm + "vardiya"
            SQLS = SQLS + " SET "
            SQLS = SQLS + " a_uid      = " & eyazdll4.KUL.KOD & ","
            SQLS = SQLS + " a_atarih   = '" + eyazdll4.TTAR.TR2UK(Date.Now.ToShortDateString) & " " & Date.Now.ToShortTimeString & "'"
            SQLS = SQLS + " WHERE ( a_id= " & VARDIYAID & ")"
            eyazdll4.SQL_KOS(SQLS)

        End If

        'acılıs tablosu aktarımı
        SQLS = ""
        ' Copies every opening row of shift IDD from the central table into the local
        ' vardiyaAcilis, field for field.
        SQLS = "SELECT a_var_id, a_kasa_id, a_acilisbtutar, a_acilisgtutar, a_acilisftutar"
        SQLS = SQLS + " FROM " + KAYKTAB + "vardiyaAcilis"
        SQLS = SQLS + " WHERE a_var_id=" & IDD
        T1 = eyazdll4.SQL_TABLO(KAYKSQL, SQLS, "T")

        For SNH As Integer = 0 To T1.Rows.Count - 1
            SQLS = ""
            SQLS = "INSERT INTO " + eyazdll4.KUL.tfrm + "vardiyaAcilis"
            SQLS = SQLS + " (a_var_id, a_kasa_id, a_acilisbtutar, a_acilisgtutar, a_acilisftutar)"
            SQLS = SQLS + " VALUES ("
            SQLS = SQLS + eyazdll4.NULD(T1, SNH, "a_var_id") & ","
            SQLS = SQLS + eyazdll4.NULD(T1, SNH, "a_kasa_id") & ","
            SQLS = SQLS + eyazdll4.NULD(T1, SNH, "a_acilisbtutar") & ","
            SQLS = SQLS + eyazdll4.NULD(T1, SNH, "a_acilisgtutar") & ","
            SQLS = SQLS + eyazdll4.NULD(T1, SNH, "a_acilisftutar") & ""
            SQLS = SQLS + ")"
            eyazdll4.SQL_KOS(SQLS)
        Next

        eyazdll4.B_SQL = KAYKSQL
        eyazdll4.KUL.tfrm = KAYKTAB
        eyazdll4.KUL.tper = KAYLTAB
    End Sub

    ''' <summary>
    ''' Vardiya Aç and Çıkış end the dialog with Dispose(); inside ShowDialog that ends it through
    ''' Modal_Gizle (Kartlar.ModalGizleme.vb).
    ''' </summary>
    Public Overloads Sub Dispose()
        ' Overloads only hides the base Dispose, so this version runs only when the call is made
        ' through a VardiyaAc reference.
        If Not Modal_Gizle(Me, False) Then MyBase.Dispose()
    End Sub
End Class
