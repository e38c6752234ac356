' Adds three actions to the form: copying the remaining amount into a numeric input, picking a
' person card, and copying stock rows from one database to another. Label48 puts L_Kalan's text
' into Tsayi10 and recalculates. Label50 opens a Kartlar dialog filtered to "PERSONEL" and keeps
' the chosen card's id and name on Label52. Stok_Ekle reads the stock rows with a given code
' through T_SQL, using the KUL.tfrm_M prefix. It then writes each row through L_SQL, using the
' KUL.tfrm_L prefix, trying an INSERT first and falling back to an UPDATE.
Imports eyaz
Imports System.Net.Mail
Imports System.Math
Imports Microsoft

Partial Public Class Tahsilat
    Inherits System.Windows.Forms.Form

    Friend WithEvents L_Kalan As Label
    Friend WithEvents Tsayi10 As eyaz.Tsayi
    Friend WithEvents Label52 As Label

    Private Sub Label48_Click(sender As Object, e As EventArgs) Handles Label48.Click
        Tsayi10.TextBox1.Focus()
        Tsayi10.TextBox1.Text = L_Kalan.Text
        ' Hesapla runs after the text has been replaced, so it works with the copied value.
        Hesapla()
    End Sub

    Private Sub Label50_Click(sender As Object, e As EventArgs) Handles Label50.Click
        Dim fmd As New Kartlar

        fmd.KTUR = "PERSONEL"

        fmd.ShowDialog()

        ' A K_ID of zero means nothing was chosen and leaves Label52 unchanged. Otherwise Tag
        ' holds the id and Text the name.
        If Not fmd.K_ID = 0 Then
            Label52.Tag = fmd.K_ID
            Label52.Text = fmd.K_AD
        End If
        ' The dialog is disposed only after K_ID and K_AD have been read.
        fmd.Dispose()
    End Sub


    Private Sub Stok_Ekle(ByVal IDD As String)

        Dim komut As String = ""
        Dim dt_log As New DataTable
        Dim i As Integer
        Dim sonuc As Boolean
        Dim isim As String = ""
        Dim deger As String = ""
        Dim dizi As String = ""
        Dim j As Integer
        Dim ix As Integer
        Dim ik As Integer = 0
        Dim iy As Integer = 1

        komut = "SELECT a_id, a_kod, a_adi, a_aadi, a_birim, a_tur, a_ekod, a_eadi, a_okod, a_barkod, a_1birim, a_1brmcar, a_2birim, a_2brmcar, a_alkdvor, a_sakdvor, a_aisk, "
        komut &= " a_sisk, a_acik, a_giren, a_cikan, a_kalan, a_afiyat, a_sfiyat, a_flkul, a_afliste, a_sfliste, a_cuser, a_cdate, a_ctime, a_muser, a_mdate, a_mtime, a_bloke, a_grup1, "
        komut &= " a_grup2, a_grup3, a_aon, a_son, a_afkurid, a_sfkurid, a_fcarp, a_yazar, a_yayinevi, a_malim, a_muretim_giris, a_malim_iade, a_mdiger_giris, a_malim_indirim, "
        komut &= " a_msatis, a_msarf, a_mfire, a_msatis_iade, a_msatis_indirim, a_mdiger_cikis, a_otvid, a_kresim, a_bresim, a_ofiyat1, a_ofiyat2, a_ofiyat3, a_ofiyat4, a_ofiyat5, "
        komut &= " a_ofiyat6, a_ofkurid1, a_ofkurid2, a_ofkurid3, a_ofkurid4, a_ofkurid5, a_ofkurid6, a_puan, a_tplu, a_ykasa, a_bartip, a_marka, a_model, a_raf, a_grup4, a_grup5, "
        komut &= " a_grup6, a_intpfiyat, a_intvfiyat, a_akpas, a_pesfkurid, a_vadfkurid, a_mailkgilkc, a_mailkgilkctar, a_masongilkc, a_masongilkctar, a_mayuragort, a_mayuragorttar, "
        komut &= " a_1brmbar, a_1brmfiy, a_1brmkurid, a_2brmbar, a_2brmfiy, a_2brmkurid, a_oivy, a_mauretim, a_mauretimtar, a_xen, a_xboy, a_xyuk, a_xagir, a_xrenk, a_xursur, "
        komut &= " a_resim"
        komut &= " FROM " & KUL.tfrm_M & "stok"
        ' Single quotes are doubled, so a code like A'B is sent as A''B and stays inside the
        ' string literal.
        komut &= " WHERE  a_kod='" & Replace(IDD, "'", "''") & "'"

        dt_log = eyazdll4.SQL_TABLO(T_SQL, komut, "T", False, False, False)

        Dim Bilgiis(dt_log.Columns.Count - 1) As Bilgi_Deger
        isim = ""
        deger = ""

        Temizle(Bilgiis)

        ' The column list is built once, in SELECT order, and matches the order of every row's
        ' value list.
        For j = 0 To dt_log.Columns.Count - 1
            If isim = "" Then
                isim = dt_log.Columns(j).ColumnName
            Else
                isim &= ", " & dt_log.Columns(j).ColumnName
            End If
        Next
        ' If no row matches the code, no statement is sent to L_SQL.
        For i = 0 To dt_log.Rows.Count - 1
            deger = ""
            dizi = ""
            For j = 0 To dt_log.Columns.Count - 1
                If deger = "" Then
                    deger = Tip_Don(NULA(dt_log, i, dt_log.Columns(j).ColumnName), dt_log.Columns(j).DataType.Name)
                    ' Alongside the INSERT values, dizi collects "column = value" pairs for the
                    ' UPDATE fallback, using the same conversion.
                    dizi = dt_log.Columns(j).ColumnName & " = " & Tip_Don(NULA(dt_log, i, dt_log.Columns(j).ColumnName), dt_log.Columns(j).DataType.Name)
                Else
                    deger &= ", " & Tip_Don(NULA(dt_log, i, dt_log.Columns(j).ColumnName), dt_log.Columns(j).DataType.Name)
                    dizi &= ", " & dt_log.Columns(j).ColumnName & " = " & Tip_Don(NULA(dt_log, i, dt_log.Columns(j).ColumnName), dt_log.Columns(j).DataType.Name)
                End If
            Next
            komut = ""
            komut = "INSERT INTO " & KUL.tfrm_L & "stok ( "
            komut &= " " & isim
            komut &= " )"
            komut &= " Values ( "
            komut &= " " & deger
            komut &= " )"
            sonuc = SQL_KOS(L_SQL, komut, False)
            ' Any false result from SQL_KOS leads to the UPDATE, whatever made the INSERT fail.
            ' The UPDATE's own result is ignored.
            If sonuc = False Then
                komut = ""
                komut = "UPDATE " & KUL.tfrm_L & "stok SET "
                komut &= " " & dizi
                ' The target row is matched by the source a_id, not by a_kod.
                komut &= " WHERE a_id = " & NULN(dt_log, i, "a_id") & ""
                SQL_KOS(L_SQL, komut, False)
            End If
        Next
    End Sub

End Class
