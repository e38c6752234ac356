' eyazdll4's grid builders (IZGARA2 for a DataGridView, IZGARA for the old DataGrid),
' DGV_Data_Yukle, the report conditions (Kosul_Uret) and the record-info box (INFO_GORSER).
Partial Public Module eyazdll4
    ''' <summary>Adds DataGridView columns named after their field and bound to it, so a data
    ''' source fills them and NULA reads them by that name.</summary>
    Public Class IZGARA2
        ' TUR "CH" is a check box column; SALT_OKUNUR read-only; HIZA a DataGridViewContentAlignment
        ' value (0 = not set); YAZI the header's font.
        Public Sub Kolon_Ekle(ByVal DGV As DataGridView, ByVal TUR As String, ByVal SIRA As Integer, ByVal BASLIK As String, ByVal ALAN As String,
                ByVal GENISLIK As Integer, ByVal UZUNLUK As Integer, ByVal VARSAYILAN As String, ByVal BICIM As String, ByVal HIZA As Integer,
                ByVal SALT_OKUNUR As Boolean, ByVal GORUNUR As Boolean, ByVal ARKA As Color, ByVal YAZI_RENGI As Color,
                ByVal SIRALAMA As DataGridViewColumnSortMode, ByVal YAZI As Font)
            Dim K As DataGridViewColumn
            If TUR = "CH" Then
                K = New DataGridViewCheckBoxColumn
            Else
                K = New DataGridViewTextBoxColumn
                If UZUNLUK > 0 Then DirectCast(K, DataGridViewTextBoxColumn).MaxInputLength = UZUNLUK
            End If
            K.Name = ALAN : K.DataPropertyName = ALAN : K.HeaderText = BASLIK : K.MinimumWidth = 2 : K.Width = Math.Max(GENISLIK, 2)
            K.ReadOnly = SALT_OKUNUR : K.Visible = GORUNUR : K.SortMode = SIRALAMA
            K.DefaultCellStyle.BackColor = ARKA : K.DefaultCellStyle.ForeColor = YAZI_RENGI : K.DefaultCellStyle.Format = BICIM
            K.DefaultCellStyle.Alignment = CType(HIZA, DataGridViewContentAlignment)
            If VARSAYILAN <> "" Then K.DefaultCellStyle.NullValue = VARSAYILAN
            K.HeaderCell.Style.Font = YAZI
            DGV.Columns.Insert(Math.Max(0, Math.Min(SIRA, DGV.Columns.Count)), K)
        End Sub

        Public Sub Kolon_Ekle(ByVal DGV As DataGridView, ByVal TUR As String, ByVal SIRA As Integer, ByVal BASLIK As String, ByVal ALAN As String,
                ByVal GENISLIK As Integer, ByVal VARSAYILAN As String, ByVal BICIM As String, ByVal HIZA As Integer,
                ByVal SALT_OKUNUR As Boolean, ByVal GORUNUR As Boolean, ByVal ARKA As Color, ByVal YAZI_RENGI As Color,
                ByVal SIRALAMA As DataGridViewColumnSortMode, ByVal YAZI As Font)
            Kolon_Ekle(DGV, TUR, SIRA, BASLIK, ALAN, GENISLIK, 0, VARSAYILAN, BICIM, HIZA, SALT_OKUNUR, GORUNUR, ARKA, YAZI_RENGI, SIRALAMA, YAZI)
        End Sub
    End Class

    ''' <summary>A DataGridTableStyle for the old DataGrid control.</summary>
    Public Class IZGARA
        Private STIL As DataGridTableStyle

        Public Sub Yeni(ByVal TABLO As String, ByVal SATIR_YUKSEKLIGI As Integer)
            STIL = New DataGridTableStyle With {.MappingName = TABLO, .PreferredRowHeight = SATIR_YUKSEKLIGI}
        End Sub

        ' HIZA: 0 left, 1 right, 2 centre.
        Public Sub Kolon_Ekle(ByVal BASLIK As String, ByVal ALAN As String, ByVal GENISLIK As Integer, Optional ByVal BOS As String = "",
                Optional ByVal BICIM As String = "", Optional ByVal HIZA As Integer = 0)
            STIL.GridColumnStyles.Add(New DataGridTextBoxColumn With {.HeaderText = BASLIK, .MappingName = ALAN, .Width = GENISLIK,
                .NullText = BOS, .Format = BICIM, .Alignment = CType(HIZA, HorizontalAlignment)})
        End Sub

        Public Sub Yukle(ByVal DG As DataGrid)
            DG.TableStyles.Clear()
            DG.TableStyles.Add(STIL)
        End Sub
    End Class

    ' Fills a grid built by IZGARA2 with the table's rows, each cell from the field of its name.
    Public Sub DGV_Data_Yukle(ByVal DGV As DataGridView, ByVal DT As DataTable)
        DGV.Rows.Clear()
        For I As Integer = 0 To DT.Rows.Count - 1
            Dim R As DataGridViewRow = DGV.Rows(DGV.Rows.Add())
            For Each K As DataGridViewColumn In DGV.Columns
                If Not DT.Columns.Contains(K.Name) Then Continue For
                R.Cells(K.Name).Value = If(TypeOf K Is DataGridViewCheckBoxColumn, CObj(NULN(DT, I, K.Name) <> 0), DT.Rows(I)(K.Name))
            Next
        Next
    End Sub

    ''' <summary>
    ''' The report's SQL (TBL_FR_RAPOR.a_sql) with the conditions of its TBL_FR_RAPKR rows added to
    ''' its WHERE, in a_sira order: a_adi the field, a_kos the test (Fr_Kriter's wording), a_deg1/2
    ''' the values, a_tur the field's .NET type, a_bag "Ve"/"Veya" before the next one; "Pasif" rows
    ''' are left out. The values are written into the text (quotes doubled), as the report's SQL is
    ''' a string that SQL_Donusum then rewrites; N is not used.
    ''' </summary>
    Public Function Kosul_Uret(ByVal RAPOR_ID As Long, ByVal N As Integer) As String
        Dim SQL As String = NULA(Tablo_Oku(B_SQL, "SELECT a_sql FROM TBL_FR_RAPOR WHERE a_id = @p0", "T", RAPOR_ID), 0, "a_sql")
        Dim K As DataTable = Tablo_Oku(B_SQL, "SELECT * FROM TBL_FR_RAPKR WHERE a_id = @p0 ORDER BY a_sira", "T", RAPOR_ID)
        Dim KOSUL As String = "", BAG As String = ""
        For I As Integer = 0 To K.Rows.Count - 1
            Dim ALAN As String = NULA(K, I, "a_adi"), TIP As String = NULA(K, I, "a_tur")
            Dim D1 As String = Kosul_Deger(NULA(K, I, "a_deg1"), TIP), D2 As String = Kosul_Deger(NULA(K, I, "a_deg2"), TIP)
            Dim S As String
            Select Case NULA(K, I, "a_kos")
                Case "Benzer" : S = ALAN & " LIKE N'%" & TIRNAK(NULA(K, I, "a_deg1")) & "%'"
                Case "Eşit" : S = ALAN & " = " & D1
                Case "Aralık" : S = ALAN & " BETWEEN " & D1 & " AND " & D2
                Case "Eşit Değil" : S = ALAN & " <> " & D1
                Case "Büyük" : S = ALAN & " > " & D1
                Case "Büyük Eşit" : S = ALAN & " >= " & D1
                Case "Küçük" : S = ALAN & " < " & D1
                Case "Küçük Eşit" : S = ALAN & " <= " & D1
                Case "Boş" : S = ALAN & " IS NULL"
                Case "Boş Değil" : S = ALAN & " IS NOT NULL"
                Case Else : Continue For
            End Select
            KOSUL &= If(KOSUL = "", "", BAG) & "(" & S & ")"
            BAG = If(NULA(K, I, "a_bag") = "Veya", " OR ", " AND ")
        Next
        If KOSUL = "" Then Return SQL
        ' The conditions go before GROUP BY / HAVING / ORDER BY, joined to a WHERE already there.
        Dim SON As Integer = SQL.Length
        For Each SOZ As String In {" GROUP BY ", " HAVING ", " ORDER BY "}
            Dim P As Integer = Text.RegularExpressions.Regex.Match(SQL, Replace(SOZ, " ", "\s+"), Text.RegularExpressions.RegexOptions.IgnoreCase Or Text.RegularExpressions.RegexOptions.RightToLeft).Index
            If P > 0 And P < SON Then SON = P
        Next
        Dim BAS As String = SQL.Substring(0, SON), KUYRUK As String = SQL.Substring(SON)
        Dim W As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(BAS, "\s+WHERE\s+", Text.RegularExpressions.RegexOptions.IgnoreCase Or Text.RegularExpressions.RegexOptions.RightToLeft)
        If W.Success Then Return BAS.Substring(0, W.Index) & " WHERE (" & BAS.Substring(W.Index + W.Length) & ") AND (" & KOSUL & ")" & KUYRUK
        Return BAS & " WHERE (" & KOSUL & ")" & KUYRUK
    End Function

    Private Function Kosul_Deger(ByVal DEGER As String, ByVal TIP As String) As String
        Select Case TIP
            Case "System.DateTime" : Return "'" & TTAR.TR2UK(DEGER) & "'"
            Case "System.String", "" : Return "N'" & TIRNAK(DEGER) & "'"
            Case Else : Return Val(V_SIL(DEGER)).ToString(Globalization.CultureInfo.InvariantCulture)
        End Select
    End Function

    ' Shows who created and last changed a record (its a_cuser/a_cdate/a_ctime, a_muser/...).
    Public Sub INFO_GORSER(ByVal TABLO As String, ByVal TUR As String, ByVal N As Integer, ByVal ID As Long)
        Dim DT As DataTable = Tablo_Oku(B_SQL, "SELECT * FROM " & TABLO & " WHERE a_id = @p0", "T", ID)
        Dim S As String = ""
        For Each K As String() In {New String() {"Oluşturan", "a_cuser", "a_cdate", "a_ctime"}, New String() {"Değiştiren", "a_muser", "a_mdate", "a_mtime"}}
            If DT.Columns.Contains(K(1)) AndAlso NULA(DT, 0, K(1)) <> "" Then
                S &= K(0) & " : " & VT_BILGI("tbl_user", "a_id", "a_adi", NULN(DT, 0, K(1))) & "  " & TTAR.KTAR(Hucre(DT, 0, K(2))) & " " & NULA(DT, 0, K(3)) & vbCrLf
            End If
        Next
        MKUTU(If(S = "", "Bu kayıt için bilgi yok.", S), "T", "Kayıt Bilgisi")
    End Sub
End Module
