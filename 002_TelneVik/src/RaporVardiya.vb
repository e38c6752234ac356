' Lists work shifts in one grid and shows, for the focused shift, its closing rows per cash box in
' a second grid, then builds printable reports from them. Load sets up both grids' columns, reads
' the current user's a_vrapor permission and lists either every shift or only that user's own.
' Focus change and click on the first grid both call KapanisGetir, which refills the second grid
' for the selected a_id. The print and list buttons read that same selected a_id, run further
' queries and hand the resulting tables to FR_Goster or to list forms.
Imports DevExpress.XtraEditors
Imports eyaz.eyazdll4
Imports DevExpress.XtraGrid.Views.Base
Public Class RaporVardiya
    ''' <summary>
    ''' ORs a fixed extended-style bit into the parameters the base form returns, so the window
    ''' handle is created with it on top of the designer's own styles.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams 'CreateParam değiştirildi
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams 'CreateParam değiştirildi
            cp.ExStyle = cp.ExStyle Or 33554432 'CreateParam değiştirildi
            Return cp
        End Get
    End Property

    Private Sub B_CIKIS_Click(sender As Object, e As EventArgs) Handles B_CIKIS.Click
        ' Disposing the form closes it and frees its controls at once.
        Me.Dispose()
    End Sub
    Private Sub RaporVardiya_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sSQL As String
        Dim Font10 As Font = New Font("Arial", 10, FontStyle.Bold)
        Dim Dts As New DataTable
        ' Each column's fourth argument names the data field it binds to, matching the names the
        ' shift query below returns (a_id, a_adi, a_atarih, a_ktarih); the hidden a_id column is
        ' what every button handler reads back for the selected row.
        DGV1.X_Kolon_Ekle("T", 0, "Id", "a_id", 5, 20, "", "", 0, True, False, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, Font10)
        DGV1.X_Kolon_Ekle("T", 1, "Kullanıcı Adı", "a_adi", 150, 150, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, Font10)
        DGV1.X_Kolon_Ekle("HM", 2, "Açılış Tarih / Saat", "a_atarih", 170, 170, "", "", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, Font10)
        DGV1.X_Kolon_Ekle("HM", 3, "Kapanış Tarih / Saat", "a_ktarih", 170, 170, "", "", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, Font10)
        DGV1.X_Tasarim_Yukle()
        ' These fields match the aliases KapanisGetir selects: a_kasatutar is aliased from
        ' a_kapanisgtutar, and a_kasa_adi is the name of the cash box in a_dkasa_id.
        DGV2.X_Kolon_Ekle("T", 1, "Id", "a_id", 5, 20, "", "", 0, True, False, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, Font10)
        DGV2.X_Kolon_Ekle("T", 2, "Kasa Adı", "a_adi", 170, 170, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, Font10)
        DGV2.X_Kolon_Ekle("T", 3, "Kasa Tutarı", "a_kasatutar", 100, 100, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, Font10)
        DGV2.X_Kolon_Ekle("T", 4, "Kasa Kalan Tutarı", "a_kalantutar", 100, 100, "", "##,###.#0", 4, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, Font10)
        DGV2.X_Kolon_Ekle("T", 5, "Virman Kasa Adı", "a_kasa_adi", 170, 170, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, DataGridViewColumnSortMode.NotSortable, Font10)
        DGV2.X_Tasarim_Yukle()
        ' Reads the permission flag for the logged-in user; Dts is reused afterwards for the shift
        ' list.
        sSQL = "select a_vrapor from  jet_yetki_user"
        sSQL = sSQL + " WHERE a_userid=" & KUL.KOD
        Dts = SQL_TABLO(sSQL, "Dt", False, False, False)
        sSQL = ""
        sSQL = "SELECT     tbl_user.a_adi, Vardiya.a_id, Vardiya.a_atarih, Vardiya.a_ktarih"
        sSQL = sSQL + " FROM    tbl_user INNER JOIN"
        sSQL = sSQL + " " & KUL.tfrm & "vardiya as Vardiya ON tbl_user.a_id = Vardiya.a_uid"
        ' NULD with default 0 means a missing permission row counts like a_vrapor = 0: the list is
        ' narrowed to the user's own shifts and the detail button is hidden. With a_vrapor = 1 no
        ' WHERE is added and every user's shifts are listed.
        If NULD(Dts, 0, "a_vrapor") = 0 Then
            sSQL = sSQL + " WHERE tbl_user.a_id=" & KUL.KOD
            SimpleButton1.Visible = False
        Else
            SimpleButton1.Visible = True
        End If
        ' Because of the inner join, a shift whose a_uid has no tbl_user row does not appear.
        Dts = SQL_TABLO(sSQL, "DT", False, False, False)
        DGV1.DataSource = Dts
    End Sub

    ''' <summary>
    ''' Refreshing on both focus change and click keeps DGV2 in step with the selected shift whether
    ''' the row changes by keyboard or by mouse.
    ''' </summary>
    Private Sub DGV1_XGrid_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles DGV1.XGrid_FocusedRowChanged
        KapanisGetir()
    End Sub
    Private Sub DGV1_XGrid_Click(sender As Object, e As EventArgs) Handles DGV1.XGrid_Click
        KapanisGetir()
    End Sub
    Private Sub KapanisGetir()
        Dim sSQL As String
        Dim dts As New DataTable
        Dim IDD As Long = 0
        ' The selected shift id is concatenated into the WHERE; a shift with no closing rows gives
        ' an empty table and an empty second grid.
        IDD = DGV1.X_NULN(DGV1.X_Secili_Satir, "a_id")
        sSQL = "SELECT     VardiyaKapanis.a_var_id as a_id, Kasa.a_adi, DKasa.a_adi AS a_kasa_adi,  "
        sSQL = sSQL + " VardiyaKapanis.a_kapanisgtutar as a_kasatutar, VardiyaKapanis.a_kalantutar"
        ' The kasa table is joined twice, once for the closed box (a_kasa_id) and once as DKasa
        ' for a_dkasa_id; a closing row whose a_dkasa_id matches no kasa row drops out of the
        ' inner join.
        sSQL = sSQL + " FROM    " & KUL.tfrm & "vardiyaKapanis AS VardiyaKapanis INNER JOIN"
        sSQL = sSQL + " " & KUL.tfrm & "kasa AS Kasa ON VardiyaKapanis.a_kasa_id = Kasa.a_id INNER JOIN"
        sSQL = sSQL + " " & KUL.tfrm & "kasa AS DKasa ON VardiyaKapanis.a_dkasa_id = DKasa.a_id"
        sSQL = sSQL + " WHERE VardiyaKapanis.a_var_id=" & IDD
        dts = SQL_TABLO(sSQL, "Dt1", False, False, False)
        DGV2.DataSource = dts
    End Sub

    ''' <summary>
    ''' Builds six tables for the selected shift and passes them, in this order, as R_VERI through
    ''' R_VERI5 for vkapatdetay.frx; the slot each table lands in is what the report sees it as.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sSQL As String
        Dim Dts1 As New DataTable
        Dim Dts2 As New DataTable
        Dim Dts3 As New DataTable
        Dim Dts4 As New DataTable
        Dim Dts5 As New DataTable
        Dim Dts6 As New DataTable
        Dim VARID As Long = 0
        VARID = DGV1.X_NULN(DGV1.X_Secili_Satir, "a_id")
        sSQL = ""
        ' Dts1 holds one row per cash box opened for the shift, with its three opening amounts
        ' plus the shift's user and times.
        sSQL = "SELECT  Vardiya.a_id, Kasa.a_adi, VardiyaAcilisi.a_acilisbtutar, VardiyaAcilisi.a_acilisgtutar, VardiyaAcilisi.a_acilisftutar, tbl_user.a_adi AS a_kullanici, Vardiya.a_atarih, "
        sSQL = sSQL + " Vardiya.a_ktarih"
        sSQL = sSQL + " FROM  " & KUL.tfrm & "vardiya AS Vardiya INNER JOIN"
        sSQL = sSQL + " " & KUL.tfrm & "vardiyaAcilis as VardiyaAcilisi ON Vardiya.a_id = VardiyaAcilisi.a_var_id INNER JOIN"
        sSQL = sSQL + " " & KUL.tfrm & "kasa AS Kasa ON VardiyaAcilisi.a_kasa_id = Kasa.a_id INNER JOIN"
        sSQL = sSQL + " tbl_user ON Vardiya.a_uid = tbl_user.a_id "
        sSQL = sSQL + " WHERE (Vardiya.a_id = " & VARID & ")"
        Dts1 = SQL_TABLO(sSQL, "T", False, False, False)
        '***************
        sSQL = ""
        ' Dts2 sums nakitgc amounts that reach finalized (a_kesin = 1) stkcmas documents of type
        ' 10 in this shift through faturakapat, one row per a_evrak.
        sSQL = "SELECT KAP.a_evrak, SUM(NGC.a_mebla) AS Satis"
        sSQL = sSQL + " FROM  " & KUL.tper & "stkcmas AS MAS INNER JOIN"
        sSQL = sSQL + " " & KUL.tper & "faturakapat AS KAP ON MAS.a_tur = KAP.a_ftur AND MAS.a_id = KAP.a_fid INNER JOIN"
        sSQL = sSQL + " " & KUL.tper & "nakitgc AS NGC ON KAP.a_etur = NGC.a_tur AND KAP.a_eid = NGC.a_id"
        sSQL = sSQL + " WHERE     (MAS.a_tur IN (10)) AND (MAS.a_kesin = 1) AND (MAS.a_var_id = " & VARID & ")"
        sSQL = sSQL + " GROUP BY KAP.a_evrak"
        Dts2 = SQL_TABLO(sSQL, "T", False, False, False)
        '******************
        sSQL = ""
        ' Dts3 follows the same chain for type 12 documents, labelled Iade.
        sSQL = "SELECT KAP.a_evrak, SUM(NGC.a_mebla) AS Iade"
        sSQL = sSQL + " FROM  " & KUL.tper & "stkcmas AS MAS INNER JOIN"
        sSQL = sSQL + " " & KUL.tper & "faturakapat AS KAP ON MAS.a_tur = KAP.a_ftur AND MAS.a_id = KAP.a_fid INNER JOIN"
        sSQL = sSQL + " " & KUL.tper & "nakitgc AS NGC ON KAP.a_etur = NGC.a_tur AND KAP.a_eid = NGC.a_id"
        sSQL = sSQL + " WHERE     (MAS.a_tur IN (12)) AND (MAS.a_kesin = 1) AND (MAS.a_var_id = " & VARID & ")"
        sSQL = sSQL + " GROUP BY KAP.a_evrak"
        Dts3 = SQL_TABLO(sSQL, "T", False, False, False)
        '******************
        sSQL = ""
        ' Dts4 sums nakitgc rows of types 29 and 65 for the shift, grouped by type, leaving out
        ' any row already tied to a type-10 document counted in Dts2, so no amount shows up in
        ' both tables.
        sSQL = "select a_tur ,sum(a_mebla) as AcikTahsilat"
        sSQL = sSQL + " FROM  " & KUL.tper & "nakitgc as NakitGC"
        sSQL = sSQL + " where a_var_id=" & VARID & " and a_tur  IN( 29 ,65) and a_id not in ("
        sSQL = sSQL + " Select NGC.a_id"
        sSQL = sSQL + " FROM  " & KUL.tper & "stkcmas AS MAS INNER JOIN "
        sSQL = sSQL + " " & KUL.tper & "faturakapat AS KAP ON MAS.a_tur = KAP.a_ftur AND MAS.a_id = KAP.a_fid INNER JOIN "
        sSQL = sSQL + " " & KUL.tper & "nakitgc AS NGC ON KAP.a_etur = NGC.a_tur AND KAP.a_eid = NGC.a_id"
        sSQL = sSQL + " WHERE     (MAS.a_tur IN (10)) AND (MAS.a_kesin = 1) AND (MAS.a_var_id =" & VARID & ") )"
        sSQL = sSQL + " GROUP BY a_tur"
        Dts4 = SQL_TABLO(sSQL, "T", False, False, False)
        '******************
        sSQL = "select a_tur, sum(a_mebla) as AcikOdeme"
        sSQL = sSQL + " FROM  " & KUL.tper & "nakitgc as NakitGC"
        sSQL = sSQL + " where a_var_id=" & VARID & " and a_tur IN( 30 ,28)  and a_id not in ("
        sSQL = sSQL + " Select NGC.a_id"
        sSQL = sSQL + " FROM  " & KUL.tper & "stkcmas AS MAS INNER JOIN "
        sSQL = sSQL + " " & KUL.tper & "faturakapat AS KAP ON MAS.a_tur = KAP.a_ftur AND MAS.a_id = KAP.a_fid INNER JOIN "
        sSQL = sSQL + " " & KUL.tper & "nakitgc AS NGC ON KAP.a_etur = NGC.a_tur AND KAP.a_eid = NGC.a_id"
        sSQL = sSQL + " WHERE     (MAS.a_tur IN (12)) AND (MAS.a_kesin = 1) AND (MAS.a_var_id =" & VARID & ") )"
        sSQL = sSQL + " GROUP BY a_tur"
        Dts5 = SQL_TABLO(sSQL, "T", False, False, False)
        '*******************
        sSQL = ""
        ' Dts6 carries the full closing figures per cash box, with the same double kasa join as
        ' KapanisGetir.
        sSQL = "SELECT     VardiyaKapanis.a_var_id, VardiyaKapanis.a_islemtutar, VardiyaKapanis.a_mevcuttutar, VardiyaKapanis.a_kapanisgtutar, VardiyaKapanis.a_gonderilentutar, "
        sSQL = sSQL + " VardiyaKapanis.a_kalantutar, VardiyaKapanis.a_hkalantutar, VardiyaKapanis.a_fark, Kasa.a_adi, DKasa.a_adi AS DKasa"
        sSQL = sSQL + " FROM    " & KUL.tfrm & "vardiyaKapanis AS VardiyaKapanis INNER JOIN"
        sSQL = sSQL + " " & KUL.tfrm & "kasa AS Kasa ON VardiyaKapanis.a_kasa_id = Kasa.a_id INNER JOIN"
        sSQL = sSQL + " " & KUL.tfrm & "kasa AS DKasa ON VardiyaKapanis.a_dkasa_id = DKasa.a_id"
        sSQL = sSQL + " WHERE (VardiyaKapanis.a_var_id = " & VARID & ")"
        Dts6 = SQL_TABLO(sSQL, "T", False, False, False)
        Dim fr_goster As New FR_Goster
        fr_goster.R_TUR = "DATA5"
        fr_goster.R_DOSYA = "vkapatdetay.frx"
        fr_goster.R_VERI = Dts1
        fr_goster.R_VERI1 = Dts2
        fr_goster.R_VERI2 = Dts3
        fr_goster.R_VERI3 = Dts4
        fr_goster.R_VERI4 = Dts5
        fr_goster.R_VERI5 = Dts6
        fr_goster.R_SQL = ""
        fr_goster.Show()
        FARE(Me, 0)
    End Sub
    Private Sub B_YAZDIR_Click(sender As Object, e As EventArgs) Handles B_YAZDIR.Click
        Dim sSQL As String
        Dim DT As New DataTable
        Dim DT1 As New DataTable
        sSQL = ""
        ' The header row is queried fresh, while the detail rows come from what DGV2 currently
        ' shows.
        sSQL = "SELECT  Vardiya.a_id,  Vardiya.a_ktarih,  Vardiya.a_atarih, Kullan.a_adi AS Kullanici"
        sSQL = sSQL + " FROM  " & KUL.tfrm & "vardiya AS Vardiya INNER JOIN"
        sSQL = sSQL + " tbl_user AS Kullan ON Vardiya.a_uid = Kullan.a_id"
        sSQL = sSQL + " WHERE Vardiya.a_id=" & DGV1.X_NULN(DGV1.X_Secili_Satir, "a_id")
        DT = SQL_TABLO(sSQL, "T", False, False, False)
        ' DGV2 holds the table KapanisGetir last bound, so the printout lists the closing rows of
        ' the shift last focused.
        DT1 = DGV2.DataSource
        Dim fr_goster As New FR_Goster
        fr_goster.R_TUR = "DATA1"
        fr_goster.R_DOSYA = "vkapat.frx"
        fr_goster.R_VERI = DT
        fr_goster.R_VERI1 = DT1
        fr_goster.R_SQL = ""
        fr_goster.Show()
        FARE(Me, 0)
    End Sub
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        ' The form is shown before its properties are set, so Doldur_Vardiya is called last to
        ' load it with GVARID and FIS_IADE; if neither radio button is checked FIS_IADE keeps
        ' whatever value it had.
        Dim Rapor_Liste As New Rapor_Liste
        Rapor_Liste.Show()
        Rapor_Liste.GVARID = DGV1.X_NULN(DGV1.X_Secili_Satir, "a_id")
        If RadioButton1.Checked = True Then
            Rapor_Liste.FIS_IADE = 10
        End If
        If RadioButton2.Checked = True Then
            Rapor_Liste.FIS_IADE = 12
        End If
        Rapor_Liste.Doldur_Vardiya()
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        ' Unlike Rapor_Liste, IDD and Tur are set before Show and no load method is called here.
        Dim Rapor_CListe As New Rapor_CListe
        Rapor_CListe.IDD = DGV1.X_NULN(DGV1.X_Secili_Satir, "a_id")
        If RadioButton3.Checked = True Then
            Rapor_CListe.Tur = 10
        End If
        If RadioButton4.Checked = True Then
            Rapor_CListe.Tur = 12
        End If
        Rapor_CListe.Show()
    End Sub

    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint

    End Sub
End Class
