' Setup wizard form that moves through its tabs in a fixed order. The first step tests a database
' connection built from text boxes and loads the company list. The second step loads depots,
' currencies and branches for the chosen company prefix. Tab headers cannot be clicked to jump,
' because TabControl1_Selecting cancels every tab change unless TAB_IZIN is set; each navigation
' handler raises that flag, switches tab and clears it again. The later queries reuse CON_OFF from
' the first step, so the steps must run in order, and TextBox13.Tag carries the chosen company id
' between them.
Imports EyazWorks
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.SqlClient
Imports DevExpress.Utils.Ext

Partial Public Class Tanim
    Inherits System.Windows.Forms.Form

    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents CB_Offline As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents CB_Fatura As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents YK_SPEEDY As System.Windows.Forms.RadioButton
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents cmbYazarKasaSecimi As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Lbl_Guncelle As System.Windows.Forms.Label
    Friend WithEvents ButKlv1 As TelneVik.ButKlv
    Friend WithEvents Lbl_Cikis As System.Windows.Forms.Label
    Friend WithEvents Lbl_DovKur As System.Windows.Forms.Label
    Friend WithEvents Lbl_HPanel As System.Windows.Forms.Label
    Friend WithEvents Lbl_Ulke As System.Windows.Forms.Label
    Friend WithEvents Lbl_Il As System.Windows.Forms.Label
    Friend WithEvents Lbl_Yetki As System.Windows.Forms.Label
    Friend WithEvents Lbl_Mtasarım As System.Windows.Forms.Label
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_G3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Kaydet As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Lbl_G2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_I3 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Lbl_G1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_I2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Lbl_I1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    ' The connection being set up (the first tab) and the central one, empty here: one database.
    Private CON_OFF As String = "", CON_ONN As String = ""

    ''' <summary>
    ''' Cancels any tab switch not made by the navigation handlers. They set TAB_IZIN to True only
    ''' around their own SelectedTab assignment, so a click on a tab header finds it False.
    ''' </summary>
    Private Sub TabControl1_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabControl1.Selecting
        If TAB_IZIN = False Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Adds one extended window style bit to the parameters inherited from the base form; Windows
    ''' Forms reads these when the form's window handle is created.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim parms As CreateParams = MyBase.CreateParams
            parms.ExStyle = parms.ExStyle Or &H2000000
            Return parms
        End Get
    End Property
    ''' <summary>
    ''' First step, run by either Lbl_I1 or Label7. CON_OFF is rebuilt from scratch on each click,
    ''' so editing the boxes and clicking again replaces the old string rather than appending to it.
    ''' </summary>
    Private Sub Lbl_I1_Click() Handles Lbl_I1.Click, Label7.Click
        Dim dtw As Integer = 1
        Dim dth As Integer = 1
        Dim us As String = ""
        Dim Dt_tx As New DataTable
        Dim dt_off As New DataTable

        CON_OFF = ""
        CON_ONN = ""

        ' For example, server "SRV" and database "DB" give "Data Source=SRV;Initial
        ' Catalog=DB;...", with the password as the last entry and no trailing semicolon.
        CON_OFF = CON_OFF & "Data Source=" & TextBox1.Text & ";"
        CON_OFF = CON_OFF & "Initial Catalog=" & TextBox2.Text & ";"
        CON_OFF = CON_OFF & "Persist Security Info=" & TextBox8.Text & ";"
        CON_OFF = CON_OFF & "User ID=" & TextBox4.Text & ";"
        CON_OFF = CON_OFF & "Password=" & TextBox5.Text & ""

        ' The test runs before eyaz.B_SQL is set, so a failed connection leaves the shared eyaz
        ' connection unchanged and the wizard stays on the first tab.
        If eyaz.SQL_TEST(CON_OFF) = False Then
            eyaz.SORU("Uyarı", "Offline Veri tabanına bağlanılamadı", "T")
            Exit Sub
        End If
        eyaz.B_SQL = CON_OFF
        us = ""
        us = "SELECT a_id,a_adi"
        us = us & " FROM tbl_firma "
        us = us & " ORDER BY a_adi"
        Dt_tx = eyaz.SQL_TABLO(CON_OFF, us, "T", False, False, False)
        If CON_ONN <> "" Then dt_off = eyaz.SQL_TABLO(CON_ONN, us, "T", False, False, False)
        ' With no company rows, CB_Offline keeps any earlier binding and the tab does not advance.
        If Dt_tx.Rows.Count = 0 Then
            eyaz.MKUTU(" Veritabanı Firma Kayıt Bilgisi Bulunamadı", "T", "Uyarı")
            Exit Sub
        End If
        CB_Offline.DisplayMember = "a_adi"
        CB_Offline.ValueMember = "a_id"
        CB_Offline.DataSource = Dt_tx
        ' This restores the company chosen before the user went back, or the one read from bag.ini
        ' (Tag holds its number as text). If the stored Tag does not match a row, the error is
        ' ignored and the default selection stays. Mono finds SelectedValue by Equals, so the Tag is
        ' given the column's type (Integer).
        Try
            CB_Offline.SelectedValue = CInt(TextBox13.Tag)
        Catch ex As Exception
        End Try
        TAB_IZIN = True
        TabControl1.SelectedTab = TabControl1.TabPages(1)
        TAB_IZIN = False
    End Sub
    ''' <summary>
    ''' Goes back from the second tab to the first. The current company id is kept in TextBox13.Tag
    ''' before leaving, so Lbl_I1_Click can select it again after it rebinds CB_Offline.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label26.Click, Lbl_G1.Click
        TAB_IZIN = True
        TextBox13.Tag = CB_Offline.SelectedValue
        TabControl1.SelectedTab = TabControl1.TabPages(0)
        TAB_IZIN = False
    End Sub
    ''' <summary>
    ''' Second step. Table names are built by prefixing TextBox13.Text, so an empty prefix is
    ''' refused up front. With a prefix of "X", the depot query reads table "Xambar" and the branch
    ''' query reads "Xsube".
    ''' </summary>
    Private Sub Lbl_I2_Click() Handles Lbl_I2.Click, Label12.Click
        Dim sorgu As String
        Dim dt_off As New DataTable
        Dim dt_ON As New DataTable
        If TextBox13.Text = "" Then
            eyaz.MKUTU(" Firma Seçimi Yapılmamıştır", "T", "Uyarı")
            Exit Sub
        End If
        sorgu = ""
        sorgu = "SELECT a_id,a_adi"
        sorgu = sorgu & " FROM " & TextBox13.Text & "ambar"
        sorgu = sorgu & " ORDER BY a_adi"
        dt_off = eyaz.SQL_TABLO(CON_OFF, sorgu, "T", False, False, False)
        If dt_off.Rows.Count = 0 Then
            eyaz.MKUTU(" Veritabanı Depo Kayıt Bilgisi Bulunamadı", "T", "Uyarı")
            Exit Sub
        End If
        ' The user context is filled only after depots are found, so the branch query below, which
        ' uses eyaz.KUL.tfrm, reads the same prefix as TextBox13.Text.
        eyaz.KUL.tfrm = TextBox13.Text
        eyaz.KUL.tper = TextBox14.Text
        ComboBox1.DisplayMember = "a_adi"
        ComboBox1.ValueMember = "a_id"
        ComboBox1.DataSource = dt_off

        sorgu = ""
        sorgu = "SELECT a_id,a_kod"
        sorgu = sorgu & " FROM tbl_doviz"
        sorgu = sorgu & " ORDER BY a_kod"

        ' The same currency query runs twice to give ComboBox3 and ComboBox4 separate DataTables.
        ' Bound to one table, the two combos would share a currency manager, and selecting in one
        ' would move the other.
        dt_ON = eyaz.SQL_TABLO(CON_OFF, sorgu, "T", False, False, False)
        dt_off = eyaz.SQL_TABLO(CON_OFF, sorgu, "T", False, False, False)
        ' Only the second copy is checked, since both come from the same query on the same
        ' connection.
        If dt_off.Rows.Count = 0 Then
            eyaz.MKUTU("Offline Veritabanı Döviz Kayıt Bilgisi Bulunamadı", "T", "Uyarı")
            Exit Sub
        End If

        ComboBox3.DisplayMember = "a_kod"
        ComboBox3.ValueMember = "a_id"
        ComboBox3.DataSource = dt_off

        ComboBox4.DisplayMember = "a_kod"
        ComboBox4.ValueMember = "a_id"
        ComboBox4.DataSource = dt_ON

        ' Each saved selection is applied in its own Try, so an id that matches no row leaves that
        ' combo on its default without stopping the others.
        Try
            ' Mono finds SelectedValue by Equals, so a Long or Double id is given the column's type (Integer).
            ComboBox1.SelectedValue = CInt(DEPO_LOCAL)
        Catch ex As Exception
        End Try
        Try
            ComboBox3.SelectedValue = KUR_EURO_ID
        Catch ex As Exception
        End Try
        Try
            ComboBox4.SelectedValue = KUR_DOLAR_ID
        Catch ex As Exception
        End Try

        ' Stores the company id again, so a later return to the first step reselects it.
        TextBox13.Tag = CB_Offline.SelectedValue

        '////////YETKI VE TAB ISLEMLERI
        Kul_Yetki_Yukle(CON_OFF, TextBox13.Text)

        Dim Dt_Sube As New DataTable
        sorgu = ""
        sorgu = "SELECT a_id, a_adi"
        sorgu = sorgu & " FROM " & eyaz.KUL.tfrm & "sube"
        Dt_Sube = eyaz.SQL_TABLO(CON_OFF, sorgu, "T", False, False, False)
        ' The "Hiçbiri" row with id 0 is appended only when branches exist, with values in column
        ' order, a_id then a_adi. An empty branch table stays empty.
        If Dt_Sube.Rows.Count <> 0 Then Dt_Sube.Rows.Add(0, "Hiçbiri")
        ComboBox10.ValueMember = "a_id"
        ComboBox10.DisplayMember = "a_adi"
        ComboBox10.DataSource = Dt_Sube

        ' Reached only when depots and currencies were found; any earlier Exit Sub leaves the
        ' wizard on the second tab.
        TAB_IZIN = True
        TabControl1.SelectedTab = TabControl1.TabPages(2)
        TAB_IZIN = False
    End Sub
    ''' <summary>
    ''' Goes back from the third tab to the second without reloading, so the combos keep their bound
    ''' data and selections.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click, Lbl_G2.Click
        TAB_IZIN = True
        TabControl1.SelectedTab = TabControl1.TabPages(1)
        TAB_IZIN = False
    End Sub

End Class
