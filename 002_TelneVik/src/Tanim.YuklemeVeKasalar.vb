' Settings form that loads connection, cash-register, bank and sales options from bag.ini and
' satis.ini into its controls, then shows the tab asked for. Tanim_Load first fills the fixed
' combo lists so that the indices read from satis.ini have items to select. Both ini files are
' read line by line in a fixed order, and each line goes through Sifre_Coz. Globals set during
' that read, such as SUBE_LOCAL, BARKOD_OPSIYON and FiyatUyari, are later shown by Lbl_I3_Click.
' Cash and bank pickers open a Kartlar dialog and keep the chosen id in Tag and the name in Text.
Imports System.Data.SqlClient
Imports eyaz.eyazdll4
Partial Public Class Tanim
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Raised to True only around the code in this class that switches tabs, and set back to False
    ''' right after each switch.
    ''' </summary>
    Public TAB_IZIN As Boolean
    ''' <summary>
    ''' Read once in Tanim_Load: "Kasa" runs the first two setup handlers, "Satis" runs all three,
    ''' and any other value runs none.
    ''' </summary>
    Public TabSec As String

    Private Sub Lbl_I3_Click() Handles Label10.Click, Lbl_I3.Click
        ' RAPOR RENKLENDİRME
        If UCase(Prm_Oku(1)) = "E" Then
            Me.CheckBox4.Checked = True
        Else
            Me.CheckBox4.Checked = False
        End If
        If UCase(Prm_Oku(2)) = "E" Then
            Me.CheckBox6.Checked = True
        Else
            Me.CheckBox6.Checked = False
        End If
        If UCase(Prm_Oku(3)) = "E" Then
            Me.CheckBox7.Checked = True
        Else
            Me.CheckBox7.Checked = False
        End If
        If UCase(Prm_Oku(4)) = "E" Then
            Me.CheckBox8.Checked = True
        Else
            Me.CheckBox8.Checked = False
        End If
        ' BARKOD
        Select Case UCase(Prm_Oku(5))
            Case "BARKOD"
                cmbYazarKasaSecimi.SelectedIndex = 2
            Case "SPEEDY"
                cmbYazarKasaSecimi.SelectedIndex = 3
            Case "KDV"
                cmbYazarKasaSecimi.SelectedIndex = 1
            Case "SYBENOKDV"
                cmbYazarKasaSecimi.SelectedIndex = 4
            Case "SYBENOSTOKADI"
                cmbYazarKasaSecimi.SelectedIndex = 5
            Case Else
                cmbYazarKasaSecimi.SelectedIndex = 0
        End Select

        If UCase(Prm_Oku(6)) = "E" Then
            Me.CheckBox13.Checked = True
        Else
            Me.CheckBox13.Checked = False
        End If

        Try
            ' Mono finds SelectedValue by Equals, so a Long or Double id is given the column's type (Integer).
            ComboBox10.SelectedValue = CInt(SUBE_LOCAL)
        Catch ex As Exception

        End Try

        If UCase(Prm_Oku(7)) = "E" Then
            Me.CheckBox14.Checked = True
        Else
            Me.CheckBox14.Checked = False
        End If
        ' Any non-zero value ticks the box and zero clears it. Both globals come from satis.ini.
        Me.CheckBox10.Checked = Val(BARKOD_OPSIYON)
        Me.CheckBox11.Checked = Val(FiyatUyari)
        ' SATIS
        TAB_IZIN = True
        ' Selects the fourth tab page (index 3).
        TabControl1.SelectedTab = TabControl1.TabPages.Item(3)
        TAB_IZIN = False
    End Sub

    ''' <summary>
    ''' Selects the third tab page (index 2) when either label is clicked.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Label8.Click, Lbl_G3.Click
        TAB_IZIN = True
        TabControl1.SelectedTab = TabControl1.TabPages.Item(2)
        TAB_IZIN = False
    End Sub

    Private Sub But()

    End Sub

    Private Sub Tanim_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mz As String = ""
        Dim tr As String = ""
        Dim op As String = ""

        Dim tablo As New DataTable
        Dim dtOfflineTablolar As New DataTable
        Dim dtfatura As New DataTable
        Dim dtOsay As Int32 = 0
        Dim dtYazici As New DataTable
        Dim DT1 As New DataTable
        Dim DT3 As New DataTable
        Dim DT4 As New DataTable

        ' GENEL 1
        ' ONBELLEK
        ComboBox5.Items.Clear()
        ComboBox5.Items.Add(XL_Fiyat00)
        ComboBox5.Items.Add(XL_Fiyat16)
        ComboBox5.Items.Add(XL_Fiyat17)
        ComboBox5.Items.Add(XL_Fiyat18)
        ComboBox5.Items.Add(XL_Fiyat19)
        ComboBox5.Items.Add(XL_Fiyat20)
        ComboBox5.Items.Add(XL_Fiyat21)
        ' Index 0 is only a default here; satis.ini may overwrite the index below.
        ComboBox5.SelectedIndex = 0
        ' MUSTERI
        ComboBox6.Items.Clear()
        ComboBox6.Items.Add(XL_URUNBarkod)
        ComboBox6.Items.Add(XL_MusteriBarkod)
        ComboBox6.SelectedIndex = 0
        ' GECICI TAKSİT
        ComboBox7.Items.Clear()
        ComboBox7.Items.Add(XL_TahsilatOzet)
        ComboBox7.Items.Add(XL_TahsilatDetay)
        ComboBox7.SelectedIndex = 0
        ' SATIR
        ComboBox8.Items.Clear()
        ComboBox8.Items.Add("1")
        ComboBox8.Items.Add("2")
        ComboBox8.Items.Add("3")
        ComboBox8.Items.Add("4")
        ComboBox8.Items.Add("5")
        ComboBox8.Items.Add(XL_SatirSayisi)
        ComboBox8.SelectedIndex = 0
        ComboBox9.Items.Clear()
        ComboBox9.Items.Add("1")
        ComboBox9.Items.Add("2")
        ComboBox9.Items.Add("3")
        ComboBox9.Items.Add("4")
        ComboBox9.Items.Add("5")
        ComboBox9.Items.Add(XL_SatirSayisi)
        ComboBox9.SelectedIndex = 0

        dtfatura.Columns.Add("a_id", GetType(Int32))
        dtfatura.Columns.Add("a_adi", GetType(String))
        dtfatura.Rows.Add(10, "Perakende Satış Faturası")
        dtfatura.Rows.Add(70, "Satış Fişi")

        CB_Fatura.DisplayMember = "a_adi"
        CB_Fatura.ValueMember = "a_id"
        CB_Fatura.DataSource = dtfatura

        Try
            ' Lines are positional, so inserting or removing a line in bag.ini shifts every later
            ' field. A missing file, or one with too few lines, throws. The catch then closes the
            ' file, leaving the remaining fields at their defaults.
            FileOpen(1, "bag.ini", OpenMode.Input)
            mz = LineInput(1)
            '    Bas
            TextBox1.Text = Sifre_Coz(mz)
            mz = LineInput(1)
            '    Kulad
            TextBox2.Text = Sifre_Coz(mz)
            mz = LineInput(1)
            '    Sifre
            mz = LineInput(1)
            '    Kul
            TextBox4.Text = Sifre_Coz(mz)
            mz = LineInput(1)
            '    Sif
            TextBox5.Text = Sifre_Coz(mz)
            mz = LineInput(1)
            '    Of_Tablo
            TextBox13.Text = Sifre_Coz(mz)
            mz = LineInput(1)
            '    of_son
            TextBox14.Text = Sifre_Coz(mz)
            mz = LineInput(1)
            '    KASA 1
            KASA1.Tag = Sifre_Coz(mz)
            mz = LineInput(1)
            '    KASA 2
            KASA2.Tag = Sifre_Coz(mz)
            mz = LineInput(1)
            '    KASA 3
            KASA3.Tag = Sifre_Coz(mz)
            ' Shows, for each stored cash id, whatever VT_BILGI returns from the firm's kasa
            ' table. A non-numeric tag gives Val 0.
            KASA1.Text = VT_BILGI(KUL.tfrm & "kasa", "a_id", "a_adi", Val(KASA1.Tag))
            KASA2.Text = VT_BILGI(KUL.tfrm & "kasa", "a_id", "a_adi", Val(KASA2.Tag))
            KASA3.Text = VT_BILGI(KUL.tfrm & "kasa", "a_id", "a_adi", Val(KASA3.Tag))
            mz = LineInput(1)
            TextBox15.Text = Sifre_Coz(mz)
            mz = LineInput(1)
            TextBox16.Text = Sifre_Coz(mz)
            mz = LineInput(1)
            TextBox17.Text = Sifre_Coz(mz)
            mz = LineInput(1)
            TextBox18.Text = Sifre_Coz(mz)
            mz = LineInput(1)
            TextBox19.Text = Sifre_Coz(mz)
            mz = LineInput(1)
            ' KUR EURO
            Tsayi1.TextBox1.Text = Sifre_Coz(mz)
            mz = LineInput(1)
            ' KUR DOLAR
            Tsayi2.TextBox1.Text = Sifre_Coz(mz)
            mz = LineInput(1)
            ' DEPO
            DEPO_LOCAL = Val(Sifre_Coz(mz))

            mz = LineInput(1)
            ' Trim runs before Val, and the number is kept in Tag so the click handlers and later
            ' code can read it.
            BANKA1.Tag = Val(Trim(Sifre_Coz(mz)))
            BANKA1.Text = VT_BILGI(KUL.tfrm & "banka", "a_id", "a_adi", Val(BANKA1.Tag))
            mz = LineInput(1)
            KUR_EURO_ID = Val(Sifre_Coz(mz))
            mz = LineInput(1)
            KUR_DOLAR_ID = Val(Sifre_Coz(mz))
            mz = LineInput(1)
            '    RAPOR YOLU
            TextBox20.Text = Sifre_Coz(mz)
            mz = LineInput(1)
            BANKA2.Tag = Val(Trim(Sifre_Coz(mz)))
            BANKA2.Text = VT_BILGI(KUL.tfrm & "banka", "a_id", "a_adi", Val(BANKA2.Tag))

            FileClose(1)
        Catch ex As Exception
            FileClose(1)
        End Try
        Try
            FileOpen(1, "ccon.ini", OpenMode.Input)

            FileClose(1)
        Catch ex As Exception
            FileClose(1)
        End Try


        ' GENEL 2
        Try
            ' Same positional format as bag.ini. An out-of-range SelectedIndex or an unmatched
            ' value throws here, which stops the read, so later settings in the file stay unread.
            FileOpen(1, "satis.ini", OpenMode.Input)
            mz = LineInput(1)
            '   BELLEK NO
            ComboBox5.SelectedIndex = Val(Sifre_Coz(mz))
            mz = LineInput(1)
            '   MUSTERI BARKOD
            ComboBox6.SelectedIndex = Val(Sifre_Coz(mz))
            mz = LineInput(1)
            '   ONAYDA FATURA
            CheckBox1.Checked = Val(Sifre_Coz(mz))
            mz = LineInput(1)
            '   YAZICI DOT
            RadioButton1.Checked = Val(Sifre_Coz(mz))
            mz = LineInput(1)
            '   YAZICI INK
            RadioButton2.Checked = Val(Sifre_Coz(mz))
            mz = LineInput(1)
            '   KALEM BIRLESTIR
            CheckBox2.Checked = Val(Sifre_Coz(mz))
            mz = LineInput(1)
            '   Gecici Taksit Gosterim
            ComboBox7.SelectedIndex = Val(Sifre_Coz(mz))
            mz = LineInput(1)
            '   STOK SEVIYE
            CheckBox3.Checked = Val(Sifre_Coz(mz))
            mz = LineInput(1)
            '   ACIK HESAP
            CheckBox5.Checked = Val(Sifre_Coz(mz))
            mz = LineInput(1)
            ComboBox8.Text = Sifre_Coz(mz)
            mz = LineInput(1)
            ComboBox9.Text = Sifre_Coz(mz)
            mz = LineInput(1)
            Tsayi3.TextBox1.Text = Sifre_Coz(mz)
            ' Şube ve VARDIYA DURUM
            mz = LineInput(1)
            ' Globals are set here and shown later by Lbl_I3_Click, so their order relative to the
            ' TabSec handlers matters.
            SUBE_LOCAL = Val(Sifre_Coz(mz))
            mz = LineInput(1)
            VARDIYA_DURUM = Val(Sifre_Coz(mz))
            mz = LineInput(1)
            BARKOD_OPSIYON = Val(Sifre_Coz(mz))
            mz = LineInput(1)
            FiyatUyari = Val(Sifre_Coz(mz))
            mz = LineInput(1)
            Taksitlendirme = Val(Sifre_Coz(mz))
            mz = LineInput(1)
            ' Val returns Double, so it is converted to Integer to match the Int32 value column.
            ' Only 10 or 70 select a row.
            CB_Fatura.SelectedValue = CInt(Val(Sifre_Coz(mz)))
            mz = LineInput(1)
            CheckBox15.Checked = Val(Sifre_Coz(mz))
            mz = LineInput(1)
            CheckBox16.Checked = Val(Sifre_Coz(mz))

            FileClose(1)
        Catch ex As Exception
            FileClose(1)
        End Try

        ' Runs before the TabSec handlers, after all the ini values are in place.
        Lisan_Yukle("TelneVik", Me)
        TAB_IZIN = True
        ' TAB_IZIN stays True for the whole block, so each handler's own reset to False does not
        ' take effect until the block ends.
        Select Case TabSec
            Case "Kasa"
                Lbl_I1_Click()
                Lbl_I2_Click()
            Case "Satis"
                Lbl_I1_Click()
                Lbl_I2_Click()
                Lbl_I3_Click()
        End Select
        TAB_IZIN = False

        ' Derives the firm code from the offline table name. Example: "TBL_005_" becomes
        ' "tbl_005_", then "_005_", then "005". Val gives 5, and Str gives " 5", which is trimmed
        ' to "5". Text with no leading digits ends as "0".
        Dim tbl As String = ""
        tbl = TextBox13.Text
        tbl = LCase(tbl)
        tbl = tbl.Replace("tbl", "")
        tbl = tbl.Replace("_", "")
        tbl = Trim(tbl)
        tbl = Trim(Str(Val(tbl)))    ' Firmanın Kodu
        TextBox13.Tag = tbl
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs)
        Dim frm As New FIS_DIZ
        frm.Show()
    End Sub

    Private Sub KASA1_Click(sender As Object, e As EventArgs) Handles KASA1.Click
        Dim frm As New Kartlar
        frm.KTUR = "KASA"
        frm.ShowDialog()
        ' A zero K_ID converts to False, so the previous Tag and Text stay when nothing is picked.
        If frm.K_ID Then
            KASA1.Tag = frm.K_ID
            KASA1.Text = frm.K_AD
        End If
        frm.Dispose()
    End Sub

    Private Sub KASA2_Click(sender As Object, e As EventArgs) Handles KASA2.Click
        Dim frm As New Kartlar
        frm.KTUR = "KASA"
        frm.ShowDialog()
        If frm.K_ID Then
            KASA2.Tag = frm.K_ID
            KASA2.Text = frm.K_AD
        End If
        frm.Dispose()
    End Sub

    Private Sub KASA3_Click(sender As Object, e As EventArgs) Handles KASA3.Click
        Dim frm As New Kartlar
        frm.KTUR = "KASA"
        frm.ShowDialog()
        If frm.K_ID Then
            KASA3.Tag = frm.K_ID
            KASA3.Text = frm.K_AD
        End If
        frm.Dispose()
    End Sub

    Private Sub BANKA1_Click(sender As Object, e As EventArgs) Handles BANKA1.Click
        Dim frm As New Kartlar
        frm.KTUR = "BANKA"
        frm.ShowDialog()
        If frm.K_ID Then
            BANKA1.Tag = frm.K_ID
            BANKA1.Text = frm.K_AD
        End If
        frm.Dispose()
    End Sub

    Private Sub BANKA2_Click(sender As Object, e As EventArgs) Handles BANKA2.Click
        Dim frm As New Kartlar
        frm.KTUR = "BANKA"
        frm.ShowDialog()
        If frm.K_ID Then
            BANKA2.Tag = frm.K_ID
            BANKA2.Text = frm.K_AD
        End If
        frm.Dispose()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs)
        Dim str As String = ""
        Dim tablo As New DataTable
        ' Refuses when B_DURUM is "OFFLINE", before any query is run.
        If B_DURUM = "OFFLINE" Then
            MKUTU("Sadece Online Yetki Tanımlaması Yapılabilir.", "T", "Uyarı")
            Exit Sub

        End If

        ' Looks up the current user's group type through a left join. A user with no group row
        ' gets no a_tur from the join.
        str = "SELECT   tbl_user.a_id, tbl_user.a_kod, tbl_user.a_adi, tbl_user_grp.a_tur"
        str = str & " FROM tbl_user LEFT OUTER JOIN"
        str = str & " tbl_user_grp ON tbl_user.a_grpid = tbl_user_grp.a_id"
        str = str & " WHERE tbl_user.a_id = " & Val(KUL.KOD) & ""
        tablo = SQL_TABLO(str, "T", False, False, False)
        ' Only a group type of 1 may open the permission form. Any other value stops here with a
        ' warning.
        If NULN(tablo, 0, "a_tur") <> 1 Then
            MKUTU("Sadece Yönetici Grubundaki Kullanıcılar Tanımlama Yapılabilir.", "T", "Uyarı")
            Exit Sub
        End If

        Dim frmYetki As New Yetki
        frmYetki.WindowState = FormWindowState.Normal
        frmYetki.Show()
        frmYetki.WindowState = FormWindowState.Maximized
        frmYetki.Refresh()

    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs)
        Dim s0 As New Tus_Tanim
        s0.Show()

    End Sub

    Private Sub TextBox15_TextChanged(sender As Object, e As EventArgs) Handles TextBox15.TextChanged

    End Sub

    Private Sub CB_Offline_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Offline.SelectedIndexChanged
        TextBox13.Visible = True
        TextBox14.Visible = True
        ' Pads the value to three digits, for example 7 becomes "007", giving "tbl_007_" and
        ' "tbl_007_01_". Values of three or more digits are used unchanged.
        Dim ofDeger As String = Val(CB_Offline.SelectedValue)
        If ofDeger.Length < 3 Then
            ofDeger = New String("0"c, 3 - ofDeger.Length) & ofDeger
        End If
        TextBox13.Text = "tbl_" & ofDeger & "_" '     OFFLİNE TABLO ADI
        TextBox14.Text = "tbl_" & ofDeger & "_01_" '  OFFLINE SON TABLO ADI
    End Sub


End Class
