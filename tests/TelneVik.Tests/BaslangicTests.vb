Imports System.IO
Imports System.Reflection
Imports TelneVik

''' <summary>
''' The start of the program: the settings screen saves the three ini files that Ana's start
''' reads, the login against tbl_user, the menu rights and the licence check. Needs the database
''' (stubs/SqlServer/mariadb.sh) with its seed; the ini files live in a folder of their own.
''' </summary>
Public Class BaslangicTests
    Implements IDisposable
    Private Const Baglanti As String = "Data Source=127.0.0.1;Initial Catalog=telnevik;Persist Security Info=True;User ID=telnevik;Password=telnevik"
    Private Shared Klasor As String
    Private ReadOnly Onceki As String = Directory.GetCurrentDirectory()

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.SetCurrentDirectory(Onceki)
    End Sub

    ' The first run: Tanim is filled as a user fills it (database tab, firm, depot, till, bank,
    ' sale options) and saved. Its save ends by starting telnevik.exe, which is not in the
    ' folder, so it stops there instead of ending the process.
    Private Shared Sub Tanim_Kaydet()
        If Klasor IsNot Nothing Then Directory.SetCurrentDirectory(Klasor) : Exit Sub
        Klasor = Path.Combine(Path.GetTempPath(), "telnevik-test")
        If Directory.Exists(Klasor) Then Directory.Delete(Klasor, True)
        Directory.CreateDirectory(Klasor)
        Directory.SetCurrentDirectory(Klasor)
        Dim T As New Tanim
        T.Show()
        T.TextBox1.Text = "127.0.0.1" : T.TextBox2.Text = "telnevik" : T.TextBox4.Text = "telnevik" : T.TextBox5.Text = "telnevik"
        Cagir(T, "Lbl_I1_Click")
        T.CB_Offline.SelectedValue = 1
        Cagir(T, "Lbl_I2_Click")
        T.ComboBox1.SelectedIndex = 0
        T.KASA1.Tag = 1 : T.BANKA1.Tag = 1
        T.ComboBox5.SelectedIndex = 2
        T.CheckBox1.Checked = True
        ' The shift switch has no box on the screen; the save keeps what satis.ini had.
        VARDIYA_DURUM = -1
        Dim Hata = Record.Exception(Sub() Cagir(T, "Button7_Click"))
        Assert.IsType(Of ComponentModel.Win32Exception)(Hata.InnerException)
        T.Dispose()
    End Sub

    ' Ana's start as Ana_Load runs it, without the version and regional checks (a Yanitlayici
    ' answers the licence dialog).
    Private Shared Function Ana_Baslat() As Ana
        Tanim_Kaydet()
        Dim A As New Ana
        VARDIYA_DURUM = 0
        A.Panel3.Enabled = False
        A.Form_Init()
        Return A
    End Function

    Private Shared Sub Giris(ByVal A As Ana, ByVal Kod As String, ByVal Sifre As String)
        KUL.KOD = ""
        A.TextBox1.Text = Kod
        A.TextBox2.Text = Sifre
        Cagir(A, "programaGiris")
    End Sub

    <Fact>
    Public Sub Tanim_Kaydi_Ana_Acilista_Okur()
        Using Y As New Yanitlayici
            Dim A = Ana_Baslat()
            Assert.Equal(Baglanti, B_SQL)
            Assert.Equal("tbl_001_", KUL.tfrm)
            Assert.Equal("tbl_001_01_", KUL.tper)
            Assert.Equal(1L, LKASA1)
            Assert.Equal(1L, LBANKA1)
            Assert.Equal(1L, DEPO_MERKEZ)
            Assert.Equal(1L, SUBE_LOCAL)
            Assert.Equal(XL_Fiyat17, PRM_SATFIYAT)
            Assert.True(PRM_ONAYDAFATURA)
            Assert.Equal(-1L, VARDIYA_DURUM)
            Assert.Equal("KDV", PRM_KDVBAR)
            ' Tanim loads what it saved, the index lists included; İleri shows the saved firm,
            ' then the saved till and bank beside the branch list.
            Dim T As New Tanim
            T.Show()
            Assert.Equal(2, T.ComboBox5.SelectedIndex)
            Assert.Equal("tbl_001_", T.TextBox13.Text)
            Cagir(T, "Lbl_I1_Click")
            Assert.Equal(1, T.CB_Offline.SelectedValue)
            Cagir(T, "Lbl_I2_Click")
            Assert.Equal({"Merkez Kasa", "Deneme Bankası"}, {T.KASA1.Text, T.BANKA1.Text})
            T.Dispose()
            A.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub Lisans_Yoksa_Acilis_Lisans_Ister_Ve_Demo_Ile_Surer()
        Assert.False(Lisan_Aktivasyon())
        demo_mod = False
        Using Y As New Yanitlayici
            Dim A = Ana_Baslat()
            Assert.Contains("A_LISANS", Y.Gorulen)
            Assert.True(demo_mod)
            Assert.Equal(1, paket_mod)
            A.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub Lisans_Sunucusu_Reddeder_Anahtar_Yazilmaz()
        Dim L As New A_LISANS
        L.Show()
        L.TextBox6.Text = "KOD" : L.TextBox7.Text = "SIFRE"
        Using Y As New Yanitlayici
            L.Button6.PerformClick()
            Application.DoEvents()
            Assert.Single(Y.Gorulen)
        End Using
        Assert.False(Lisan_Aktivasyon())
        L.Dispose()
    End Sub

    <Fact>
    Public Sub Dogru_Sifre_Menuyu_Acar()
        Using Y As New Yanitlayici
            Dim A = Ana_Baslat()
            Giris(A, "admin", "1234")
            Assert.Equal("1", KUL.KOD)
            Assert.True(A.Panel3.Enabled)
            Assert.Contains("Yönetici", A.Lbl_KulAd.Text)
            A.Dispose()
        End Using
    End Sub

    ' With the register on, the login sets each department's VAT to its tbl_kdvkisim row's rate
    ' (1, 10, 20); a rate the register lacks (7) leaves the fourth department at 0%.
    <Fact>
    Public Sub Giris_Kasanin_Kisim_KDVlerini_Tanimlara_Uyarlar()
        Calistir("INSERT INTO tbl_kdvkisim (a_id, a_kod, a_adi, a_oran, a_key) VALUES (4, '4', 'KDV %7', 7, 4)")
        ObnoVio.GMPSmartDLL.FisSayisi = 0
        Dim Kip = PRM_KDVBAR, Kisim As New List(Of ObnoVio.ST_DEPARTMENT)
        Using Y As New Yanitlayici
            Dim A = Ana_Baslat()
            Giris(A, "admin", "1234")
            SERI_KASA = True : PRM_KDVBAR = "SYBENOKDV"
            Cagir(A, "Sybeno_Baglan")
            SERI_KASA = False : PRM_KDVBAR = Kip
            YazarKasa.Genel.sybenoKasa.KisimBilgileriniGetir(Kisim)
            A.Dispose()
        End Using
        Calistir("DELETE FROM tbl_kdvkisim WHERE a_id = 4")
        Dim Oranlar = Kisim.Take(4).Select(Function(K) CInt(K.u8TaxIndex)).ToArray()
        Kisim(0).u8TaxIndex = 3 : Kisim(2).u8TaxIndex = 1 : Kisim(3).u8TaxIndex = 0
        YazarKasa.Genel.sybenoKasa.KisimKodlariGonder(Kisim)
        Assert.Equal({1, 2, 3, 0}, Oranlar)
    End Sub

    <Fact>
    Public Sub Yanlis_Sifre_Reddedilir()
        Using Y As New Yanitlayici
            Dim A = Ana_Baslat()
            Dim Once = Y.Gorulen.Count
            Giris(A, "admin", "9999")
            Assert.Equal("", KUL.KOD)
            Assert.False(A.Panel3.Enabled)
            Assert.Equal(Once + 1, Y.Gorulen.Count)
            A.Dispose()
        End Using
    End Sub

    ' A user other than 1 gets the menu items jet_yetki_user allows.
    <Fact>
    Public Sub Yetkiler_Menuye_Uygulanir()
        Calistir("DELETE FROM tbl_user WHERE a_id = @p0", 9)
        Calistir("INSERT INTO tbl_user (a_id, a_kod, a_adi, a_sifre, a_perid, a_grpid) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)", 9, "kasa", "Kasiyer", "1111", 1, 1)
        Calistir("DELETE FROM jet_yetki_user WHERE a_userid = @p0", 9)
        Calistir("INSERT INTO jet_yetki_user (a_userid, a_hsat, a_rapor, a_tanim, a_odeme, a_tahsilat, a_brmfiy) VALUES (@p0, 1, 0, 0, 1, 0, 0)", 9)
        Using Y As New Yanitlayici
            Dim A = Ana_Baslat()
            Giris(A, "kasa", "1111")
            Assert.True(A.Label6.Enabled)
            Assert.False(A.Label7.Enabled)
            Assert.True(A.Label8.Enabled)
            Assert.False(A.Label9.Enabled)
            Assert.False(A.Label10.Enabled)
            Assert.Equal(0, KUL.BRMFIYDEG)
            A.Dispose()
        End Using
    End Sub

    Private Shared Sub Calistir(ByVal SQL As String, ByVal ParamArray Degerler() As Object)
        Using CN As New SqlServer.SqlConnection(Baglanti), CM As New SqlServer.SqlCommand(SQL, CN)
            For I As Integer = 0 To Degerler.Length - 1
                CM.AddWithValue("@p" & I, Degerler(I))
            Next
            CN.Open()
            CM.ExecuteNonQuery()
        End Using
    End Sub
End Class

' Runs a form's private handler as its event would (sender Nothing, e), or with no arguments
' when it takes none, and reads a query's rows; the test classes share them.
Friend Module Isleyici
    Friend Sub Cagir(ByVal Nesne As Object, ByVal Ad As String, Optional ByVal E As EventArgs = Nothing)
        Dim M = Nesne.GetType().GetMethod(Ad, BindingFlags.Instance Or BindingFlags.NonPublic)
        M.Invoke(Nesne, If(M.GetParameters().Length = 0, Nothing, New Object() {Nothing, If(E, EventArgs.Empty)}))
    End Sub

    ' A query's rows, each as its values joined by spaces (dates as the program shows them).
    Friend Function Satirlar(ByVal SQL As String) As String()
        Return SQL_TABLO(SQL).Rows.Cast(Of DataRow).Select(Function(R) String.Join(" ", R.ItemArray.Select(Function(V) If(TypeOf V Is Date, TTAR.KTAR(V), V)))).ToArray()
    End Function

    ' Waits for a file a child process writes (a print job of the printer stand-in), until it has
    ' content: a file is made before it is written.
    Friend Function Dosya_Bekle(ByVal Klasor As String, ByVal Desen As String) As String()
        Dim D As String() = {}
        For I = 1 To 50
            D = If(IO.Directory.Exists(Klasor), IO.Directory.GetFiles(Klasor, Desen), D)
            If D.Length > 0 AndAlso New IO.FileInfo(D(0)).Length > 0 Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return D
    End Function
End Module

' Answers the dialogs the code opens: ShowDialog runs a message loop on this thread, so a
' WinForms timer ticks inside it. A dialog with an answer in Cevaplar (by type name) gets it, the
' licence dialog gets its demo button, any other dialog (message boxes) is closed; the type names
' of the dialogs seen are kept.
Friend Class Yanitlayici
    Implements IDisposable
    Public ReadOnly Gorulen As New List(Of String)
    Public ReadOnly Cevaplar As New Dictionary(Of String, Action(Of Form))
    Private ReadOnly Yanitlanan As New HashSet(Of Form)
    Private WithEvents Saat As New Timer With {.Interval = 100, .Enabled = True}

    Private Sub Saat_Tick(sender As Object, e As EventArgs) Handles Saat.Tick
        For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not F.Modal OrElse Not F.Visible OrElse Not Yanitlanan.Add(F) Then Continue For
            Gorulen.Add(F.GetType().Name)
            ' Clicked after the tick returns: a timer does not tick again inside its own Tick.
            Dim C As Action(Of Form) = Nothing
            If Cevaplar.TryGetValue(F.GetType().Name, C) Then
                F.BeginInvoke(New MethodInvoker(Sub() C(F)))
            ElseIf TypeOf F Is A_LISANS Then
                F.BeginInvoke(New MethodInvoker(AddressOf DirectCast(F, A_LISANS).Button3.PerformClick))
            Else
                F.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Saat.Dispose()
    End Sub
End Class
