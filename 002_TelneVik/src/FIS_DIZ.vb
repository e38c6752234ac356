''' <summary>
''' The dot-matrix layout designer that Tanim's "Matbu tasarım" opens: for the document type picked
''' in ComboBox1 it edits the {tfrm}fisdiz rows sinifmatbu.YAZDIR prints (section A header, B one
''' block per line, C footer, D/E totals; line, column, length, alignment, type, field), the page
''' settings YAZDIR takes from the first row (length, width, font byte, zero text, decimals, page
''' end), and the type's query template file ({tper}maxid.a_sablon). Kaydet writes them back.
''' </summary>
Public Class FIS_DIZ
    Private Const ALANLAR As String = "a_bolum, a_satir, a_sutun, a_uzunluk, a_yasla, a_tip, a_alan"

    Private Sub FIS_DIZ_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboBox1.DisplayMember = "a_adi"
        ComboBox1.ValueMember = "a_id"
        ComboBox1.DataSource = Tablo_Oku(B_SQL, "SELECT a_id, CONCAT(a_id, ' ', a_adi) AS a_adi FROM " & KUL.tper & "maxid ORDER BY a_id", "T")
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Dim tur = Val(ComboBox1.SelectedValue)
        Dim DT = Tablo_Oku(B_SQL, "SELECT " & ALANLAR & ", a_eboy, a_egen, a_efont, a_sifir, a_kurus, a_ssonu FROM " & KUL.tfrm & "fisdiz WHERE a_id = @p0 ORDER BY a_bolum, a_satir, a_sutun, a_uzunluk", "T", tur)
        T_EBOY.Text = NULA(DT, 0, "a_eboy") : T_EGEN.Text = NULA(DT, 0, "a_egen") : T_EFONT.Text = NULA(DT, 0, "a_efont")
        T_SIFIR.Text = NULA(DT, 0, "a_sifir") : T_KURUS.Text = NULA(DT, 0, "a_kurus") : T_SSONU.Text = NULA(DT, 0, "a_ssonu")
        T_SABLON.Text = VT_BILGI(KUL.tper & "maxid", "a_id", "a_sablon", tur)
        For Each K In "a_eboy a_egen a_efont a_sifir a_kurus a_ssonu".Split(" "c)
            DT.Columns.Remove(K)
        Next
        DGV1.DataSource = DT
        Dim B = "Bölüm Satır Sütun Uzunluk Yasla Tip Alan".Split(" "c)
        For I = 0 To B.Length - 1 : DGV1.Columns(I).HeaderText = B(I) : Next
    End Sub

    Private Sub B_EKLE_Click(sender As Object, e As EventArgs) Handles B_EKLE.Click
        DirectCast(DGV1.DataSource, DataTable).Rows.Add("B", 1, 1, 10, "SOL", "Metin", "")
    End Sub

    Private Sub B_SIL_Click(sender As Object, e As EventArgs) Handles B_SIL.Click
        If DGV1.CurrentRow IsNot Nothing Then DirectCast(DGV1.CurrentRow.DataBoundItem, DataRowView).Row.Delete()
    End Sub

    Private Sub B_KAYIT_Click(sender As Object, e As EventArgs) Handles B_KAYIT.Click
        Dim tur = Val(ComboBox1.SelectedValue)
        DGV1.EndEdit()
        Tablo_Oku(B_SQL, "DELETE FROM " & KUL.tfrm & "fisdiz WHERE a_id = @p0", "T", tur)
        For Each R As DataRow In DirectCast(DGV1.DataSource, DataTable).Select()
            Tablo_Oku(B_SQL, "INSERT INTO " & KUL.tfrm & "fisdiz (a_id, " & ALANLAR & ", a_eboy, a_egen, a_efont, a_sifir, a_kurus, a_ssonu) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13)", "T",
                tur, R("a_bolum"), R("a_satir"), R("a_sutun"), R("a_uzunluk"), R("a_yasla"), R("a_tip"), R("a_alan"), Val(T_EBOY.Text), Val(T_EGEN.Text), T_EFONT.Text, Val(T_SIFIR.Text), Val(T_KURUS.Text), Val(T_SSONU.Text))
        Next
        Tablo_Oku(B_SQL, "UPDATE " & KUL.tper & "maxid SET a_sablon = @p0 WHERE a_id = @p1", "T", T_SABLON.Text, tur)
        MKUTU("Evrak dizaynı kaydedildi", "T", "Bilgi")
    End Sub

    Private Sub B_CIK_Click(sender As Object, e As EventArgs) Handles B_CIK.Click
        Me.Close()
    End Sub
End Class
