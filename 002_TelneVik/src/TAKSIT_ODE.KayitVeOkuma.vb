Imports eyaz.eyazdll4

Partial Public Class TAKSIT_ODE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The base parameters are read first so that every style the form already has is kept; the Or
    ''' only adds the composited bit, which makes Windows paint the form and its child controls
    ''' double-buffered and cuts flicker.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            ' WS_EX_COMPOSITED kullanmak için.
            Const cs_DoubleBuffer As Integer = &H2000000
            Dim cParams As CreateParams = MyBase.CreateParams
            cParams.ExStyle = cParams.ExStyle Or cs_DoubleBuffer
            Return cParams
        End Get
    End Property
    ''' <summary>
    ''' Returns the trimmed a_kod of the record matching both TUR and ID, or an empty string when no
    ''' row matches. Type 33 is looked up in the sipmas table and every other type in stkhmas, both
    ''' prefixed with KUL.tper. For example, TUR = 33 and ID = 5 queries sipmas with WHERE (a_tur =
    ''' 33) AND (a_id = 5).
    ''' </summary>
    Public Function ID_TO_KOD(ByVal TUR As Long, ByVal ID As Long) As String
        Dim Sql As String
        Dim tablo As New DataTable
        If TUR = 33 Then
            Sql = "SELECT     a_tur, a_id, a_kod"
            Sql = Sql & " FROM " & KUL.tper & "sipmas"
            Sql = Sql & " WHERE (a_tur = " & TUR & ") AND (a_id = " & ID & ")"
            tablo = SQL_TABLO(Sql, "T", False, False, False)
            If tablo.Rows.Count <> 0 Then
                ID_TO_KOD = Trim(NULA(tablo, 0, "a_kod"))
            Else
                ID_TO_KOD = ""
                Exit Function
            End If
        Else
            Sql = "SELECT     a_tur, a_id, a_kod"
            Sql = Sql & " FROM " & KUL.tper & "stkhmas"
            Sql = Sql & " WHERE (a_tur = " & TUR & ") AND (a_id = " & ID & ")"
            tablo = SQL_TABLO(Sql, "T", False, False, False)
            If tablo.Rows.Count <> 0 Then
                ID_TO_KOD = Trim(NULA(tablo, 0, "a_kod"))
            Else
                ID_TO_KOD = ""
                Exit Function
            End If
        End If
    End Function

    ''' <summary>
    ''' Swaps the text on either side of the last comma and joins the two parts with a space, so
    ''' "X,Y" becomes "Y X". Text without a comma, including an empty string, comes back unchanged.
    ''' </summary>
    Public Function AD_SOY(ByVal G As String) As String
        Dim i As Integer
        Dim Yer As Integer
        Dim Bayrak As Boolean = False
        Dim S1 As String
        Dim S2 As String
        ' The loop does not stop at the first match, so Yer ends at the last comma: "a,b,c" gives
        ' S1 = "a,b" and S2 = "c", and the result is "c a,b".
        For i = 1 To Len(G)
            If Mid(G, i, 1) = "," Then
                Yer = i
                Bayrak = True
            End If
        Next i

        Try
            If Bayrak = True Then
                ' A leading comma gives Mid(G, 1, 0) = "", so ",x" becomes "x " with a trailing
                ' space. A length past the end of the string in the next Mid simply takes the
                ' rest.
                S1 = Mid(G, 1, Yer - 1)
                S2 = Mid(G, Yer + 1, Len(G))
                AD_SOY = S2 & " " & S1
            Else
                AD_SOY = G
            End If
        Catch ex As Exception
            AD_SOY = G
        End Try

    End Function

    ''' <summary>
    ''' Saves every marked row of XGrid1 in one of two ways. A row with a positive new payment
    ''' (a_sodenen) gets a payment record, an update of its installment, and, when a cash or bank
    ''' account is chosen, a voucher linked back to that payment. Any other marked row has its due
    ''' date, note, debt and remaining amount rewritten. The summary message and the reload run only
    ''' when kon is True, either passed in by the caller or set by a successful schedule edit.
    ''' Otherwise the function returns True without a message. It returns False only when account
    ''' validation fails, or when kon is True and nothing was counted.
    ''' </summary>
    Function kaydet(ByVal kon As Boolean) As Boolean
        Dim sayac As Integer
        kaydet = True
        Dim Sql As String
        Dim i As Integer
        Dim an As Long
        Dim TER_ISL As New TERS_ISLEM
        Dim tablo As New DataTable
        Dim sira As Integer
        an = 0
        kaydet = True
        Dim A_tur As Integer
        Dim a_id As Integer
        Dim a_sira As Integer
        Dim Did As Long = 0

        ' When the payment source is Kasa or Banka but TextBox11 carries no account id in its Tag,
        ' the save stops before anything is written. The combo text is compared with the
        ' dictionary label for the chosen language.
        If Val(TextBox11.Tag) = 0 Then
            If ComboBox1.Text = Sozlukde_Bul("Kasa", L_LISAN) Then
                SORU("Uyarı", "Lütfen bir kasa seçiniz.", "T")
                kaydet = False
                TextBox11.Focus()
                Exit Function
            End If
            If ComboBox1.Text = Sozlukde_Bul("Banka", L_LISAN) Then
                SORU("Uyarı", "Lütfen bir banka seçiniz.", "T")
                kaydet = False
                TextBox11.Focus()
                Exit Function
            End If
        End If
        ' Only rows whose isaret column is 1 are touched; unmarked rows are skipped entirely.
        For i = 0 To XGrid1.RowCount - 1
            If XGrid1.X_NULN(i, "isaret") = 1 Then
                A_tur = XGrid1.X_NULN(i, "a_tur")
                a_id = XGrid1.X_NULN(i, "a_id")
                a_sira = XGrid1.X_NULN(i, "a_sira")
                ' A positive pending payment selects the payment path. Zero or a negative value
                ' falls to the schedule-edit branch further down.
                If XGrid1.X_NULD(i, "a_sodenen") > 0 Then
                    ' Works out the next payment sequence for this installment. An aggregate
                    ' without GROUP BY always returns one row, and with no earlier payments MAX is
                    ' NULL, so sira reads back empty and becomes 1. With earlier payments 1 and 2,
                    ' sira becomes 3.
                    Sql = "SELECT MAX(a_osira) + 1 AS sira"
                    Sql = Sql & " FROM " & KUL.tper & "takdetode "
                    Sql = Sql & " WHERE (a_tur = " & A_tur & ") AND (a_id = " & a_id & ") AND (a_sira = " & a_sira & ")"
                    Sql = Sql.Replace(KUL.tper, KUL.tper)
                    ' Any "tbl_001_" in the text, including one carried in by KUL.tper, is
                    ' replaced with KUL.tfrm.
                    Sql = Sql.Replace("tbl_001_", KUL.tfrm)
                    tablo = SQL_TABLO(Sql, "T", False, False, False)
                    If tablo.Rows.Count <> 0 Then
                        If Trim(NULA(tablo, 0, "sira")) = "" Then
                            sira = 1
                        Else
                            sira = NULN(tablo, 0, "sira")
                        End If
                    End If
                    Sql = ""
                    ' The new payment row stores the installment debt (a_borcu) as a_tutar and
                    ' this payment (a_sodenen) as a_odenen. Text values have single quotes doubled
                    ' so they stay inside the N'...' literals.
                    Sql = "INSERT INTO " & KUL.tper & "takdetode"
                    Sql = Sql & " (a_tur, a_id, a_sira, a_osira, a_tutar, a_ttarih, a_otarih, a_odenen, a_odetur, a_ack)"
                    Sql = Sql & " VALUES (" & A_tur & ","
                    Sql = Sql & " " & a_id & ", "
                    Sql = Sql & " " & a_sira & ", "
                    Sql = Sql & " " & sira & ", "
                    Sql = Sql & " " & XGrid1.X_NULD(i, "a_borcu") & ","
                    Sql = Sql & " N'" & TTAR.TR2UK(XGrid1.X_NULA(i, "a_ttarih")) & "',"
                    Sql = Sql & " N'" & TTAR.TR2UK(XGrid1.X_NULA(i, "a_otarih")) & "',"
                    Sql = Sql & " " & XGrid1.X_NULD(i, "a_sodenen") & ","
                    Sql = Sql & " N'" & XGrid1.X_NULA(i, "a_odetur").Replace("'", "''") & "',"
                    Sql = Sql & " N'" & XGrid1.X_NULA(i, "a_ack").Replace("'", "''") & "')"
                    Sql = Sql.Replace(KUL.tper, KUL.tper)
                    Sql = Sql.Replace("tbl_001_", KUL.tfrm)
                    ' The installment is updated only after the payment row was inserted. Its paid
                    ' total becomes the old paid amount plus this payment, for example 100 + 40 =
                    ' 140. a_kalan is written as the grid holds it, and a non-numeric a_fisno
                    ' becomes 0 through Val.
                    If SQL_KOS(Sql) = True Then
                        Sql = ""
                        Sql = " Update " & KUL.tper & "takdet"
                        Sql = Sql & " SET "
                        Sql = Sql & " a_otarih = N'" & TTAR.TR2UK(XGrid1.X_NULA(i, "a_otarih")) & "', "
                        Sql = Sql & " a_odenen = " & XGrid1.X_NULD(i, "a_odenen") + XGrid1.X_NULD(i, "a_sodenen") & ", "
                        Sql = Sql & " a_odetur = N'" & XGrid1.X_NULA(i, "a_odetur").Replace("'", "''") & "', "
                        Sql = Sql & " a_kalan = " & XGrid1.X_NULD(i, "a_kalan") & ", "
                        Sql = Sql & " a_ack =  N'" & XGrid1.X_NULA(i, "a_ack").Replace("'", "''") & "',"
                        Sql = Sql & " a_fisno =  " & Val(XGrid1.X_NULA(i, "a_fisno"))
                        Sql = Sql & " WHERE (a_tur = " & A_tur & ") AND (a_id = " & a_id & ") AND (a_sira = " & a_sira & ")"
                        If SQL_KOS(Sql) = True Then
                            ' A cash voucher of type 29 is created only when Kasa is selected and
                            ' an account id is present. When neither Kasa nor Banka matches, the
                            ' payment is still saved but an is not increased.
                            If ComboBox1.Text = Sozlukde_Bul("Kasa", L_LISAN) Then
                                If Not (Val(TextBox11.Tag) = 0) Then
                                    Dim xx As New eyaz.XKasa_Dekontlari
                                    xx.V01_Cari_Id = Val(TextBox6.Tag)
                                    xx.V01_Kasa_Id = Val(TextBox11.Tag)
                                    xx.V02_IslemNosu = ""
                                    xx.V03_BelgeNosu = ""
                                    xx.V04_RefId = Val(TextBox6.Tag)
                                    ' The voucher date and due date both come from the text of
                                    ' TbTarih3, not from the installment row.
                                    xx.V05_Tarihi = TbTarih3.TextBox1.Text
                                    xx.V05_VadeTarihi = TbTarih3.TextBox1.Text
                                    ' The description joins TextBox6's text, Label5's text and the
                                    ' installment's due date as converted by TTAR.KTAR.
                                    xx.V06_Aciklama = TextBox6.Text & " Nolu " & Label5.Text & " " & TTAR.KTAR(XGrid1.X_NULA(i, "a_ttarih")) & " Tar.Taksit Öde."
                                    xx.V07_Tutar = XGrid1.X_NULD(i, "a_sodenen")
                                    xx.V08_IslemYeri = "TAKSIT"
                                    xx.V09_YerTur = 0
                                    xx.V10_YerId = 0
                                    xx.V11_Dovid = 0
                                    ' Currency id 0 with rate 1 makes the currency amount equal to
                                    ' the local amount, so V13 repeats the payment.
                                    xx.V12_Dovkur = 1
                                    xx.V13_Dovtut = XGrid1.X_NULD(i, "a_sodenen")
                                    xx.V14_MasMer = 0
                                    xx.V14_MasYer = 0
                                    xx.V15_SubeId = 0

                                    ' A zero result means no voucher id came back; the payment row
                                    ' is then left unlinked and an is not increased.
                                    Did = xx.Dekont_Ekle(29)
                                    If Did <> 0 Then
                                        Sql = ""
                                        Sql = "Update " & KUL.tper & "takdetode"
                                        ' Links the payment row, identified by the full key
                                        ' including the sira just used, to the voucher by type and
                                        ' id. an counts only payments whose link update succeeded.
                                        Sql = Sql & " SET a_otur = 29, a_oid = " & Did & ""
                                        Sql = Sql & " WHERE (a_tur = " & A_tur & ") AND (a_id = " & a_id & ") AND (a_sira = " & a_sira & ") AND (a_osira = " & sira & ")"
                                        If SQL_KOS(Sql) = True Then
                                            an = an + 1
                                        End If
                                    End If
                                End If
                            End If
                            ' Same flow for a bank account. It uses the bank voucher class, a
                            ' single charge ("Tek", one installment) and voucher type 65.
                            If ComboBox1.Text = Sozlukde_Bul("Banka", L_LISAN) Then
                                If Not (Val(TextBox11.Tag) = 0) Then
                                    Dim xx As New eyaz.XBanka_Dekontlari
                                    xx.V01_Cari_Id = Val(TextBox6.Tag)
                                    xx.V01_Banka_Id = Val(TextBox11.Tag)
                                    xx.V02_IslemNosu = ""
                                    xx.V03_BelgeNosu = ""
                                    xx.V04_RefId = Val(TextBox6.Tag)
                                    xx.V05_Tarihi = TbTarih3.TextBox1.Text
                                    xx.V05_VadeTarihi = TbTarih3.TextBox1.Text
                                    xx.V06_Aciklama = TextBox6.Text & " Nolu " & Label5.Text & " " & TTAR.KTAR(XGrid1.X_NULA(i, "a_ttarih")) & " Tar.Taksit Öde."
                                    xx.V07_Tutar = XGrid1.X_NULD(i, "a_sodenen")
                                    xx.V08_IslemYeri = "TAKSIT"
                                    xx.V09_YerTur = 0
                                    xx.V10_YerId = 0
                                    xx.V11_Dovid = 0
                                    xx.V12_Dovkur = 1
                                    xx.V13_Dovtut = XGrid1.X_NULD(i, "a_sodenen")
                                    xx.V14_MasMer = 0
                                    xx.V14_MasYer = 0
                                    xx.V15_SubeId = 0
                                    xx.V16_Cekim_Turu = "Tek"
                                    xx.V17_Cekim_Taksit = 1
                                    Did = xx.Dekont_Ekle(65)
                                    If Did <> 0 Then
                                        Sql = ""
                                        Sql = "Update " & KUL.tper & "takdetode"
                                        Sql = Sql & " SET a_otur = 65, a_oid = " & Did & ""
                                        Sql = Sql & " WHERE (a_tur = " & A_tur & ") AND (a_id = " & a_id & ") AND (a_sira = " & a_sira & ") AND (a_osira = " & sira & ")"
                                        If SQL_KOS(Sql) = True Then
                                            an = an + 1
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    ' Schedule-edit path: a marked row without a new payment rewrites the
                    ' installment's due date, note, debt and remaining amount from the grid. A
                    ' successful update counts toward an and forces kon to True.
                    Sql = ""
                    Sql = " Update " & KUL.tper & "takdet"
                    Sql = Sql & " SET "
                    Sql = Sql & " a_ttarih = N'" & TTAR.TR2UK(XGrid1.X_NULA(i, "a_ttarih")) & "', "
                    Sql = Sql & " a_ack    =  N'" & XGrid1.X_NULA(i, "a_ack").Replace("'", "''") & "', "
                    Sql = Sql & " a_borcu  =  " & XGrid1.X_NULD(i, "a_borcu") & ",  "
                    Sql = Sql & " a_kalan  =  " & XGrid1.X_NULD(i, "a_kalan") & "  "
                    Sql = Sql & " WHERE (a_tur = " & A_tur & ") AND (a_id = " & a_id & ") AND (a_sira = " & a_sira & ")"
                    If SQL_KOS(Sql) = True Then
                        an = an + 1
                        kon = True
                    End If
                End If
            End If
        Next i
        ' an is never negative, so the inner an <> 0 test always holds in the Else. After a
        ' successful save, TAKSIT_ODE_oku reloads the grid, which clears every mark and pending
        ' payment.
        If kon = True Then
            If an = 0 Then
                SORU("Dikkat", "Evrak üzerinde değişiklik olmamış", "T")
                kaydet = False
            Else
                If an <> 0 Then
                    SORU("Dikkat", "Değişiklikler kaydedildi.", "T")
                    kaydet = True
                    TAKSIT_ODE_oku()
                Else

                End If
            End If
        Else
        End If
    End Function

    ''' <summary>
    ''' Warns about overdue installments: it counts this account's rows due before TbTarih1's date
    ''' that still have a nonzero remaining amount, and sums those amounts. The aggregate always
    ''' returns one row, so Label16 is always set from the sum.
    ''' </summary>
    Sub onceki()
        Dim Sql As String
        Dim tablo As New DataTable
        Sql = "SELECT Count(1) As Adet,  SUM(a_kalan) AS kalan"
        Sql = Sql & " FROM " & KUL.tper & "takdet"
        Sql = Sql & " WHERE (a_cari = " & Val(TextBox6.Tag) & ") AND (a_ttarih < N'" & TbTarih1.TarihUk() & "')"
        Sql = Sql & " AND (a_kalan <> 0)"
        Sql = Sql.Replace(KUL.tper, KUL.tper)
        Sql = Sql.Replace("tbl_001_", KUL.tfrm)
        tablo = SQL_TABLO(Sql, "T", False, False, False)
        If tablo.Rows.Count <> 0 Then
            ' The "###,###.00" pattern shows 1234.5 as "1,234.50" and 0.5 as ".50", because #
            ' places drop leading zeros. The same text is reused in the message.
            Label16.Text = Format(NULD(tablo, 0, "kalan"), "###,###.00")
            If Not NULD(tablo, 0, "kalan") = 0 Then
                TextBox6.Enabled = False
                MKUTU("Seçilen Cari Hesabın " & NULN(tablo, 0, "Adet") & " adet gecikmiş taksiti bulunmaktadır." & vbCrLf & "Bu taksitlerin toplam tutarı : " & Label16.Text & " TL dir.", "T", "Uyarı")
                TextBox6.Enabled = True
            End If
        Else
            Label16.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' Loads the payments recorded for the installment under XGrid1's current cell into tablo1,
    ''' ordered by due date. It needs a current cell on XGrid1.
    ''' </summary>
    Sub TAKSIT_ODEDET_oku()
        Dim Sql As String
        Dim tablo As New DataTable
        Dim i As Integer = 0
        Dim sag As DataRow
        Dim A_tur As Integer = XGrid1.X_NULN(XGrid1.CurrentCell.RowIndex, "a_tur")
        Dim a_id As Integer = XGrid1.X_NULN(XGrid1.CurrentCell.RowIndex, "a_id")
        Dim a_sira As Integer = XGrid1.X_NULN(XGrid1.CurrentCell.RowIndex, "a_sira")
        Sql = "SELECT a_tur, a_id, a_sira, a_osira, a_ttarih, a_otarih, a_odenen, a_tutar"
        Sql = Sql & " FROM " & KUL.tper & "takdetode"
        Sql = Sql & " WHERE (a_tur = " & A_tur & ") AND (a_id =" & a_id & ") AND (a_sira = " & a_sira & ")"
        Sql = Sql & " ORDER BY a_ttarih"
        Sql = Sql.Replace(KUL.tper, KUL.tper)
        Sql = Sql.Replace("tbl_001_", KUL.tfrm)
        tablo = SQL_TABLO(Sql, "T", False, False, False)
        ' tablo1 is cleared first so repeated calls replace the previous list instead of adding to
        ' it. eb_sira is reset here, but the rows do not use it, and TAKSIT_ODE_oku sets the same
        ' field again.
        tablo1.Clear()
        eb_sira = 0
        For i = 0 To tablo.Rows.Count - 1
            eb_sira = eb_sira + 1
            sag = tablo1.NewRow
            sag("a_bos") = ""
            sag("a_tur") = Val(Trim(NULA(tablo, i, "a_tur")))
            sag("a_id") = Val(Trim(NULA(tablo, i, "a_id")))
            sag("a_sira") = Val(Trim(NULA(tablo, i, "a_sira")))
            sag("a_osira") = Val(Trim(NULA(tablo, i, "a_osira")))
            sag("a_ttarih") = TTAR.KTAR(Trim(NULA(tablo, i, "a_ttarih")))
            sag("a_otarih") = TTAR.KTAR(Trim(NULA(tablo, i, "a_otarih")))
            sag("a_tutar") = Val(Trim(NULA(tablo, i, "a_tutar")))
            sag("a_odenen") = Val(Trim(NULA(tablo, i, "a_odenen")))
            tablo1.Rows.Add(sag)
        Next i
        ' Mono's DataGrid keeps the rows the table had when it was bound; bound again, it shows these.
        DG1.DataSource = Nothing : DG1.DataSource = tablo1
    End Sub

    ''' <summary>
    ''' Reloads the form for the account in TextBox6's Tag. The first query fills XGrid2 with the
    ''' account's installment plans and takes each plan's name from maxid, joined on
    ''' caritaksit.a_tur = maxid.a_id. The second query fills XGrid1 with installments due between
    ''' TbTarih1 and TbTarih2.
    ''' </summary>
    Sub TAKSIT_ODE_oku()
        Dim Sql As String
        Dim t_takdet As New DataTable
        Dim t_borcu As New DataTable
        Dim t_cst As New DataTable
        Dim i As Long = 0
        Dim sag As DataRow
        Dim iku As Integer
        Sql = ""
        Sql = "SELECT  maxid.a_adi, caritaksit.a_tutar, caritaksit.a_cari_id, caritaksit.a_tur, caritaksit.a_id"
        Sql = Sql & " FROM "
        Sql = Sql & " " & KUL.tfrm & "caritaksit AS caritaksit INNER JOIN"
        Sql = Sql & " " & KUL.tper & "maxid AS maxid ON caritaksit.a_tur = maxid.a_id"
        Sql = Sql & " WHERE (caritaksit.a_cari_id = " & Val(TextBox6.Tag) & ")"
        t_cst = SQL_TABLO(Sql, "T", False, False, False)
        XGrid2.DataSource = t_cst

        Sql = " SELECT a_tur, a_id, a_sira, a_cari, a_tbtarih, a_gun, a_ttarih, a_borcu, a_otarih, a_odenen, a_odetur, a_kalan, a_ack, a_fisno"
        Sql = Sql & " FROM " & KUL.tper & "takdet"
        Sql = Sql & " WHERE a_cari = " & Val(TextBox6.Tag) & ""
        Sql = Sql & " AND a_ttarih Between  N'" & TbTarih1.TarihUk() & "' And N'" & TbTarih2.TarihUk() & "'"
        ' RB2 limits the list to open installments (a_kalan <> 0) and RB3 to settled ones (a_kalan
        ' = 0). With neither checked, all rows in the date range are listed.
        If RB2.Checked = True Then
            Sql = Sql & " AND a_kalan <> " & 0 & ""
        End If
        If RB3.Checked = True Then
            Sql = Sql & " AND a_kalan = " & 0 & ""
        End If
        Sql = Sql & " ORDER BY a_ttarih"
        t_takdet = SQL_TABLO(Sql, "T", False, False, False)
        ' tablo is the form-level table that kaydet and Toplam_Hesapla read through XGrid1. It is
        ' rebuilt from scratch on every load.
        tablo.Clear()
        eb_sira = 0
        For i = 0 To t_takdet.Rows.Count - 1
            eb_sira = eb_sira + 1
            sag = tablo.NewRow
            sag("bos") = ""
            ' sira is a running display number starting at 1, separate from the stored a_sira key
            ' that is kept in its own column for the updates in kaydet.
            sag("sira") = eb_sira
            sag("a_gun") = Val(Trim(NULA(t_takdet, i, "a_gun")))
            sag("a_ttarih") = TTAR.KTAR(Trim(NULA(t_takdet, i, "a_ttarih")))
            sag("a_borcu") = Val(Trim(NULA(t_takdet, i, "a_borcu")))
            ' a_borcu2 keeps a second copy of the stored debt alongside the editable a_borcu.
            sag("a_borcu2") = Val(Trim(NULA(t_takdet, i, "a_borcu")))
            sag("a_otarih") = TTAR.KTAR(Trim(NULA(t_takdet, i, "a_otarih")))
            sag("a_odenen") = Val(Trim(NULA(t_takdet, i, "a_odenen")))
            ' Every reload starts with no pending payment and no mark, so nothing is saved until
            ' the user enters a payment or marks a row again.
            sag("a_sodenen") = 0
            sag("a_odetur") = Trim(NULA(t_takdet, i, "a_odetur"))
            sag("a_kalan") = Val(Trim(NULA(t_takdet, i, "a_kalan")))
            sag("a_ack") = Trim(NULA(t_takdet, i, "a_ack"))
            sag("a_tur") = Val(Trim(NULA(t_takdet, i, "a_tur")))
            sag("a_id") = Val(Trim(NULA(t_takdet, i, "a_id")))
            sag("a_sira") = Val(Trim(NULA(t_takdet, i, "a_sira")))
            sag("a_fisno") = Val(Trim(NULA(t_takdet, i, "a_fisno")))
            sag("isaret") = 0
            tablo.Rows.Add(sag)
        Next i
        XGrid1.DataSource = tablo
        ' Totals are computed after the grid is bound, because Toplam_Hesapla reads the values
        ' through XGrid1 and not directly from tablo.
        Toplam_Hesapla()
        onceki()
        ' With rows present, focus goes to the first row's new-payment column for direct entry;
        ' otherwise it goes to Button1.
        If eb_sira > 0 Then
            XGrid1.Focus()
            XGrid1.GridView1.FocusedRowHandle = 0
            XGrid1.GridView1.FocusedColumn = XGrid1.GridView1.Columns("a_sodenen")
        Else
            Button1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Sums debt, paid, pending payment and remaining amount over as many grid rows as tablo holds.
    ''' It shows them in Label9, Label10, Label12 and Label11 in that order and returns the debt
    ''' total. The labels are cleared first.
    ''' </summary>
    Public Function Toplam_Hesapla() As Double
        Toplam_Hesapla = 0
        Dim i As Integer
        Dim Toplam As Double = 0
        Dim Toplam2 As Double = 0
        Dim Toplam3 As Double
        ' Toplam2 is still 0 at this point, so Toplam4, the remaining total, starts from zero.
        Dim Toplam4 As Double = Toplam2
        Label9.Text = ""
        Label10.Text = ""
        Label11.Text = ""
        Label12.Text = ""
        Try
            For i = 0 To tablo.Rows.Count - 1
                Toplam = Toplam + XGrid1.X_NULD(i, "a_borcu")
                Toplam2 = Toplam2 + XGrid1.X_NULD(i, "a_odenen")
                Toplam3 = Toplam3 + XGrid1.X_NULD(i, "a_sodenen")
                Toplam4 = Toplam4 + XGrid1.X_NULD(i, "a_kalan")
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Label9.Text = Format(Toplam, "###,###.00")
        Label10.Text = Format(Toplam2, "###,###.00")
        Label11.Text = Format(Toplam4, "###,###.00")
        Label12.Text = Format(Toplam3, "###,###.00")
        Toplam_Hesapla = Toplam
    End Function


End Class
