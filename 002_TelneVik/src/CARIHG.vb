' Keeps a table of account groups, each a name with a rate, and lets the user pick one of them.
' Load sets the table name in KAYNAK and binds name and rate columns to XGrid2. The add and delete
' buttons each run one SQL statement and then reload the grid with the same sorted query. GUNCELLE
' writes each grid row's rate back to the table. It runs when the form closes, when the grid's
' focused row or column changes, and before either closing button hides the form.
Imports System.Data.SqlClient
Imports eyaz.eyazdll4
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports System.Data.Common

Imports DevExpress.XtraGrid.Views.Base

Public Class CARIHG
    ''' <summary>
    ''' KAYNAK is the table name that every query here uses. KOD gets the trimmed chosen name only
    ''' through Button4, so leaving by Button3 keeps its earlier value.
    ''' </summary>
    Public KAYNAK As String = "", KOD As String

    Private Sub CARIHG_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        GUNCELLE()
    End Sub

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000 ' composited
            Return cp
        End Get
    End Property

    Private Sub CARIHG_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim ll As String, TABLO As New DataTable, NO As Long = 0

        ' The table name is the KUL.tfrm prefix plus "carihg". It must be set before any button or
        ' GUNCELLE builds a statement.
        KAYNAK = KUL.tfrm & "carihg"

        ll = ""
        ll = "Select a_adi, a_oran"
        ll = ll & " From " & KAYNAK
        ll = ll & " Order By a_adi"
        TABLO = SQL_TABLO(ll, "T", False, True, False)

        Dim fnt As New Font("Arial", 8, FontStyle.Bold)

        XGrid2.X_Kolon_Ekle("T", 0, "Cari Hesap Grup Adı", "a_adi", 200, 100, "", "", 0, True, True, Color.WhiteSmoke, Color.DarkBlue, Windows.Forms.DataGridViewColumnSortMode.Automatic, fnt)
        XGrid2.X_Kolon_Ekle("HM", 1, "Oran", "a_oran", 50, 10, "", "", 0, False, True, Color.WhiteSmoke, Color.DarkBlue, Windows.Forms.DataGridViewColumnSortMode.Automatic, fnt)
        XGrid2.X_Tasarim_Yukle()
        XGrid2.DataSource = TABLO

        Lisan_Yukle("TelneVik", Me)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim SQL As String = "", TABLO As New DataTable
        Dim BILGI As String = ""

        ' A blank or whitespace-only name skips the insert, and the grid is still reloaded below.
        If Trim(TextBox1.Text) <> "" Then
            BILGI = VT_BILGI(KAYNAK, "a_adi", "a_adi", TextBox1.Text)
            ' The insert runs only when VT_BILGI returns an empty string for this name. A
            ' duplicate name therefore adds nothing, and both textboxes keep their text.
            If BILGI = "" Then
                SQL = ""
                SQL = "INSERT INTO " & KAYNAK & "(a_adi, a_oran)"
                ' Val reads the leading number of the rate text, so "12.5" gives 12.5, "12,5"
                ' gives 12, and "abc" gives 0.
                SQL = SQL & " Select N'" & Replace(TextBox1.Text, "'", "''") & "' as a_adi, " & Val(TextBox2.Text) & " As a_oran "

                SQL_KOS(SQL)

                TextBox1.Text = ""
                TextBox2.Text = ""
                TextBox1.Focus()
            End If
        End If

        ' The grid is reloaded whether or not a row was added.
        SQL = ""
        SQL = "Select a_adi, a_oran"
        SQL = SQL & " From " & KAYNAK
        SQL = SQL & " Order By a_adi"
        TABLO = SQL_TABLO(SQL, "T", False, True, False)
        XGrid2.DataSource = TABLO
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim SQL As String = "", TABLO As New DataTable
        Dim SECILI As String = ""

        Try
            ' With no current cell this throws, and the handler leaves without deleting anything.
            SECILI = XGrid2.X_NULA(XGrid2.CurrentCell.RowIndex, "a_adi")
        Catch ex As Exception

            Exit Sub
        End Try

        SQL = ""
        SQL = "Delete From " & KAYNAK
        ' The match is by name alone, so every row with that name is deleted.
        SQL = SQL & " Where  a_adi = N'" & Replace(SECILI, "'", "''") & "'"

        SQL_KOS(SQL)

        SQL = ""
        SQL = "Select a_adi, a_oran"
        SQL = SQL & " From " & KAYNAK
        SQL = SQL & " Order By a_adi"
        TABLO = SQL_TABLO(SQL, "T", False, True, False)
        XGrid2.DataSource = TABLO
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' A Tag of "1" marks that the user left without choosing.
        Button3.Tag = "1"
        GUNCELLE()

        Me.Visible = False
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim SECILI As String = ""

        Try
            SECILI = XGrid2.X_NULA(XGrid2.CurrentCell.RowIndex, "a_adi")
        Catch ex As Exception

            Exit Sub
        End Try

        ' The name is trimmed before it is stored, so KOD has no surrounding spaces.
        KOD = Trim(SECILI)
        GUNCELLE()
        Me.Visible = False
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub XGrid2_XGrid_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles XGrid2.XGrid_DoubleClick
        Button4.PerformClick()
    End Sub

    Private Sub XGrid2_XGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles XGrid2.XGrid_KeyDown
        Select Case e.KeyCode
            ' Enter chooses the row like Button4, and Escape leaves like Button3.
            Case Keys.Enter : Button4_Click(sender, e)
            Case Keys.Escape : Button3_Click(sender, e)
        End Select
    End Sub

    Private Sub XGrid2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles XGrid2.Load

    End Sub

    Private Sub XGrid2_XGrid_FocusedColumnChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles XGrid2.XGrid_FocusedColumnChanged
        GUNCELLE()
    End Sub

    Private Sub XGrid2_XGrid_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles XGrid2.XGrid_FocusedRowChanged
        GUNCELLE()
    End Sub

    Public Sub GUNCELLE()
        Dim vADI As String = "", oran As Double = 0, SQL As String = "", SATIR As Integer = 0

        ' One UPDATE is sent per grid row, keyed by name. A row that fails to read or update is
        ' skipped silently, and the loop goes on with the next row.
        For SATIR = 0 To XGrid2.RowCount - 1
            Try
                vADI = XGrid2.X_NULA(SATIR, "a_adi")
                oran = XGrid2.X_NULD(SATIR, "a_oran")

                SQL = ""
                SQL = "UPDATE " & KAYNAK
                SQL = SQL & " SET "
                SQL = SQL & " a_oran = " & oran & ""
                SQL = SQL & " Where  a_adi = N'" & Replace(vADI, "'", "''") & "'"

                SQL_KOS(SQL)
            Catch ex As Exception

            End Try
        Next
    End Sub

    ''' <summary>
    ''' Seç (Button4) and Çıkış (Button3) end the dialog by hiding it; see Modal_Gizle (Kartlar.ModalGizleme.vb).
    ''' </summary>
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        If Not Modal_Gizle(Me, value) Then MyBase.SetVisibleCore(value)
    End Sub
End Class
