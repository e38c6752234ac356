' Spreads one entered payment amount over the open installment rows of the account whose id is in
' TextBox6.Tag, earliest due date first, and books each share. For every installment it reaches,
' Button6_Click_1 inserts a row in the takdetode table, updates that installment's paid and
' remaining amounts in takdet, then creates a cash or bank voucher and writes the voucher id back
' onto the new takdetode row. ComboBox1's text, compared with the dictionary words for "Kasa" and
' "Banka", selects both the payment type code and the voucher kind at every step. The remaining
' handlers open a small panel from Label16 that turns a percentage typed in TextBox3 into an
' amount in TextBox4 and move focus forward on Enter.
Imports eyaz
Imports eyaz.eyazdll4
Partial Public Class TAKSIT_ODE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks the open installments in due-date order and consumes the amount in Tsayi1 until it
    ''' runs out. Each installment either takes its whole remaining balance or only what is left of
    ''' the payment, which ends the loop. The list is reloaded with TAKSIT_ODE_oku and Tsayi1 is
    ''' cleared on each exit path, so the grid reflects the new balances.
    ''' </summary>
    Private Sub Button6_Click_1(sender As System.Object, e As System.EventArgs) Handles Button6.Click

        Dim ODK_NO_TABLO As New DataTable
        Dim VARSAYILAN_HESAP, SQL As String
        Dim ODENEN, KALAN As Double
        Dim TER_TUR, TER_ID, TER_SIRA As Long
        Dim A_DEKONT As Long
        Dim SIRA As Long
        Dim Cll_Takdetode As New DataTable
        Dim Cmd_Takdetode As New eyazdll4.TERS_ISLEM
        Dim Yeni_Dekont_ID As Long = 0

        ' ODENEN holds the amount still to distribute; it shrinks as installments are settled, and
        ' reaching zero stops further bookings.
        ODENEN = Tsayi1.D_Deger

        ' A zero TextBox11.Tag means no cash box or bank account is selected; the warning names
        ' whichever kind ComboBox1 shows. If ComboBox1 shows neither word, the check lets the
        ' click continue.
        If Val(TextBox11.Tag) = 0 Then
            If ComboBox1.Text = Sozlukde_Bul("Kasa", L_LISAN) Then
                SORU("Uyarı", "Lütfen bir kasa seçiniz.", "T")
                TextBox11.Focus()
                Exit Sub
            ElseIf ComboBox1.Text = Sozlukde_Bul("Banka", L_LISAN) Then
                SORU("Uyarı", "Lütfen bir banka seçiniz.", "T")
                TextBox11.Focus()
                Exit Sub
            End If
        End If

        ' Zero or negative amounts are rejected before any database work.
        If ODENEN <= 0 Then
            SORU("Uyarı", "Dikkat ödeme tutarı 0 olamaz.", "T")
            Tsayi1.Focus()
            Exit Sub
        End If

        VARSAYILAN_HESAP = ""
        ' Only rows with a positive a_kalan are read, sorted by a_ttarih ascending, so the oldest
        ' due installment is paid first.
        VARSAYILAN_HESAP = " SELECT a_tur, a_id, a_sira, a_cari, a_tbtarih, a_gun, a_ttarih, a_borcu, a_otarih, a_odenen, a_odetur, a_kalan, a_ack, a_fisno"
        VARSAYILAN_HESAP = VARSAYILAN_HESAP & " FROM " & KUL.tper & "takdet"
        VARSAYILAN_HESAP = VARSAYILAN_HESAP & " WHERE a_cari = " & Val(TextBox6.Tag) & " AND a_kalan > " & 0 & ""
        VARSAYILAN_HESAP = VARSAYILAN_HESAP & " ORDER BY a_ttarih ASC"
        ODK_NO_TABLO = SQL_TABLO(VARSAYILAN_HESAP)
        ' Example: a payment of 250 against balances of 100 and 200. The first row is settled in
        ' full and ODENEN drops to 150. The second row takes the partial branch, records 150, is
        ' left with 50, and the method exits. If the payment exceeds the sum of all balances, the
        ' loop simply ends and the leftover is not booked anywhere.
        For A_DEKONT = 0 To ODK_NO_TABLO.Rows.Count - 1

            ' ODENEN can already be 0 here when an earlier installment consumed the payment
            ' exactly, for example 100 against a balance of 100. The Else branch then only
            ' refreshes and exits.
            If ODENEN > 0 Then
                KALAN = NULD(ODK_NO_TABLO, A_DEKONT, "a_kalan")
                ' Full-settlement branch: the payment covers this installment's whole balance, so
                ' KALAN, the amount booked for this row, is the row's a_kalan.
                If ODENEN >= KALAN Then
                    ODENEN = ODENEN - KALAN

                    ' These three columns together identify one installment row. They key every
                    ' later update of takdet and takdetode.
                    TER_TUR = NULN(ODK_NO_TABLO, A_DEKONT, "a_tur")
                    TER_ID = NULN(ODK_NO_TABLO, A_DEKONT, "a_id")
                    TER_SIRA = NULN(ODK_NO_TABLO, A_DEKONT, "a_sira")

                    ' The next payment sequence number for this installment is one more than the
                    ' highest a_osira already stored for it.
                    VARSAYILAN_HESAP = "SELECT MAX(a_osira) + 1 AS sira"
                    VARSAYILAN_HESAP &= " FROM " & KUL.tper & "takdetode "
                    VARSAYILAN_HESAP &= " WHERE (a_tur = " & TER_TUR & ") AND (a_id = " & TER_ID & ") AND (a_sira = " & TER_SIRA & ")"

                    Cll_Takdetode = SQL_TABLO(VARSAYILAN_HESAP)

                    SIRA = NULN(Cll_Takdetode, 0, "sira")
                    ' A zero result is raised to 1, so the first payment row of an installment is
                    ' numbered 1.
                    If SIRA = 0 Then
                        SIRA = 1
                    End If

                    VARSAYILAN_HESAP = ""
                    ' a_tutar gets the installment's a_borcu, a_odenen gets the amount paid now
                    ' (KALAN), and a_ttarih is converted with TTAR.TR2UK before being placed in
                    ' the literal.
                    VARSAYILAN_HESAP = "INSERT INTO " & KUL.tper & "takdetode"
                    VARSAYILAN_HESAP = VARSAYILAN_HESAP & " (a_tur, a_id, a_sira, a_osira, a_tutar, a_ttarih, a_otarih, a_odenen, a_odetur, a_ack)"
                    VARSAYILAN_HESAP = VARSAYILAN_HESAP & " VALUES (" & TER_TUR & ","
                    VARSAYILAN_HESAP = VARSAYILAN_HESAP & " " & TER_ID & ", "
                    VARSAYILAN_HESAP = VARSAYILAN_HESAP & " " & TER_SIRA & ", "
                    VARSAYILAN_HESAP = VARSAYILAN_HESAP & " " & SIRA & ", "
                    VARSAYILAN_HESAP = VARSAYILAN_HESAP & " " & NULD(ODK_NO_TABLO, A_DEKONT, "a_borcu") & ","
                    VARSAYILAN_HESAP = VARSAYILAN_HESAP & " N'" & TTAR.TR2UK(NULA(ODK_NO_TABLO, A_DEKONT, "a_ttarih")) & "',"
                    VARSAYILAN_HESAP = VARSAYILAN_HESAP & " N'" & TbTarih3.TarihUk & "',"
                    VARSAYILAN_HESAP = VARSAYILAN_HESAP & " " & KALAN & ","
                    ' 'N' is written for the cash choice and 'B' for the bank choice. The same
                    ' rule is repeated in the takdet update below.
                    If ComboBox1.Text = Sozlukde_Bul("Kasa", L_LISAN) Then
                        VARSAYILAN_HESAP = VARSAYILAN_HESAP & " N'N',"
                    ElseIf ComboBox1.Text = Sozlukde_Bul("Banka", L_LISAN) Then
                        VARSAYILAN_HESAP = VARSAYILAN_HESAP & " N'B',"
                    End If
                    VARSAYILAN_HESAP = VARSAYILAN_HESAP & " N'" & "')"

                    ' The takdet update and the voucher run only when this insert reports success.
                    ' Each later step is likewise gated on the one before it.
                    If SQL_KOS(VARSAYILAN_HESAP) Then

                        SQL = ""
                        SQL = " Update " & KUL.tper & "takdet"
                        SQL = SQL & " SET "
                        ' When fully settled, a_odenen is set to a_borcu rather than added to the
                        ' previous a_odenen, and a_kalan is set to 0.
                        SQL = SQL & " a_otarih = N'" & TbTarih3.TarihUk & "', "
                        SQL = SQL & " a_odenen = " & NULD(ODK_NO_TABLO, A_DEKONT, "a_borcu") & ", "
                        If ComboBox1.Text = Sozlukde_Bul("Kasa", L_LISAN) Then
                            SQL = SQL & "a_odetur= N'N',"
                        ElseIf ComboBox1.Text = Sozlukde_Bul("Banka", L_LISAN) Then
                            SQL = SQL & "a_odetur= N'B',"
                        End If
                        SQL = SQL & " a_kalan = " & 0 & ", "
                        SQL = SQL & " a_ack =  N'" & "',"
                        ' a_fisno keeps the sequence number of the payment row just inserted,
                        ' which ties the installment to its latest payment.
                        SQL = SQL & " a_fisno =  " & SIRA & ""

                        SQL = SQL & " WHERE (a_tur = " & TER_TUR & ") AND (a_id = " & TER_ID & ") AND (a_sira = " & TER_SIRA & ")"

                        If SQL_KOS(SQL) Then

                            ' A cash voucher is created only for the cash choice with a selected
                            ' box. The cari id is used both as the account and as the reference
                            ' id.
                            If ComboBox1.Text = Sozlukde_Bul("Kasa", L_LISAN) Then
                                If Val(TextBox11.Tag) <> 0 Then
                                    Dim Kasadan_Tediye As New XKasa_Dekontlari

                                    Kasadan_Tediye.V01_Cari_Id = Val(TextBox6.Tag)
                                    Kasadan_Tediye.V01_Kasa_Id = Val(TextBox11.Tag)
                                    Kasadan_Tediye.V02_IslemNosu = ""
                                    Kasadan_Tediye.V03_BelgeNosu = ""
                                    Kasadan_Tediye.V04_RefId = Val(TextBox6.Tag)
                                    Kasadan_Tediye.V05_Tarihi = TbTarih3.TextBox1.Text
                                    Kasadan_Tediye.V05_VadeTarihi = TbTarih3.TextBox1.Text
                                    ' The description joins TextBox6's text, Label5's text and the
                                    ' installment due date formatted by TTAR.KTAR.
                                    Kasadan_Tediye.V06_Aciklama = TextBox6.Text & " Nolu " & Label5.Text & " " & TTAR.KTAR(NULA(ODK_NO_TABLO, A_DEKONT, "a_ttarih")) & " Tar.Taksit Öde."
                                    ' The voucher amount equals the amount booked for this row.
                                    ' With currency id 0 and rate 1, the currency amount is the
                                    ' same figure.
                                    Kasadan_Tediye.V07_Tutar = KALAN
                                    Kasadan_Tediye.V08_IslemYeri = "TAKSIT"
                                    Kasadan_Tediye.V09_YerTur = 0
                                    Kasadan_Tediye.V10_YerId = 0
                                    Kasadan_Tediye.V11_Dovid = 0
                                    Kasadan_Tediye.V12_Dovkur = 1
                                    Kasadan_Tediye.V13_Dovtut = KALAN
                                    Kasadan_Tediye.V14_MasMer = 0
                                    Kasadan_Tediye.V14_MasYer = 0
                                    Kasadan_Tediye.V15_SubeId = 0

                                    ' Dekont_Ekle receives the code 29 and returns the new voucher
                                    ' id. A zero return is treated as no voucher, so no link is
                                    ' written.
                                    Yeni_Dekont_ID = Kasadan_Tediye.Dekont_Ekle(29)
                                    If Yeni_Dekont_ID <> 0 Then
                                        SQL = ""
                                        SQL = "Update " & KUL.tper & "takdetode"
                                        ' The same code passed to Dekont_Ekle goes into a_otur,
                                        ' with the voucher id in a_oid. The filter includes
                                        ' a_osira, so only the payment row inserted above is
                                        ' touched.
                                        SQL = SQL & " SET a_otur = 29, a_oid = " & Yeni_Dekont_ID & ""
                                        SQL = SQL & " WHERE (a_tur = " & TER_TUR & ") AND (a_id = " & TER_ID & ") AND (a_sira = " & TER_SIRA & ") AND (a_osira = " & SIRA & ")"
                                        If SQL_KOS(SQL) Then
                                        End If
                                    End If
                                End If
                            End If

                            ' The bank path mirrors the cash path but builds an XBanka_Dekontlari
                            ' and uses code 65.
                            If ComboBox1.Text = Sozlukde_Bul("Banka", L_LISAN) Then
                                If Val(TextBox11.Tag) <> 0 Then
                                    Dim Bankadan_Tediye As New XBanka_Dekontlari

                                    Bankadan_Tediye.V01_Cari_Id = Val(TextBox6.Tag)
                                    Bankadan_Tediye.V01_Banka_Id = Val(TextBox11.Tag)
                                    Bankadan_Tediye.V02_IslemNosu = ""
                                    Bankadan_Tediye.V03_BelgeNosu = ""
                                    Bankadan_Tediye.V04_RefId = Val(TextBox6.Tag)
                                    Bankadan_Tediye.V05_Tarihi = TbTarih3.TextBox1.Text
                                    Bankadan_Tediye.V05_VadeTarihi = TbTarih3.TextBox1.Text
                                    Bankadan_Tediye.V06_Aciklama = TextBox6.Text & " Nolu " & Label5.Text & " " & TTAR.KTAR(NULA(ODK_NO_TABLO, A_DEKONT, "a_ttarih")) & " Tar.Taksit Öde."
                                    Bankadan_Tediye.V07_Tutar = KALAN
                                    Bankadan_Tediye.V08_IslemYeri = "TAKSIT"
                                    Bankadan_Tediye.V09_YerTur = 0
                                    Bankadan_Tediye.V10_YerId = 0
                                    Bankadan_Tediye.V11_Dovid = 0
                                    Bankadan_Tediye.V12_Dovkur = 1
                                    Bankadan_Tediye.V13_Dovtut = KALAN
                                    Bankadan_Tediye.V14_MasMer = 0
                                    Bankadan_Tediye.V14_MasYer = 0
                                    Bankadan_Tediye.V15_SubeId = 0
                                    ' Bank vouchers also carry the withdrawal type "Tek" and one
                                    ' installment, which the cash voucher has no fields for.
                                    Bankadan_Tediye.V16_Cekim_Turu = "Tek"
                                    Bankadan_Tediye.V17_Cekim_Taksit = 1

                                    ' As with cash, a nonzero id is required before it is stored
                                    ' on the payment row with a_otur = 65.
                                    Yeni_Dekont_ID = Bankadan_Tediye.Dekont_Ekle(65)
                                    If Yeni_Dekont_ID <> 0 Then
                                        SQL = ""
                                        SQL = "Update " & KUL.tper & "takdetode"
                                        SQL = SQL & " SET a_otur = 65, a_oid = " & Yeni_Dekont_ID & ""
                                        SQL = SQL & " WHERE (a_tur = " & TER_TUR & ") AND (a_id = " & TER_ID & ") AND (a_sira = " & TER_SIRA & ") AND (a_osira = " & SIRA & ")"
                                        If SQL_KOS(SQL) Then
                                        End If
                                    End If
                                End If
                            End If

                        End If

                    End If

                Else

                    ' Partial branch: the rest of the payment is less than this installment's
                    ' balance, so all of it is booked here and ODENEN becomes 0.
                    KALAN = ODENEN
                    ODENEN = 0

                    TER_TUR = NULN(ODK_NO_TABLO, A_DEKONT, "a_tur")
                    TER_ID = NULN(ODK_NO_TABLO, A_DEKONT, "a_id")
                    TER_SIRA = NULN(ODK_NO_TABLO, A_DEKONT, "a_sira")

                    VARSAYILAN_HESAP = "SELECT MAX(a_osira) + 1 AS sira"
                    VARSAYILAN_HESAP &= " FROM " & KUL.tper & "takdetode "
                    VARSAYILAN_HESAP &= " WHERE (a_tur = " & TER_TUR & ") AND (a_id = " & TER_ID & ") AND (a_sira = " & TER_SIRA & ")"

                    Cll_Takdetode = SQL_TABLO(VARSAYILAN_HESAP)

                    SIRA = NULN(Cll_Takdetode, 0, "sira")
                    If SIRA = 0 Then
                        SIRA = 1
                    End If

                    VARSAYILAN_HESAP = ""
                    VARSAYILAN_HESAP = "INSERT INTO " & KUL.tper & "takdetode"
                    VARSAYILAN_HESAP = VARSAYILAN_HESAP & " (a_tur, a_id, a_sira, a_osira, a_tutar, a_ttarih, a_otarih, a_odenen, a_odetur, a_ack)"
                    VARSAYILAN_HESAP = VARSAYILAN_HESAP & " VALUES (" & TER_TUR & ","
                    VARSAYILAN_HESAP = VARSAYILAN_HESAP & " " & TER_ID & ", "
                    VARSAYILAN_HESAP = VARSAYILAN_HESAP & " " & TER_SIRA & ", "
                    VARSAYILAN_HESAP = VARSAYILAN_HESAP & " " & SIRA & ", "
                    VARSAYILAN_HESAP = VARSAYILAN_HESAP & " " & NULD(ODK_NO_TABLO, A_DEKONT, "a_borcu") & ","
                    VARSAYILAN_HESAP = VARSAYILAN_HESAP & " N'" & TTAR.TR2UK(NULA(ODK_NO_TABLO, A_DEKONT, "a_ttarih")) & "',"
                    VARSAYILAN_HESAP = VARSAYILAN_HESAP & " N'" & TbTarih3.TarihUk & "',"
                    VARSAYILAN_HESAP = VARSAYILAN_HESAP & " " & KALAN & ","
                    ' Here any choice other than the bank word falls back to 'N'.
                    If ComboBox1.Text = Sozlukde_Bul("Banka", L_LISAN) Then
                        VARSAYILAN_HESAP = VARSAYILAN_HESAP & " N'B',"
                    Else
                        VARSAYILAN_HESAP = VARSAYILAN_HESAP & " N'N',"
                    End If
                    VARSAYILAN_HESAP = VARSAYILAN_HESAP & " N'" & "')"

                    If SQL_KOS(VARSAYILAN_HESAP) Then

                        SQL = ""
                        SQL = " Update " & KUL.tper & "takdet"
                        SQL = SQL & " SET "
                        SQL = SQL & " a_otarih = N'" & TbTarih3.TarihUk & "', "
                        ' Unlike the full branch, a_odenen adds KALAN to the stored a_odenen, and
                        ' a_kalan subtracts it. Example: a balance of 200 with 0 paid, paying 150,
                        ' gives a_odenen 150 and a_kalan 50.
                        SQL = SQL & " a_odenen = " & NULD(ODK_NO_TABLO, A_DEKONT, "a_odenen") + KALAN & ", "
                        If ComboBox1.Text = Sozlukde_Bul("Banka", L_LISAN) Then
                            SQL = SQL & " a_odetur = N'B', "
                        Else
                            SQL = SQL & " a_odetur = N'N', "
                        End If
                        SQL = SQL & " a_kalan = " & NULD(ODK_NO_TABLO, A_DEKONT, "a_kalan") - KALAN & ", "
                        SQL = SQL & " a_ack =  N'" & "',"
                        SQL = SQL & " a_fisno =  " & SIRA & ""

                        SQL = SQL & " WHERE (a_tur = " & TER_TUR & ") AND (a_id = " & TER_ID & ") AND (a_sira = " & TER_SIRA & ")"

                        If SQL_KOS(SQL) Then

                            ' In this branch the cash voucher is built whenever the cash word is
                            ' chosen, using TextBox11.Tag as the box id. The early validation has
                            ' already ensured a nonzero tag.
                            If ComboBox1.Text = Sozlukde_Bul("Kasa", L_LISAN) Then
                                Dim Kasadan_Tediye As New XKasa_Dekontlari

                                Kasadan_Tediye.V01_Cari_Id = Val(TextBox6.Tag)
                                Kasadan_Tediye.V01_Kasa_Id = Val(TextBox11.Tag)
                                Kasadan_Tediye.V02_IslemNosu = ""
                                Kasadan_Tediye.V03_BelgeNosu = ""
                                Kasadan_Tediye.V04_RefId = Val(TextBox6.Tag)
                                Kasadan_Tediye.V05_Tarihi = TbTarih3.TextBox1.Text
                                Kasadan_Tediye.V05_VadeTarihi = TbTarih3.TextBox1.Text
                                Kasadan_Tediye.V06_Aciklama = TextBox6.Text & " Nolu " & Label5.Text & " " & TTAR.KTAR(NULA(ODK_NO_TABLO, A_DEKONT, "a_ttarih")) & " Tar.Taksit Öde."
                                Kasadan_Tediye.V07_Tutar = KALAN
                                Kasadan_Tediye.V08_IslemYeri = "TAKSIT"
                                Kasadan_Tediye.V09_YerTur = 0
                                Kasadan_Tediye.V10_YerId = 0
                                Kasadan_Tediye.V11_Dovid = 0
                                Kasadan_Tediye.V12_Dovkur = 1
                                Kasadan_Tediye.V13_Dovtut = KALAN
                                Kasadan_Tediye.V14_MasMer = 0
                                Kasadan_Tediye.V14_MasYer = 0
                                Kasadan_Tediye.V15_SubeId = 0

                                Yeni_Dekont_ID = Kasadan_Tediye.Dekont_Ekle(29)
                                If Yeni_Dekont_ID <> 0 Then
                                    SQL = ""
                                    SQL = "Update " & KUL.tper & "takdetode"
                                    SQL = SQL & " SET a_otur = 29, a_oid = " & Yeni_Dekont_ID & ""
                                    SQL = SQL & " WHERE (a_tur = " & TER_TUR & ") AND (a_id = " & TER_ID & ") AND (a_sira = " & TER_SIRA & ") AND (a_osira = " & SIRA & ")"
                                    If SQL_KOS(SQL) Then
                                    End If
                                End If
                            End If

                            ' The bank voucher in the partial branch uses the same field values
                            ' and code 65 as in the full branch.
                            If ComboBox1.Text = Sozlukde_Bul("Banka", L_LISAN) Then
                                If Val(TextBox11.Tag) <> 0 Then
                                    Dim Bankadan_Tediye As New XBanka_Dekontlari

                                    Bankadan_Tediye.V01_Cari_Id = Val(TextBox6.Tag)
                                    Bankadan_Tediye.V01_Banka_Id = Val(TextBox11.Tag)
                                    Bankadan_Tediye.V02_IslemNosu = ""
                                    Bankadan_Tediye.V03_BelgeNosu = ""
                                    Bankadan_Tediye.V04_RefId = Val(TextBox6.Tag)
                                    Bankadan_Tediye.V05_Tarihi = TbTarih3.TextBox1.Text
                                    Bankadan_Tediye.V05_VadeTarihi = TbTarih3.TextBox1.Text
                                    Bankadan_Tediye.V06_Aciklama = TextBox6.Text & " Nolu " & Label5.Text & " " & TTAR.KTAR(NULA(ODK_NO_TABLO, A_DEKONT, "a_ttarih")) & " Tar.Taksit Öde."
                                    Bankadan_Tediye.V07_Tutar = KALAN
                                    Bankadan_Tediye.V08_IslemYeri = "TAKSIT"
                                    Bankadan_Tediye.V09_YerTur = 0
                                    Bankadan_Tediye.V10_YerId = 0
                                    Bankadan_Tediye.V11_Dovid = 0
                                    Bankadan_Tediye.V12_Dovkur = 1
                                    Bankadan_Tediye.V13_Dovtut = KALAN
                                    Bankadan_Tediye.V14_MasMer = 0
                                    Bankadan_Tediye.V14_MasYer = 0
                                    Bankadan_Tediye.V15_SubeId = 0
                                    Bankadan_Tediye.V16_Cekim_Turu = "Tek"
                                    Bankadan_Tediye.V17_Cekim_Taksit = 1

                                    Yeni_Dekont_ID = Bankadan_Tediye.Dekont_Ekle(65)
                                    If Yeni_Dekont_ID <> 0 Then
                                        SQL = ""
                                        SQL = "Update " & KUL.tper & "takdetode"
                                        SQL = SQL & " SET a_otur = 65, a_oid = " & Yeni_Dekont_ID & ""
                                        SQL = SQL & " WHERE (a_tur = " & TER_TUR & ") AND (a_id = " & TER_ID & ") AND (a_sira = " & TER_SIRA & ") AND (a_osira = " & SIRA & ")"
                                        If SQL_KOS(SQL) Then
                                        End If
                                    End If
                                End If
                            End If

                        End If

                    End If

                    ' The partial branch always ends the payment run. The list is reloaded and the
                    ' amount field is emptied, so a second click cannot reapply the same figure.
                    Call TAKSIT_ODE_oku()
                    Tsayi1.TextBox1.Text = ""
                    Exit Sub

                End If
            Else

                ' Reached when earlier rows used up the payment exactly. Exiting here avoids
                ' looping over the remaining rows.
                Call TAKSIT_ODE_oku()
                Tsayi1.TextBox1.Text = ""
                Exit Sub

            End If
        Next A_DEKONT

        ' Reached when every open row was settled in full and payment may remain, or when there
        ' were no open rows at all.
        Call TAKSIT_ODE_oku()
        Tsayi1.TextBox1.Text = ""
    End Sub

    ''' <summary>
    ''' Opens the percentage panel for the amount shown in Label16. If V_SIL of the label yields a
    ''' zero value, nothing is shown.
    ''' </summary>
    Private Sub Label16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label16.Click
        If Val(V_SIL(Label16.Text)) = 0 Then Exit Sub

        ' Label21 keeps a copy of the base amount, so the percentage calculation does not depend
        ' on Label16 changing later.
        Label21.Text = Label16.Text

        ' The 296-pixel box is placed flush with the right edge of Panel4 and brought to the front
        ' so it sits over the other controls.
        GroupBox2.Size = New System.Drawing.Size(296, 154)
        GroupBox2.Location = New Point(Panel4.Width - 296, 0)
        GroupBox2.Visible = True
        GroupBox2.BringToFront()
        TextBox3.Focus()
    End Sub
    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged

    End Sub
    Private Sub TextBox3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        ' Enter (character 13) is marked handled so the text box does not process it further, and
        ' focus moves on to the amount box.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            TextBox4.Focus()
        End If
    End Sub
    Private Sub TextBox3_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.LostFocus
        ' Computes the percentage of the base amount when focus leaves. Example: a base of 1000
        ' and 15 typed gives 1000 * 15 / 100 = 150 in TextBox4. Non-numeric input reads as 0
        ' through Val.
        TextBox4.Text = Val(V_SIL(Label21.Text)) * Val(TextBox3.Text) / 100
    End Sub
    Private Sub TextBox4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged

    End Sub
    Private Sub TextBox4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        ' Enter in the amount box moves focus to Button8, completing the TextBox3 to TextBox4 to
        ' Button8 keyboard path.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Button8.Focus()
        End If
    End Sub
End Class
