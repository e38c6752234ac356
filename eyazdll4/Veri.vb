' eyazdll4's data layer: connection strings, version state and the SQL calls. Connections go
' through the SQL Server stand-in (stubs/SqlServer). No call throws: a failed statement is
' recorded in X_SQL_HATASI, which the program's error thread (genel.vb SQL_Hatalarini_Yakala)
' collects, and the call returns an empty table, False, "" or 0.
Partial Public Module eyazdll4
    Public B_SQL As String = ""
    Public L_SQL As String = ""
    ' The licence server's database: a user that does not exist on this machine, so every call is
    ' refused.
    Public WebConStr As String = "Data Source=127.0.0.1;Initial Catalog=bayi;Persist Security Info=True;User ID=bayi;Password=bayi"
    Public SQL_TUR As String = "2005"
    Public B_PRJ As String = ""
    Public Const Versiyon_Major As Integer = 7
    Public Const Versiyon_Minor As Integer = 0
    Public Const Versiyon_Revizyon As Integer = 2
    ' Schema version of 002_TelneVik/db, recorded there in tbl_dbver/trans_dbver.
    Public Const DB_VER As Integer = 1
    Public X_SQL_HATASI As New SQL_Hatalari
    Private Hata_Sayaci As Integer = 0

    ' The central database: the one database here, as the local one is (Ana.Acilis.vb L_SQL = B_SQL).
    Public ReadOnly Property T_SQL As String
        Get
            Return B_SQL
        End Get
    End Property

    Public Class SQL_Hatalari
        Public Hata_Id As Integer
        Public Hata_Kodu As Integer
        Public Hata_Metni As String
        Public Hata_SQL_Baglantisi As String
        Public Hata_SQL_Cumlesi As String
        Public Hata_SQL_Hata_SYNC As String
        Public Hata_Zaman As Date

        Public Sub New()
            Temizle()
        End Sub

        Public Sub Temizle()
            Hata_Id = 0 : Hata_Kodu = 0 : Hata_Zaman = Nothing
            Hata_Metni = "" : Hata_SQL_Baglantisi = "" : Hata_SQL_Cumlesi = "" : Hata_SQL_Hata_SYNC = ""
        End Sub
    End Class

    Private Sub Hata_Yaz(ByVal ex As Exception, ByVal BAGLANTI As String, ByVal SQL As String)
        Hata_Sayaci += 1
        With X_SQL_HATASI
            .Hata_Id = Hata_Sayaci
            .Hata_Kodu = If(TypeOf ex Is SqlServer.SqlException, DirectCast(ex, SqlServer.SqlException).Number, 0)
            .Hata_Metni = ex.Message
            .Hata_SQL_Baglantisi = BAGLANTI
            .Hata_SQL_Cumlesi = SQL
            .Hata_Zaman = Now
            .Hata_SQL_Hata_SYNC = CStr(Hata_Sayaci)
        End With
    End Sub

    Public Function Tablo_Oku(ByVal BAGLANTI As String, ByVal SQL As String, ByVal TABLO As String, ByVal ParamArray DEGERLER() As Object) As DataTable
        Dim DT As New DataTable(TABLO)
        Try
            Using CN As New SqlServer.SqlConnection(BAGLANTI), CM As New SqlServer.SqlCommand(SQL, CN)
                For I As Integer = 0 To DEGERLER.Length - 1
                    CM.AddWithValue("@p" & I, DEGERLER(I))
                Next
                CN.Open()
                Call New SqlServer.SqlDataAdapter(CM).Fill(DT)
            End Using
        Catch ex As Exception
            Hata_Yaz(ex, BAGLANTI, SQL)
            DT = New DataTable(TABLO)
        End Try
        Return DT
    End Function

    Private Function Komut_Calistir(ByVal BAGLANTI As String, ByVal SQL As String) As Boolean
        Try
            Using CN As New SqlServer.SqlConnection(BAGLANTI), CM As New SqlServer.SqlCommand(SQL, CN)
                CN.Open()
                CM.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As Exception
            Hata_Yaz(ex, BAGLANTI, SQL)
            Return False
        End Try
    End Function

    ' SQL_TABLO(sql, tableName) and SQL_TABLO(connStr, sql) share one shape: a table name has no
    ' blank, a statement does. The Boolean flags are not used.
    Public Function SQL_TABLO(ByVal SQL As String, Optional ByVal TABLO As String = "T", Optional ByVal B1 As Boolean = False, Optional ByVal B2 As Boolean = False, Optional ByVal B3 As Boolean = False) As DataTable
        If InStr(TABLO, " ") > 0 Then Return Tablo_Oku(SQL, TABLO, "T")
        Return Tablo_Oku(B_SQL, SQL, TABLO)
    End Function

    Public Function SQL_TABLO(ByVal BAGLANTI As String, ByVal SQL As String, ByVal TABLO As String, Optional ByVal B1 As Boolean = False, Optional ByVal B2 As Boolean = False, Optional ByVal B3 As Boolean = False) As DataTable
        Return Tablo_Oku(BAGLANTI, SQL, TABLO)
    End Function

    Public Function SQL_TABLO_2005(ByVal SQL As String) As DataTable
        Return Tablo_Oku(B_SQL, SQL, "T")
    End Function

    Public Function SQL_TABLO_2005(ByVal BAGLANTI As String, ByVal SQL As String, Optional ByVal TABLO As String = "T", Optional ByVal B1 As Boolean = False, Optional ByVal B2 As Boolean = False, Optional ByVal B3 As Boolean = False, Optional ByVal B4 As Boolean = False) As DataTable
        Return Tablo_Oku(BAGLANTI, SQL, TABLO)
    End Function

    Public Function SQL_KOS(ByVal SQL As String, Optional ByVal B1 As Boolean = False) As Boolean
        Return Komut_Calistir(B_SQL, SQL)
    End Function

    Public Function SQL_KOS(ByVal BAGLANTI As String, ByVal SQL As String, Optional ByVal B1 As Boolean = False) As Boolean
        Return Komut_Calistir(BAGLANTI, SQL)
    End Function

    Public Function SQL_KOS_2005(ByVal BAGLANTI As String, ByVal SQL As String, ByVal B1 As Boolean) As Boolean
        Return Komut_Calistir(BAGLANTI, SQL)
    End Function

    Public Function SQL_TEST(ByVal BAGLANTI As String) As Boolean
        Try
            Using CN As New SqlServer.SqlConnection(BAGLANTI)
                CN.Open()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ' Report SQL is stored with @tper@/@tfrm@ in place of the prefixes (Fr_Kriter kaydet).
    Public Function SQL_Donusum(ByVal SQL As String) As String
        Return SQL.Replace("@tper@", KUL.tper).Replace("@tfrm@", KUL.tfrm)
    End Function

    ' The first row's DONEN field of TABLO where ALAN = DEGER; "" when there is none.
    Public Function VT_BILGI(ByVal TABLO As String, ByVal ALAN As String, ByVal DONEN As String, ByVal DEGER As Object) As String
        Dim DT As DataTable = Tablo_Oku(B_SQL, "SELECT " & DONEN & " FROM " & TABLO & " WHERE " & ALAN & " = @p0", "T", DEGER)
        If DT.Rows.Count = 0 OrElse IsDBNull(DT.Rows(0)(0)) Then Return ""
        Return DT.Rows(0)(0).ToString
    End Function

    Public Function VT_BILGI_Double(ByVal TABLO As String, ByVal ALAN As String, ByVal DONEN As String, ByVal DEGER As Object) As Double
        Dim DT As DataTable = Tablo_Oku(B_SQL, "SELECT " & DONEN & " FROM " & TABLO & " WHERE " & ALAN & " = @p0", "T", DEGER)
        If DT.Rows.Count = 0 OrElse Not IsNumeric(DT.Rows(0)(0)) Then Return 0
        Return CDbl(DT.Rows(0)(0))
    End Function

    Public Function Parametre(ByVal USERID As Integer, ByVal PRMID As String) As String
        Dim DT As DataTable = Tablo_Oku(B_SQL, "SELECT a_deger FROM tbl_parametre WHERE a_userid = @p0 AND a_prmid = @p1", "T", USERID, PRMID)
        If DT.Rows.Count = 0 OrElse IsDBNull(DT.Rows(0)(0)) Then Return ""
        Return DT.Rows(0)(0).ToString
    End Function

    ' The schema ships complete at DB_VER (002_TelneVik/db); there is no older one to upgrade.
    Public Sub DB_UPDATE()
    End Sub
End Module
