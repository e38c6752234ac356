''' <summary>
''' A license activation window for this machine. On load it reads a stored license code, password
''' and two hashes from the local machine registry. If they are present, it locks the entry fields
''' and enables only cancellation (Button7). Activation (Button6) checks the typed code and password
''' against bayi_satis and confirms that the sold product's group name matches the expected one. It
''' then either inserts a new bayi_aktivasyon row for this machine's volume hash, within the sale's
''' user limit, or updates the existing row, and finally writes the credentials and hashes to the
''' registry. Cancellation marks the row inactive, deletes the registry key and ends the process,
''' while Button3 and Button5 leave through demo mode or termination; all queries use WBSQL and the
''' outcome is published through demo_mod and paket_mod.
''' </summary>
Public Class A_LISANS

    ''' <summary>
    ''' Connection string shared by every query in this form, read once when the form instance is
    ''' created.
    ''' </summary>
    Public WBSQL As String = eyaz.eyazdll4.WebConStr
    ''' <summary>
    ''' Adds one extended window style bit to the base creation parameters with Or, so bits the base
    ''' class already set are kept.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' The form starts empty and editable, and switches to the licensed state only if every
    ''' registry read in the Try succeeds. If the key is absent, OpenSubKey returns Nothing and the
    ''' next GetValue throws, so the empty Catch leaves only Button6 usable.
    ''' </summary>
    Private Sub A_SIFRE_AL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Randomize()

        TextBox6.Text = ""
        TextBox7.Text = ""

        ' The Tags hold values the user never sees: the stored Terminal volume hash and the Tescil
        ' hash.
        TextBox6.Tag = ""
        TextBox7.Tag = ""

        Button6.Enabled = True
        TextBox6.Enabled = True
        TextBox7.Enabled = True

        Button7.Enabled = False

        Dim reg As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        Try
            reg = reg.OpenSubKey("SOFTWARE\\E-YAZ\\TELNEVIK")
            TextBox6.Text = reg.GetValue("Lisans_Kodu")
            TextBox7.Text = reg.GetValue("Lisans_Sifre")
            TextBox6.Tag = reg.GetValue("Terminal")
            TextBox7.Tag = reg.GetValue("Tescil")

            ' These lines are reached only after all four reads succeed, so an existing local
            ' license allows cancellation only.
            Button6.Enabled = False
            TextBox6.Enabled = False
            TextBox7.Enabled = False
            Button7.Enabled = True
        Catch ex As Exception
        End Try

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        MsgBox("Sistem Demo Modda Çalışıyor." & vbNewLine & _
        "Paket Mod : " & 1, MsgBoxStyle.OkOnly)
        ' These flags are shared with code outside this form; Dispose closes the window without
        ' touching the server or the registry.
        demo_mod = True
        paket_mod = 1
        Me.Dispose()
        Exit Sub
    End Sub

    ''' <summary>
    ''' End stops the whole process at once, not just this form.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        End
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        Dim cmdtext As String = ""
        Dim TABLO As New DataTable
        Dim TABLO2 As New DataTable
        Dim TABLO3 As New DataTable
        Dim TABLO4 As New DataTable
        Dim Terminal As String = ""
        Dim Volume As New Vol_Bilgi
        Dim aid As Int64 = 0
        Dim pkod As Int64 = 0
        Dim Tescil As String = ""
        Dim regmesaj As String = ""

        If TextBox6.Text = "" Or TextBox7.Text = "" Then
            eyaz.eyazdll4.MKUTU("Lisans kodu ve/veya Lisans şifresi Boş Olamaz.", "T", "Uyarı")
            Exit Sub
        End If

        ' The registry summary is captured before any server work and is later stored in a_xminfo
        ' next to the volume number.
        regmesaj = Reg_Oku()

        cmdtext = ""
        cmdtext = "SELECT a_id, a_mid, a_uid, a_kulsay, a_lkod, a_lpass"
        cmdtext &= " FROM bayi_satis"
        ' Single quotes are doubled so the typed values stay inside the N'' literals; the matching
        ' sale's a_id becomes the key for all later activation rows.
        cmdtext &= " WHERE (a_lkod = N'" & Replace(TextBox6.Text, "'", "''") & "') AND (a_lpass = N'" & Replace(TextBox7.Text, "'", "''") & "')"
        TABLO = eyaz.eyazdll4.SQL_TABLO_2005(WBSQL, cmdtext, "T", False, False, False, False)

        If TABLO.Rows.Count = 0 Then
            eyaz.eyazdll4.MKUTU("Aktivasyon kodunuz bulunamadı", "T", "Uyarı")
            Exit Sub
        End If

        cmdtext = "SELECT U.a_id, U.a_kod, U.a_adi, U.a_pkod, U.a_grupid, G.a_adi AS GADI"
        cmdtext &= " FROM bayi_urunler AS U INNER JOIN"
        cmdtext &= " bayi_urungrup AS G ON U.a_grupid = G.a_id"
        ' The sale's a_uid selects the product, and the join to bayi_urungrup supplies the group
        ' name checked next.
        cmdtext &= " WHERE(U.a_id = " & eyaz.eyazdll4.NULN(TABLO, 0, "a_uid") & ")"
        TABLO4 = eyaz.eyazdll4.SQL_TABLO_2005(WBSQL, cmdtext, "T", False, False, False, False)

        ' Any group name other than the expected one stops activation, and the message shows the
        ' name that was read.
        If eyaz.eyazdll4.NULA(TABLO4, 0, "GADI") <> "TELNEVIK" Then
            eyaz.eyazdll4.MKUTU("Hatalı Ürün Kimlik Numarası : " & eyaz.eyazdll4.NULA(TABLO4, 0, "GADI"), "T", "Uyarı")
            Exit Sub
        End If

        ' The offset is removed again when paket_mod is set. Example: a_pkod 3 gives pkod 1027,
        ' Tescil hashes "volume-1027", and paket_mod becomes "3".
        pkod = eyaz.eyazdll4.NULN(TABLO4, 0, "a_pkod") + 1024

        Volume = Vol_Seri_Nosu()
        ' Tescil is the MD5 of the volume number joined to the offset code; it is stored only in
        ' the registry and never sent to the server here.
        Tescil = Volume.Vol_Nosu & "-" & Trim(Str(pkod))
        Tescil = eyaz.eyazdll4.MD5_Hesapla(Tescil)
        cmdtext = ""
        cmdtext = "SELECT a_id, a_sid, a_tur, a_tarih, a_starih, a_ptarih, a_adet, a_xmadi, a_xvol, a_xmd5, a_xminfo"
        cmdtext &= " FROM bayi_aktivasyon"
        ' A match needs the same sale, this machine's volume hash and a_tur = 1. Button7 sets
        ' a_tur to 2, so cancelled rows drop out of this search.
        cmdtext &= " WHERE (a_sid = " & eyaz.eyazdll4.NULN(TABLO, 0, "a_id") & ") AND (a_xmd5 = N'" & Volume.Vol_Md5 & "') AND (a_tur = 1)"
        TABLO2 = eyaz.eyazdll4.SQL_TABLO_2005(WBSQL, cmdtext, "T", False, False, False, False)

        ' No active row exists for this machine, so a new one is needed and the sale's a_kulsay
        ' limit applies.
        If TABLO2.Rows.Count = 0 Then
            cmdtext = ""
            cmdtext = "SELECT COUNT(1) As ADET "
            cmdtext &= " FROM bayi_aktivasyon"
            cmdtext &= " WHERE (a_sid = " & eyaz.eyazdll4.NULN(TABLO, 0, "a_id") & ") AND (a_tur = 1)"
            TABLO3 = eyaz.eyazdll4.SQL_TABLO_2005(WBSQL, cmdtext, "T", False, False, False, False)

            ' The number of active rows is compared with a_kulsay. Example: with a_kulsay 2, one
            ' active row allows a new activation and two rows are refused.
            If eyaz.eyazdll4.NULN(TABLO3, 0, "ADET") < eyaz.eyazdll4.NULN(TABLO, 0, "a_kulsay") Then

                cmdtext = ""
                ' The new id is the highest a_id in the whole table plus one, computed on the
                ' client before the insert.
                cmdtext = "SELECT MAX(a_id) AS EB"
                cmdtext &= " FROM bayi_aktivasyon"
                TABLO4 = eyaz.eyazdll4.SQL_TABLO_2005(WBSQL, cmdtext, "T", False, False, False, False)
                aid = eyaz.eyazdll4.NULN(TABLO4, 0, "EB") + 1

                cmdtext = ""
                cmdtext = "INSERT INTO bayi_aktivasyon"
                cmdtext &= " (a_id, a_sid, a_tur, a_tarih, a_starih, a_ptarih, a_adet, a_xmadi, a_xvol, a_xmd5, a_xminfo)"
                cmdtext &= " VALUES     "
                cmdtext &= "("
                cmdtext &= " " & aid & ", "
                cmdtext &= " " & eyaz.eyazdll4.NULN(TABLO, 0, "a_id") & ", "
                cmdtext &= " 1, "
                ' a_tarih, a_starih and a_ptarih all receive the same current date from TTAR plus
                ' the current short time.
                cmdtext &= " CONVERT(DATETIME, '" & eyaz.eyazdll4.TTAR.S_SENE(eyaz.eyazdll4.TTAR.TARIH) & "-" & eyaz.eyazdll4.TTAR.S_AY(eyaz.eyazdll4.TTAR.TARIH) & "-" & eyaz.eyazdll4.TTAR.S_GUN(eyaz.eyazdll4.TTAR.TARIH) & " " & Now.ToShortTimeString & "', 102), "
                cmdtext &= " CONVERT(DATETIME, '" & eyaz.eyazdll4.TTAR.S_SENE(eyaz.eyazdll4.TTAR.TARIH) & "-" & eyaz.eyazdll4.TTAR.S_AY(eyaz.eyazdll4.TTAR.TARIH) & "-" & eyaz.eyazdll4.TTAR.S_GUN(eyaz.eyazdll4.TTAR.TARIH) & " " & Now.ToShortTimeString & "', 102), "
                cmdtext &= " CONVERT(DATETIME, '" & eyaz.eyazdll4.TTAR.S_SENE(eyaz.eyazdll4.TTAR.TARIH) & "-" & eyaz.eyazdll4.TTAR.S_AY(eyaz.eyazdll4.TTAR.TARIH) & "-" & eyaz.eyazdll4.TTAR.S_GUN(eyaz.eyazdll4.TTAR.TARIH) & " " & Now.ToShortTimeString & "', 102), "
                ' a_adet starts at 1, and each later re-activation on the same machine adds one.
                cmdtext &= " 1, "
                cmdtext &= " N'" & Replace(My.Computer.Name, "'", "''") & "', "
                cmdtext &= " N'" & Replace(Volume.Vol_Adi, "'", "''") & "', "
                cmdtext &= " N'" & Volume.Vol_Md5 & "', "
                cmdtext &= " N'" & Replace(Volume.Vol_Nosu & vbNewLine & regmesaj, "'", "''") & "'"
                cmdtext &= " )"
                ' The registry is written only after the insert succeeds; if it fails, nothing
                ' local changes and the user sees the failure message.
                If eyaz.eyazdll4.SQL_KOS_2005(WBSQL, cmdtext, False) = True Then
                    Dim Registry As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
                    Try
                        ' CreateSubKey makes sure the key exists, so the following OpenSubKey with
                        ' write rights has something to open. Any exception, such as missing
                        ' rights under LocalMachine, shows its message and leaves before the mode
                        ' flags change.
                        Registry.CreateSubKey("SOFTWARE\\E-YAZ\\TELNEVIK")

                        Registry = Registry.OpenSubKey("SOFTWARE\\E-YAZ\\TELNEVIK", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree, System.Security.AccessControl.RegistryRights.SetValue)

                        Registry.SetValue("Lisans_Kodu", TextBox6.Text)
                        Registry.SetValue("Lisans_Sifre", TextBox7.Text)
                        Registry.SetValue("Terminal", Volume.Vol_Md5)
                        Registry.SetValue("Tescil", Tescil)

                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit Sub
                    End Try
                    paket_mod = Trim(Str(pkod - 1024))
                    demo_mod = False

                    ' Marks the sale with a_durum = 2 after a first activation; the result is not
                    ' checked, and success is reported either way.
                    cmdtext = ""
                    cmdtext = "UPDATE bayi_satis "
                    cmdtext &= " SET a_durum = 2 "
                    cmdtext &= " WHERE (a_id = " & eyaz.eyazdll4.NULN(TABLO, 0, "a_id") & ")"
                    If eyaz.eyazdll4.SQL_KOS_2005(WBSQL, cmdtext, False) = True Then
                    End If
                    eyaz.eyazdll4.MKUTU("Ürün Aktivasyonu Tamamlandı.", "T", "Bilgi")
                    Me.Dispose()
                Else
                    eyaz.eyazdll4.MKUTU("Ürün Aktive Edilemedi.", "T", "Uyarı")
                End If
            Else
                eyaz.eyazdll4.MKUTU("Kullanıcı Sayısından Fazla Lisans alınamaz. (" & eyaz.eyazdll4.NULN(TABLO, 0, "a_kulsay") & ")", "T", "Uyarı")
                Exit Sub
            End If
        Else
            ' This machine is already active on this sale, so no new row is added and the user
            ' limit is not checked. The counter is increased, a_starih is refreshed and a_xminfo
            ' is replaced.
            cmdtext = ""
            cmdtext = "UPDATE bayi_aktivasyon"
            cmdtext &= " SET "
            cmdtext &= " a_adet = a_adet + 1 "
            cmdtext &= " WHERE (a_id = " & eyaz.eyazdll4.NULN(TABLO2, 0, "a_id") & ")"
            ' Everything below runs only if the counter update succeeds; otherwise the handler
            ' ends with no message and the form stays open.
            If eyaz.eyazdll4.SQL_KOS_2005(WBSQL, cmdtext, False) = True Then
                cmdtext = ""
                cmdtext = "UPDATE bayi_aktivasyon"
                cmdtext &= " SET "
                cmdtext &= " a_starih = CONVERT(DATETIME, '" & eyaz.eyazdll4.TTAR.S_SENE(eyaz.eyazdll4.TTAR.TARIH) & "-" & eyaz.eyazdll4.TTAR.S_AY(eyaz.eyazdll4.TTAR.TARIH) & "-" & eyaz.eyazdll4.TTAR.S_GUN(eyaz.eyazdll4.TTAR.TARIH) & " " & Now.ToShortTimeString & "', 102) "
                cmdtext &= " WHERE (a_id = " & eyaz.eyazdll4.NULN(TABLO2, 0, "a_id") & ")"
                If eyaz.eyazdll4.SQL_KOS_2005(WBSQL, cmdtext, False) = True Then
                End If

                cmdtext = ""
                cmdtext = "UPDATE bayi_aktivasyon"
                cmdtext &= " SET "
                cmdtext &= " a_xminfo = N'" & Replace(Volume.Vol_Nosu & vbNewLine & regmesaj, "'", "''") & "' "
                cmdtext &= " WHERE (a_id = " & eyaz.eyazdll4.NULN(TABLO2, 0, "a_id") & ")"
                eyaz.eyazdll4.SQL_KOS_2005(WBSQL, cmdtext, False)

                ' The same registry write as the new-activation path, so a re-activated machine
                ' gets fresh local values, including Tescil.
                Dim Registry As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
                Try
                    Registry.CreateSubKey("SOFTWARE\\E-YAZ\\TELNEVIK")

                    Registry = Registry.OpenSubKey("SOFTWARE\\E-YAZ\\TELNEVIK", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree, System.Security.AccessControl.RegistryRights.SetValue)

                    Registry.SetValue("Lisans_Kodu", TextBox6.Text)
                    Registry.SetValue("Lisans_Sifre", TextBox7.Text)
                    Registry.SetValue("Terminal", Volume.Vol_Md5)
                    Registry.SetValue("Tescil", Tescil)

                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                End Try
                paket_mod = Trim(Str(pkod - 1024))
                demo_mod = False
                eyaz.eyazdll4.MKUTU("Ürün Tekrar Aktive Edildi.", "T", "Bilgi")
                Me.Dispose()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Cancellation repeats Button6's sale lookup and group check but computes no Tescil. It needs
    ''' this machine's active row, found by the same volume hash.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        Dim cmdtext As String = ""
        Dim TABLO As New DataTable
        Dim TABLO2 As New DataTable
        Dim TABLO3 As New DataTable
        Dim TABLO4 As New DataTable
        Dim Volume As New Vol_Bilgi

        If TextBox6.Text = "" Or TextBox7.Text = "" Then
            eyaz.eyazdll4.MKUTU("Lisans kodu ve/veya Lisans şifresi Boş Olamaz.", "T", "Uyarı")
            Exit Sub
        End If

        cmdtext = ""
        cmdtext = "SELECT a_id, a_mid, a_uid, a_kulsay, a_lkod, a_lpass"
        cmdtext &= " FROM bayi_satis"
        cmdtext &= " WHERE (a_lkod = N'" & Replace(TextBox6.Text, "'", "''") & "') AND (a_lpass = N'" & Replace(TextBox7.Text, "'", "''") & "')"
        TABLO = eyaz.eyazdll4.SQL_TABLO_2005(WBSQL, cmdtext, "T", False, False, False, False)

        If TABLO.Rows.Count = 0 Then
            eyaz.eyazdll4.MKUTU("Aktivasyon kodunuz bulunamadı", "T", "Uyarı")
            Exit Sub
        End If

        cmdtext = "SELECT U.a_id, U.a_kod, U.a_adi, U.a_pkod, U.a_grupid, G.a_adi AS GADI"
        cmdtext &= " FROM bayi_urunler AS U INNER JOIN"
        cmdtext &= " bayi_urungrup AS G ON U.a_grupid = G.a_id"
        cmdtext &= " WHERE(U.a_id = " & eyaz.eyazdll4.NULN(TABLO, 0, "a_uid") & ")"
        TABLO4 = eyaz.eyazdll4.SQL_TABLO_2005(WBSQL, cmdtext, "T", False, False, False, False)

        If eyaz.eyazdll4.NULA(TABLO4, 0, "GADI") <> "TELNEVIK" Then
            eyaz.eyazdll4.MKUTU("Hatalı Ürün Kimlik Numarası : " & eyaz.eyazdll4.NULA(TABLO4, 0, "GADI"), "T", "Uyarı")
            Exit Sub
        End If

        Volume = Vol_Seri_Nosu()
        cmdtext = ""
        cmdtext = "SELECT a_id, a_sid, a_tur, a_tarih, a_starih, a_ptarih, a_adet, a_xmadi, a_xvol, a_xmd5, a_xminfo"
        cmdtext &= " FROM bayi_aktivasyon"
        cmdtext &= " WHERE (a_sid = " & eyaz.eyazdll4.NULN(TABLO, 0, "a_id") & ") AND (a_xmd5 = N'" & Volume.Vol_Md5 & "') AND (a_tur = 1)"
        TABLO2 = eyaz.eyazdll4.SQL_TABLO_2005(WBSQL, cmdtext, "T", False, False, False, False)

        If TABLO2.Rows.Count = 0 Then
            eyaz.eyazdll4.MKUTU("Ürüne Ait Aktif Lisans Kaydı Bulunamadı.", "T", "Uyarı")
            Exit Sub
        End If

        cmdtext = ""
        cmdtext = "UPDATE bayi_aktivasyon"
        cmdtext &= " SET "
        ' Setting a_tur to 2 removes the row from the a_tur = 1 filters, so it no longer counts
        ' toward a_kulsay and frees a slot for another machine.
        cmdtext &= " a_tur = 2 "
        cmdtext &= " WHERE (a_id = " & eyaz.eyazdll4.NULN(TABLO2, 0, "a_id") & ")"
        ' If this update fails, nothing further happens and no message is shown.
        If eyaz.eyazdll4.SQL_KOS_2005(WBSQL, cmdtext, False) = True Then
            cmdtext = ""
            cmdtext = "UPDATE bayi_aktivasyon"
            cmdtext &= " SET "
            ' a_ptarih records when the license was cancelled; the result is ignored.
            cmdtext &= " a_ptarih = CONVERT(DATETIME, '" & eyaz.eyazdll4.TTAR.S_SENE(eyaz.eyazdll4.TTAR.TARIH) & "-" & eyaz.eyazdll4.TTAR.S_AY(eyaz.eyazdll4.TTAR.TARIH) & "-" & eyaz.eyazdll4.TTAR.S_GUN(eyaz.eyazdll4.TTAR.TARIH) & " " & Now.ToShortTimeString & "', 102) "
            cmdtext &= " WHERE (a_id = " & eyaz.eyazdll4.NULN(TABLO2, 0, "a_id") & ")"
            If eyaz.eyazdll4.SQL_KOS_2005(WBSQL, cmdtext, False) = True Then
            End If

            Dim Registry As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
            Try
                ' Errors are ignored, for example a missing key or lacking rights, so the
                ' server-side cancellation stands either way.
                Registry.DeleteSubKey("SOFTWARE\\E-YAZ\\TELNEVIK")
            Catch ex As Exception
            End Try

            Try
                ' Deletes prt.rap from the current directory; a missing file is ignored.
                Kill("prt.rap")
            Catch ex As Exception
            End Try

            eyaz.eyazdll4.MKUTU("Ürüne Ait Lisans Kaydı İptal Edildi.", "T", "Uyarı")
            ' Application.Exit asks the open forms to close, and End then stops the process
            ' immediately.
            Application.Exit()
            End
        End If

    End Sub

End Class
