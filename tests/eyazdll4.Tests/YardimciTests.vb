' The module's state and helpers; the dictionary, login and balance tests use the real MariaDB
' (run.sh starts it with stubs/SqlServer/mariadb.sh).
Imports System.Windows.Forms

Public Class YardimciTests
    Const BAG As String = "Data Source=127.0.0.1;Initial Catalog=telnevik;Persist Security Info=True;User ID=telnevik;Password=telnevik"

    Public Sub New()
        B_SQL = BAG
        ' The balance test names tbl_001_cari directly, so the firm prefix is set to match.
        KUL.tfrm = "tbl_001_" : KUL.tper = "tbl_001_01_"
    End Sub

    <Fact>
    Public Sub NUL_Bos_Ve_Olmayan_Hucre()
        Dim DT As New DataTable
        DT.Columns.Add("a_adi") : DT.Columns.Add("a_tutar", GetType(Double))
        DT.Rows.Add(DBNull.Value, DBNull.Value)
        DT.Rows.Add("Su", 2.5)
        Assert.Equal("", NULA(DT, 0, "a_adi"))
        ' DBNull reads as 0 for the numeric helpers and as "" for NULA.
        Assert.Equal(0L, NULN(DT, 0, "a_tutar"))
        Assert.Equal(0.0, NULD(DT, 0, "a_tutar"))
        Assert.Equal("Su", NULA(DT, 1, "a_adi"))
        Assert.Equal(2.5, NULD(DT, 1, "a_tutar"))
        ' Row 0 of an empty table, a Nothing table (KasaIslem) and a column the query lacks.
        Assert.Equal("", NULA(New DataTable, 0, "a_adi"))
        Assert.Equal(0.0, NULD(CType(Nothing, DataTable), 0, "a_banka_id"))
        ' A column missing from the table also reads as 0 instead of throwing.
        Assert.Equal(0L, NULN(DT, 1, "a_sbrm"))
        ' A ticked grid box is stored as 1 (Yetki.vb), an unticked or new row as 0.
        Dim DGV As New DataGridView
        DGV.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "a_hsat"})
        DGV.Rows.Add(True)
        Assert.Equal(1L, NULN(DGV, 0, "a_hsat"))
        ' The grid holds only row 0 and its new row, so index 5 is past the end and reads as 0.
        Assert.Equal(0L, NULN(DGV, 5, "a_hsat"))
    End Sub

    <Fact>
    Public Sub Tarihler_SQL_e_ISO_Gider()
        ' TR2UK turns dd.MM.yyyy into ISO yyyy-MM-dd. Given a Date, it drops the time part.
        Assert.Equal("2026-12-14", TTAR.TR2UK("14.12.2026"))
        Assert.Equal("2026-02-01", TTAR.TR2UK(New Date(2026, 2, 1, 13, 5, 0)))
        ' Deger_Oku quotes a date for SQL and turns an empty string into an unquoted NULL.
        Assert.Equal("'2026-02-01'", TTAR.Deger_Oku("01.02.2026"))
        Assert.Equal("NULL", TTAR.Deger_Oku(""))
        Assert.Equal("14.12.2026", TTAR.KTAR("2026-12-14 00:00:00"))
        ' Adding a month to 31 January lands on 28 February, because 2026 is not a leap year.
        Assert.Equal("28.02.2026", TTAR.AY_ARTTIR("31.01.2026", 1))
        ' S_AY and S_GUN give the two-digit month and day, 03 and 05, matching the ISO form.
        Assert.Equal("2026-" & TTAR.S_AY("05.03.2026") & "-" & TTAR.S_GUN("05.03.2026"), TTAR.TR2UK("05.03.2026"))
        Assert.Equal("28", TTAR.AY_SONU_BUL(2, 2026))
    End Sub

    <Fact>
    Public Sub Sozlukde_Bul_Dil_Sutunundan()
        ' Looks up the Turkish text and returns the column named by the second argument.
        Assert.Equal("Warning", Sozlukde_Bul("Uyarı", "a_english"))
        Assert.Equal("Warnung", Sozlukde_Bul("Uyarı", "a_german"))
        ' No translation in that column or no entry: the Turkish text stays.
        Assert.Equal("Uyarı", Sozlukde_Bul("Uyarı", "a_russian"))
        Assert.Equal("Sözlükte yok", Sozlukde_Bul("Sözlükte yok", "a_english"))
    End Sub

    ' The dictionary window (Turkish, so its column is English): Yeni adds a word with its code
    ' and translation, a saved word's translation is edited while its code is not, Kaydet writes both.
    <Fact>
    Public Sub Sozluk_Penceresi_Sozcuk_Ekler_Ve_Ceviri_Degistirir()
        ' The window's language is set to Turkish before it opens.
        L_LISAN = "a_turkce"
        Using W As New A_SOZLUK
            W.Show()
            Dim G = W.Controls.OfType(Of DataGridView).Single()
            Dim Dugme = Function(Yazi As String) W.Controls.OfType(Of Button).Single(Function(B) B.Text = Yazi)
            Dugme("Yeni").PerformClick()
            ' Yeni appends the new word as the grid's last row.
            Dim R = G.Rows(G.Rows.Count - 1)
            R.Cells("a_code").Value = 91 : R.Cells("a_turkce").Value = "Deneme Sözcüğü" : R.Cells("a_english").Value = "Test word"
            Dim Bilgi = G.Rows.Cast(Of DataGridViewRow).Single(Function(S) S.Cells("a_turkce").Value = "Bilgi")
            G.CurrentCell = Bilgi.Cells("a_code")
            ' A saved word's code cannot be edited (BeginEdit returns False), but its translation
            ' can.
            Assert.False(G.BeginEdit(False))
            G.CurrentCell = Bilgi.Cells("a_english")
            Assert.True(G.BeginEdit(False))
            G.EditingControl.Text = "Info"
            Dugme("Kaydet").PerformClick()
        End Using
        ' Both values are read before cleanup, and the asserts come after it, so a failing assert
        ' does not leave the test word or the edited translation behind.
        Dim Yeni = Sozlukde_Bul("Deneme Sözcüğü", "a_english"), Bilgi2 = Sozlukde_Bul("Bilgi", "a_english")
        SQL_KOS("DELETE FROM L_SOZLUK WHERE a_code = 91")
        SQL_KOS("UPDATE L_SOZLUK SET a_english = N'Information' WHERE a_code = 2")
        Assert.Equal("Test word", Yeni)
        Assert.Equal("Info", Bilgi2)
    End Sub

    <Fact>
    Public Sub Giris_Kullanicinin_Subesini_Doldurur()
        ' Setting the user code fills the branch, bank, firm and table prefix.
        KUL.KOD = 1
        Assert.Equal(1L, KUL.ID_SUBE)
        Assert.Equal(1L, KUL.ID_BANKA)
        Assert.Equal("001", KUL.FIRMA)
        Assert.Equal("tbl_001_", KUL.tfrm_M)
    End Sub

    <Fact>
    Public Sub Cari_Bakiyesi_Borc_Ile_Alacak_Farki()
        ' An id between 900000 and 900999 is picked from the tick count, so reruns are unlikely to
        ' reuse a leftover row.
        Dim ID As Long = 900000 + Environment.TickCount Mod 1000
        SQL_KOS("INSERT INTO tbl_001_cari (a_id, a_kod, a_adi) VALUES (" & ID & ", N'T', N'Test')")
        ' "B+" adds to debit and "A+" to credit. The balance is their difference, and its side is
        ' the larger one: 100 - 30 = 70 B, then credit 130 gives 30 A.
        BG.cari_guncelle(ID, 100, "B+")
        BG.cari_guncelle(ID, 30, "A+")
        Assert.Equal("70", VT_BILGI("tbl_001_cari", "a_id", "a_bakiye", ID))
        Assert.Equal("B", VT_BILGI("tbl_001_cari", "a_id", "a_bakiyetur", ID))
        BG.cari_guncelle(ID, 100, "A+")
        Assert.Equal("30", VT_BILGI("tbl_001_cari", "a_id", "a_bakiye", ID))
        Assert.Equal("A", VT_BILGI("tbl_001_cari", "a_id", "a_bakiyetur", ID))
        SQL_KOS("DELETE FROM tbl_001_cari WHERE a_id = " & ID)
    End Sub

    <Fact>
    Public Sub Yazici_Metinleri()
        ' Yasla pads to the width on the given side and cuts longer text to its first characters.
        ' ORT splits the 3 spaces as 1 left and 2 right.
        Assert.Equal("   12", Yasla("12", 5, "SAG"))
        Assert.Equal("ab   ", Yasla("ab", 5, "SOL"))
        Assert.Equal(" ab  ", Yasla("ab", 5, "ORT"))
        Assert.Equal("abcde", Yasla("abcdefg", 5, "SAG"))
        Assert.Equal(1234.5, Val(V_SIL("1,234.50")))
        ' SOKU spells out 1234.50 in Turkish words, with the currency and subunit names that are
        ' passed in.
        Assert.Equal("BinİkiYüzOtuzDört TL Elli Kr", SOKU("1234.50", "TL", "Kr"))
        Assert.Equal("Sicak Cay", TURK("Sıcak Çay", 1))
    End Sub
End Class
