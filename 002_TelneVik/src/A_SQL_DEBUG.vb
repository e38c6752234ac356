''' <summary>
''' The SQL debug window of Ana's logo double-click: the SQL errors collected in SQL_RC, each as
''' Log_Yaz writes it to ERR.LOG (time, text, connection without its password, statement).
''' </summary>
Public Class A_SQL_DEBUG
    Private Sub A_SQL_DEBUG_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        For Each H In SQL_RC.ToArray()
            DGV1.Rows.Add(H.Hata_Zaman, H.Hata_Metni, Sifresiz_Baglanti(H.Hata_SQL_Baglantisi), H.Hata_SQL_Cumlesi)
        Next
    End Sub
End Class
