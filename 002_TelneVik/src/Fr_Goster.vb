' Previews and prints a report loaded from a file named by R_DOSYA in the folder ryol, feeding it
' data set by the caller before the form loads. R_TUR chooses the data source: "DATA" through
' "DATA10" register tables the caller already filled, while "SQL" builds its query from R_ID and
' fetches two tables itself. Loading the form clicks Button4, which loads, registers, prepares and
' shows the report, and prints it and closes the form when R_YAZDIR is True. Button6 reopens the
' criteria dialog for R_ID and rebuilds the report, and Button3 opens the designer.
Imports System.Data.SqlClient
Imports eyaz
Public Class FR_Goster
    Public FReport As New FastReport.Report
    ''' <summary>
    ''' Row id in TBL_FR_RAPOR for "SQL" mode, and also passed to the criteria dialog; zero disables
    ''' Button6 on load.
    ''' </summary>
    Public R_ID As Long = 0
    Public R_TUR As String = ""
    Public R_DOSYA As String = ""
    Public R_YAZDIR As Boolean = False
    ''' <summary>
    ''' R_VERI through R_VERI10 are registered as VERI through VERI10, but only as many as R_TUR
    ''' asks for; "SQL" mode fills R_VERI and R_VERI1 itself.
    ''' </summary>
    Public R_VERI As DataTable
    Public R_VERI1 As DataTable
    Public R_VERI2 As DataTable
    Public R_VERI3 As DataTable
    Public R_VERI4 As DataTable
    Public R_VERI5 As DataTable
    Public R_VERI6 As DataTable
    Public R_VERI7 As DataTable
    Public R_VERI8 As DataTable
    Public R_VERI9 As DataTable
    Public R_VERI10 As DataTable
    Public R_SQL As String = ""
    Public ip As String = ""
    Public user As String = ""
    Public pass As String = ""
    Public dataname As String = ""

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            ' Starts from the base parameters and ORs in one extra extended-style bit, so every
            ' other style the form already has is kept.
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' In "SQL" mode the file whose path is in Label1, the report file loaded by Button4, is
        ' deleted on close; a failed delete, such as a missing file, is ignored.
        If R_TUR = "SQL" Then
            Try
                Kill(Label1.Text)
            Catch ex As Exception
            End Try
        End If
        Try
            ' Binds to the Dispose overload declared at the end of this class, not the base one.
            Me.Dispose()
        Catch ex As Exception
        End Try
    End Sub

 

    ''' <summary>
    ''' Edits made in the designer only show after the report is prepared and shown again. Designer,
    ''' prepare and show errors are reported.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim dosya As String = ""
        dosya = Label1.Text
        Try
            FReport.Design()
        Catch ex As Exception
            SORU((Sozlukde_Bul("Hata", L_LISAN)), ex.Message, Sozlukde_Bul("HATA", L_LISAN))
        End Try
        Try
            FReport.Prepare()
        Catch ex As Exception
            MKUTU(ex.Message, "T", (Sozlukde_Bul("Uyarı", L_LISAN)))
            Exit Sub
        End Try
        Try
            FReport.ShowPrepared()
        Catch ex As Exception
            MKUTU(ex.Message, "T", (Sozlukde_Bul("Uyarı", L_LISAN)))
        End Try
    End Sub

    Private Sub FR_Goster_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Same delete as Button2, so closing the form any other way also removes the report file
        ' in "SQL" mode.
        If R_TUR = "SQL" Then
            Try
                Kill(Label1.Text)
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub FR_Goster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If R_ID <> 0 Then
            Button6.Enabled = True
        Else
            Button6.Enabled = False
        End If
        PreviewControl1.UIStyle = FastReport.Utils.UIStyle.Office2003
        ' In print mode Button4 disposes the form, so the check below stops Lisan_Yukle from
        ' touching a disposed form.
        Button4.PerformClick()
        If Me.IsDisposed Then Exit Sub
        Lisan_Yukle("TelneVik", Me)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim sorgu As String = ""
        Dim tablo As New DataTable
        Dim lisan As String = ""
        Dim kdtablo As String = ""
        FReport.Preview = PreviewControl1
        Dim rpapor As String = ""
        ' Label1 only takes this path after a successful load, so after a failed load it still
        ' holds the earlier path, or the designer value on first load.
        rpapor = ryol & R_DOSYA

        Try
            FReport.Load(rpapor)
        Catch ex As Exception
            MKUTU(ex.Message, "T", (Sozlukde_Bul("Uyarı", L_LISAN)))
            Exit Sub
        End Try
        Label1.Text = rpapor
        ' "DATAn" registers R_VERI plus R_VERI1 through R_VERIn; for example "DATA2" registers
        ' three tables, VERI, VERI1 and VERI2, and plain "DATA" registers only VERI. An R_TUR
        ' matching no branch registers nothing.
        If R_TUR = "DATA" Then
            FReport.RegisterData(R_VERI, "VERI")
        End If
        If R_TUR = "DATA1" Then
            FReport.RegisterData(R_VERI, "VERI")
            FReport.RegisterData(R_VERI1, "VERI1")
        End If
        If R_TUR = "DATA2" Then
            FReport.RegisterData(R_VERI, "VERI")
            FReport.RegisterData(R_VERI1, "VERI1")
            FReport.RegisterData(R_VERI2, "VERI2")
        End If
        If R_TUR = "DATA3" Then
            FReport.RegisterData(R_VERI, "VERI")
            FReport.RegisterData(R_VERI1, "VERI1")
            FReport.RegisterData(R_VERI2, "VERI2")
            FReport.RegisterData(R_VERI3, "VERI3")
        End If

        If R_TUR = "DATA4" Then
            FReport.RegisterData(R_VERI, "VERI")
            FReport.RegisterData(R_VERI1, "VERI1")
            FReport.RegisterData(R_VERI2, "VERI2")
            FReport.RegisterData(R_VERI3, "VERI3")
            FReport.RegisterData(R_VERI4, "VERI4")
        End If
        If R_TUR = "DATA5" Then
            FReport.RegisterData(R_VERI, "VERI")
            FReport.RegisterData(R_VERI1, "VERI1")
            FReport.RegisterData(R_VERI2, "VERI2")
            FReport.RegisterData(R_VERI3, "VERI3")
            FReport.RegisterData(R_VERI4, "VERI4")
            FReport.RegisterData(R_VERI5, "VERI5")
        End If
        If R_TUR = "DATA6" Then
            FReport.RegisterData(R_VERI, "VERI")
            FReport.RegisterData(R_VERI1, "VERI1")
            FReport.RegisterData(R_VERI2, "VERI2")
            FReport.RegisterData(R_VERI3, "VERI3")
            FReport.RegisterData(R_VERI4, "VERI4")
            FReport.RegisterData(R_VERI5, "VERI5")
            FReport.RegisterData(R_VERI6, "VERI6")
        End If
        If R_TUR = "DATA7" Then
            FReport.RegisterData(R_VERI, "VERI")
            FReport.RegisterData(R_VERI1, "VERI1")
            FReport.RegisterData(R_VERI2, "VERI2")
            FReport.RegisterData(R_VERI3, "VERI3")
            FReport.RegisterData(R_VERI4, "VERI4")
            FReport.RegisterData(R_VERI5, "VERI5")
            FReport.RegisterData(R_VERI6, "VERI6")
            FReport.RegisterData(R_VERI7, "VERI7")
        End If
        If R_TUR = "DATA8" Then
            FReport.RegisterData(R_VERI, "VERI")
            FReport.RegisterData(R_VERI1, "VERI1")
            FReport.RegisterData(R_VERI2, "VERI2")
            FReport.RegisterData(R_VERI3, "VERI3")
            FReport.RegisterData(R_VERI4, "VERI4")
            FReport.RegisterData(R_VERI5, "VERI5")
            FReport.RegisterData(R_VERI6, "VERI6")
            FReport.RegisterData(R_VERI7, "VERI7")
            FReport.RegisterData(R_VERI8, "VERI8")
        End If
        If R_TUR = "DATA9" Then
            FReport.RegisterData(R_VERI, "VERI")
            FReport.RegisterData(R_VERI1, "VERI1")
            FReport.RegisterData(R_VERI2, "VERI2")
            FReport.RegisterData(R_VERI3, "VERI3")
            FReport.RegisterData(R_VERI4, "VERI4")
            FReport.RegisterData(R_VERI5, "VERI5")
            FReport.RegisterData(R_VERI6, "VERI6")
            FReport.RegisterData(R_VERI7, "VERI7")
            FReport.RegisterData(R_VERI8, "VERI8")
            FReport.RegisterData(R_VERI9, "VERI9")
        End If
        If R_TUR = "DATA10" Then
            FReport.RegisterData(R_VERI, "VERI")
            FReport.RegisterData(R_VERI1, "VERI1")
            FReport.RegisterData(R_VERI2, "VERI2")
            FReport.RegisterData(R_VERI3, "VERI3")
            FReport.RegisterData(R_VERI4, "VERI4")
            FReport.RegisterData(R_VERI5, "VERI5")
            FReport.RegisterData(R_VERI6, "VERI6")
            FReport.RegisterData(R_VERI7, "VERI7")
            FReport.RegisterData(R_VERI8, "VERI8")
            FReport.RegisterData(R_VERI9, "VERI9")
            FReport.RegisterData(R_VERI10, "VERI10")
        End If
        If R_TUR = "SQL" Then
            sorgu = ""
            sorgu = "SELECT a_id, a_adi, a_g1_id, a_g2_id, a_fadi, a_file, a_sql"
            sorgu = sorgu & " FROM TBL_FR_RAPOR"
            ' R_ID is a Long, so the value is concatenated as a number into the filter.
            sorgu = sorgu & " WHERE(a_id = " & R_ID & ")"
            tablo = SQL_TABLO(sorgu, "Tablo", False, False, False)
            ' The a_sql value from this lookup only decides whether to go on; R_SQL is overwritten
            ' just below with the query built by Kosul_Uret.
            R_SQL = NULA(tablo, 0, "a_sql")

            ' An empty a_sql stops before prepare, so nothing is shown or printed.
            If R_SQL = "" Then
                MKUTU(Sozlukde_Bul("Kaynak SQL Bulunamadı", L_LISAN), "T", (Sozlukde_Bul("Uyarı", L_LISAN)))
                Exit Sub
            End If
            R_SQL = Kosul_Uret(R_ID, 0)
            R_SQL = SQL_Donusum(R_SQL)
            ' The same query runs twice, so VERI and VERI1 are filled from two separate executions
            ' of one statement.
            R_VERI = SQL_TABLO(R_SQL, "VERI", False, False, False)
            R_VERI1 = SQL_TABLO(R_SQL, "VERI1", False, False, False)
            FReport.RegisterData(R_VERI, "VERI")
            FReport.RegisterData(R_VERI1, "VERI1")
        End If
        ' Prepare and show errors are reported; a failed prepare stops here, so nothing is printed.
        Try
            FReport.Prepare()
        Catch ex As Exception
            MKUTU(ex.Message, "T", (Sozlukde_Bul("Uyarı", L_LISAN)))
            Exit Sub
        End Try
        Try
            FReport.ShowPrepared()
        Catch ex As Exception
            MKUTU(ex.Message, "T", (Sozlukde_Bul("Uyarı", L_LISAN)))
        End Try
        If R_YAZDIR = True Then
            ' With the dialog turned off, Print sends the report straight to the printer using the
            ' report's own print settings. It runs even when ShowPrepared failed.
            FReport.PrintSettings.ShowDialog = False
            FReport.Print()
            Try
                ' Ends the form after printing, which makes the Load handler skip its remaining
                ' steps.
                Me.Dispose()
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim rapor As New Fr_Kriter
        rapor.RAPOR_ID = R_ID
        ' ShowDialog blocks until the criteria form closes; Button4 then reloads and re-runs the
        ' report however that dialog was closed.
        rapor.ShowDialog()
        rapor.Dispose()
        Button4.PerformClick()
    End Sub

    ''' <summary>
    ''' Kapat and print mode end the dialog with Dispose(); inside ShowDialog that ends it through
    ''' Modal_Gizle (Kartlar.ModalGizleme.vb).
    ''' </summary>
    Public Overloads Sub Dispose()
        If Not Modal_Gizle(Me, False) Then MyBase.Dispose()
    End Sub
End Class
