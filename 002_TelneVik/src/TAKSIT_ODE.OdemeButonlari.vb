' Lets the user pick a customer, record which cash or bank account a payment goes to, remove
' recorded payments and print a receipt for the customer's instalments. A customer code is typed
' into TextBox6 or picked with F3. It is resolved to an id kept in TextBox6.Tag, which every query
' here reads. Leaving the box fills in the customer details and reloads the instalments through
' Button1. ComboBox1 decides whether TextBox11 is looked up in the kasa or the banka table, and
' the resolved id goes into TextBox11.Tag. Table names are built from the KUL.tper and KUL.tfrm
' prefixes.
Imports DevExpress.XtraGrid.Columns
Imports eyaz
Imports LannolixWorks
Imports System.IO.Ports
Partial Public Class TAKSIT_ODE
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the instalment report data for the current customer and gives it to the report
    ''' viewer. The customer id is read from TextBox6.Tag, and Val turns an empty or non-numeric tag
    ''' into 0, so no customer gives no matching rows.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim tablo2 As New DataTable
        Dim ssq As String

        ssq = ""
        ssq = ssq & "SELECT a_tur, a_id, a_sira, a_cari, a_tbtarih, a_tutar, a_pesinat, a_gun, a_ttarih, a_borcu, a_otarih, a_odenen, a_kalan, a_odetur, a_ack, "
        ' The three r_ columns repeat the same text on every row, so the report can print customer
        ' code, name and firm from one table. Single quotes are doubled so a name containing an
        ' apostrophe stays inside the N'...' literal.
        ssq = ssq & " N'" & Replace(TextBox6.Text, "'", "''") & "' AS r_carikodu, N'" & Replace(Label5.Text, "'", "''") & "' AS r_cariadi, N'" & Replace(KUL.FIRAD, "'", "''") & "' AS " & "r_firma"
        ssq = ssq & " FROM dbo." & KUL.tper & "takdet"
        ssq = ssq & " WHERE a_cari = " & Val(TextBox6.Tag) & ""
        ' BETWEEN includes both ends, so instalments due on either boundary date are listed.
        ssq = ssq & " AND a_ttarih Between  N'" & TbTarih1.TarihUk & "' And N'" & TbTarih2.TarihUk & "'"
        ' RB2 keeps only instalments that still have an amount owed and RB3 only fully paid ones.
        ' When neither is checked, every instalment in the date range is listed.
        If RB2.Checked = True Then
            ssq = ssq & " AND a_kalan <> " & (0)
        End If
        If RB3.Checked = True Then
            ssq = ssq & " AND a_kalan = " & (0)
        End If
        tablo2 = SQL_TABLO(ssq, "VERI", True, True, True)


        ' Show opens the viewer without blocking, so this method finishes while the report stays
        ' open. R_TUR "DATA" with the table in R_VERI means no SQL text is needed.
        Dim gor As New FR_Goster
        gor.R_TUR = "DATA"
        gor.R_DOSYA = "r_tode.frx"
        gor.R_VERI = tablo2
        gor.R_SQL = ""
        gor.Show()

        FARE(Me, 0)
        Tsayi1.Focus()

        Exit Sub
    End Sub


    Private Sub TextBox6_TextChanged(sender As Object, e As EventArgs) Handles TextBox6.TextChanged
    End Sub

    ''' <summary>
    ''' Enter resolves the typed code to its id through an a_kod to a_id lookup in the cari table
    ''' and stores it in Tag. An unknown code gives 0, so UYARI_KONTROL is skipped. Setting
    ''' e.Handled stops the Enter character from reaching the box.
    ''' </summary>
    Private Sub TextBox6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox6.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            TextBox6.Tag = Val(VT_BILGI(KUL.tfrm & "cari", "a_kod", "a_id", TextBox6.Text))
            TbTarih1.Focus()

            If Val(TextBox6.Tag) <> 0 Then
                UYARI_KONTROL(TextBox6.Tag)
                TbTarih1.Focus()
            Else

            End If
        Else
        End If
    End Sub

    Private Sub Button2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Button2.KeyPress
    End Sub

    ''' <summary>
    ''' Opens the customer picker. If Label1 is empty after it closes, nothing was chosen and the
    ''' current customer stays as it was. Otherwise the id, the code (reverse lookup from a_id to
    ''' a_kod) and the name are copied in.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim FR1 As New musteri
        FR1.ShowDialog()
        If FR1.Label1.Text = "" Then
        Else


            TextBox6.Tag = FR1.Label1.Tag
            TextBox6.Text = VT_BILGI(KUL.tfrm & "cari", "a_id", "a_kod", FR1.Label1.Tag)
            Label5.Text = FR1.Label1.Text


            ' Label39 shows the card's Firma_Unvani_2, or is cleared when no card has that id.
            Dim kart As New XCari.Cari_Kartlar
            If kart.Kayit_Bul_ID(FR1.Label1.Tag) = True Then
                Label39.Text = kart.Firma_Unvani_2
            Else
                Label39.Text = ""
            End If

            TextBox6.Focus()
        End If
        ' The picker's labels are read before Dispose, and focus returns to the code box in both
        ' branches.
        FR1.Dispose()
        TextBox6.Focus()
    End Sub

    ''' <summary>
    ''' Leaving the code box loads the whole customer card by code. When it is found, the address,
    ''' phone, fax and note fields are filled and the instalments reload. When it is not found,
    ''' every field and the Tag are cleared so later queries cannot use the previous customer.
    ''' </summary>
    Private Sub TextBox6_LostFocus(sender As Object, e As EventArgs) Handles TextBox6.LostFocus
        Dim kart As New XCari.Cari_Kartlar
        ButKlv1.Visible = False
        If kart.Kayit_Bul_KOD(TextBox6.Text) Then
            TextBox6.Enabled = False
            ICRA_KONTRO(kart.ID, True)
            TextBox6.Enabled = True

            TextBox6.Tag = kart.ID
            Label5.Text = kart.Cari_Hesap_Adi

            Label27.Text = kart.Fatura_Adres_1Satiri
            Label28.Text = kart.Fatura_Adres_2Satiri
            Label31.Text = kart.Fatura_Adresi_Telefonu
            Label32.Text = kart.Fatura_Adresi_Fax
            TextBox8.Text = kart.Aciklama_1
            Label39.Text = kart.Firma_Unvani_2

            ' PerformClick goes through Button1_Click, so the instalment list reloads and focus
            ' moves to the payment account box TextBox11.
            Button1.PerformClick()
        Else
            TextBox6.Tag = ""
            Label5.Text = ""
            TextBox6.Text = ""

            Label27.Text = ""
            Label28.Text = ""
            Label31.Text = ""
            Label32.Text = ""
            TextBox8.Text = ""
            Label39.Text = ""

        End If
        ' Button10 turns red whenever TextBox8 holds the customer's Aciklama_1 note text, and
        ' light steel blue when it is empty.
        If TextBox8.Text = "" Then
            Button10.ForeColor = Color.Black
            Button10.BackColor = Color.LightSteelBlue
        Else
            Button10.ForeColor = Color.Black
            Button10.BackColor = Color.Red
        End If


    End Sub


    ''' <summary>
    ''' Public so it can be triggered from outside as well as through PerformClick after a customer
    ''' is resolved. It reloads the instalments with TAKSIT_ODE_oku, then puts focus on the payment
    ''' account box.
    ''' </summary>
    Public Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        TAKSIT_ODE_oku()
        TextBox11.Focus()
    End Sub

    Private Sub TextBox6_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox6.KeyDown
        If e.KeyCode = Keys.F3 Then
            Button2_Click(sender, e)
        End If

    End Sub


    ''' <summary>
    ''' ComboBox1 text is compared with Sozlukde_Bul translations for the current L_LISAN language,
    ''' so the check follows the language the combo shows. If the text matches neither word, no
    ''' picker opens. KTUR picks the list the Kartlar dialog shows, and an empty K_AD afterwards
    ''' means nothing was chosen.
    ''' </summary>
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        If ComboBox1.Text = Sozlukde_Bul("Kasa", L_LISAN) Then
            Dim kartSecim As New Kartlar

            kartSecim.KTUR = "KASA"
            kartSecim.ShowDialog()

            If kartSecim.K_AD <> "" Then
                ' The account code is looked up from the chosen id in the kasa table, while Tag
                ' keeps the id itself.
                TextBox11.Text = VT_BILGI(KUL.tfrm & "kasa", "a_id", "a_kod", kartSecim.K_ID)
                Label15.Text = kartSecim.K_AD
                TextBox11.Tag = kartSecim.K_ID
            End If

            kartSecim.Dispose()
            TextBox11.Focus()

        End If

        If ComboBox1.Text = Sozlukde_Bul("Banka", L_LISAN) Then
            Dim kartSecim As New Kartlar
            kartSecim.KTUR = "BANKA"
            kartSecim.ShowDialog()

            If kartSecim.K_AD <> "" Then
                TextBox11.Text = VT_BILGI(KUL.tfrm & "banka", "a_id", "a_kod", kartSecim.K_ID)
                Label15.Text = kartSecim.K_AD
                TextBox11.Tag = kartSecim.K_ID

            End If

            kartSecim.Dispose()
            TextBox11.Focus()

        End If
    End Sub

    Private Sub TextBox11_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox11.KeyDown
        Select Case e.KeyCode
            Case Keys.F3
                Button12_Click(sender, e)
        End Select
    End Sub

    ''' <summary>
    ''' Enter moves on to the collection date box TbTarih3 and is swallowed.
    ''' </summary>
    Private Sub TextBox11_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox11.KeyPress
        If e.KeyChar = Chr(13) Then
            TbTarih3.Focus()
            e.Handled = True
        End If
        Return
    End Sub

    ''' <summary>
    ''' When a code is typed by hand, leaving the box re-resolves Tag (id) and Label15 (name) from
    ''' the kasa or banka table chosen in ComboBox1. An unknown code replaces them with whatever
    ''' VT_BILGI returns for a missing row.
    ''' </summary>
    Private Sub TextBox11_LostFocus(sender As Object, e As EventArgs) Handles TextBox11.LostFocus
        ButKlv1.Visible = False
        If ComboBox1.Text = Sozlukde_Bul("Kasa", L_LISAN) Then
            TextBox11.Tag = VT_BILGI(KUL.tfrm & "kasa", "a_kod", "a_id", TextBox11.Text)
            Label15.Text = VT_BILGI(KUL.tfrm & "kasa", "a_kod", "a_adi", TextBox11.Text)

        End If

        If ComboBox1.Text = Sozlukde_Bul("Banka", L_LISAN) Then
            TextBox11.Tag = VT_BILGI(KUL.tfrm & "banka", "a_kod", "a_id", TextBox11.Text)
            Label15.Text = VT_BILGI(KUL.tfrm & "banka", "a_kod", "a_adi", TextBox11.Text)

        End If

    End Sub

    ''' <summary>
    ''' Shows the payment detail panel at the top-left corner with its width unchanged and its
    ''' height set to Panel4's height minus 10 pixels, then loads the payments list into it.
    ''' </summary>
    Private Sub MenuItem1_Click(sender As Object, e As EventArgs) Handles MenuItem1.Click
        GroupBox1.Location = New Point(0, 0)
        GroupBox1.Size = New Size(GroupBox1.Width, Panel4.Height - 10)
        GroupBox1.Visible = True
        GroupBox1.BringToFront()
        TAKSIT_ODEDET_oku()
    End Sub

    ''' <summary>
    ''' Closes the payment panel and re-enables the instalment grid, Button1 and B_KAYIT.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        XGrid1.Enabled = True
        Button1.Enabled = True
        B_KAYIT.Enabled = True
        GroupBox1.Visible = False
        TextBox6.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the payments selected in DG1, together with any cash or bank voucher linked to them,
    ''' then lowers the paid amount on the instalment and reloads both lists.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        Dim tablo2 As New DataTable
        Dim tablo3 As New DataTable
        Dim i, islem_tur, islem_id, islem_sira, islem_osira As Integer

        Dim odeme_tutar As Double = 0
        Dim iptal_nedeni As String

        iptal_nedeni = ""

        Dim Oislem_ctur As Integer
        Dim Oislem_cid As Integer
        Dim Oislem_otur As Integer
        Dim Oislem_oid As Integer

        Dim ssq As String

        ' Any exception inside ends the loop with no message. Amounts summed before it are still
        ' applied by the update below.
        Try
            For i = 0 To tablo1.Rows.Count - 1
                If DG1.IsSelected(i) Then

                    ' DG1 columns 1 to 4 hold a_tur, a_id, a_sira and a_osira, which together form
                    ' the key of one payment row. Column 7 holds that payment's amount.
                    islem_tur = Val(DG1.Item(i, 1))
                    islem_id = Val(DG1.Item(i, 2))
                    islem_sira = Val(DG1.Item(i, 3))
                    islem_osira = Val(DG1.Item(i, 4))

                    ssq = ""
                    ' The linked voucher type (a_otur) and id (a_oid) are read before the payment
                    ' row is deleted, while they can still be found. When no row exists they
                    ' become 0, so no voucher is touched.
                    ssq = "SELECT a_ctur, a_cid, a_otur, a_oid"
                    ssq = ssq & " FROM " & KUL.tper & "takdetode"
                    ssq = ssq & " WHERE (a_tur = " & islem_tur & ") AND (a_id = " & islem_id & ") AND (a_sira = " & islem_sira & ") AND (a_osira = " & islem_osira & ")"




                    tablo2 = SQL_TABLO(ssq, "T", False, False, False)
                    If tablo2.Rows.Count <> 0 Then
                        Oislem_ctur = Val(Trim(NULA(tablo2, 0, "a_ctur")))
                        Oislem_cid = Val(Trim(NULA(tablo2, 0, "a_cid")))
                        Oislem_otur = Val(Trim(NULA(tablo2, 0, "a_otur")))
                        Oislem_oid = Val(Trim(NULA(tablo2, 0, "a_oid")))
                    Else
                        Oislem_ctur = 0
                        Oislem_cid = 0
                        Oislem_otur = 0
                        Oislem_oid = 0
                    End If

                    ssq = ""
                    ssq = "DELETE FROM " & KUL.tper & "takdetode"
                    ssq = ssq & " WHERE (a_tur = " & islem_tur & ") AND (a_id = " & islem_id & ") AND (a_sira = " & islem_sira & ") AND (a_osira = " & islem_osira & ")"


                    ' An amount is added to the total only when its delete succeeded, so the later
                    ' update subtracts only payments that were actually removed.
                    If SQL_KOS(ssq) = True Then
                        odeme_tutar = odeme_tutar + Val(DG1.Item(i, 7))

                        ' Type 29 is handled as a cash voucher and type 65 as a bank voucher. For
                        ' any other type, only the payment row is removed.
                        If Oislem_otur = 29 Then


                            Dim Kasa_Kon As New XKasa_Dekontlari

                            If Kasa_Kon.Dekont_Bul(Oislem_otur, Oislem_oid) = True Then

                                iptal_nedeni = ""
                                iptal_nedeni = iptal_nedeni & "Türü        : " & Oislem_otur & vbNewLine
                                iptal_nedeni = iptal_nedeni & "ID          : " & Oislem_oid & vbNewLine
                                iptal_nedeni = iptal_nedeni & "Fiş Türü    : " & Kasa_Kon.V00_TurAdi & vbNewLine
                                iptal_nedeni = iptal_nedeni & "Tarih       : " & Kasa_Kon.V05_Tarihi & vbNewLine
                                iptal_nedeni = iptal_nedeni & "İşlem No    : " & Kasa_Kon.V02_IslemNosu & vbNewLine
                                iptal_nedeni = iptal_nedeni & "Belge No    : " & Kasa_Kon.V03_BelgeNosu & vbNewLine
                                iptal_nedeni = iptal_nedeni & "Kasa        : " & Kasa_Kon.V01_Kasa_Id & vbNewLine
                                iptal_nedeni = iptal_nedeni & "Virman Kasa : " & Kasa_Kon.V04_RefId & vbNewLine
                                iptal_nedeni = iptal_nedeni & "Cari Id     : " & Kasa_Kon.V04_RefId & vbNewLine
                                iptal_nedeni = iptal_nedeni & "Açıklama    : " & Kasa_Kon.V06_Aciklama & vbNewLine
                                iptal_nedeni = iptal_nedeni & "Tutar       : " & Kasa_Kon.V07_Tutar & vbNewLine
                                iptal_nedeni = iptal_nedeni & "Tipi        : Kasa İşlemi (Taksitli Satış)" & vbNewLine
                                ' The log entry is written before Dekont_Sil, while the voucher's
                                ' fields are still loaded from Dekont_Bul.
                                Sil_Log("Kasa İşlem", "Silindi", Oislem_otur, Oislem_oid, Kasa_Kon.V02_IslemNosu, Kasa_Kon.V03_BelgeNosu, Kasa_Kon.V00_TurAdi, iptal_nedeni)
                                If Kasa_Kon.Dekont_Sil(Oislem_otur, Oislem_oid) = True Then
                                Else
                                End If
                            End If
                        End If

                        If Oislem_otur = 65 Then

                            Dim Banka_Kon As New XBanka_Dekontlari

                            If Banka_Kon.Dekont_Bul(Oislem_otur, Oislem_oid) = True Then

                                iptal_nedeni = ""
                                iptal_nedeni = iptal_nedeni & "Türü        : " & Oislem_otur & vbNewLine
                                iptal_nedeni = iptal_nedeni & "ID          : " & Oislem_oid & vbNewLine
                                iptal_nedeni = iptal_nedeni & "Fiş Türü    : " & Banka_Kon.V00_TurAdi & vbNewLine
                                iptal_nedeni = iptal_nedeni & "Tarih       : " & Banka_Kon.V05_Tarihi & vbNewLine
                                iptal_nedeni = iptal_nedeni & "İşlem No    : " & Banka_Kon.V02_IslemNosu & vbNewLine
                                iptal_nedeni = iptal_nedeni & "Belge No    : " & Banka_Kon.V03_BelgeNosu & vbNewLine
                                iptal_nedeni = iptal_nedeni & "Kasa        : " & Banka_Kon.V01_Kasa_Id & vbNewLine
                                iptal_nedeni = iptal_nedeni & "Virman Kasa : " & Banka_Kon.V04_RefId & vbNewLine
                                iptal_nedeni = iptal_nedeni & "Cari Id     : " & Banka_Kon.V04_RefId & vbNewLine
                                iptal_nedeni = iptal_nedeni & "Açıklama    : " & Banka_Kon.V06_Aciklama & vbNewLine
                                iptal_nedeni = iptal_nedeni & "Tutar       : " & Banka_Kon.V07_Tutar & vbNewLine
                                iptal_nedeni = iptal_nedeni & "Tipi        : Kasa İşlemi (Taksitli Satış)" & vbNewLine
                                Sil_Log("Banka İşlem", "Silindi", Oislem_otur, Oislem_oid, Banka_Kon.V02_IslemNosu, Banka_Kon.V03_BelgeNosu, Banka_Kon.V00_TurAdi, iptal_nedeni)
                                If Banka_Kon.Dekont_Sil(Oislem_otur, Oislem_oid) = True Then
                                Else
                                End If
                            End If
                        End If
                    End If

                End If
            Next
        Catch ex As Exception
        End Try


        ' Example: an instalment with a_borcu 500 and a_odenen 300, after removing 100 of
        ' payments, gets a_odenen 200 and a_kalan 500 − 200 = 300. The amounts come from the row
        ' currently selected in XGrid1, and the key comes from the last DG1 row processed in the
        ' loop.
        If odeme_tutar <> 0 Then

            ssq = ""
            ssq = "Update " & KUL.tper & "takdet"
            ssq = ssq & " SET a_odenen = " & XGrid1.X_NULD(XGrid1.CurrentCell.RowIndex, "a_odenen") - odeme_tutar & ", "
            ssq = ssq & " a_kalan = " & XGrid1.X_NULD(XGrid1.CurrentCell.RowIndex, "a_borcu") - (XGrid1.X_NULD(XGrid1.CurrentCell.RowIndex, "a_odenen") - odeme_tutar) & ""

            ssq = ssq & " WHERE (a_tur = " & islem_tur & ") AND (a_id = " & islem_id & ") AND (a_sira = " & islem_sira & ")"
            If SQL_KOS(ssq) = True Then
            End If
        End If

        ' A zero total shows the warning, whether nothing was selected or no delete succeeded.
        If odeme_tutar = 0 Then
            SORU("Dikkat!!!", "Kayıt Seçilmemiştir Lütfen Seçim Yapınız.!!!", "T")
            Button5.Focus()
        Else
            ' The grid position is saved before both reloads and restored afterwards, so the user
            ' stays on the same instalment.
            Dim eski_o As New XGrid.Yapi
            eski_o = XGrid1.CurrentCell

            TAKSIT_ODEDET_oku()
            TAKSIT_ODE_oku()
            XGrid1.CurrentCell = eski_o


        End If


    End Sub


    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' The customer's instalments as TAKSIT_ODE_oku lists them below.
        Dim tablo_tahsilatlar As DataTable = tablo
        Dim tablo2 As New DataTable

        Dim onceki_borc As Double = 0
        Dim onceki_tutar As Double = 0
        Dim onceki_kalan As Double = 0
        Dim baslik_tutar As Double = 0
        Dim odeme_top As Double = 0

        ' If saving with kaydet(False) fails, the method stops before reloading or printing
        ' anything.
        If kaydet(False) = False Then
            Exit Sub
        End If
        TAKSIT_ODE_oku()

        baslik_tutar = Val(V_SIL(Label16.Text))

        ' With one row or none in the grid, nothing is printed.
        If XGrid1.RowCount - 1 <= 0 Then
            Exit Sub
        End If

        Dim ssq As String
        ssq = ""
        ' Sums the payments on all of this customer's instalments, grouped by payment date. HAVING
        ' keeps only the TbTarih3 date, so the result is at most one row: the total collected on
        ' that day.
        ssq = "SELECT " & KUL.tper & "takdetode.a_otarih, SUM(" & KUL.tper & "takdetode.a_odenen) AS Odeme_Top"
        ssq = ssq & " FROM " & KUL.tper & "takdetode INNER JOIN"
        ssq = ssq & " " & KUL.tper & "takdet ON " & KUL.tper & "takdetode.a_tur = " & KUL.tper & "takdet.a_tur AND " & KUL.tper & "takdetode.a_id = " & KUL.tper & "takdet.a_id AND "
        ssq = ssq & " " & KUL.tper & "takdetode.a_sira = " & KUL.tper & "takdet.a_sira"
        ssq = ssq & " WHERE(" & KUL.tper & "takdet.a_cari = " & Val(TextBox6.Tag) & ")"
        ssq = ssq & " GROUP BY " & KUL.tper & "takdetode.a_otarih"
        ssq = ssq & " HAVING (" & KUL.tper & "takdetode.a_otarih = N'" & TbTarih3.TarihUk & "')"
        ssq = ssq & " ORDER BY " & KUL.tper & "takdetode.a_otarih"
        tablo2 = SQL_TABLO(ssq, "T", False, False, False)

        odeme_top = NULD(tablo2, 0, "Odeme_Top")


        ' AD_SOY reformats the name and writes it back to Label5, so the change also stays on
        ' screen.
        Label5.Text = AD_SOY(Label5.Text)


        ' OpenMode.Output truncates OUT.TXT, so each print starts from an empty file.
        FileOpen(1, "OUT.TXT", OpenMode.Output)
        PrintLine(1, "")
        PrintLine(1, "")
        ' Firm name and contact line are centred in 79 columns, the width of the table rows below.
        PrintLine(1, TURK(Yasla(KUL.FIRAD, 79, "ORT"), 1))
        PrintLine(1, TURK(Yasla(KUL.FIRMA_Yetkili & " " & KUL.FIRMA_Telefon, 79, "ORT"), 1))

        PrintLine(1, "")
        PrintLine(1, "")
        PrintLine(1, TURK("Tarih         : " & TTAR.TARIH, 1))
        PrintLine(1, TURK("Müşteri Kodu  : " & TextBox6.Text, 1))
        PrintLine(1, TURK("Müşteri Adi   : " & Label5.Text, 1))

        PrintLine(1, "")

        PrintLine(1, TURK("Geçmiş Borcu       : ", 1) & Label16.Text)
        PrintLine(1, TURK("Tahsilat Tarihi    : ", 1) & TbTarih3.TextBox1.Text)
        PrintLine(1, TURK("Tahsilat Tutarı    : ", 1) & Format(odeme_top, "###,###.00"))


        PrintLine(1, "")

        ' Column widths 5, 11, 13, 12, 13 and 13, each followed by one space, line up with the
        ' dashed rule.
        PrintLine(1, TURK("Sıra  Vade Tarihi         Borcu Ödedigi Tar.        Ödenen         Kalan", 1))
        PrintLine(1, TURK("----- ----------- ------------- ------------ ------------- -------------", 1))

        Dim satir_tur As String
        Dim i As Long
        For i = 0 To tablo_tahsilatlar.Rows.Count - 1

            satir_tur = ""
            ' Rows are numbered from the zero-based table index, so the first row prints as 0.
            ' Str(0) gives " 0" and Trim removes the space.
            satir_tur = Yasla(Trim(Str(i)), 5, "SAG") & " "
            satir_tur = satir_tur & Yasla(NULA(tablo_tahsilatlar, i, "a_ttarih"), 11, "SOL") & " "

            ' An instalment with nothing paid leaves the payment date and paid columns blank.
            ' "###,###.00" renders 1234.5 as 1,234.50 with the current culture's separators, and
            ' zero as .00.
            If NULD(tablo_tahsilatlar, i, "a_odenen") = 0 Then
                satir_tur = satir_tur & Yasla(Format(NULD(tablo_tahsilatlar, i, "a_borcu"), "###,###.00"), 13, "SAG") & " "
                satir_tur = satir_tur & Yasla(" ", 12, "SOL") & " "
                satir_tur = satir_tur & Yasla(" ", 13, "SAG") & " "
                satir_tur = satir_tur & Yasla(Format(NULD(tablo_tahsilatlar, i, "a_kalan"), "###,###.00"), 13, "SAG") & " TL"
            Else
                satir_tur = satir_tur & Yasla(Format(NULD(tablo_tahsilatlar, i, "a_borcu"), "###,###.00"), 13, "SAG") & " "
                satir_tur = satir_tur & Yasla(NULA(tablo_tahsilatlar, i, "a_otarih"), 12, "SOL") & " "
                satir_tur = satir_tur & Yasla(Format(NULD(tablo_tahsilatlar, i, "a_odenen"), "###,###.00"), 13, "SAG") & " "
                satir_tur = satir_tur & Yasla(Format(NULD(tablo_tahsilatlar, i, "a_kalan"), "###,###.00"), 13, "SAG") & " TL"
            End If

            PrintLine(1, TURK(satir_tur, 1))

            ' Running sums for the totals line printed under the table.
            onceki_borc = onceki_borc + NULD(tablo_tahsilatlar, i, "a_borcu")
            onceki_tutar = onceki_tutar + NULD(tablo_tahsilatlar, i, "a_odenen")
            onceki_kalan = onceki_kalan + NULD(tablo_tahsilatlar, i, "a_kalan")
        Next
        PrintLine(1, "")


        PrintLine(1, "----- ----------- ------------- ------------ ------------- -------------")
        satir_tur = ""
        satir_tur = Yasla(" ", 5, "SAG") & " "
        satir_tur = satir_tur & Yasla(" ", 11, "SOL") & " "
        satir_tur = satir_tur & Yasla(Format(onceki_borc, "###,###.00"), 13, "SAG") & " "
        satir_tur = satir_tur & Yasla(" ", 12, "SOL") & " "
        satir_tur = satir_tur & Yasla(Format(onceki_tutar, "###,###.00"), 13, "SAG") & " "
        satir_tur = satir_tur & Yasla(Format(onceki_kalan, "###,###.00"), 13, "SAG")
        PrintLine(1, TURK(satir_tur, 1))

        PrintLine(1, "")

        PrintLine(1, TURK("Tahsilatı Yapan : ", 1) & TURK(KUL.ADI, 1))
        ' Depending on the printer setting, the page ends with a form feed (Chr 12) or is padded
        ' with 13 blank lines.
        If KUL.PRM_prnson = XL_Evet Then
            PrintLine(1, Chr(12))
        Else

            For i = 1 To 13
                PrintLine(1, TURK("", 1))
            Next
        End If


        ' The file is closed before the batch runs, so yaz.bat reads the complete text.
        FileClose(1)
        ' Shell does not wait by default, so the method returns while yaz.bat runs in a hidden
        ' window.
        Shell("yaz.bat OUT.TXT", AppWinStyle.Hide)
        Exit Sub

    End Sub


End Class
