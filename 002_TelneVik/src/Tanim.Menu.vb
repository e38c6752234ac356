Imports System.Net
Imports System.IO
Imports eyaz.eyazdll4
Imports DevExpress.XtraEditors

Partial Public Class Tanim
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the settings and restarts the program. It writes telnevik.ini, bag.ini and satis.ini,
    ''' then stores the highest price-change id in StokAra.Dat. Tanim_Load reads bag.ini and
    ''' satis.ini back by line position through Sifre_Coz, so every PrintLine here must stay in the
    ''' same order as the LineInput calls there.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click, Lbl_Kaydet.Click
        Dim TC$ = "", TG$ = "", TK$ = ""
        Dim DT As New DataTable, TEXTICERIK(9) As String, DT2 As DataTable
        Try
            ' Each entry carries the key number that Lbl_I3_Click later passes to Prm_Oku, with E
            ' for checked and H for unchecked. For example, CheckBox4 is stored as key 1 and
            ' CheckBox13 as key 6, so array index and key number differ by one.
            If CheckBox4.Checked = True Then TEXTICERIK(0) = "1 Döviz Kullanımı = E" Else TEXTICERIK(0) = "1 Döviz Kullanımı = H"
            If CheckBox6.Checked = True Then TEXTICERIK(1) = "2 Barkodda Sıfırı (0) Atla = E" Else TEXTICERIK(1) = "2 Barkodda Sıfırı (0) Atla = H"
            If CheckBox7.Checked = True Then TEXTICERIK(2) = "3 Fiyatsız Ürünü Satma = E" Else TEXTICERIK(2) = "3 Fiyatsız Ürünü Satma = H"
            If CheckBox8.Checked = True Then TEXTICERIK(3) = "4 Onayda Dekont Basımı = E" Else TEXTICERIK(3) = "4 Onayda Dekont Basımı = H"
            TEXTICERIK(4) = "5 Yazar Kasa Veri Yollama = "
            ' A value of 3 yields "5 Yazar Kasa Veri Yollama = SPEEDY", which Lbl_I3_Click maps
            ' back to index 3. An index of -1 matches no case and leaves an empty value, which
            ' reloads as index 0 through Case Else.
            Select Case cmbYazarKasaSecimi.SelectedIndex
                Case 0
                    ' Index 0 blanks the whole line instead of writing an empty value, so key 5 is
                    ' simply absent from the file.
                    TEXTICERIK(4) = ""
                Case 1
                    TEXTICERIK(4) &= "KDV"
                Case 2
                    TEXTICERIK(4) &= "BARKOD"
                Case 3
                    TEXTICERIK(4) &= "SPEEDY"
                Case 4
                    TEXTICERIK(4) &= "SYBENOKDV"
                Case 5
                    TEXTICERIK(4) &= "SYBENOSTOKADI"
            End Select

            ' The slot is written as an empty line so that every later entry keeps its place in
            ' the file.
            TEXTICERIK(5) = ""
            If CheckBox13.Checked = True Then TEXTICERIK(6) = "6 Satış Personel Zorunluluğu = E" Else TEXTICERIK(6) = "6 Satış Personel Zorunluluğu = H"
            If CheckBox14.Checked = True Then TEXTICERIK(7) = "7 Barkod Zorunluluğu = E" Else TEXTICERIK(7) = "7 Barkod Zorunluluğu = H"
            ' The addresses of the rates and of the update, set by hand, are kept.
            TEXTICERIK(8) = "8 Kur Adresi = " & Prm_Oku(8)
            TEXTICERIK(9) = "9 Güncelleme Adresi = " & Prm_Oku(9)
            ' Encoding.Default writes the Turkish labels in the system code page. Any failure in
            ' this block is ignored, and the other files below are still written.
            File.WriteAllLines("telnevik.ini", TEXTICERIK, System.Text.Encoding.Default)
        Catch ex As Exception
        End Try
        ' bag.ini takes 23 lines, one value per line, each passed through Sifre_olustur.
        FileOpen(1, "bag.ini", OpenMode.Output)
        PrintLine(1, Sifre_olustur(TextBox1.Text))
        PrintLine(1, Sifre_olustur(TextBox2.Text))
        ' The third line always holds the encoded text "True". Tanim_Load reads it only to move
        ' past it.
        PrintLine(1, Sifre_olustur(True.ToString))
        PrintLine(1, Sifre_olustur(TextBox4.Text))
        PrintLine(1, Sifre_olustur(TextBox5.Text))
        PrintLine(1, Sifre_olustur(TextBox13.Text))
        PrintLine(1, Sifre_olustur(TextBox14.Text))
        ' The cash-box and bank Tags hold ids, either read at load or chosen through Kartlar. They
        ' are 0 after the branch changes.
        PrintLine(1, Sifre_olustur(KASA1.Tag))
        PrintLine(1, Sifre_olustur(KASA2.Tag))
        PrintLine(1, Sifre_olustur(KASA3.Tag))
        PrintLine(1, Sifre_olustur(TextBox15.Text))
        PrintLine(1, Sifre_olustur(TextBox16.Text))
        PrintLine(1, Sifre_olustur(TextBox17.Text))
        PrintLine(1, Sifre_olustur(TextBox18.Text))
        PrintLine(1, Sifre_olustur(TextBox19.Text))
        PrintLine(1, Sifre_olustur(Tsayi1.TextBox1.Text))
        PrintLine(1, Sifre_olustur(Tsayi2.TextBox1.Text))
        ' This position is the one Tanim_Load reads into DEPO_LOCAL. The two rates' ids at the
        ' next bank lines go to KUR_EURO_ID and KUR_DOLAR_ID.
        PrintLine(1, Sifre_olustur(Val(ComboBox1.SelectedValue)))
        PrintLine(1, Sifre_olustur(BANKA1.Tag))
        PrintLine(1, Sifre_olustur(Val(ComboBox3.SelectedValue)))
        PrintLine(1, Sifre_olustur(Val(ComboBox4.SelectedValue)))
        PrintLine(1, Sifre_olustur(TextBox20.Text))
        PrintLine(1, Sifre_olustur(BANKA2.Tag))
        FileClose(1)
        ' satis.ini takes 20 lines in the order Tanim_Load reads them. Booleans go through Val,
        ' and the loader treats any nonzero value as checked.
        FileOpen(1, "satis.ini", OpenMode.Output)
        PrintLine(1, Sifre_olustur(ComboBox5.SelectedIndex))
        PrintLine(1, Sifre_olustur(ComboBox6.SelectedIndex))
        PrintLine(1, Sifre_olustur(Val(CheckBox1.Checked)))
        PrintLine(1, Sifre_olustur(Val(RadioButton1.Checked)))
        PrintLine(1, Sifre_olustur(Val(RadioButton2.Checked)))
        PrintLine(1, Sifre_olustur(Val(CheckBox2.Checked)))
        PrintLine(1, Sifre_olustur(ComboBox7.SelectedIndex))
        PrintLine(1, Sifre_olustur(Val(CheckBox3.Checked)))
        PrintLine(1, Sifre_olustur(Val(CheckBox5.Checked)))
        PrintLine(1, Sifre_olustur(ComboBox8.Text))
        PrintLine(1, Sifre_olustur(ComboBox9.Text))
        PrintLine(1, Sifre_olustur(Tsayi3.L_Deger()))
        ' This value is read back into the shared SUBE_LOCAL.
        PrintLine(1, Sifre_olustur(Val(ComboBox10.SelectedValue)))   'Varsayılan Şube seçimi
        ' VARDIYA_DURUM and Taksitlendirme are written from the shared values loaded from
        ' satis.ini, not from a control on this form.
        PrintLine(1, Sifre_olustur(VARDIYA_DURUM))
        ' These two boxes are reloaded into BARKOD_OPSIYON and FiyatUyari, and Lbl_I3_Click sets
        ' the boxes from those values.
        PrintLine(1, Sifre_olustur(Val(CheckBox10.Checked)))
        PrintLine(1, Sifre_olustur(Val(CheckBox11.Checked)))
        PrintLine(1, Sifre_olustur(Taksitlendirme))
        PrintLine(1, Sifre_olustur(Val(CB_Fatura.SelectedValue)))        'Basılacağı Fatura Seçim Ayarı
        PrintLine(1, Sifre_olustur(Val(CheckBox15.Checked)))
        PrintLine(1, Sifre_olustur(Val(CheckBox16.Checked)))
        FileClose(1)
        TK$ = ""
        ' MAX without GROUP BY gives a single row, holding NULL when the table is empty. The table
        ' name is prefixed with KUL.tfrm.
        TK$ = "SELECT  MAX(StokFiyatDegisen.a_id) DegisenID"
        TK$ = TK$ & " FROM  " & KUL.tfrm & "stokfd AS StokFiyatDegisen"
        DT2 = SQL_TABLO(TK$, "T", False, False, False)
        If DT2.Rows.Count <> 0 Then
            ' StokAra.Dat is written as plain text, not through Sifre_olustur.
            FileOpen(1, "StokAra.Dat", OpenMode.Output)
            PrintLine(1, NULN(DT2, 0, "DegisenID"))
            FileClose(1)
        End If

        ' The form is hidden, a new telnevik.exe is started from the working directory, and this
        ' process exits so the new instance reads the files just written.
        Me.Visible = False
        System.Diagnostics.Process.Start("telnevik.exe")
        Environment.Exit(Environment.ExitCode)
    End Sub
    ''' <summary>
    ''' Downloads the update archive, renames the current executable and libraries to .tmp, then has
    ''' winrar extract the archive into the startup folder.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Guncelle.Click
        ' Paths with "/" and the files' own case: Mono's Kill and Rename find a file only so.
        FARE(Me, 1)
        Try
            ' Deleting the old archive first means a stale copy is never extracted. Kill throws
            ' when the file is absent, and that is ignored.
            Kill(Application.StartupPath + "/TelneVik.rar")
        Catch ex As Exception
        End Try
        Dim wClient As New WebClient()
        Dim ex3 As WebException
        ' If the download raises a WebException, its message is shown and the method returns
        ' before any program file is touched. Other exception types are not caught here.
        Try
            ' telnevik.ini's key 9 names another folder holding the archive (stubs/Guncelleme).
            wClient.DownloadFile(If(Prm_Oku(9) = "", "http://guncelleme.example/dosyalar/", Prm_Oku(9)) & "TelneVik.rar", Application.StartupPath & "/TelneVik.rar")
        Catch ex3
            MKUTU(ex3.Message, "T", "Uyarı")
            Exit Sub
        End Try
        FARE(Me, 0)
        Try
            ' The .tmp copies from an earlier update are removed so the renames below do not
            ' collide with existing targets.
            Kill(Application.StartupPath & "/TelneVik.tmp")
            Kill(Application.StartupPath & "/YazarKasa.tmp")
            Kill(Application.StartupPath & "/LannolixWorks.tmp")
            Kill(Application.StartupPath & "/Sybeno.tmp")
            Kill(Application.StartupPath & "/FastReport.Editor.tmp")
            Kill(Application.StartupPath & "/FastReport.Install.tmp")
            Kill(Application.StartupPath & "/FastReport.VSDesign.tmp")
            Kill(Application.StartupPath & "/FastReport.Web.tmp")
        Catch ex As Exception
        End Try
        Try
            ' The files are renamed rather than deleted, so the extracted files can take the
            ' original names even though the running executable still occupies its own.
            Rename(Application.StartupPath & "/TelneVik.exe", Application.StartupPath & "/TelneVik.tmp")
            Rename(Application.StartupPath & "/YazarKasa.dll", Application.StartupPath & "/YazarKasa.tmp")
            Rename(Application.StartupPath & "/LannolixWorks.dll", Application.StartupPath & "/LannolixWorks.tmp")
            Rename(Application.StartupPath & "/Sybeno.dll", Application.StartupPath & "/Sybeno.tmp")
            Rename(Application.StartupPath & "/FastReport.Editor.dll", Application.StartupPath & "/FastReport.Editor.tmp")
            Rename(Application.StartupPath & "/FastReport.Install.dll", Application.StartupPath & "/FastReport.Install.tmp")
            Rename(Application.StartupPath & "/FastReport.VSDesign.dll", Application.StartupPath & "/FastReport.VSDesign.tmp")
            Rename(Application.StartupPath & "/FastReport.Web.dll", Application.StartupPath & "/FastReport.Web.tmp")
        Catch ex As Exception
        End Try
        ' With StartupPath C:\App the arguments become x "C:\App\TelneVik.rar" "C:\App\\". The
        ' process is started and not waited on, so the method returns while extraction may still
        ' be running.
        Try
            ' The machine's folder separator: winrar wants a backslash, Mono reads one as an escape.
            ' The paths are quoted for folders with spaces; the doubled separator keeps the last quote.
            System.Diagnostics.Process.Start("winrar.exe", (" x """ + Application.StartupPath & "/TelneVik.rar"" """ & Application.StartupPath & "//""").Replace("/", IO.Path.DirectorySeparatorChar))
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Mtasarım.Click
        Dim TEMPLATE As New FIS_DIZ
        TEMPLATE.Show()
    End Sub
    ''' <summary>
    ''' Opens the permission form only when the current user's group has a_tur equal to 1. Val turns
    ''' the user code into a number for the query text.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Yetki.Click
        Dim TC$ = "", dT As New DataTable
        TC$ = "SELECT   tbl_user.a_id, tbl_user.a_kod, tbl_user.a_adi, tbl_user_grp.a_tur"
        TC$ = TC$ & " FROM tbl_user LEFT OUTER JOIN"
        TC$ = TC$ & " tbl_user_grp ON tbl_user.a_grpid = tbl_user_grp.a_id"
        TC$ = TC$ & " WHERE tbl_user.a_id = " & Val(KUL.KOD) & ""
        dT = SQL_TABLO(TC$, "T", False, False, False)
        If NULN(dT, 0, "a_tur") = 1 Then
            Dim TEMPLATE As New Yetki
            TEMPLATE.WindowState = FormWindowState.Normal
            TEMPLATE.Show()
            TEMPLATE.WindowState = FormWindowState.Maximized
            TEMPLATE.Refresh()
        Else
            MKUTU("Sadece Yönetici Grubundaki Kullanıcılar Tanımlama Yapılabilir.", "T", "Uyarı")
        End If
    End Sub
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_HPanel.Click
        Dim TEMPLATE As New Tus_Tanim
        TEMPLATE.Show()
    End Sub

    ''' <summary>
    ''' The currency-rate form is the only one opened modally here, so this form waits until it
    ''' closes.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_DovKur.Click
        Dim TEMPLATE As New DOVIZFIY
        TEMPLATE.ShowDialog()
    End Sub
    Private Sub Lbl_Ulke_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Ulke.Click
        Dim TEMPLATE As New ULKE
        TEMPLATE.Show()
    End Sub
    Private Sub Lbl_Il_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Il.Click
        Dim TEMPLATE As New ulkeil
        TEMPLATE.Show()
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Closing discards unsaved changes, because only the Lbl_Kaydet handler writes the setting
    ''' files.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl_Cikis.Click
        Me.Close()
    End Sub
    Private Sub Lbl_G1_ChangeUICues(ByVal sender As Object, ByVal e As System.Windows.Forms.UICuesEventArgs) Handles Lbl_G1.ChangeUICues

    End Sub

    Private Sub ComboBox10_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox10.SelectedIndexChanged
        ' Loading the list and showing the saved branch select the branch already in use: nothing changes.
        If Val(ComboBox10.SelectedValue) = SUBE_LOCAL Then Exit Sub
        SUBE_LOCAL = Val(ComboBox10.SelectedValue)      'Şube değişince kasa ve bankaları temizle
        ' Cash and bank ids belong to a branch, so they are reset to 0 with empty text. If saved
        ' this way, 0 is written to bag.ini and looked up as id 0 on the next load.
        KASA1.Tag = 0
        KASA1.Text = ""
        KASA2.Tag = 0
        KASA2.Text = ""
        KASA3.Tag = 0
        KASA3.Text = ""
        BANKA1.Tag = 0
        BANKA1.Text = ""
        BANKA2.Tag = 0
        BANKA2.Text = ""
    End Sub

    Private Sub SimpleButton1_Click_1(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim TEMPLATE As New GrupSatis
        TEMPLATE.ShowDialog()
    End Sub
End Class
''' <summary>
''' Holds one row of jet_ozellik, linking a user, a grid cell (Satir, Sutun) and a stock item to its
''' font and colour settings.
''' </summary>
Public Class TusTanimItem

    Public Property UserID As Integer
    Public Property ID As Integer
    Public Property Satir As Integer
    Public Property Sutun As Integer
    Public Property StokID As Integer
    Public Property FontAdi As String
    Public Property FontEbat As Integer
    Public Property FontStil As String
    Public Property FontHiza As String
    Public Property YaziRenk As String
    Public Property ZeminRenk As String
    ''' <summary>
    ''' Only Delete has a case, so every other type, including Insert, returns the INSERT text. Text
    ''' values have single quotes doubled before being placed in N'' literals, while numbers are
    ''' concatenated directly. The delete matches by user and StokID, not by ID.
    ''' </summary>
    Public ReadOnly Property SQLString(type As sqlType, Optional uID As Integer = -1) As String
        Get
            Select Case type
                Case sqlType.Delete
                    ' uID defaults to -1. When uID is above zero it is given to MyIf in place of
                    ' UserID.
                    Return "DELETE FROM jet_ozellik WHERE a_userid = " & MyIf(uID > 0, uID, UserID) & " AND a_stokid = " & StokID
            End Select
            Return "INSERT INTO jet_ozellik (a_userid,a_id,a_sat,a_sut,a_stokid,a_fontadi,a_fontebat,a_fontstil,a_fonthiza,a_yazirenk,a_zeminrenk) VALUES ( " & MyIf(uID > 0, uID, UserID) & " , " & ID & " , " & Satir & " , " & Sutun & " , " & StokID & " , N'" & Replace(FontAdi, "'", "''") & "' , N'" & FontEbat & "' , N'" & Replace(FontStil, "'", "''") & "' , N'" & Replace(FontHiza, "'", "''") & "' , N'" & Replace(YaziRenk, "'", "''") & "', N'" & Replace(ZeminRenk, "'", "''") & "' ) "
        End Get
    End Property

    ''' <summary>
    ''' Insert is the first member, so it has the value 0.
    ''' </summary>
    Public Enum sqlType
        Insert
        Delete
    End Enum
End Class
