' Validates a sale's items and payment banks, then confirms the collection, and records serial and
' lot stock exits for the sale's grid rows. The click handler reads stock ids from the `GELEN`
' grid and checks them against the `stok` table. It checks the bank codes behind the two payment
' amounts, optionally collects expense-slip details for returns, and finally calls `Onayla`.
' `Seri_Lot_Cikis_Ekle` walks the same grid and turns each row's pipe-separated serial/lot columns
' into `stokparti` insert statements.
Imports DevExpress.XtraEditors
Imports AxCIDV5CALLERIDLib
Imports System.Math
Imports eyaz.eyazdll4
Imports eyaz
Partial Public Class Tahsilat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Source form whose `XGrid1` rows supply the stock ids, quantities and serial/lot columns read
    ''' by both methods here.
    ''' </summary>
    Public GELEN As Satis
    ''' <summary>
    ''' These `_GP` fields are filled only from the `GiderPusulasi` dialog during a return when the
    ''' checkbox path is active; otherwise they keep their previous values.
    ''' </summary>
    Public _GPAdres As String
    Public _GPAdSoyad As String
    Public _GPSeriNo As String
    Public _GPSira As String
    Public _GPUnvan As String
    Public _GPStopaj As Int16

    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' All validation runs only when `SERI_KASA` is set or `PRM_KDVBAR` starts with "SYBENO", and
    ''' `CheckBox5` is ticked. Any `Exit Sub` inside the checks stops before `Onayla` is called.
    ''' </summary>
    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles EyazPanel10.Click, Label14.Click
        Try
            If (SERI_KASA Or PRM_KDVBAR.StartsWith("SYBENO")) And CheckBox5.Checked = True Then
                Dim ZXYZ As String = ""
                Dim SQL As String
                Dim BANK_STMT As New DataTable
                Dim A As Int32
                Dim BKM1, BKM2 As String
                ' Builds a comma-separated id list for the IN clause; rows with ids 5 and 9 give
                ' "5,9", and `Val` turns a non-numeric id into 0.
                For A = 0 To GELEN.XGrid1.Rows.Count - 1
                    ZXYZ = ZXYZ & Val(eyazdll4.NULA(GELEN.XGrid1, A, "a_id"))
                    If A <> GELEN.XGrid1.Rows.Count - 1 Then
                        ZXYZ = ZXYZ & ","
                    End If
                Next A
                SQL = ""
                SQL = "SELECT a_id,a_adi,a_kod"
                SQL = SQL & " FROM " & eyazdll4.KUL.tfrm & "stok"
                ' Any stock returned here has `a_ykasa` equal to 0, so a single such item lists
                ' all offending names and aborts the confirmation.
                SQL = SQL & " WHERE a_ykasa=0 and a_id IN(" & ZXYZ & ") "
                BANK_STMT = SQL_TABLO(SQL, "T", False, False, False)
                If BANK_STMT.Rows.Count <> 0 Then
                    Dim HATA As String = ""
                    For A = 0 To BANK_STMT.Rows.Count - 1
                        HATA = HATA & " Stok Adı :" & eyazdll4.NULA(BANK_STMT, A, "a_adi") & vbCrLf
                    Next A
                    HATA = HATA & "Yukarıdaki Ürünlerin Yazarkasa Kısım Kodları Tanımlı Değildir."
                    eyazdll4.MKUTU(HATA, "T", "Uyarı")
                    Exit Sub
                End If
                ' `BKM1` and `BKM2` are the bank codes read through `VT_BILGI` for the ids held in
                ' the tags of `Label27` and `Label46`.
                BKM1 = eyazdll4.VT_BILGI(eyazdll4.KUL.tfrm & "banka", "a_id", "a_kod", Val(Label27.Tag))
                BKM2 = eyazdll4.VT_BILGI(eyazdll4.KUL.tfrm & "banka", "a_id", "a_kod", Val(Label46.Tag))
                ' A bank is checked only when its amount is non-zero. A code shorter than three
                ' characters aborts; otherwise only its first three characters, lowercased, are
                ' compared.
                If Tsayi4.D_Deger <> 0 Then
                    If BKM1.Length < 3 Then
                        eyazdll4.MKUTU("Ödeme almaya çalıştığınız bankanın(" & Label27.Text & ") Banka Kodu sisteme (BKM-ID) tanımlanmamış ya da eksik bilgi içeriyor. Ödeme iptal edilecek ! Ticari Set programından banka tanımını kontrol ediniz. ", "T", "Hata")
                        Exit Sub
                    End If
                    If BKM1.Length >= 3 Then
                        BKM1 = BKM1.Substring(0, 3).ToLower
                    End If
                    ' When the first bank is "yck", the meal-voucher case in the messages,
                    ' `ListBox1` must be empty. A non-zero second amount must also use a "yck"
                    ' bank.
                    If BKM1 = "yck" Then
                        If ListBox1.Items.Count > 0 Then
                            eyazdll4.MKUTU("Yemek çeki seçili iken kredi kartı ve / veya nakit tahsilatı yapılamaz", "T", "Hata")
                            Exit Sub
                        End If
                        If BKM2.Length >= 3 Then
                            BKM2 = BKM2.Substring(0, 3).ToLower
                        End If
                        If BKM2 <> "yck" And Tsayi9.D_Deger <> 0 Then
                            eyazdll4.MKUTU("Yemek çeki seçili iken kredi kartı ve / veya nakit tahsilatı yapılamaz", "T", "Hata")
                            Exit Sub
                        End If
                    End If
                End If
                ' Mirror of the first bank's check, applied to the second amount and bank.
                If Tsayi9.D_Deger <> 0 Then
                    If BKM2.Length < 3 Then
                        eyazdll4.MKUTU("Ödeme almaya çalıştığınız bankanın(" & Label46.Text & ") Banka Kodu sisteme (BKM-ID) tanımlanmamış ya da eksik bilgi içeriyor. Ödeme iptal edilecek ! Ticari Set programından banka tanımını kontrol ediniz. ", "T", "Hata")
                        Exit Sub
                    End If
                    If BKM2.Length >= 3 Then
                        BKM2 = BKM2.Substring(0, 3).ToLower
                    End If
                    If BKM2 = "yck" Then
                        If ListBox1.Items.Count > 0 Then
                            eyazdll4.MKUTU("Yemek çeki seçili iken kredi kartı ve / veya nakit tahsilatı yapılamaz.", "T", "Hata")
                            Exit Sub
                        End If
                        ' `BKM1` may already be cut to three characters above; cutting it again
                        ' leaves it unchanged.
                        If BKM1.Length >= 3 Then
                            BKM1 = BKM1.Substring(0, 3).ToLower
                        End If
                        If BKM1 <> "yck" And Tsayi4.D_Deger <> 0 Then
                            eyazdll4.MKUTU("Yemek çeki seçili iken kredi kartı ve / veya nakit tahsilatı yapılamaz.", "T", "Hata")
                            Exit Sub
                        End If
                    End If
                End If

            End If

        Catch
        End Try
        ' This part sits outside the Try, so it still runs if a check threw, because the empty
        ' Catch swallows the error.
        If (SERI_KASA Or PRM_KDVBAR.StartsWith("SYBENO")) And CheckBox5.Checked = True And FormTur = "IADE" Then
            Using ALTPRM As New GiderPusulasi
                ALTPRM.ShowDialog()
                ' A tag of "0" from the dialog cancels the whole confirmation; any other value
                ' copies the entered slip fields.
                If ALTPRM.Tag = "0" Then
                    Exit Sub
                Else
                    _GPAdres = ALTPRM.txtAdres.Metin.Text
                    _GPAdSoyad = ALTPRM.txtAdSoyad.Metin.Text
                    _GPSeriNo = ALTPRM.txtFSeri.Metin.Text
                    _GPSira = ALTPRM.txtFSira.Metin.Text
                    _GPUnvan = ALTPRM.txtUnvan.Metin.Text
                    _GPStopaj = Convert.ToUInt16(ALTPRM.txtStopaj.D_Deger)
                End If
            End Using
        End If
        ' Reached only if no validation failed and the dialog, when shown, was not cancelled.
        Onayla()
    End Sub
    ''' <summary>
    ''' Inserts one `stokparti` exit row per non-empty lot entry. `Tur` and `IDD` are written
    ''' unchanged into `a_tur` and `a_id`.
    ''' </summary>
    Private Sub Seri_Lot_Cikis_Ekle(ByVal Tur As Integer, ByVal IDD As Int64)
        Dim SQL As String
        Dim GRECORDS As New DataTable
        Dim s As Integer = 0
        Dim r As Integer
        For s = 0 To GELEN.XGrid1.Rows.Count - 1

            ' The four columns are parallel pipe-separated lists indexed by the same `r`, so the
            ' other three need at least as many parts as `a_serilot`. For example, "L1|L2" with
            ' quantities "3|2" gives two rows, with `a_cikan` values 3 and 2.
            Dim serilot() As String = eyazdll4.NULA(GELEN.XGrid1, s, "a_serilot").Split("|")
            Dim seriparti() As String = eyazdll4.NULA(GELEN.XGrid1, s, "a_seriparti").Split("|")
            Dim serimik() As String = eyazdll4.NULA(GELEN.XGrid1, s, "a_serilotmik").Split("|")
            Dim seriack() As String = eyazdll4.NULA(GELEN.XGrid1, s, "a_seriack").Split("|")
            For r = 0 To serilot.Length - 1
                ' Empty parts, such as those from a trailing pipe, produce no row.
                If serilot(r) = "" Then

                Else
                    SQL = ""
                    SQL = "INSERT INTO " & eyazdll4.KUL.tfrm & "stokparti"
                    SQL = SQL & " (a_tur, a_id, a_sira, a_stok_id, a_lotno, a_partino, a_cikan, a_ack)"
                    SQL = SQL & " VALUES  ("
                    SQL = SQL & " " & Tur & ", "
                    SQL = SQL & " " & IDD & ", "
                    ' `a_sira` is the 1-based grid row number, shared by all lots of that row.
                    SQL = SQL & " " & s + 1 & ", "
                    SQL = SQL & " " & eyazdll4.NULN(GELEN.XGrid1, s, "a_id") & ", "
                    ' Single quotes are doubled so the text fits inside the N'...' literal.
                    SQL = SQL & " N'" & serilot(r).Replace("'", "''") & "', "
                    SQL = SQL & " N'" & seriparti(r).Replace("'", "''") & "', "
                    SQL = SQL & " " & Val(serimik(r)) & " ,"
                    SQL = SQL & " N'" & seriack(r).Replace("'", "''") & "' "
                    SQL = SQL & " )"
                    eyazdll4.SQL_KOS(SQL, False)
                End If
            Next
        Next
    End Sub
End Class
