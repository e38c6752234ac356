''' <summary>
''' The caller-ID listener (callid.TEL_YAKALA; Ana shows it at login when PORT.INI exists and on its
''' Caller ID item). PORT.INI's first line names the serial port of the modem. The modem is told to
''' report callers (AT+VCID=1) and sends each call as a block of lines such as "DATE = 1215",
''' "TIME = 1405", "NMBR = 05321234567" between its RINGs; each NMBR is listed and opens the
''' customer card Info_1 with the number, where the customer is found (Bul) and "Sipariş Al"
''' starts his sale. Closing the window hides it.
''' </summary>
Partial Public Class Dinleyici
    Private ReadOnly PORT As New System.IO.Ports.SerialPort
    Private Gelen As String = ""

    Private Sub Dinleyici_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not VAR_MI("PORT.INI") Then Label1.Text = "PORT.INI yok" : Exit Sub
        Try
            PORT.PortName = Trim(IO.File.ReadAllLines("PORT.INI")(0))
            PORT.DtrEnable = True
            PORT.Open()
            PORT.Write("AT+VCID=1" & vbCr)
            Label1.Text = PORT.PortName
            Timer1.Enabled = True
        Catch ex As Exception
            Label1.Text = PORT.PortName & " : " & ex.Message
        End Try
    End Sub

    ' Takes the modem's complete lines; a caller's number is a call.
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If Not PORT.IsOpen OrElse PORT.BytesToRead = 0 Then Exit Sub
        Gelen &= PORT.ReadExisting()
        Dim Satirlar() As String = Gelen.Split(vbLf)
        Gelen = Satirlar(Satirlar.Length - 1)
        For I As Integer = 0 To Satirlar.Length - 2
            Dim P() As String = Satirlar(I).Split("="c)
            If P.Length = 2 AndAlso P(0).Trim = "NMBR" Then Arama(P(1).Trim)
        Next
    End Sub

    ''' <summary>A call: listed first, and the caller's card opened.</summary>
    Public Sub Arama(ByVal TEL As String)
        ListBox1.Items.Insert(0, Format(Now, "HH:mm") & "  " & TEL)
        Kart_Ac(TEL)
    End Sub

    Private Sub ListBox1_DoubleClick(sender As Object, e As EventArgs) Handles ListBox1.DoubleClick
        If ListBox1.SelectedItem IsNot Nothing Then Kart_Ac(ListBox1.SelectedItem.ToString.Split(" "c).Last)
    End Sub

    Private Sub Kart_Ac(ByVal TEL As String)
        Dim BT As New Info_1
        BT.StartPosition = FormStartPosition.CenterScreen
        BT.TELEFON.Text = TEL
        BT.Show()
        BT.BringToFront()
    End Sub

    ' TEL_YAKALA is the program's one listener: closing hides it and it keeps listening.
    Private Sub Dinleyici_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then e.Cancel = True : Hide()
    End Sub
End Class
