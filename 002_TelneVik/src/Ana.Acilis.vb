' Startup and shutdown logic for the main form Ana. On load it deletes .TXT files in the working
' folder and runs Form_Init. It then sends CREATE TABLE statements for jet_grup and jet_kaylog
' through SQL_KOS, reads two optional three-line scale settings files, and starts a background
' thread. Form_Init fills the language list and reads numbered parameters. It then builds the
' connection string B_SQL and many shared settings from bag.ini, and sale settings from satis.ini,
' each read in a fixed line order. A missing file or a zero cash, bank or depot id opens the Tanim
' dialog and ends the program. OFFLINEBaglantiTest confirms that B_SQL opens and that tbl_user
' exists, and the Label12/Pic_Ext click writes a log, stops the thread and ends the application.
Imports eyaz.eyazdll4
Imports System.Drawing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.TextEdit
Imports System.IO
Imports System.Data.SqlClient :Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports System.Text.Encoding
Partial Public Class Ana
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Form_Init runs before the two SQL_KOS calls, so the settings it loads from bag.ini and
    ''' satis.ini are already in place when the tables are sent, and when it ends the program
    ''' nothing below it runs.
    ''' </summary>
    Private Sub Ana_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dll_Kontrol()
        ulusal_ayarlar()

        Dim d_giris As String()

        Try
            ' Kill takes a wildcard and deletes every matching file in the current folder; any
            ' error, such as no matching file, is swallowed so loading goes on.
            Kill("*.TXT")
        Catch ex As Exception
        End Try

        Panel3.Enabled = False
        Form_Init()

        Dim Sorgu As String
        Me.WindowState = FormWindowState.Normal
        ' Sorgu has no value yet; VB treats Nothing as an empty string when concatenating, so the
        ' statement simply starts with a leading space.
        Sorgu = Sorgu + " CREATE TABLE [dbo].[jet_grup]("
        Sorgu = Sorgu + " [a_id] [int] IDENTITY(1,1) NOT NULL,"
        Sorgu = Sorgu + " [a_sube_id] [int] NULL,"
        Sorgu = Sorgu + " [a_grup_id] [int] NULL,"
        Sorgu = Sorgu + " CONSTRAINT [PK_jet_grup] PRIMARY KEY CLUSTERED "
        Sorgu = Sorgu + " ("
        Sorgu = Sorgu + " [a_id] "
        Sorgu = Sorgu + " ) ON [PRIMARY]"
        Sorgu = Sorgu + " ) ON [PRIMARY]"

        SQL_KOS(Sorgu, False)

        Sorgu = ""
        ' The second statement is built from an empty string; a_cdate gets GETDATE() on the
        ' server, so an insert that omits it records the insert time.
        Sorgu = "CREATE TABLE [dbo].[jet_kaylog]("
        Sorgu = Sorgu + " [a_id] [int] IDENTITY(1,1) NOT NULL,"
        Sorgu = Sorgu + " [a_userid] [int] NOT NULL,"
        Sorgu = Sorgu + " [a_stok_id] [int] NULL,"
        Sorgu = Sorgu + " [a_miktar] [float] NULL,"
        Sorgu = Sorgu + " [a_fiyat] [float] NULL,"
        Sorgu = Sorgu + " [a_cdate] [smalldatetime] DEFAULT GETDATE(),"
        Sorgu = Sorgu + " [a_master_id] [int] NULL,"
        Sorgu = Sorgu + " CONSTRAINT [PK_jet_kaylog] PRIMARY KEY CLUSTERED "
        Sorgu = Sorgu + " ("
        Sorgu = Sorgu + " [a_id] Asc"
        Sorgu = Sorgu + " )WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]"
        Sorgu = Sorgu + " ) ON [PRIMARY]"

        SQL_KOS(Sorgu, False)

        'Avery-Berkel terazi
        Try
            ' The file must have at least three lines, read as Barek, Dosya and Tur. If it is
            ' missing or shorter, the Catch sets all three to empty, clearing even values already
            ' assigned from earlier lines.
            d_giris = System.IO.File.ReadAllLines("avery-berkel.inf")
            Avery_berkel_Barek = Trim(d_giris(0))
            Avery_berkel_Dosya = Trim(d_giris(1))
            Avery_berkel_Tur = Trim(d_giris(2))
        Catch ex As Exception
            Avery_berkel_Barek = ""
            Avery_berkel_Dosya = ""
            Avery_berkel_Tur = ""
        End Try
        'Digi RM60 TERAZİ
        Try
            ' Same three-line rule for the second scale file: any read or index error leaves all
            ' three of its values empty.
            d_giris = System.IO.File.ReadAllLines("digi-rm60.inf")
            Digi_RM60_Barek = Trim(d_giris(0))
            Digi_RM60_Dosya = Trim(d_giris(1))
            Digi_RM60_Tur = Trim(d_giris(2))
        Catch ex As Exception
            Digi_RM60_Barek = ""
            Digi_RM60_Dosya = ""
            Digi_RM60_Tur = ""
        End Try

        ' The thread starts last, after every setting is loaded; SQL_TH is the shared field that
        ' Label12_Click aborts on exit.
        SQL_TH = New Threading.Thread(AddressOf SQL_Hatalarini_Yakala)
        SQL_TH.Start()
    End Sub

    Public Sub Form_Init()
        Dim B_aracti As DataTable
        Dim Sorgu As String = ""
        Dim Gt_Cevap As New DataTable
        Dim Ba_det_say As Long = 0
        Dim deg1 As String = ""
        Dim Baslik As String = ""
        Dim tbl_Cari_L As New DataTable
        Dim TR_TIP As String = ""
        Dim TR_AD As String = ""

        Panel2.Visible = True
        ' These two fixed values are set before any configuration file is read.
        SQL_TUR = "2005"
        B_PRJ = "TELNEVIK"

        Lisan_FYukle("LisanJet")


        ComboBox3.Items.Clear()
        ComboBox3.Items.Add("Türkçe")
        ComboBox3.Items.Add("Türkçe AZ")
        ComboBox3.Items.Add("Arapça")
        ComboBox3.Items.Add("English")
        ComboBox3.Items.Add("German")
        ComboBox3.Items.Add("French")
        ComboBox3.Items.Add("Russian")
        ' Index 0 is the default; a readable def.lng below replaces it by matching text, and the
        ' final Dil_Secimi call uses whatever ComboBox3.Text ends up holding.
        ComboBox3.SelectedIndex = 0


        Try
            Dim dilTXT As String = ""
            dilTXT = IO.File.ReadAllText("def.lng", System.Text.Encoding.UTF8)
            ComboBox3.Text = dilTXT
        Catch ex As Exception

        End Try
        '*********************************************************************************
        '                         PROGRAM PARAMETRELERİ
        '*********************************************************************************
        PRM_DOVIZ = UCase(Prm_Oku(1)) 'DOVIZ ISMI
        ' Each Prm_Oku value is upper-cased so later comparisons ignore case.
        PRM_BARSIFIR = UCase(Prm_Oku(2)) 'BARKOD BASILIR MI 
        PRM_BARFIYAT = UCase(Prm_Oku(3)) 'BARKODA FİYAT BAS
        PRM_ONDEKBAS = UCase(Prm_Oku(4))
        '******KDV NEREDEN GELSİN ******
        Select Case UCase(Prm_Oku(5))
            Case "BARKOD" : PRM_KDVBAR = "BARKOD"
            Case "KDV" : PRM_KDVBAR = "KDV"
                '*********************SPEEDY DEĞİŞİKLİK******************
            Case "SPEEDY" : PRM_KDVBAR = "SPEEDY"
                '*********************SYBENO DEĞİŞİKLİK****************
            Case "SYBENOKDV" : PRM_KDVBAR = "SYBENOKDV" : SERI_KASA = True
            Case "SYBENOSTOKADI" : PRM_KDVBAR = "SYBENOSTOKADI" : SERI_KASA = True
                '************************END*****************************
            Case Else : PRM_KDVBAR = "KDV"
        End Select


        '*******************SATIŞ ŞUBE TANIMLARINI OKU********************

        L_SQL = ""
        B_SQL = ""

        ' bag.ini is positional: each LineInput reads the next line and passes it through
        ' Sifre_Coz. The first five lines form B_SQL as Data Source;Initial Catalog;Persist
        ' Security Info;User ID;Password, so inserting a line shifts every later setting.
        Try
            FileOpen(1, "bag.ini", OpenMode.Input)
            deg1 = LineInput(1)
            deg1 = Sifre_Coz(deg1)
            B_SQL = B_SQL + "Data Source=" + deg1 + ";"
            deg1 = LineInput(1)
            deg1 = Sifre_Coz(deg1)
            B_SQL = B_SQL + "Initial Catalog=" + deg1 + ";"
            deg1 = LineInput(1)
            deg1 = Sifre_Coz(deg1)
            B_SQL = B_SQL + "Persist Security Info=" + deg1 + ";"
            deg1 = LineInput(1)
            deg1 = Sifre_Coz(deg1)
            B_SQL = B_SQL + "User ID=" + deg1 + ";"
            deg1 = LineInput(1)
            deg1 = Sifre_Coz(deg1)
            B_SQL = B_SQL + "Password=" + deg1 + ""

            deg1 = LineInput(1)
            deg1 = Sifre_Coz(deg1)
            ' The same value goes to both tfrm and tfrm_L; tfrm is later used as the table-name
            ' prefix in the branch query and as the source of the e-invoice firm id.
            KUL.tfrm = Trim(deg1)
            KUL.tfrm_L = Trim(deg1)

            deg1 = LineInput(1)
            deg1 = Sifre_Coz(deg1)
            KUL.tper = Trim(deg1)
            KUL.tper_L = Trim(deg1)

            deg1 = LineInput(1)
            deg1 = Sifre_Coz(deg1)
            ' Val yields 0 for empty or non-numeric text, and a zero LKASA1 or LBANKA1 later sends
            ' the user to the Tanim dialog.
            LKASA1 = Val(Trim(deg1))
            '******************************************************************
            deg1 = LineInput(1)
            deg1 = Sifre_Coz(deg1)
            LKASA2 = Val(Trim(deg1))
            deg1 = LineInput(1)
            deg1 = Sifre_Coz(deg1)
            LKASA3 = Val(Trim(deg1))
            '****************************************************************** 
            deg1 = LineInput(1)
            deg1 = Sifre_Coz(deg1)
            TERAZI_25 = Trim(deg1)
            deg1 = LineInput(1)
            deg1 = Sifre_Coz(deg1)
            TERAZI_26 = Trim(deg1)
            deg1 = LineInput(1)
            deg1 = Sifre_Coz(deg1)
            TERAZI_27 = Trim(deg1)
            deg1 = LineInput(1)
            deg1 = Sifre_Coz(deg1)
            TERAZI_28 = Trim(deg1)
            deg1 = LineInput(1)
            deg1 = Sifre_Coz(deg1)
            TERAZI_29 = Trim(deg1)
            deg1 = LineInput(1)
            KUR_EURO = Val(V_SIL(Sifre_Coz(deg1)))
            deg1 = LineInput(1)
            KUR_DOLAR = Val(V_SIL(Sifre_Coz(deg1)))

            deg1 = LineInput(1)
            DEPO_LOCAL = Sifre_Coz(deg1)
            ' DEPO_MERKEZ starts as a copy of DEPO_LOCAL and is checked against 0 once both files
            ' are read.
            DEPO_MERKEZ = DEPO_LOCAL

            'Banka
            deg1 = LineInput(1)
            LBANKA1 = Val(Trim(Sifre_Coz(deg1)))
            'KUR_EURO_ID
            deg1 = LineInput(1)
            KUR_EURO_ID = Val(V_SIL(Sifre_Coz(deg1)))
            'KUR_DOLAR_ID
            deg1 = LineInput(1)
            KUR_DOLAR_ID = Val(V_SIL(Sifre_Coz(deg1)))
            'ryol
            Dim A_efatura As String
            deg1 = LineInput(1)
            deg1 = Sifre_Coz(deg1)
            ryol = Trim(deg1)
            'Banka2
            deg1 = LineInput(1)
            LBANKA2 = Val(Trim(Sifre_Coz(deg1)))


            ' FileClose is reached only when every line was read; running past the end of the file
            ' throws, and the Catch closes handle 1 instead.
            FileClose(1)

            ' Characters 5 to 7 of tfrm give the firm id: for "ABCD012X", Substring(4, 3) is "012"
            ' and Val gives 12, so the query ends "WHERE a_id =12". If tfrm is shorter than seven
            ' characters, Substring throws and the Catch below runs.
            A_efatura = KUL.tfrm.Substring(4, 3)
            Dim Sf_cevap As DataTable
            Sf_cevap = SQL_TABLO("SELECT ISNULL(a_efatura, 0) As a_efatura " + " FROM tbl_firma" + " WHERE a_id =" & Val(A_efatura), "T", False, False, False)
            KUL.FIRMA_EFatura = NULN(Sf_cevap, 0, "a_efatura")
        Catch ex As Exception 'dosya yoksa tanımlara yönlenir
            ' Any exception in the block lands here, not only a missing file; the Tanim dialog is
            ' shown modally and End then terminates the process, so Form_Init never returns on
            ' this path.
            MKUTU(Sozlukde_Bul("bag.ini  dosyasına ulaşılamıyor.", L_LISAN), "T", Sozlukde_Bul("Hata", L_LISAN))
            FileClose(1)
            Dim FTnm As Tanim = New Tanim
            FTnm.ShowDialog()
            End
        End Try

        ' L_SQL takes the connection string only after bag.ini was read without error.
        L_SQL = B_SQL
        Try
            ' satis.ini follows the same positional pattern with 20 lines, in the order assigned
            ' below.
            FileOpen(1, "satis.ini", OpenMode.Input)

            deg1 = LineInput(1)
            PRM_SATFIYAT = Sifre_Coz(deg1)
            deg1 = LineInput(1)
            PRM_CURSORPOS = Sifre_Coz(deg1)
            deg1 = LineInput(1)
            PRM_ONAYDAFATURA = Val(Sifre_Coz(deg1))
            deg1 = LineInput(1)
            PRM_YAZICIDOT = Val(Sifre_Coz(deg1))
            deg1 = LineInput(1)
            PRM_YAZICIINK = Val(Sifre_Coz(deg1))
            deg1 = LineInput(1)
            PRM_KALEMBIR = Val(Sifre_Coz(deg1))
            '*********************************************************************************s
            deg1 = LineInput(1)
            PRM_Tahsilat = Sifre_Coz(deg1)
            deg1 = LineInput(1)
            PRM_STOKSEVIYE = Val(Sifre_Coz(deg1))
            deg1 = LineInput(1)
            PRM_ACIKHESAP = Val(Sifre_Coz(deg1))
            deg1 = LineInput(1)
            PRM_DOT_bs = Sifre_Coz(deg1)
            deg1 = LineInput(1)
            PRM_LAZ_bs = Sifre_Coz(deg1)
            deg1 = LineInput(1)
            PRM_YAZ_BEKLE = Val(Sifre_Coz(deg1))
            deg1 = LineInput(1)
            SUBE_LOCAL = Val(Sifre_Coz(deg1))
            deg1 = LineInput(1)
            VARDIYA_DURUM = Val(Sifre_Coz(deg1))
            deg1 = LineInput(1)
            BARKOD_OPSIYON = Val(Sifre_Coz(deg1))
            deg1 = LineInput(1)
            FiyatUyari = Val(Sifre_Coz(deg1))
            deg1 = LineInput(1)
            Taksitlendirme = Val(Sifre_Coz(deg1))
            deg1 = LineInput(1)
            OndegerFatura = Val(Sifre_Coz(deg1))
            deg1 = LineInput(1)
            ResimGoster = Val(Sifre_Coz(deg1))
            deg1 = LineInput(1)
            IkinciEkran = Val(Sifre_Coz(deg1))
            FileClose(1)


            ' The raw value is replaced by a constant: for example 3 becomes XL_Fiyat18, and
            ' anything outside 0 to 6 becomes XL_Fiyat00. The two Select blocks after it map the
            ' cursor and collection settings the same way, with their first option as the
            ' fallback.
            Select Case PRM_SATFIYAT
                Case 0 : PRM_SATFIYAT = XL_Fiyat00
                Case 1 : PRM_SATFIYAT = XL_Fiyat16
                Case 2 : PRM_SATFIYAT = XL_Fiyat17
                Case 3 : PRM_SATFIYAT = XL_Fiyat18
                Case 4 : PRM_SATFIYAT = XL_Fiyat19
                Case 5 : PRM_SATFIYAT = XL_Fiyat20
                Case 6 : PRM_SATFIYAT = XL_Fiyat21
                Case Else : PRM_SATFIYAT = XL_Fiyat00
            End Select
            Select Case PRM_CURSORPOS
                Case 0 : PRM_CURSORPOS = XL_URUNBarkod
                Case 1 : PRM_CURSORPOS = XL_MusteriBarkod
                Case Else : PRM_CURSORPOS = XL_URUNBarkod
            End Select
            Select Case PRM_Tahsilat
                Case 0 : PRM_Tahsilat = XL_TahsilatOzet
                Case 1 : PRM_Tahsilat = XL_TahsilatDetay
                Case Else : PRM_Tahsilat = XL_TahsilatOzet
            End Select

        Catch ex As Exception 'dosya yoksa tanımlara yönlenir
            ' Same shutdown path as for bag.ini, except that Tanim opens on its "Satis" tab.
            MKUTU(Sozlukde_Bul("satis.ini  dosyasına ulaşılamıyor.", L_LISAN), "T", Sozlukde_Bul("Hata", L_LISAN))
            FileClose(1)
            Dim FTnm As Tanim = New Tanim
            FTnm.TabSec = "Satis"
            FTnm.ShowDialog()
            End
        End Try

        ' Runs only after both files succeeded, so every parameter it may rely on is already
        ' loaded.
        BARKOD_TURLERI_JET()
        ' Or evaluates both sides; either id being 0, including a non-numeric line that Val turned
        ' into 0, opens Tanim on the "Kasa" tab and ends the program.
        If (LKASA1 = 0 Or LBANKA1 = 0) Then
            MKUTU(Sozlukde_Bul("Kasa / Banka Tanımlarına Ulaşılamıyor", L_LISAN), "T", Sozlukde_Bul("Hata", L_LISAN))
            FileClose(1)
            Dim FTnm As Tanim = New Tanim
            FTnm.TabSec = "Kasa"
            FTnm.ShowDialog()
            End
        End If
        ' A zero depot also opens the "Kasa" tab and ends the program.
        If (DEPO_MERKEZ = 0) Then
            MKUTU(Sozlukde_Bul("Depo Tanımlarına Ulaşılamıyor", L_LISAN), "T", Sozlukde_Bul("Hata", L_LISAN))
            FileClose(1)
            Dim FTnm As Tanim = New Tanim

            FTnm.TabSec = "Kasa"

            FTnm.ShowDialog()
            End
        End If


        '        --------------SU ANKİ SUBE LOCAL---------
        Sorgu = "SELECT        Sube.a_cari_id, Cari.a_adi" & vbCrLf & _
                "             FROM " & KUL.tfrm & "sube AS Sube INNER JOIN" & vbCrLf & _
                "             " & KUL.tfrm & "cari AS Cari ON Sube.a_cari_id = Cari.a_id" & vbCrLf & _
                "              WHERE Sube.a_id=" & SUBE_LOCAL & vbCrLf & _
                "              UNION ALL" & vbCrLf & _
                "              SELECT        1 AS a_cari_id, 'Perakende Satışlar' AS a_adi"
        B_aracti = New DataTable
        ' UNION ALL always adds a fixed row with cari id 1. When SUBE_LOCAL matches no branch,
        ' that row is the only one, so CARIID_LOCAL becomes 1 and CARIADI_LOCAL 'Perakende
        ' Satışlar'.
        B_aracti = SQL_TABLO(Sorgu, "T", False, False, False)
        CARIID_LOCAL = NULN(B_aracti, 0, "a_cari_id")
        CARIADI_LOCAL = NULA(B_aracti, 0, "a_adi")


        ' Called after PRM_KDVBAR has been chosen from parameter 5.
        KDV_BARKOD()

        ' When activation fails, the licence dialog is shown modally and initialisation continues
        ' after it closes, whatever the user did there.
        If Lisan_Aktivasyon() = False Then
            Dim FTnm As A_LISANS = New A_LISANS
            FTnm.Label7.Text = "Yeni Kurulum"
            FTnm.ShowDialog()
        End If
        Dil_Secimi(ComboBox3.Text)

    End Sub

    ''' <summary>
    ''' Returns True only when B_SQL opens and sys.tables lists a user table named tbl_user. A
    ''' failed connection jumps to Ayar1 and shows Tanim. A missing table shows Tanim only if the
    ''' user answers yes; otherwise Exit Function returns the default False.
    ''' </summary>
    Function OFFLINEBaglantiTest() As Boolean
        Dim ta_cvp As New DataTable
        Dim soru_cari_offline As String = "Select a_id, a_kod,a_adi,a_sifre,a_perid FROM tbl_user WHERE a_kod=" & TextBox1.Text & "' and a_sifre ='" & TextBox2.Text & "'"
        Dim sorgu As String = "select * from sys.tables where sys.tables.name ='tbl_user' and sys.tables.type = 'U'"
        Dim sqlbaglanti As SqlConnection
        Try
            sqlbaglanti = New SqlConnection(B_SQL)
            ' The connection is opened only to prove that B_SQL works; it is closed and disposed
            ' right away, and the table check uses its own call.
            sqlbaglanti.Open()
            If (sqlbaglanti.State = ConnectionState.Open) Then
                sqlbaglanti.Close()
                sqlbaglanti.Dispose()
            End If
        Catch ex As Exception
            MKUTU(Sozlukde_Bul("Sorun : [OFFLINE] Veritabanına bağlanılamadı. Bağlantı bilgilerinizi kontrol ediniz. " & vbCrLf & "Çözüm : Offline veritabanına bağlantı sağlandığını doğrulayın", L_LISAN), "T", Sozlukde_Bul("[OFFLINE]-bağlantı hatası", L_LISAN))
            GoTo Ayar1
        End Try
        ' This SQL_TABLO call passes the connection string as an extra first argument, unlike the
        ' calls in Form_Init.
        ta_cvp = SQL_TABLO(B_SQL, sorgu, "T", False, False, False)
        If ta_cvp.Rows.Count < 1 Then
            MKUTU(Sozlukde_Bul("Sorun :[OFFLINE] Bağlantı hatası tbl_user tablosu bulunamadı." & vbCrLf & "Çözüm :Offline veritabanında tablonun olduğunu doğrulayın." & vbCrLf & "Offline veritabanına T-SET ML ile giriş yapın.", L_LISAN), "T", Sozlukde_Bul("[OFFLINE]-bağlantı hatası", L_LISAN))
            If MKUTU(Sozlukde_Bul("Veritabanı tanımlarını düzenlemek ister misiniz ?", L_LISAN), "HE", Sozlukde_Bul("Uyarı", L_LISAN)) = XL_Evet Then
            Else
                Exit Function
            End If
Ayar1:
            Dim FTnm As Tanim = New Tanim
            FTnm.ShowDialog()
            Return False
        Else
            Return True
        End If
    End Function 'OFFLINEBaglantiTest


    ''' <summary>
    ''' Both the label and the picture trigger the exit. The log is written before the thread is
    ''' stopped, and any error from IsAlive or Abort is ignored so the shutdown still reaches
    ''' Dispose and End.
    ''' </summary>
    Private Sub Label12_Click(sender As Object, e As EventArgs) Handles Label12.Click, Pic_Ext.Click
        Label12.ForeColor = Color.FromArgb(191, 91, 184)
        Pic_Ext.Visible = True
        Log_Yaz()


        Try
            If SQL_TH.IsAlive = True Then SQL_TH.Abort()
        Catch ex As Exception

        End Try


        Me.Dispose()
        End
        Threading.Thread.Sleep(100)
        Pic_Ext.Visible = False
        Label12.ForeColor = Color.FromArgb(141, 141, 141)
    End Sub

End Class
