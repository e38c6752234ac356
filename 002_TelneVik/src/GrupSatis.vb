' Shows every stoktur row as a checkable item and saves the checked ones as jet_grup rows for the
' current SUBE_LOCAL. On load, an item is pre-checked when a jet_grup row links it to that value.
' Saving replaces the whole set. Resetting deletes the rows and unchecks the list but keeps the
' form open.
Imports eyaz.eyazdll4

Public Class GrupSatis

    Private Sub GrupSatis_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim STR As String
        Dim DRM As New DataTable
        ' The LEFT OUTER JOIN keeps every stoktur row. ISNULL turns an unmatched a_grup_id into 0,
        ' so a_sec is false when no jet_grup row exists for this SUBE_LOCAL.
        STR = "SELECT        stoktur.a_id, stoktur.a_adi, CONVERT(bit, ISNULL(jet_grups.a_grup_id, 0)) AS a_sec" + vbCrLf + _
        "FROM           " + KUL.tfrm + "stoktur AS stoktur LEFT OUTER JOIN" + vbCrLf + _
        "                             (SELECT        a_grup_id" + vbCrLf + _
        "                               FROM            jet_grup AS jet_grup" + vbCrLf + _
        "                               WHERE        (a_sube_id = " & SUBE_LOCAL & ")) AS jet_grups ON stoktur.a_id = jet_grups.a_grup_id"
        DRM = SQL_TABLO(STR, "T", False, False, False)
        For i = 0 To DRM.Rows.Count - 1
            ' Each item's value is a_id, which B_KAYIT later writes back as a_grup_id.
            CH_Liste.Items.Add(NULN(DRM, i, "a_id"), NULA(DRM, i, "a_adi"), IIf(NULA(DRM, i, "a_sec"), CheckState.Checked, CheckState.Unchecked), True)
        Next
    End Sub

    Private Sub B_CIK_Click(sender As Object, e As EventArgs) Handles B_CIK.Click
        Dispose()
    End Sub

    Private Sub B_SIFIRLA_Click(sender As Object, e As EventArgs) Handles B_SIFIRLA.Click
        SQL_KOS("DELETE FROM jet_grup WHERe a_sube_id=" & SUBE_LOCAL, False)
        Dim i As Integer = 0
        For i = 0 To CH_Liste.Items.Count - 1
            CH_Liste.Items(i).CheckState = False
        Next
    End Sub

    Private Sub B_KAYIT_Click(sender As Object, e As EventArgs) Handles B_KAYIT.Click
        Dim STR As String
        Dim I As Integer = 0
        ' Deleting first means unchecked items leave no row. For example, three checked items end
        ' with exactly three rows.
        SQL_KOS("DELETE FROM jet_grup WHERE a_sube_id=" & SUBE_LOCAL, False)
        For I = 0 To CH_Liste.Items.Count - 1
            If CH_Liste.Items(I).CheckState = CheckState.Checked Then
                STR = ""
                STR = "INSERT INTO jet_grup "
                STR &= " ( a_sube_id , a_grup_id)"
                STR &= " VALUES ("
                STR &= SUBE_LOCAL & ","
                STR &= CH_Liste.Items(I).Value & ""
                STR &= " )"
                SQL_KOS(STR, False)
            End If
        Next
        Dispose()
    End Sub

    ''' <summary>
    ''' Kaydet and Çıkış end the dialog with Dispose(); inside ShowDialog that ends it through
    ''' Modal_Gizle (Kartlar.ModalGizleme.vb).
    ''' </summary>
    Public Overloads Sub Dispose()
        ' The base disposal runs only when Modal_Gizle returns False.
        If Not Modal_Gizle(Me, False) Then MyBase.Dispose()
    End Sub
End Class
