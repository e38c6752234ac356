' Switches the form's interface language and controls whether a shift (vardiya) can be opened or
' closed. Dil_Secimi takes the choice from ComboBox3, sets the visible labels, the title and the
' flag image, then stores a language key in L_LISAN for Lisan_Yukle. The shift buttons look up the
' row for the current VARDIYAID and act on its a_durum and a_uid: they warn, or open the VardiyaAc
' or VardiyaKapat dialog. VardiyaDurumKontrol matches the id saved in vardiya.dat against the
' database and the logged-in user, and sets the shared VARDIYAID and EVARDIYAID values.
Imports eyaz.eyazdll4

Partial Public Class Ana
    Inherits System.Windows.Forms.Form

#Region "Dil Secimi"
    ''' <summary>
    ''' Branches on ComboBox3.Text. Text that matches no Case changes nothing here, but Lisan_Yukle
    ''' still runs with whatever L_LISAN already held.
    ''' </summary>
    Private Sub Dil_Secimi(ByVal Dil As String)
        Select Case ComboBox3.Text
            Case "Türkçe"
                ' L_LISAN holds the language key that Lisan_Yukle reads at the end of this method.
                L_LISAN = "a_turkce"
                ' This title uses Application.ProductVersion, while every other language builds
                ' its title with PVersiyon().
                Me.Text = "TelneVik (" & Application.ProductVersion & ") "
                Label6.Text = "Hızlı Satış"
                Label5.Text = "Onayla"
                Label7.Text = "Tahsilat"
                Label8.Text = "Ödeme"
                Label9.Text = "Raporlar"
                Label10.Text = "Tanımlar"
                Label11.Text = "Caller ID"
                Label12.Text = "Çıkış"
                Label2.Text = "Kullanıcı Kodu"
                Label3.Text = "Kullancı Şifresi"
                Label4.Text = "Dil Seçimi"

                ' Flag indexes are Turkish 5, Azeri 0, English 3, German 1, French 2, Russian 4
                ' and Arabic 6, so ımageList1 needs at least seven images.
                dil_bayrak.Image = ımageList1.Images.Item(5)

            Case "Türkçe AZ"
                L_LISAN = "a_azeri"
                Me.Text = "TelneVik (" & PVersiyon() & ")"
                Label6.Text = "Sürətli Satış"
                Label5.Text = "Təsdiq"
                Label7.Text = "ödənişi"
                Label8.Text = "Ödəmə"
                Label9.Text = "Hesabatlar"
                Label10.Text = "Açıqlama"
                Label11.Text = "Caller ID"
                Label12.Text = "Çıxış"
                Label2.Text = "İstifadəçi Kodu"
                Label3.Text = "İstifadəçi Şifrəsi"
                Label4.Text = "Dil Seçimi"

                dil_bayrak.Image = ımageList1.Images.Item(0)


            Case "English"
                L_LISAN = "a_english"
                Me.Text = "TalriNo TelneVik (" & PVersiyon() & ")"
                Label6.Text = "Quick Sale"
                Label7.Text = "Collection"
                Label8.Text = "Payment"
                Label9.Text = "Reports"
                Label10.Text = "Definitions"
                Label11.Text = "Caller ID"
                Label12.Text = "Exit"
                Label5.Text = "Confirm"
                Label2.Text = "User Code"
                Label3.Text = "User Password"
                Label4.Text = "Select Language"

                dil_bayrak.Image = ımageList1.Images.Item(3)

            Case "German"
                L_LISAN = "a_german"
                Me.Text = "TelneVik (" & PVersiyon() & ")"
                Label6.Text = "Schnelle Verkäufe"
                Label7.Text = "Sammel-"
                Label8.Text = "Bezahlung"
                Label9.Text = "Berichte"
                Label10.Text = "Definitionen"
                Label11.Text = "Caller ID"
                Label12.Text = "Exit"
                Label5.Text = "Bestätigen"
                Label2.Text = "Benutzercode"
                Label3.Text = "Benutzerpasswort"
                Label4.Text = "Sprache auswählen"

                dil_bayrak.Image = ımageList1.Images.Item(1)

            Case "French"
                L_LISAN = "a_french"
                Me.Text = "TelneVik (" & PVersiyon() & ")"
                Label6.Text = "Vente rapide"
                Label7.Text = "Collection"
                Label8.Text = "paiement"
                Label9.Text = "Rapports"
                Label10.Text = "Définitions"
                Label11.Text = "Identification de l'appelant"
                Label12.Text = "Quitter "
                Label5.Text = "Confirmer"
                Label2.Text = "Code d'utilisateur"
                Label3.Text = "Mot de passe utilisateur"
                Label4.Text = "Sélectionnez la langue"
                dil_bayrak.Image = ımageList1.Images.Item(2)

            Case "Russian"
                L_LISAN = "a_russian"
                Me.Text = "TelneVik (" & PVersiyon() & ")"
                Label6.Text = "быстрой продажи"
                Label7.Text = "Коллекция "
                Label8.Text = "Назначение платежа"
                Label9.Text = "Отчеты"
                Label10.Text = "Определения"
                Label11.Text = "определитель номера"
                Label12.Text = "Выход"
                Label5.Text = "Подтвердить"
                Label2.Text = "Код пользователя"
                Label3.Text = "Пароль пользователя"
                Label4.Text = "Выбрать язык"
                dil_bayrak.Image = ımageList1.Images.Item(4)

            Case "Arapça"
                Me.Text = "TelneVik (" & PVersiyon() & ")"
                L_LISAN = "a_arapca"
                Label6.Text = "بيع سريعة"
                Label7.Text = "كوكتيل"
                Label8.Text = "الدفع"
                Label9.Text = "تقارير"
                Label10.Text = "التعاريف "
                Label11.Text = "إظهار رقم المتصل"
                Label12.Text = "خروج"
                Label5.Text = "تأكيد"
                Label2.Text = "كود المستخدم"
                Label3.Text = "كلمة مرور المستخدم"
                Label4.Text = "اختر اللغة"
                dil_bayrak.Image = ımageList1.Images.Item(6)

        End Select
        ' Runs after the Select so it picks up the L_LISAN set by the matched Case.
        Lisan_Yukle("TelneVik", Me)
    End Sub
#End Region

    ''' <summary>
    ''' Double-clicking the flag opens an A_SOZLUK form modelessly.
    ''' </summary>
    Private Sub dil_bayrak_DoubleClick(sender As Object, e As EventArgs) Handles dil_bayrak.DoubleClick
        Dim g As New eyaz.A_SOZLUK
        g.Show()
    End Sub

    ''' <summary>
    ''' Reads the row for the current VARDIYAID through L_SQL. Status "A" with a nonzero a_uid means
    ''' a user already holds the shift, so it only warns. Status "A" with a_uid 0 takes that row's
    ''' ids and opens the dialog in "Yeni" mode. Any other status goes to VardiyaDurumKontrol.
    ''' </summary>
    Private Sub Btn_VardiyaAc_Click(sender As Object, e As EventArgs) Handles Btn_VardiyaAc.Click
        Dim DT As New DataTable
        Dim VT_SQL As String
        VT_SQL = ""
        VT_SQL = "SELECT a_durum ,a_id, a_eid, a_uid"

        ' The table name is KUL.tfrm followed by "vardiya", and VARDIYAID is placed into the WHERE
        ' clause as a plain number.
        VT_SQL &= " FROM " & KUL.tfrm & "vardiya"
        VT_SQL &= " WHERE a_id=" & VARDIYAID
        DT = SQL_TABLO(L_SQL, VT_SQL, "T", False, False, False)
        If NULA(DT, 0, "a_durum") = "A" Then
            If NULD(DT, 0, "a_uid") <> 0 Then
                MKUTU("Aktif Bir Vardiya Kaydınız Bulunmaktadır", "T", "Uyarı")
            ElseIf NULD(DT, 0, "a_uid") = 0 Then
                VARDIYAID = CLng(NULD(DT, 0, "a_id"))
                EVARDIYAID = CLng(NULD(DT, 0, "a_eid"))
                VardiyaEkle("Yeni")
            End If
        Else
            ' The Boolean result is not used here.
            VardiyaDurumKontrol(B_DURUM)
        End If


    End Sub

    ''' <summary>
    ''' Shows VardiyaAc modally with Durum set to "Yeni" or "İlk", then disposes it once it closes.
    ''' </summary>
    Private Sub VardiyaEkle(Durum As String)
        Dim sayat As New VardiyaAc
        sayat.Durum = Durum
        sayat.ShowDialog()
        sayat.Dispose()
    End Sub
    ''' <summary>
    ''' Uses SQL_TABLO_2005 on B_SQL, where the open button uses SQL_TABLO on L_SQL. "K" means no
    ''' open shift. "A" with a user opens VardiyaKapat, and "A" with a_uid 0 is refused. Any other
    ''' status does nothing.
    ''' </summary>
    Private Sub Btn_VardiyaKapat_Click(sender As Object, e As EventArgs) Handles Btn_VardiyaKapat.Click
        Dim DT As New DataTable
        Dim VT_SQL As String
        VT_SQL = ""
        VT_SQL = "SELECT a_durum ,a_id,a_eid,a_uid"

        VT_SQL &= " FROM " & KUL.tfrm & "vardiya"
        VT_SQL &= " WHERE a_id=" & VARDIYAID
        DT = SQL_TABLO_2005(B_SQL, VT_SQL, "T", False, False, False, False)
        If NULA(DT, 0, "a_durum") = "K" Then
            MKUTU("Aktif Vardiya Kaydı Bulunamadı", "T", "Uyarı")
        Else
            If NULA(DT, 0, "a_durum") = "A" Then
                If NULD(DT, 0, "a_uid") <> 0 Then
                    Dim VAT = New VardiyaKapat
                    VAT.ShowDialog()
                    VAT.Dispose()
                Else
                    MKUTU("Vardiya Açılış Kaydı Yapılmadan Vardiya Kapatılamaz,", "T", "Uyarı")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns False in two cases: when running OFFLINE with no vardiya.dat, and when the shift
    ''' belongs to another user and the caller's code is not 1. Every other path returns True.
    ''' </summary>
    Private Function VardiyaDurumKontrol(B_DURUM As String) As Boolean
        VardiyaDurumKontrol = True
        Dim T_LINE = ""
        Dim ID = 0L
        ' Without the file, OFFLINE mode refuses. Otherwise the dialog opens in "İlk" mode.
        If VAR_MI("vardiya.dat") = False Then
            If B_DURUM = "OFFLINE" Then
                MKUTU(B_DURUM & " Çalışırken Vardiya Açılamaz", "T", "Uyarı")
                VardiyaDurumKontrol = False
                Exit Function
            Else
                VardiyaEkle("İlk")
            End If
        Else
            ' Uses fixed file number 1, so another file open as #1 at the same moment would clash.
            FileOpen(1, "vardiya.dat", OpenMode.Input)
            ' Only the last line counts, because ID is overwritten on each pass. Val reads a
            ' leading number, so "12abc" gives 12 and a non-numeric line gives 0. An empty file
            ' leaves ID at 0.
            Do Until EOF(1)
                T_LINE = LineInput(1)
                T_LINE = Trim(T_LINE)
                ID = CLng(Val(T_LINE))
            Loop
            FileClose(1)
            Dim VT_SQL As String
            Dim DT As DataTable
            VT_SQL = ""
            VT_SQL = "SELECT a_durum ,a_id, a_eid, a_uid"

            VT_SQL &= " FROM " & KUL.tfrm & "vardiya"
            VT_SQL &= " WHERE a_id=" & ID
            DT = SQL_TABLO(L_SQL, VT_SQL, "T", False, False, False)
            ' If a_uid is 5 and KUL.KOD is "1", the admin takes over the ids and the result stays
            ' True. If KUL.KOD is "3", it warns and returns False. If KUL.KOD is "5", it takes the
            ' ids and exits with True.
            If NULD(DT, 0, "a_uid") <> 0 Then
                If NULN(DT, 0, "a_uid") <> Val(KUL.KOD) Then
                    If Val(KUL.KOD) = 1 Then
                        VARDIYAID = CLng(NULD(DT, 0, "a_id"))
                        EVARDIYAID = CLng(NULD(DT, 0, "a_eid"))
                        MKUTU("Aktif Vardiya Sizin Kullanıcınıza Ait Değildir. Yönetici Girişi Yapılacak.", "T", "Uyarı")
                    Else
                        MKUTU("Aktif Vardiya Sizin Kullanıcınıza Ait Değildir.", "T", "Uyarı")
                        VardiyaDurumKontrol = False
                    End If
                Else
                    VARDIYAID = CLng(NULD(DT, 0, "a_id"))
                    EVARDIYAID = CLng(NULD(DT, 0, "a_eid"))
                    Exit Function
                End If
            Else
                ' A row with no user yet takes its ids and opens the dialog in "Yeni" mode.
                If NULD(DT, 0, "a_uid") = 0 Then
                    VARDIYAID = CLng(NULD(DT, 0, "a_id"))
                    EVARDIYAID = CLng(NULD(DT, 0, "a_eid"))
                    VardiyaEkle("Yeni")
                End If

            End If

        End If

        ' Returns the value set on the path taken. It stays True unless one of the two refusals
        ' set it to False.
        Return VardiyaDurumKontrol
    End Function

End Class
