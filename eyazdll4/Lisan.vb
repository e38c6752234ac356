' eyazdll4's languages: the dictionary L_SOZLUK (a_code, a_turkce and one column per language),
' the captions of each form in L_LISAN (Ana.LisanCevrimi.vb x_Lisan_Cevrimi builds both) and the dictionary
' window A_SOZLUK.
Imports System.Text.RegularExpressions

Partial Public Module eyazdll4
    ' The L_SOZLUK column of the chosen language (Ana.6 Dil_Secimi).
    Public L_LISAN As String = "a_turkce"

    Private Function Dil_Gecerli(ByVal DIL As String) As Boolean
        Return Regex.IsMatch(If(DIL, ""), "^a_[a-z]+$")
    End Function

    ' TEXT in language DIL; TEXT itself when the dictionary has no translation for it.
    Public Function Sozlukde_Bul(ByVal TEXT As String, ByVal DIL As String) As String
        If DIL = "a_turkce" OrElse Not Dil_Gecerli(DIL) OrElse Trim(TEXT) = "" OrElse B_SQL = "" Then Return TEXT
        Dim S As String = NULA(Tablo_Oku(B_SQL, "SELECT " & DIL & " AS T FROM L_SOZLUK WHERE a_turkce = @p0", "T", TEXT), 0, "T")
        Return If(Trim(S) = "", TEXT, S)
    End Function

    ' Puts the form's captions in the chosen language: the form's own text, a control's text
    ' (a_alanadi 'A'), a grid column's header (a_alanadi = column name) or a list item (index).
    Public Sub Lisan_Yukle(ByVal PROJE As String, ByVal F As Form)
        If Not Dil_Gecerli(L_LISAN) Then Exit Sub
        Dim DT As DataTable = Tablo_Oku(B_SQL, "SELECT L.a_nesneadi, L.a_alanadi, S." & L_LISAN & " AS a_metin FROM L_LISAN AS L" &
            " INNER JOIN L_SOZLUK AS S ON L.a_id = S.a_code WHERE L.a_proje = @p0 AND L.a_formadi = @p1", "T", PROJE, F.Name)
        For I As Integer = 0 To DT.Rows.Count - 1
            Dim YAZI As String = NULA(DT, I, "a_metin"), ALAN As String = NULA(DT, I, "a_alanadi")
            Dim BUL() As Control = F.Controls.Find(NULA(DT, I, "a_nesneadi"), True)
            Dim C As Control = If(NULA(DT, I, "a_nesneadi") = F.Name, F, If(BUL.Length > 0, BUL(0), Nothing))
            If Trim(YAZI) = "" Or C Is Nothing Then Continue For
            If ALAN = "A" Then
                C.Text = YAZI
            ElseIf TypeOf C Is DataGridView AndAlso DirectCast(C, DataGridView).Columns.Contains(ALAN) Then
                DirectCast(C, DataGridView).Columns(ALAN).HeaderText = YAZI
            ElseIf TypeOf C Is ComboBox AndAlso IsNumeric(ALAN) AndAlso Val(ALAN) < DirectCast(C, ComboBox).Items.Count Then
                DirectCast(C, ComboBox).Items(Val(ALAN)) = YAZI
            End If
        Next
    End Sub

    ' Starts the language of project PROJE (Ana.2, before the database is known): Turkish until
    ' the user's choice sets L_LISAN.
    Public Sub Lisan_FYukle(ByVal PROJE As String)
        If Not Dil_Gecerli(L_LISAN) Then L_LISAN = "a_turkce"
    End Sub

    Friend Sub Sozluk_Yaz(ByVal DIL As String, ByVal KOD As Object, ByVal METIN As Object)
        If Dil_Gecerli(DIL) Then Tablo_Oku(B_SQL, "UPDATE L_SOZLUK SET " & DIL & " = @p0 WHERE a_code = @p1", "T", METIN, KOD)
    End Sub

    ' The library's own captions in the chosen language.
    Public Sub TEMEL_DILLER()
        XL_Fiyat00 = Sozlukde_Bul("Kart Satış Fiyatı", L_LISAN)
        XL_Fiyat16 = Sozlukde_Bul("Özel Fiyat 1", L_LISAN)
        XL_Fiyat17 = Sozlukde_Bul("Özel Fiyat 2", L_LISAN)
        XL_Fiyat18 = Sozlukde_Bul("Özel Fiyat 3", L_LISAN)
        XL_Fiyat19 = Sozlukde_Bul("Özel Fiyat 4", L_LISAN)
        XL_Fiyat20 = Sozlukde_Bul("Özel Fiyat 5", L_LISAN)
        XL_Fiyat21 = Sozlukde_Bul("Özel Fiyat 6", L_LISAN)
        X_YENI_KAYIT = Sozlukde_Bul("YENİ KAYIT", L_LISAN)
        X_ESKI_KAYIT = Sozlukde_Bul("ESKİ KAYIT", L_LISAN)
    End Sub
End Module

''' <summary>The dictionary window: the Turkish texts and their translation in the chosen
''' language. Yeni adds a row for a new word, typed with its code, Turkish text and translation;
''' a saved word's code and Turkish text are its keys (Lisan_Yukle, Sozlukde_Bul), so only its
''' translation is edited. Kaydet writes the new words and the changed translations to L_SOZLUK.</summary>
Public Class A_SOZLUK
    Inherits Form
    Private ReadOnly DGV As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False}
    Private ReadOnly Kaydet As New Button With {.Dock = DockStyle.Bottom, .Text = "Kaydet"}
    Private ReadOnly Yeni As New Button With {.Dock = DockStyle.Bottom, .Text = "Yeni"}
    Private ReadOnly DIL As String = If(L_LISAN = "a_turkce", "a_english", L_LISAN)
    Private Veri As DataTable

    Public Sub New()
        Text = "Sözlük"
        Size = New Size(700, 500)
        Controls.Add(DGV)
        Controls.Add(Kaydet)
        Controls.Add(Yeni)
        If Regex.IsMatch(DIL, "^a_[a-z]+$") Then Veri = SQL_TABLO("SELECT a_code, a_turkce, " & DIL & " FROM L_SOZLUK ORDER BY a_turkce", "T")
        DGV.DataSource = Veri
        AddHandler DGV.CellBeginEdit, AddressOf DGV_CellBeginEdit
        AddHandler Kaydet.Click, AddressOf Kaydet_Click
        AddHandler Yeni.Click, AddressOf Yeni_Click
    End Sub

    ' The new word's row is added to the table (Mono's grid fails on its own new-row line).
    Private Sub Yeni_Click(ByVal sender As Object, ByVal e As EventArgs)
        If Veri Is Nothing Then Exit Sub
        Veri.Rows.Add()
        DGV.CurrentCell = DGV.Rows(DGV.Rows.Count - 1).Cells(0)
        DGV.Focus()
    End Sub

    Private Sub DGV_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs)
        e.Cancel = DGV.Columns(e.ColumnIndex).Name <> DIL AndAlso
            CType(DGV.Rows(e.RowIndex).DataBoundItem, DataRowView).Row.RowState <> DataRowState.Added
    End Sub

    Private Sub Kaydet_Click(ByVal sender As Object, ByVal e As EventArgs)
        If Veri Is Nothing Then Exit Sub
        ' The row being edited is written to the table first.
        DGV.EndEdit()
        DGV.BindingContext(Veri).EndCurrentEdit()
        For Each R As DataRow In Veri.Rows
            If R.RowState = DataRowState.Added Then
                Tablo_Oku(B_SQL, "INSERT INTO L_SOZLUK (a_code, a_turkce, " & DIL & ") VALUES (@p0, @p1, @p2)", "T", R("a_code"), R("a_turkce"), R(DIL))
            ElseIf R.RowState = DataRowState.Modified Then
                Sozluk_Yaz(DIL, R("a_code"), R(DIL))
            End If
        Next
        Veri.AcceptChanges()
    End Sub
End Class
