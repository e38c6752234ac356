Imports System.Diagnostics
Imports TelneVik

''' <summary>
''' Tanımlar's tools and Ana's logo: the dot-matrix layout designer, rates fetched from the central
''' bank's stand-in, the program update from the update server's stand-in, and the SQL error
''' window. Needs the database (stubs/SqlServer/mariadb.sh) with its seed.
''' </summary>
Public Class AraclarTests
    Implements IDisposable
    Private ReadOnly Y As New Yanitlayici
    Private ReadOnly Klasor As String = IO.Directory.GetCurrentDirectory()
    Private ReadOnly Kok As String = IO.Path.GetDirectoryName(GetType(AraclarTests).Assembly.Location)

    Public Sub New()
        B_SQL = "Data Source=127.0.0.1;Initial Catalog=telnevik;Persist Security Info=True;User ID=telnevik;Password=telnevik"
        KUL.tfrm = "tbl_001_" : KUL.tper = "tbl_001_01_" : KUL.KOD = "1"
        IO.Directory.SetCurrentDirectory(Kok)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete("telnevik.ini")
        IO.Directory.SetCurrentDirectory(Klasor)
        Y.Dispose()
    End Sub

    ' Starts a stand-in of stubs/ and waits until it answers on the port.
    Private Function Baslat(ByVal Komut As String, ByVal Betik As String, ByVal Port As Integer, ByVal Arg As String) As Process
        Dim P = Process.Start(Komut, """" & IO.Path.Combine(Kok, "..", "..", "..", "..", "..", "stubs", Betik) & """ " & Port & " """ & Arg & """")
        For I = 1 To 50
            Try
                Using C As New Net.Sockets.TcpClient("127.0.0.1", Port)
                End Using
                Exit For
            Catch ex As Exception
                Threading.Thread.Sleep(100)
            End Try
        Next
        Return P
    End Function

    ' "Matbu tasarım": the return's footer text and the page width are changed, its date field's
    ' row is deleted (Satır Sil), and all is saved; the return printed on the dot-matrix printer
    ' next follows them.
    <Fact>
    Public Sub Matbu_Tasarimda_Degisen_Satir_Baskiya_Gecer()
        Dim F As New FIS_DIZ
        F.Show()
        F.ComboBox1.SelectedValue = 12
        Dim Onceki = F.T_SABLON.Text & " " & F.T_EGEN.Text & " " & F.DGV1.Rows.Count
        Dim R = DirectCast(F.DGV1.DataSource, DataTable).Select("a_alan = 'Toplam:'")(0)
        R("a_alan") = "GENEL TOPLAM"
        F.T_EGEN.Text = "30"
        F.DGV1.CurrentCell = F.DGV1.Rows.Cast(Of DataGridViewRow).First(Function(X) X.Cells("a_alan").Value.ToString = "Tarih").Cells(0)
        F.B_SIL.PerformClick()
        F.B_KAYIT.PerformClick()
        F.Dispose()
        SQL_KOS("INSERT INTO tbl_001_01_stkhmas (a_tur, a_id, a_kod, a_cari_id, a_tarih, a_tuttop) VALUES (12, 999999, 'I999999', 3, CURDATE(), 10)")
        SQL_KOS("INSERT INTO tbl_001_01_stkhdet (a_tur, a_id, a_sira, a_ack, a_mik, a_tutar) VALUES (12, 999999, 1, 'Ekmek', 1, 10)")
        Fatura_Bas("Dot", 12, 999999, False, True, "")
        Dim Is_ = Dosya_Bekle("basilan", "*-1-12-999999.txt")
        Dim Alanlar = Satirlar("SELECT a_alan FROM tbl_001_fisdiz WHERE a_id = 12")
        Dim Basilan = If(Is_.Length > 0, IO.File.ReadAllLines(Is_(0)), Is_)
        For Each D In Is_ : IO.File.Delete(D) : Next
        SQL_KOS("DELETE FROM tbl_001_01_stkhdet WHERE a_tur = 12 AND a_id = 999999")
        SQL_KOS("DELETE FROM tbl_001_01_stkhmas WHERE a_tur = 12 AND a_id = 999999")
        SQL_KOS("DELETE FROM tbl_001_fisdiz WHERE a_id = 12")
        SQL_KOS("INSERT INTO tbl_001_fisdiz (a_id, a_bolum, a_satir, a_sutun, a_uzunluk, a_yasla, a_tip, a_alan, a_eboy, a_egen, a_efont, a_sifir, a_kurus, a_ssonu)" &
                " SELECT 12, a_bolum, a_satir, a_sutun, a_uzunluk, a_yasla, a_tip, a_alan, a_eboy, a_egen, a_efont, a_sifir, a_kurus, a_ssonu FROM tbl_001_fisdiz WHERE a_id = 70")
        Assert.Equal("fis.sql 40 8", Onceki)
        Assert.Equal(7, Alanlar.Length)
        Assert.DoesNotContain("Tarih", Alanlar)
        Assert.Equal(Yasla("GENEL TOPLAM", 30, "SOL"), Basilan.Last())
        Assert.All(Basilan, Sub(S) Assert.True(S.Length <= 30))
    End Sub

    ' "Kur Al" fetches the day's rates from the central bank's stand-in (telnevik.ini key 8), the
    ' selling column goes to the free-market rate by the currency's code and Kaydet keeps it.
    <Fact>
    Public Sub Merkez_Bankasi_Kurlari_Alinir_Ve_Kaydedilir()
        Dim Kurlar = IO.Path.GetTempFileName()
        IO.File.WriteAllLines(Kurlar, {Now.ToString("ddMMyyyy") & " USD 1 ABD DOLARI 30.10 30.20 30.00 30.30", "* EUR 1 EURO 35.10 35.20 35.00 35.30"})
        IO.File.WriteAllText("telnevik.ini", "8 Kur Adresi = http://127.0.0.1:8086/kurlar/")
        Dim P = Baslat("python3", "Kurlar/kurlar.py", 8086, Kurlar)
        Dim Sahip As New Form
        Sahip.Show()
        Dim D As New DOVIZFIY
        AddHandler D.Shown, Sub()
                                D.B_BUL.PerformClick()
                                D.Button1.PerformClick()
                                D.ComboBox1.Text = "ForexSelling"
                                D.Button5.PerformClick()
                                D.B_KAYIT.PerformClick()
                                D.B_CIK.PerformClick()
                            End Sub
        D.ShowDialog(Sahip)
        P.Kill()
        Dim Kur = {doviz_kuru(2, TTAR.TARIH()), doviz_kuru(3, TTAR.TARIH())}
        SQL_KOS("DELETE FROM tbl_dovkur WHERE a_tarih = '" & TTAR.TR2UK(TTAR.TARIH()) & "'")
        SQL_KOS("DELETE FROM tbl_parametre WHERE a_prmid = '063'")
        IO.File.Delete(Kurlar)
        D.Dispose() : Sahip.Dispose()
        Assert.Equal({35.2, 30.2}, Kur)
    End Sub

    ' "Güncelleme" downloads TelneVik.rar from the update server's stand-in (telnevik.ini key 9)
    ' and the winrar stand-in unpacks it into the program's folder.
    <Fact>
    Public Sub Guncelleme_Arsivi_Indirilir_Ve_Acilir()
        Dim Sunucu = IO.Path.Combine(IO.Path.GetTempPath(), "telnevik-guncelleme")
        IO.Directory.CreateDirectory(Sunucu)
        IO.File.Delete(IO.Path.Combine(Sunucu, "TelneVik.rar"))
        Using Z = IO.Compression.ZipFile.Open(IO.Path.Combine(Sunucu, "TelneVik.rar"), IO.Compression.ZipArchiveMode.Create)
            Using W As New IO.StreamWriter(Z.CreateEntry("Guncel/surum.txt").Open())
                W.Write("7.0.3")
            End Using
        End Using
        IO.File.WriteAllText("telnevik.ini", "9 Güncelleme Adresi = http://127.0.0.1:8087/")
        Dim P = Baslat("sh", "Guncelleme/guncelleme.sh", 8087, Sunucu)
        Dim T As New Tanim
        Cagir(T, "Button10_Click")
        Dim Acilan = Dosya_Bekle(IO.Path.Combine(Application.StartupPath, "Guncel"), "surum.txt")
        P.Kill()
        Dim Surum = If(Acilan.Length > 0, IO.File.ReadAllText(Acilan(0)), "")
        IO.File.Delete(IO.Path.Combine(Application.StartupPath, "TelneVik.rar"))
        If Acilan.Length > 0 Then IO.Directory.Delete(IO.Path.GetDirectoryName(Acilan(0)), True)
        T.Dispose()
        Assert.Equal("7.0.3", Surum)
    End Sub

    ' A failing statement, collected by the error thread Ana starts, shows in the window of the
    ' logo's double-click with its time and without the password. The thread starts after the
    ' statement: it reads the error's fields one by one while the library writes them.
    <Fact>
    Public Sub Hatali_Sql_Hata_Penceresinde_Gorunur()
        Dim Once = Now.AddSeconds(-1)
        SQL_TABLO("SELECT a_id FROM tbl_yok_tablo")
        SQL_TH = New Threading.Thread(AddressOf SQL_Hatalarini_Yakala) With {.IsBackground = True}
        SQL_TH.Start()
        For I = 1 To 30
            If SQL_RC.Count > 0 AndAlso SQL_RC.Last().Hata_SQL_Cumlesi.Contains("tbl_yok_tablo") Then Exit For
            Threading.Thread.Sleep(100)
        Next
        SQL_TH.Abort()
        Dim A As New Ana
        Cagir(A, "PictureBox1_DoubleClick")
        Dim F = Application.OpenForms.OfType(Of A_SQL_DEBUG).Single()
        Dim R = F.DGV1.Rows(F.DGV1.Rows.Count - 1).Cells.Cast(Of DataGridViewCell).Select(Function(C) C.Value).ToArray()
        F.Dispose() : A.Dispose()
        Assert.InRange(CDate(R(0)), Once, Now)
        Assert.Contains("tbl_yok_tablo", R(1).ToString)
        Assert.Equal({"Data Source=127.0.0.1;Initial Catalog=telnevik;Persist Security Info=True;User ID=telnevik;Password=*****", "SELECT a_id FROM tbl_yok_tablo"}, {R(2), R(3)})
    End Sub
End Class
