' Handles the payment form's amount fields and sends a finished sale to serial-attached devices.
' The numeric fields select their text on click. When a field loses focus, its payment amount is
' checked against the invoice total, the remaining balance or Label43. In TAHSIL mode the amount
' is then copied to a second display with pipe-delimited "TK|" and "TP|" messages, and Hesapla
' folds it into the totals. SeriKasaYazdir, Speedy_Yolla and Hugine_Yolla each read the lines of
' one stock document, chosen by type and id, and write them to the port named by SERI_PORT at
' SERI_HIZ baud, each in its own format. All three share one rule: when B_DURUM is "ONLINE" they
' point B_SQL, KUL.tfrm and KUL.tper at their local counterparts before querying, and put the
' saved values back on their normal exit paths.
Imports System.Data.SqlClient
Imports eyaz
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Text.RegularExpressions
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic
Imports System.Threading

Partial Public Class Tahsilat
    Inherits System.Windows.Forms.Form

    Friend WithEvents L_Odenen As System.Windows.Forms.Label
    Friend WithEvents L_Tutar As System.Windows.Forms.Label
    ''' <summary>
    ''' Tsayi fields are numeric inputs: the handlers below read D_Deger as the number and write new
    ''' values through TextBox1.Text.
    ''' </summary>
    Friend WithEvents Tsayi1 As eyaz.Tsayi
    Friend WithEvents Tsayi4 As eyaz.Tsayi
    Friend WithEvents Tsayi7 As eyaz.Tsayi
    Friend WithEvents Tsayi8 As eyaz.Tsayi
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Tsayi9 As eyaz.Tsayi
    Friend WithEvents Tsayi11 As eyaz.Tsayi
    Friend WithEvents Tsayi6 As eyaz.Tsayi

    ''' <summary>
    ''' Shows the on-screen keyboard Klavyenumpadsiz1 while TextBox3 has focus; the LostFocus
    ''' handler below hides it again, so the two must stay paired.
    ''' </summary>
    Private Sub TextBox3_GotFocus(sender As Object, e As EventArgs)
        Klavyenumpadsiz1.Visible = True
    End Sub

    Private Sub TextBox3_LostFocus(sender As Object, e As EventArgs)
        Klavyenumpadsiz1.Visible = False
    End Sub

    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Selecting the whole text on mouse down means the next keypress replaces the old amount
    ''' instead of appending to it; the same pattern repeats for each Tsayi field below.
    ''' </summary>
    Private Sub Tsayi1_xEYAZ_MouseDown(sender As Object, e As MouseEventArgs) Handles Tsayi1.xEYAZ_MouseDown
        Tsayi1.TextBox1.SelectAll()
    End Sub
    Private Sub Tsayi4_xEYAZ_MouseDown(sender As Object, e As MouseEventArgs) Handles Tsayi4.xEYAZ_MouseDown
        Tsayi4.TextBox1.SelectAll()
    End Sub
    Private Sub Tsayi7_xEYAZ_MouseDown(sender As Object, e As MouseEventArgs) Handles Tsayi7.xEYAZ_MouseDown
        Tsayi7.TextBox1.SelectAll()
    End Sub
    Private Sub Tsayi8_xEYAZ_MouseDown(sender As Object, e As MouseEventArgs) Handles Tsayi8.xEYAZ_MouseDown
        Tsayi8.TextBox1.SelectAll()
    End Sub

    ''' <summary>
    ''' Validates the card amount in Tsayi9 when the field is left, then updates the second display
    ''' and the totals.
    ''' </summary>
    Private Sub Tsayi9_xEYAZ_LostFocus(sender As Object, e As EventArgs) Handles Tsayi9.xEYAZ_LostFocus
        ' When something is already paid (L_Odenen nonzero), the card amount may not exceed the
        ' remaining balance L_Kalan; otherwise it is checked against the invoice total L_Tutar.
        ' Both checks apply only while L_Kalan is positive, so with nothing left to pay any amount
        ' passes. Example: paid 40, remaining 60, a card amount of 75 is rejected while 60 passes.
        If Val(L_Odenen.Text) <> 0 Then
            If Tsayi9.D_Deger > Val(V_SIL(L_Kalan.Text)) And Val(V_SIL(L_Kalan.Text)) > 0 Then
                MKUTU("Kalan Ödeme Tutarından Büyük Kredi Kartı İşlemi Giremezsiniz", "T", "Uyarı")
                Tsayi9.TextBox1.Text = 0
                ' An amount that is too large is reset to 0. The Return skips the second display;
                ' Hesapla runs first so totals are recalculated for this change.
                Hesapla()
                Return
            End If
        Else
            ' Example with nothing paid yet: invoice 100, card 120 is refused and reset to 0; this
            ' branch returns without calling Hesapla or updating the second display.
            If Tsayi9.D_Deger > Val(V_SIL(L_Tutar.Text)) And Val(V_SIL(L_Kalan.Text)) > 0 Then
                MKUTU("Fatura Tutarından Büyük Kredi Kartı İşlemi Giremezsiniz", "T", "Uyarı")
                Tsayi9.TextBox1.Text = 0
                Return
            End If
        End If
        ' The second display receives the Tsayi4 text and the card amount joined with pipes, so
        ' "2" and "150" become "TK|2|150".
        If FormTur = "TAHSIL" Then
            Dim txt As String = ""
            txt = "TK|" + Tsayi4.TextBox1.Text + "|" + Tsayi9.TextBox1.Text
            ekran2_gonder(txt)
        End If

        ' Recalculates totals after every accepted card amount, whether or not the second display
        ' was updated.
        Hesapla()

    End Sub
    Private Sub Tsayi9_xEYAZ_MouseDown(sender As Object, e As MouseEventArgs) Handles Tsayi9.xEYAZ_MouseDown
        Tsayi9.TextBox1.SelectAll()
    End Sub
    Private Sub Tsayi10_xEYAZ_MouseDown(sender As Object, e As MouseEventArgs) Handles Tsayi10.xEYAZ_MouseDown
        Tsayi10.TextBox1.SelectAll()
    End Sub

    Private Sub Tsayi11_StyleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsayi11.StyleChanged

    End Sub
    ''' <summary>
    ''' Any edit to Tsayi11 is folded into the totals once the field is left.
    ''' </summary>
    Private Sub Tsayi11_xEYAZ_LostFocus(sender As Object, e As EventArgs) Handles Tsayi11.xEYAZ_LostFocus
        Hesapla()
    End Sub
    Private Sub Tsayi11_xEYAZ_MouseDown(sender As Object, e As MouseEventArgs) Handles Tsayi11.xEYAZ_MouseDown
        Tsayi11.TextBox1.SelectAll()
    End Sub
    ''' <summary>
    ''' Forces the Tsayi11 value negative: 25 and -25 both become -25. Label57 below does the
    ''' reverse, so the two labels work as a pair of sign buttons.
    ''' </summary>
    Private Sub Label53_Click(sender As Object, e As EventArgs) Handles Label53.Click
        Dim d As Double = 0
        d = Tsayi11.D_Deger
        d = Math.Abs(d)
        Tsayi11.TextBox1.Text = d * -1
    End Sub
    Private Sub Label57_Click(sender As Object, e As EventArgs) Handles Label57.Click
        Dim d As Double = 0
        d = Tsayi11.D_Deger
        d = Math.Abs(d)
        Tsayi11.TextBox1.Text = d * 1
    End Sub
    Private Sub Tsayi6_xEYAZ_LostFocus_1(sender As Object, e As EventArgs) Handles Tsayi6.xEYAZ_LostFocus
        ' An amount larger than the figure in Label43 is reset to 0 with no warning. Unlike the
        ' Tsayi9 path, processing continues, so the zero is still sent to the second display and
        ' included by Hesapla.
        If Val(eyazdll4.V_SIL(Label43.Text)) < Tsayi6.D_Deger Then
            Tsayi6.TextBox1.Text = 0
        End If

        If FormTur = "TAHSIL" Then
            ' The "TP|" message needs both TAHSIL mode and IkinciEkran set, whereas the Tsayi9
            ' path checks only the mode.
            If IkinciEkran = True Then
                Dim txt As String = "TP|" + Tsayi6.TextBox1.Text
                ekran2_gonder(txt)
            End If
        End If

        Hesapla()
    End Sub

    Private Sub Tsayi6_Load(sender As Object, e As EventArgs) Handles Tsayi6.Load

    End Sub

    ''' <summary>
    ''' Sends each register group (Stok.a_ykasa) of one stock document and its total to the serial
    ''' device as two lines, the code and then the amount.
    ''' </summary>
    Private Sub SeriKasaYazdir(ByVal TUR As Long, ByVal ID As Long)
        Dim sok As String
        Dim ms As Int32
        Dim T_U As Double = 0
        Dim barkod As String
        Dim B_BARKOD As New DataTable
        Dim SQL_KOMUT As String
        Dim B_SQL_F, B_KUL_TFRM_F, B_KUL_TPER_F As String
        B_SQL_F = ""
        B_KUL_TFRM_F = ""
        B_KUL_TPER_F = ""
        ' In ONLINE mode the connection string and table-name prefixes are switched to the local
        ' ones so the query below reads the local tables. The current values wait in the _F locals
        ' and are written back in Finally, so they are restored even when opening the port or a
        ' write throws.
        If B_DURUM = "ONLINE" Then
            B_SQL_F = B_SQL
            B_SQL = L_SQL
            B_KUL_TFRM_F = KUL.tfrm
            B_KUL_TPER_F = KUL.tper
            KUL.tfrm = KUL.tfrm_L
            KUL.tper = KUL.tper_L
        End If
        Dim spK As System.IO.Ports.SerialPort
        spK = New System.IO.Ports.SerialPort
        ' The port runs at 8 data bits, no parity, one stop bit and no handshake; with infinite
        ' timeouts a WriteLine blocks until the device takes the data.
        spK.PortName = SERI_PORT
        spK.BaudRate = SERI_HIZ
        spK.DataBits = 8  'Data Bits
        ' DiscardNull, ParityReplace and ReceivedBytesThreshold keep their defaults (False, 63, 1):
        ' Mono's SerialPort throws NotImplementedException on setting them.
        spK.DtrEnable = False 'Dtr Disable
        spK.Handshake = Handshake.None 'Handshake
        spK.Parity = Parity.None 'Parity
        spK.ReadBufferSize = 4096   'Read Buffer Size
        spK.ReadTimeout = System.IO.Ports.SerialPort.InfiniteTimeout  'Read Time Out

        spK.RtsEnable = False 'Rts Enable
        spK.StopBits = 1   'Stop Bits
        spK.WriteBufferSize = 2048  'Write Buffer Size
        spK.WriteTimeout = System.IO.Ports.SerialPort.InfiniteTimeout  'write Time Out

        Try
            spK.Open()
            SQL_KOMUT = ""
            ' Sums line totals per register code for the document matching TUR and ID; HAVING
            ' drops groups whose sum is zero or negative. Detail lines come from the
            ' KUL.tper-prefixed table and stock cards from the KUL.tfrm-prefixed one.
            SQL_KOMUT = "SELECT Stok.a_ykasa, SUM(DET.a_tutar) AS a_tutar"
            SQL_KOMUT = SQL_KOMUT & " FROM   "
            SQL_KOMUT = SQL_KOMUT & " " & KUL.tper & "stkhdet AS DET INNER JOIN"
            SQL_KOMUT = SQL_KOMUT & " " & KUL.tfrm & "stok AS Stok ON DET.a_stok_id = Stok.a_id"

            SQL_KOMUT = SQL_KOMUT & " WHERE  (DET.a_tur = " & TUR & ") AND (DET.a_id = " & ID & ")"
            SQL_KOMUT = SQL_KOMUT & " GROUP BY Stok.a_ykasa"
            SQL_KOMUT = SQL_KOMUT & " HAVING (SUM(DET.a_tutar) > 0)"
            B_BARKOD = SQL_TABLO(SQL_KOMUT, "T", False, False, False)

            ' Each group sends the code, waits SERI_SURE ms, sends the amount and waits again;
            ' groups with blank codes are skipped.
            For i As Integer = 0 To B_BARKOD.Rows.Count - 1
                barkod = NULA(B_BARKOD, i, "a_ykasa")
                If Trim(barkod) <> "" Then
                    If NULD(B_BARKOD, i, "a_tutar") > 0 Then
                        spK.WriteLine(barkod)
                        Threading.Thread.Sleep(SERI_SURE)
                        T_U = NULD(B_BARKOD, i, "a_tutar")
                        ' The amount goes out in hundredths: 12.5 becomes 1250. CInt rounds to the
                        ' nearest integer with halves to even, and Str prefixes a non-negative
                        ' number with a space, so the line written is " 1250".
                        T_U = T_U * 100
                        ms = CInt(T_U)
                        sok = Str(ms)
                        spK.WriteLine(sok)
                        Threading.Thread.Sleep(SERI_SURE)
                    End If
                End If
            Next
        Finally
            spK.Close()
            If B_DURUM = "ONLINE" Then
                B_SQL = B_SQL_F
                KUL.tfrm = B_KUL_TFRM_F
                KUL.tper = B_KUL_TPER_F
            End If
        End Try
        Return


    End Sub
    ''' <summary>
    ''' Builds all register groups of the document into one comma-separated line and writes it in a
    ''' single call; returns False only when opening the port or the write throws.
    ''' </summary>
    Public Function Speedy_Yolla(Tur As Long, ID As Long) As Boolean

        Dim B_BARKOD As New DataTable
        Dim SQL_KOMUT As String

        Dim SP_STR As String = ""
        Dim B_BARKODA As String = ""
        Dim B_TUTAR As String = ""


        Dim B_SQL_F, B_KUL_TFRM_F, B_KUL_TPER_F As String
        B_SQL_F = ""
        B_KUL_TFRM_F = ""
        B_KUL_TPER_F = ""
        If B_DURUM = "ONLINE" Then
            B_SQL_F = B_SQL
            B_SQL = L_SQL
            B_KUL_TFRM_F = KUL.tfrm
            B_KUL_TPER_F = KUL.tper
            KUL.tfrm = KUL.tfrm_L
            KUL.tper = KUL.tper_L
        End If
        Dim spK As System.IO.Ports.SerialPort
        spK = New System.IO.Ports.SerialPort
        spK.PortName = SERI_PORT
        spK.BaudRate = SERI_HIZ
        spK.DataBits = 8  'Data Bits
        ' DiscardNull, ParityReplace and ReceivedBytesThreshold keep their defaults (False, 63, 1):
        ' Mono's SerialPort throws NotImplementedException on setting them.
        spK.DtrEnable = False 'Dtr Disable
        spK.Handshake = Handshake.None 'Handshake
        spK.Parity = Parity.None 'Parity
        spK.ReadBufferSize = 4096   'Read Buffer Size
        spK.ReadTimeout = System.IO.Ports.SerialPort.InfiniteTimeout  'Read Time Out

        spK.RtsEnable = False 'Rts Enable
        spK.StopBits = 1   'Stop Bits
        spK.WriteBufferSize = 2048  'Write Buffer Size
        spK.WriteTimeout = System.IO.Ports.SerialPort.InfiniteTimeout  'write Time Out
        SQL_KOMUT = ""
        SQL_KOMUT = "SELECT Stok.a_ykasa, SUM(DET.a_tutar) AS a_tutar"
        SQL_KOMUT = SQL_KOMUT & " FROM   "
        SQL_KOMUT = SQL_KOMUT & " " & KUL.tper & "stkhdet AS DET INNER JOIN"
        SQL_KOMUT = SQL_KOMUT & " " & KUL.tfrm & "stok AS Stok ON DET.a_stok_id = Stok.a_id"
        SQL_KOMUT = SQL_KOMUT & " WHERE  (DET.a_tur = " & Tur & ") AND (DET.a_id = " & ID & ")"
        SQL_KOMUT = SQL_KOMUT & " GROUP BY Stok.a_ykasa"
        SQL_KOMUT = SQL_KOMUT & " HAVING (SUM(DET.a_tutar) > 0)"
        B_BARKOD = SQL_TABLO(SQL_KOMUT, "T", False, False, False)
        SP_STR = ""

        For i As Integer = 0 To B_BARKOD.Rows.Count - 1
            If Trim(NULA(B_BARKOD, i, "a_ykasa")) <> "" Then
                If NULD(B_BARKOD, i, "a_tutar") > 0 Then
                    B_BARKODA = Trim(NULA(B_BARKOD, i, "a_ykasa"))
                    ' The amount is the kurus result for two places times 100, with the leading
                    ' space from Str trimmed off.
                    B_TUTAR = Trim(Str((kurus(NULD(B_BARKOD, i, "a_tutar"), 2)) * 100))
                    ' Both fields are left-padded with zeros to five characters; longer values are
                    ' kept whole rather than cut, so that record grows past 13 characters.
                    If Len(B_BARKODA) < 5 Then
                        B_BARKODA = New String("0", 5 - Len(B_BARKODA)) & B_BARKODA
                    End If
                    If Len(B_TUTAR) < 5 Then
                        B_TUTAR = New String("0", 5 - Len(B_TUTAR)) & B_TUTAR
                    End If

                    ' Each record is "32", the five-digit code, the five-digit amount and a
                    ' trailing "0". Example: code 12 with an amount field of 350 gives
                    ' "3200012003500", and a second group is appended after a comma.
                    If SP_STR = "" Then
                        SP_STR = "32" & B_BARKODA & B_TUTAR & "0"
                    Else
                        SP_STR = SP_STR & "," & "32" & B_BARKODA & B_TUTAR & "0"
                    End If
                End If
            End If
        Next


        ' Database state is restored here, before any port work, because only the query needed the
        ' local connection; both return paths below come after this point.
        If B_DURUM = "ONLINE" Then
            B_SQL = B_SQL_F
            KUL.tfrm = B_KUL_TFRM_F
            KUL.tper = B_KUL_TPER_F
        End If


        ' Port errors are shown in a message box and the function then returns False.
        Try
            spK.Open()
            spK.WriteLine(SP_STR)
            spK.Close()
        Catch ex As Exception
            MKUTU("Hata : " & ex.Message, "T", "Hata")
            spK.Close()
            Return False
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Sends each barcode of a stock document unit by unit, a barcode line followed by a price
    ''' line. Returns False without touching the port when the document has no lines, its total is
    ''' 700 or more, or its total is 0; otherwise it returns True. Port exceptions are not caught
    ''' here: they reach the caller after Finally has closed the port and restored state.
    ''' </summary>
    Public Function Hugine_Yolla(ByVal Tur As Long, ByVal IDD As Long) As Boolean

        Dim sok As String
        Dim m2 As Double
        Dim ms As Int32
        Dim barkod As String
        Dim barkod_say, barkod_no As Int32
        Dim B_BARKOD As New DataTable
        Dim SQL_KOMUT As String

        Dim B_SQL_F, B_KUL_TFRM_F, B_KUL_TPER_F As String
        B_SQL_F = ""
        B_KUL_TFRM_F = ""
        B_KUL_TPER_F = ""
        If B_DURUM = "ONLINE" Then
            B_SQL_F = B_SQL
            B_SQL = L_SQL
            B_KUL_TFRM_F = KUL.tfrm
            B_KUL_TPER_F = KUL.tper
            KUL.tfrm = KUL.tfrm_L
            KUL.tper = KUL.tper_L
        End If
        SQL_KOMUT = ""
        ' Groups by barcode within the document, summing quantity and total, so repeated lines of
        ' the same barcode arrive as one row.
        SQL_KOMUT = "SELECT   STKHDET.a_id,  STOK.a_barkod, SUM(STKHDET.a_mik) As a_mik , SUM(STKHDET.a_tutar) As a_tutar "
        SQL_KOMUT = SQL_KOMUT & " FROM   "
        SQL_KOMUT = SQL_KOMUT & " " & KUL.tper & "stkhdet AS STKHDET INNER JOIN"
        SQL_KOMUT = SQL_KOMUT & " " & KUL.tfrm & "stok AS STOK ON STKHDET.a_stok_id = STOK.a_id"
        SQL_KOMUT = SQL_KOMUT & " WHERE  (STKHDET.a_tur = " & Tur & " ) AND (STKHDET.a_id = " & IDD & ")"
        SQL_KOMUT = SQL_KOMUT & " GROUP BY STKHDET.a_id,STOK.a_barkod  "
        B_BARKOD = SQL_TABLO(SQL_KOMUT, "T", False, False, False)

        ' Each early exit repeats the ONLINE restore because these returns come before the Try
        ' whose Finally handles it on the send path.
        If B_BARKOD.Rows.Count = 0 Then
            If B_DURUM = "ONLINE" Then
                B_SQL = B_SQL_F
                KUL.tfrm = B_KUL_TFRM_F
                KUL.tper = B_KUL_TPER_F
            End If
            Return False
        End If

        ' Totals every row, including rows later skipped for a blank barcode or a non-positive
        ' amount; this sum drives both the 700 ceiling and the zero check. Example: rows of 450
        ' and 300 give 750, so nothing is sent.
        Dim tutar_t As Double = 0
        For i As Integer = 0 To B_BARKOD.Rows.Count - 1
            tutar_t = tutar_t + NULD(B_BARKOD, i, "a_tutar")
        Next
        If tutar_t >= 700 Then
            If B_DURUM = "ONLINE" Then
                B_SQL = B_SQL_F
                KUL.tfrm = B_KUL_TFRM_F
                KUL.tper = B_KUL_TPER_F
            End If
            Return False
        End If

        If tutar_t = 0 Then
            If B_DURUM = "ONLINE" Then
                B_SQL = B_SQL_F
                KUL.tfrm = B_KUL_TFRM_F
                KUL.tper = B_KUL_TPER_F
            End If
            Return False
        End If


        Dim spK As System.IO.Ports.SerialPort
        spK = New System.IO.Ports.SerialPort
        spK.PortName = SERI_PORT
        spK.BaudRate = SERI_HIZ
        spK.DataBits = 8  'Data Bits
        ' DiscardNull, ParityReplace and ReceivedBytesThreshold keep their defaults (False, 63, 1):
        ' Mono's SerialPort throws NotImplementedException on setting them.
        spK.DtrEnable = False 'Dtr Disable
        spK.Handshake = Handshake.None 'Handshake
        spK.Parity = Parity.None 'Parity
        spK.ReadBufferSize = 4096   'Read Buffer Size
        spK.ReadTimeout = System.IO.Ports.SerialPort.InfiniteTimeout  'Read Time Out

        spK.RtsEnable = False 'Rts Enable
        spK.StopBits = 1   'Stop Bits
        spK.WriteBufferSize = 2048  'Write Buffer Size
        spK.WriteTimeout = System.IO.Ports.SerialPort.InfiniteTimeout  'write Time Out
        Try
            spK.Open()

            For i As Integer = 0 To B_BARKOD.Rows.Count - 1
                barkod = NULA(B_BARKOD, i, "a_barkod")
                If Trim(barkod) <> "" Then
                    If NULD(B_BARKOD, i, "a_tutar") > 0 Then
                        ' Assigning the Double quantity to Int32 rounds it, and the next check
                        ' replaces any fractional quantity with 1. A negative whole quantity makes
                        ' the loop below run zero times, so that row sends nothing.
                        barkod_no = NULD(B_BARKOD, i, "a_mik")
                        If NULD(B_BARKOD, i, "a_mik") <> Int(NULD(B_BARKOD, i, "a_mik")) Then
                            barkod_no = 1
                        End If

                        ' Each unit is sent as its own barcode and unit-price pair. Quantity 3 with
                        ' total 30.00 sends the barcode three times, each followed by " 1000".
                        ' A fractional quantity is sent once with its full total.
                        For barkod_say = 1 To barkod_no
                            If NULD(B_BARKOD, i, "a_mik") = 0 Then
                                Exit For
                            End If
                            spK.WriteLine(barkod)
                            Threading.Thread.Sleep(SERI_SURE)
                            ' Unit price is the grouped total divided by the number of units sent,
                            ' times 100, and CInt rounds it to an integer.
                            m2 = NULD(B_BARKOD, i, "a_tutar") / barkod_no
                            m2 = m2 * 100
                            ms = CInt(m2)
                            sok = Str(ms)
                            spK.WriteLine(sok)
                            Threading.Thread.Sleep(SERI_SURE)
                        Next
                    End If
                End If
            Next
        Finally
            spK.Close()
            If B_DURUM = "ONLINE" Then
                B_SQL = B_SQL_F
                KUL.tfrm = B_KUL_TFRM_F
                KUL.tper = B_KUL_TPER_F
            End If
        End Try
        Return True

    End Function
End Class
