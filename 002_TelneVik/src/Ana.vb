' Checks the loaded eyazdll4 library version, the user's regional number and date settings, and
' the database schema and version, and on close writes a log and stops a background SQL thread.
' Dll_Kontrol and ulusal_ayarlar can each end the whole process with End, so code called after
' them runs only when the library is new enough or the settings already match. TabloKontrol
' creates missing tables and compares the stored T-SET numbers in trans_dbver and tbl_dbver
' against eyazdll4.DB_VER. When tbl_dbver is behind, it runs eyazdll4.DB_UPDATE on a separate
' thread and waits for it. eyazdll4 supplies the SQL helpers, the version numbers and the FARE
' calls that bracket the longer work.
Imports System.Data.SqlClient
Imports eyaz
Imports System.Threading
Imports System.Threading.Thread
Imports System.Security.AccessControl
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.FileIO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Ana
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LannolixPanel1 As eyaz.eyazPanel

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Compares the library version against the expected 7.0.2 held in DDV, MDR and DDR, checking
    ''' major, then minor, then revision; a lower value at the first differing level counts as too
    ''' old. For example, 7.0.1 fails on revision and 6.9.9 fails on major, while 8.0.0 or 7.1.0
    ''' matches no branch and the method simply returns.
    ''' </summary>
    Sub Dll_Kontrol()
        Dim Str_ As String = ""
        Try

            Dim MDV As String = ""
            ' DDV, MDR and DDR are the expected major, minor and revision; MDV holds the actual
            ' version text shown in the message.
            Dim DDV As Integer = 7
            Dim MDR As Integer = 0
            Dim DDR As Integer = 2
            MDV = eyazdll4.Versiyon_Major & "." & _
                  eyazdll4.Versiyon_Minor & "." & _
                  eyazdll4.Versiyon_Revizyon

            ' The message is built before the comparison so that both the mismatch branches and
            ' the Catch block can show it.
            Str_ = "! eyazdll4.dll  dosyanızın versiyonu eski Lütfen güncelleyiniz."
            Str_ = Str_ & vbNewLine & "Mevcut   : " & MDV
            Str_ = Str_ & vbNewLine & "Beklenen : " & DDV & "." & _
                                                        MDR & "." & _
                                                        DDR
            Str_ = Str_ & vbNewLine & "Şimdi Güncellensin mi?"
            ' In each mismatch branch the process ends with End whether or not the user picks Yes,
            ' so an older library never lets the program continue; Yes only runs DLL_Download
            ' first.
            If (eyazdll4.Versiyon_Major < DDV) Then
                If MessageBox.Show(Str_, "eyazdll4.dll Versiyon Uyuşmazlığı", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    DLL_Download()
                End If
                End
            ElseIf eyazdll4.Versiyon_Major = DDV AndAlso eyazdll4.Versiyon_Minor < MDR Then
                If MessageBox.Show(Str_, "eyazdll4.dll Versiyon Uyuşmazlığı", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    DLL_Download()
                End If
                End
            ElseIf eyazdll4.Versiyon_Major = DDV AndAlso eyazdll4.Versiyon_Minor = MDR AndAlso eyazdll4.Versiyon_Revizyon < DDR Then
                If MessageBox.Show(Str_, "eyazdll4.dll Versiyon Uyuşmazlığı", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    DLL_Download()
                End If
                End
            End If
        Catch ex As Exception
            ' An exception while reading or comparing the version is handled like an outdated
            ' library: the same prompt appears and the process ends.
            If MessageBox.Show(Str_, "eyazdll4.dll Versiyon Uyuşmazlığı", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                DLL_Download()
            End If
            End
        End Try
    End Sub
    ''' <summary>
    ''' Takes the base creation parameters and ORs one extra extended-style bit into ExStyle,
    ''' leaving every other bit as the base class set it.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams 'Form Bir Kez Açılması
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or 33554432
            Return cp
        End Get
    End Property
    ''' <summary>
    ''' Reads seven number, currency, date and time format values from the current user's
    ''' International registry key. It compares each with the expected format: decimal ".", grouping
    ''' ",", short date dd.MM.yyyy, and separators "." and ":". If all match, nothing is changed and
    ''' the method returns; any mismatch leads to a temporary rewrite and a relaunch, after which
    ''' this process ends.
    ''' </summary>
    Sub ulusal_ayarlar()
        Dim ondalik_simge As String = ""
        Dim baminmi_simge As String = ""
        Dim Monetary_Ondalik_Simge As String = ""
        Dim Monetary_Baminmi_simge As String = ""
        Dim Kisa_tarih As String = ""
        Dim tarih_ayraci As String = ""
        Dim saat_ayraci As String = ""
        Dim control1 As Boolean = False
        Dim Str_Msg As String
        Dim Str_Detay As String = ""

        ' Both variables start at the HKEY_CURRENT_USER root and are later replaced by the opened
        ' subkey, one opened for reading and one for writing.
        Dim Read As RegistryKey = Microsoft.Win32.Registry.CurrentUser
        Dim write As RegistryKey = Microsoft.Win32.Registry.CurrentUser
        Dim Str_App_Path As String = ""

        ' The executable path is captured now so the same program can be started again after the
        ' settings are rewritten.
        Str_App_Path = Application.ExecutablePath
        eyazdll4.FARE(Me, 1)

        Try
            ' If the key cannot be opened, the next GetValue call fails and the error text is
            ' shown. The remaining variables then keep their initial values, so every comparison
            ' below counts as a mismatch.
            Read = Read.OpenSubKey("Control Panel\\International") 'read the key
            ondalik_simge = Read.GetValue("sDecimal")
            baminmi_simge = Read.GetValue("sThousand")
            Monetary_Ondalik_Simge = Read.GetValue("sMonDecimalSep")
            Monetary_Baminmi_simge = Read.GetValue("sMonThousandSep")
            Kisa_tarih = Read.GetValue("sShortDate")
            tarih_ayraci = Read.GetValue("sDate")
            saat_ayraci = Read.GetValue("sTime")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Each check appends one line giving the expected and current value to Str_Detay and sets
        ' control1. The checks are independent, so several mismatches are all listed together.
        If ondalik_simge <> "." Then
            Str_Detay = Str_Detay & "Sayıda Kurus  Olması Gereken  .  Varolan " & ondalik_simge & vbNewLine
            control1 = True
        End If
        If baminmi_simge <> "," Then
            Str_Detay = Str_Detay & "Sayıda Basamak Grupları  Olması Gereken  ,  Varolan " & baminmi_simge & vbNewLine
            control1 = True
        End If

        If Monetary_Ondalik_Simge <> "." Then
            Str_Detay = Str_Detay & "Parada Kurus  Olması Gereken  .  Varolan " & Monetary_Ondalik_Simge & vbNewLine
            control1 = True
        End If
        If Monetary_Baminmi_simge <> "," Then
            Str_Detay = Str_Detay & "Parada Basamak Grupları  Olması Gereken  ,  Varolan " & Monetary_Baminmi_simge & vbNewLine
            control1 = True
        End If
        If Kisa_tarih <> "dd.MM.yyyy" Then
            Str_Detay = Str_Detay & "Tarih Formatında Olması Gereken dd.MM.yyyy  Varolan " & Kisa_tarih & vbNewLine
            control1 = True
        End If

        If tarih_ayraci <> "." Then
            Str_Detay = Str_Detay & "Tarih Ayracı Olması Gereken .  Varolan " & tarih_ayraci & vbNewLine
            control1 = True
        End If
        If saat_ayraci <> ":" Then
            Str_Detay = Str_Detay & "Saat Ayracı Olması Gereken :  Varolan " & saat_ayraci & vbNewLine
            control1 = True
        End If

        If control1 = True Then
            ' Str_Msg gathers the mismatch details followed by the full list of expected settings.
            Str_Msg = "Bölgesel ayarlarda hata " & vbNewLine
            Str_Msg = Str_Msg & vbNewLine
            Str_Msg = Str_Msg & vbNewLine
            Str_Msg = Str_Msg & Str_Detay
            Str_Msg = Str_Msg & vbNewLine
            Str_Msg = Str_Msg & vbNewLine
            Str_Msg = Str_Msg & "  Lütfen Denetim Masası (Control Panel) içerisindeki" & vbNewLine
            Str_Msg = Str_Msg & "  Bölge ve Dil Seçenekleri (Regional Settings) " & vbNewLine
            Str_Msg = Str_Msg & "  bölümündeki ayarları kontrol ediniz." & vbNewLine
            Str_Msg = Str_Msg & vbNewLine
            Str_Msg = Str_Msg & "  Olması gereken ayarlar : " & vbNewLine
            Str_Msg = Str_Msg & "  ------------------------------------------" & vbNewLine
            Str_Msg = Str_Msg & "  Sayılar : " & vbNewLine
            Str_Msg = Str_Msg & "  Ondalık Simge = . (nokta)" & vbNewLine
            Str_Msg = Str_Msg & "  Basamak Gruplandırma Sembolu = , (virgül)" & vbNewLine
            Str_Msg = Str_Msg & vbNewLine
            Str_Msg = Str_Msg & "  Para Birimi : " & vbNewLine
            Str_Msg = Str_Msg & "  Ondalık Simge = . (nokta)" & vbNewLine
            Str_Msg = Str_Msg & "  Basamak Gruplandırma Sembolu = , (virgül)" & vbNewLine
            Str_Msg = Str_Msg & vbNewLine
            Str_Msg = Str_Msg & "  Kısa Tarih Formatı = dd.MM.yyyy" & vbNewLine
            Str_Msg = Str_Msg & "  Kısa Saat  Formatı = hh:mm:ss" & vbNewLine
            Str_Msg = Str_Msg & "  Tarih Ayracı = . (nokta)" & vbNewLine
            Str_Msg = Str_Msg & "  Saat  Ayracı = : (iki nokta üst üste)" & vbNewLine

            Me.Opacity = 1
            Beep()
            ' Opened with permission to set values; the two Try blocks that follow reuse this one
            ' handle for both the temporary and the restoring writes.
            write = write.OpenSubKey("Control Panel\\International", RegistryKeyPermissionCheck.ReadWriteSubTree, RegistryRights.SetValue)
            Try
                ' The expected values are written under the same seven names that were read, so
                ' the restore below undoes exactly these changes.
                write.SetValue("sDecimal", ".")
                write.SetValue("sThousand", ",")
                write.SetValue("sMonDecimalSep", ".")
                write.SetValue("sMonThousandSep", ",")
                write.SetValue("sShortDate", "dd.MM.yyyy")
                write.SetValue("sDate", ".")
                write.SetValue("sTime", ":")
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            ' A new instance of the program is started between two 5-second pauses, so it starts
            ' while the expected values are in place. The original values are written back only
            ' after the second pause.
            Sleep(5000)
            Process.Start(Str_App_Path)
            Sleep(5000)

            Try
                ' Writes back the values captured at the start of the method.
                write.SetValue("sDecimal", ondalik_simge)
                write.SetValue("sThousand", baminmi_simge)
                write.SetValue("sMonDecimalSep", Monetary_Ondalik_Simge)
                write.SetValue("sMonThousandSep", Monetary_Baminmi_simge)
                write.SetValue("sShortDate", Kisa_tarih)
                write.SetValue("sDate", tarih_ayraci)
                write.SetValue("sTime", saat_ayraci)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            ' FARE is called with 0 to pair the earlier call with 1 before End stops this process;
            ' the newly started instance keeps running.
            eyazdll4.FARE(Me, 0)
            End
        End If

        eyazdll4.FARE(Me, 0)
    End Sub

    ''' <summary>
    ''' On close, the log is written first, then the background SQL thread is aborted if it is still
    ''' alive, and finally the form is disposed.
    ''' </summary>
    Private Sub Ana_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Log_Yaz()

        ' The empty Catch also absorbs the case where SQL_TH is Nothing, since reading IsAlive
        ' then throws.
        Try
            If SQL_TH.IsAlive = True Then
                SQL_TH.Abort()
            End If
        Catch ex As Exception

        End Try

        MyBase.Dispose()
    End Sub
    ''' <summary>
    ''' Creates the program's tables on first use, then uses the stored version numbers to decide
    ''' whether to stop, relaunch with a newer library, or upgrade the schema. It finally inserts
    ''' the T-SET version row.
    ''' </summary>
    Private Sub TabloKontrol()
        Dim Str_SQL As String
        Dim Tablo_ As New DataTable
        ' Only jet_ozellik is looked up; its absence is taken to mean none of the four tables
        ' exist, so all four are created together.
        Str_SQL = "select * from sys.tables where sys.tables.name ='jet_ozellik' and sys.tables.type = 'U'"
        Tablo_ = eyazdll4.SQL_TABLO(eyazdll4.B_SQL, Str_SQL, "T", False, False, False)
        If Tablo_.Rows.Count < 1 Then
            Str_SQL = "CREATE TABLE [jet_ozellik] ("
            Str_SQL = Str_SQL & " [a_userid]      [int] NOT NULL ,"
            Str_SQL = Str_SQL & " [a_id]          [int] NOT NULL ,"
            Str_SQL = Str_SQL & " [a_sat]         [int] NOT NULL ,"
            Str_SQL = Str_SQL & " [a_sut]         [int] NOT NULL ,"
            Str_SQL = Str_SQL & " [a_stokid]      [int] NULL ,"
            Str_SQL = Str_SQL & " [a_fontadi]     [nvarchar] (100) COLLATE Turkish_CI_AS NULL ,"
            Str_SQL = Str_SQL & " [a_fontebat]    [nvarchar] (100) COLLATE Turkish_CI_AS NULL ,"
            Str_SQL = Str_SQL & " [a_fontstil]    [nvarchar] (100) COLLATE Turkish_CI_AS NULL ,"
            Str_SQL = Str_SQL & " [a_fonthiza]    [nvarchar] (100) COLLATE Turkish_CI_AS NULL ,"
            Str_SQL = Str_SQL & " [a_yazirenk]    [nvarchar] (100) COLLATE Turkish_CI_AS NULL ,"
            Str_SQL = Str_SQL & " [a_zeminrenk]   [nvarchar] (100) COLLATE Turkish_CI_AS NULL ,"
            ' Rows are unique per combination of a_userid, a_id, a_sat and a_sut.
            Str_SQL = Str_SQL & " CONSTRAINT [PK_jet_ozellik] PRIMARY KEY  CLUSTERED "
            Str_SQL = Str_SQL & " ("
            Str_SQL = Str_SQL & " [a_userid] , "
            Str_SQL = Str_SQL & " [a_id] , "
            Str_SQL = Str_SQL & " [a_sat] , "
            Str_SQL = Str_SQL & " [a_sut]"
            Str_SQL = Str_SQL & " ) ON [PRIMARY] "
            Str_SQL = Str_SQL & " ) ON [PRIMARY]"
            eyazdll4.SQL_KOS(eyazdll4.B_SQL, Str_SQL, False)

            Str_SQL = "CREATE TABLE [jet_yetki_user] ("
            Str_SQL = Str_SQL & " [a_userid]    [int] NOT NULL ,"
            Str_SQL = Str_SQL & " [a_hsat]      [int] NULL ,"
            Str_SQL = Str_SQL & " [a_aktar]     [int] NULL ,"
            Str_SQL = Str_SQL & " [a_rapor]     [int] NULL ,"
            Str_SQL = Str_SQL & " [a_tanim]     [int] NULL ,"
            Str_SQL = Str_SQL & " [a_indir]     [int] NULL ,"
            Str_SQL = Str_SQL & " [a_topdeg]    [int] NULL ,"
            Str_SQL = Str_SQL & " [a_acfat]     [int] NULL ,"
            Str_SQL = Str_SQL & " [a_bankasec]  [int] NULL ,"
            Str_SQL = Str_SQL & " [a_tahsilat]  [int] NULL ,"
            Str_SQL = Str_SQL & " [a_odeme]     [int] NULL ,"
            Str_SQL = Str_SQL & " [a_brmfiy]    [int] NULL ,"
            Str_SQL = Str_SQL & " [a_vrapor]    [int] NULL ,"
            ' One row per user, keyed by a_userid alone.
            Str_SQL = Str_SQL & " CONSTRAINT [PK_jet_yetki_user] PRIMARY KEY  CLUSTERED "
            Str_SQL = Str_SQL & " ("
            Str_SQL = Str_SQL & " [a_userid] "
            Str_SQL = Str_SQL & " ) ON [PRIMARY] "
            Str_SQL = Str_SQL & " ) ON [PRIMARY]"
            eyazdll4.SQL_KOS(eyazdll4.B_SQL, Str_SQL, False)

            Str_SQL = "CREATE TABLE [tbl_DGV_COL_SET] ("
            Str_SQL = Str_SQL & " [a_proje]     [nvarchar] (50) COLLATE Turkish_CI_AS NOT NULL ,"
            Str_SQL = Str_SQL & " [a_form]      [nvarchar] (50) COLLATE Turkish_CI_AS NOT NULL ,"
            Str_SQL = Str_SQL & " [a_dgvname]   [nvarchar] (50) COLLATE Turkish_CI_AS NOT NULL ,"
            Str_SQL = Str_SQL & " [a_colname]   [nvarchar] (50) COLLATE Turkish_CI_AS NOT NULL ,"
            Str_SQL = Str_SQL & " [a_userid]    [int] NOT NULL ,"
            Str_SQL = Str_SQL & " [a_sira]      [int] NULL ,"
            Str_SQL = Str_SQL & " [a_genislik]  [int] NULL ,"
            ' Column settings are keyed per project, form, grid, column and user.
            Str_SQL = Str_SQL & " CONSTRAINT [PK_tbl_DGV_COL_SET] PRIMARY KEY  CLUSTERED "
            Str_SQL = Str_SQL & " ("
            Str_SQL = Str_SQL & " [a_proje], "
            Str_SQL = Str_SQL & " [a_form], "
            Str_SQL = Str_SQL & " [a_dgvname], "
            Str_SQL = Str_SQL & " [a_colname], "
            Str_SQL = Str_SQL & " [a_userid] "
            Str_SQL = Str_SQL & " )  ON [PRIMARY] "
            Str_SQL = Str_SQL & " )  ON [PRIMARY] "
            eyazdll4.SQL_KOS(eyazdll4.B_SQL, Str_SQL, False)

            Str_SQL = "CREATE TABLE [jet_hatalog] ("
            ' a_id is generated by the server, starting at 1 and rising by 1, so inserts leave it
            ' out.
            Str_SQL = Str_SQL & " [a_id]          [int] IDENTITY(1,1) NOT NULL,"
            Str_SQL = Str_SQL & " [a_barkod]      [nvarchar] (100) COLLATE Turkish_CI_AS NULL ,"
            Str_SQL = Str_SQL & " [a_zaman]       [smalldatetime] NULL ,"
            Str_SQL = Str_SQL & " [a_userid]      [int]  NULL,"
            Str_SQL = Str_SQL & " [a_subeid]      [int]  NULL,"
            Str_SQL = Str_SQL & " CONSTRAINT [PK_jet_hatalog] PRIMARY KEY  CLUSTERED "
            Str_SQL = Str_SQL & " ("
            Str_SQL = Str_SQL & " [a_id]  "
            Str_SQL = Str_SQL & " ) ON [PRIMARY] "
            Str_SQL = Str_SQL & " ) ON [PRIMARY]"
            eyazdll4.SQL_KOS(eyazdll4.B_SQL, Str_SQL, False)
        End If
        Str_SQL = ""
        Str_SQL = "SELECT a_modul, a_nosu"
        Str_SQL = Str_SQL & " FROM trans_dbver"
        Str_SQL = Str_SQL & " WHERE a_modul ='T-SET'"
        Tablo_ = eyazdll4.SQL_TABLO(Str_SQL, "T", False, False, False)
        ' If the T-SET number in trans_dbver equals DB_VER, the method ends here before tbl_dbver
        ' is read or written.
        If eyazdll4.NULN(Tablo_, 0, "a_nosu") = eyazdll4.DB_VER Then
            Exit Sub
        ElseIf eyazdll4.NULN(Tablo_, 0, "a_nosu") > eyazdll4.DB_VER Then
            DLL_Download()
            Try
                Application.Restart()
            Catch ex As Exception
                Application.Exit()
            End Try
        End If

        Str_SQL = ""
        Str_SQL = "SELECT a_modul, a_nosu"
        Str_SQL = Str_SQL & " FROM tbl_dbver"
        Str_SQL = Str_SQL & " WHERE a_modul ='T-SET'"
        Tablo_ = eyazdll4.SQL_TABLO(Str_SQL, "T", False, False, False)
        ' For example, with tbl_dbver holding 5 and DB_VER at 6, DB_UPDATE runs on TH_tbl and
        ' a_nosu is set to 6. FARE is called with 1 before the thread starts and with 0 after Join
        ' returns.
        If eyazdll4.NULN(Tablo_, 0, "a_nosu") < eyazdll4.DB_VER Then
            eyazdll4.FARE(Me, 1)

            TH_tbl = New System.Threading.Thread(AddressOf eyazdll4.DB_UPDATE)
            TH_tbl.Start()
            Str_SQL = ""
            Str_SQL = "UPDATE tbl_dbver SET"
            ' The version is written while the upgrade thread runs, which is then waited for.
            Str_SQL = Str_SQL & " a_nosu=" & eyazdll4.DB_VER
            Str_SQL = Str_SQL & " WHERE a_modul='T-SET'"
            eyazdll4.SQL_KOS(Str_SQL, False)

            TH_tbl.Join()
            eyazdll4.FARE(Me, 0)
        End If

        ' This insert runs on every path that reaches this point, whether or not the upgrade
        ' branch ran.
        Str_SQL = ""
        Str_SQL = "INSERT INTO tbl_dbver (a_modul,a_nosu)"
        Str_SQL = Str_SQL & " VALUES ('T-SET','" & eyazdll4.DB_VER & "')"
        eyazdll4.SQL_KOS(Str_SQL, False)


    End Sub

End Class
