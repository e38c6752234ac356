' Shows the rows of a four-level group hierarchy and the stok rows filed under the current group
' on twenty pButton controls, paging through them twenty at a time. Each Yukle_ loader stores the
' chosen group's name and id in G0–G3 and the depth in Label1.Tag. It then fills DTX from a query
' that unions the subgroup rows with the matching stok rows, resets the paging fields and calls
' Yukle. Yukle puts rows PB..PS onto Button1..Button20, sets the arrow visibility, raises
' X_Lannolix_Olay and hides unused buttons through GOSTER. X_Click and PictureBox4 move one level
' down or up using the names and ids kept in G0–G3.
Imports eyaz

Public Class ButPan
    ''' <summary>
    ''' Rows of the current level; each loader replaces it with the query result, and Yukle reads
    ''' row I-1 for page position I.
    ''' </summary>
    Public DTX As New DataTable
    ''' <summary>
    ''' Total row count of DTX, used to decide whether the paging arrows are needed and where the
    ''' last page ends.
    ''' </summary>
    Public MX As Integer = 0
    ''' <summary>
    ''' 1-based first row of the visible page; PB and PS always describe at most 20 rows because
    ''' only Button1..Button20 exist.
    ''' </summary>
    Public PB As Integer = 0
    Public PS As Integer = 0
    ''' <summary>
    ''' Raised by Yukle after every page load, passing DTX ByRef so a handler could replace the
    ''' table.
    ''' </summary>
    Public Event X_Lannolix_Olay(ByRef Veri As DataTable)
    ''' <summary>
    ''' Parses the number after the first six characters of each button name, so "Button12" gives
    ''' 12, and shows only buttons numbered up to A; with A = 0 every button is hidden.
    ''' </summary>
    Public Sub GOSTER(A As Integer) 'Butonların Gösterilmesi
        Dim Bak = 0
        Dim ButtonArray() As pButton = Panel3.Controls.OfType(Of pButton)().ToArray
        For Each bt As pButton In ButtonArray
            ' A name shorter than six characters makes Substring throw, and a non-numeric suffix
            ' gives Val = 0, which always counts as visible.
            Bak = Val(bt.Name.Substring(6, bt.Name.Length - 6))
            If Bak <= A Then bt.Visible = True Else bt.Visible = False
        Next
    End Sub
    ''' <summary>
    ''' Loads DTX rows B..S (1-based) onto buttons in order, so row B goes to Button1; callers keep
    ''' S - B + 1 at most 20. With an empty table (B = 1, S = 0) the loop does not run and every
    ''' button ends up hidden.
    ''' </summary>
    Public Sub Yukle(B As Integer, S As Integer)
        Dim I As Integer = 0
        Dim Y As Integer = 1
        Dim Bs As New pButton
        For I = B To S
            Select Case Y
                Case 1
                    Bs = Button1
                Case 2
                    Bs = Button2
                Case 3
                    Bs = Button3
                Case 4
                    Bs = Button4
                Case 5
                    Bs = Button5
                Case 6
                    Bs = Button6
                Case 7
                    Bs = Button7
                Case 8
                    Bs = Button8
                Case 9
                    Bs = Button9
                Case 10
                    Bs = Button10
                Case 11
                    Bs = Button11
                Case 12
                    Bs = Button12
                Case 13
                    Bs = Button13
                Case 14
                    Bs = Button14
                Case 15
                    Bs = Button15
                Case 16
                    Bs = Button16
                Case 17
                    Bs = Button17
                Case 18
                    Bs = Button18
                Case 19
                    Bs = Button19
                Case 20
                    Bs = Button20
                ' Reached only if more than 20 rows are passed in; Bs then still refers to the
                ' previous button.
                Case Else
                    MKUTU("21 Geldi", "T", "Uyarı")
            End Select
            Dim FNT As New Font("Tahoma", 8, FontStyle.Regular)
            ' Both branches pass the same type, caption and id; with images on, the second
            ' argument to Stok_Resim_Getir is 1 to 4 for G0 to G3 and 0 for anything else.
            If ResimGoster Then
                ' Any a_tri other than G0..G3, including 'S', is loaded as type "S", which X_Click
                ' treats as a final selection.
                Select Case NULA(DTX, I - 1, "a_tri")
                    Case "G0"
                        Bs.Yukle("G0", NULA(DTX, I - 1, "a_adi"), NULN(DTX, I - 1, "a_id"), FNT, Color.Transparent, Color.Black, Stok_Resim_Getir(NULN(DTX, I - 1, "a_id"), 1), Windows.Forms.ImageLayout.Zoom)
                    Case "G1"
                        Bs.Yukle("G1", NULA(DTX, I - 1, "a_adi"), NULN(DTX, I - 1, "a_id"), FNT, Color.Transparent, Color.Black, Stok_Resim_Getir(NULN(DTX, I - 1, "a_id"), 2), Windows.Forms.ImageLayout.Zoom)
                    Case "G2"
                        Bs.Yukle("G2", NULA(DTX, I - 1, "a_adi"), NULN(DTX, I - 1, "a_id"), FNT, Color.Transparent, Color.Black, Stok_Resim_Getir(NULN(DTX, I - 1, "a_id"), 3), Windows.Forms.ImageLayout.Zoom)
                    Case "G3"
                        Bs.Yukle("G3", NULA(DTX, I - 1, "a_adi"), NULN(DTX, I - 1, "a_id"), FNT, Color.Transparent, Color.Black, Stok_Resim_Getir(NULN(DTX, I - 1, "a_id"), 4), Windows.Forms.ImageLayout.Zoom)
                    Case Else
                        Bs.Yukle("S", NULA(DTX, I - 1, "a_adi"), NULN(DTX, I - 1, "a_id"), FNT, Color.Transparent, Color.Black, Stok_Resim_Getir(NULN(DTX, I - 1, "a_id"), 0), Windows.Forms.ImageLayout.Zoom)
                End Select
            Else
                Select Case NULA(DTX, I - 1, "a_tri")
                    Case "G0"
                        Bs.Yukle("G0", NULA(DTX, I - 1, "a_adi"), NULN(DTX, I - 1, "a_id"), FNT, Color.Transparent, Color.Black)
                    Case "G1"
                        Bs.Yukle("G1", NULA(DTX, I - 1, "a_adi"), NULN(DTX, I - 1, "a_id"), FNT, Color.Transparent, Color.Black)
                    Case "G2"
                        Bs.Yukle("G2", NULA(DTX, I - 1, "a_adi"), NULN(DTX, I - 1, "a_id"), FNT, Color.Transparent, Color.Black)
                    Case "G3"
                        Bs.Yukle("G3", NULA(DTX, I - 1, "a_adi"), NULN(DTX, I - 1, "a_id"), FNT, Color.Transparent, Color.Black)
                    Case Else
                        Bs.Yukle("S", NULA(DTX, I - 1, "a_adi"), NULN(DTX, I - 1, "a_id"), FNT, Color.Transparent, Color.Black)
                End Select
            End If

            Y = Y + 1
        Next
        ' With 20 or fewer rows everything fits on one page, so both arrows are hidden. Otherwise
        ' Saga shows while rows remain past PS and Sola shows while PB is past the first page.
        If MX <= 20 Then
            Sola.Visible = False
            Saga.Visible = False
        End If
        If MX > 20 Then
            If PS < MX Then Saga.Visible = True Else Saga.Visible = False
            If PB > 1 Then Sola.Visible = True Else Sola.Visible = False
        End If

        RaiseEvent X_Lannolix_Olay(DTX)
        ' For example, Yukle(41, 47) shows Button1..Button7 and hides the rest.
        Call GOSTER(S - B + 1)
    End Sub
    ''' <summary>
    ''' Returns to the top level: clears the breadcrumb fields G0–G3 and sets depth 0 in Label1.Tag,
    ''' which PictureBox4 reads to decide where "back" goes.
    ''' </summary>
    Public Sub Yukle_0Sifir()
        Dim TX As String = ""
        Dim DTY As New DataTable
        Dim SY As Integer = 0
        Dim GR As Integer = 0
        DTX.Rows.Clear()
        DTX.Columns.Clear()
        Label1.Tag = 0
        Label1.Text = "Ana Gruplar"
        G0.Text = ""
        G0.Tag = 0
        G1.Text = ""
        G1.Tag = 0
        G2.Text = ""
        G2.Tag = 0
        G3.Text = ""
        G3.Tag = 0
        ' Unions G0 rows from stoktur that have a jet_grup entry for SUBE_LOCAL with stok rows
        ' whose a_grup1 is null or empty. Sorting by a_tri puts 'G0' group rows before 'S' rows,
        ' each part ordered by a_adi. TOP (100) PERCENT lets SQL Server accept the ORDER BY inside
        ' the derived table.
        TX = "SELECT       ROW_NUMBER() OVER(ORDER BY a_tri) as a_line , a_tri , a_id, a_kod,a_adi
              FROM            (SELECT        'G0' AS a_tri, StokTur.a_id, StokTur.a_kod, StokTur.a_adi
                                        FROM            " & KUL.tfrm & "stoktur AS StokTur INNER JOIN
                                        jet_grup ON StokTur.a_id = jet_grup.a_grup_id
                                        WHERE        (StokTur.a_adi <> '') AND (jet_grup.a_sube_id = " & SUBE_LOCAL & ")
                                        UNION ALL
                                        SELECT        TOP (100) PERCENT 'S' AS a_tri, a_id, a_kod, a_adi
                                        FROM            " & KUL.tfrm & "stok
                                        WHERE        (a_grup1 IS NULL OR
                                                                 a_grup1 = '') AND (a_akpas = '" & XL_Aktif & "')
                                        ORDER BY a_adi ) AS derivedtbl_1
              order by a_tri, a_adi "
        DTX = eyazdll4.SQL_TABLO(TX, "T", True, True, True)
        SY = DTX.Rows.Count
        ' Opens on the first page: 35 rows give PB = 1 and PS = 20, while 7 rows give PB = 1 and
        ' PS = 7.
        If SY > 20 Then
            PB = 1
            PS = 20
        Else
            PB = 1
            PS = SY
        End If
        MX = SY
        Yukle(PB, PS)
    End Sub
    ''' <summary>
    ''' Descends to level 1 under the group named Grup_Adi. It keeps the name and id in G0 for the
    ''' deeper loaders and the back button, and clears G1–G3.
    ''' </summary>
    Public Sub Yukle_1Bir(Grup_Adi As String, Grup_Id As Long)
        Dim TX As String = ""
        Dim SY As Integer = 0
        G0.Text = Grup_Adi
        G0.Tag = Grup_Id
        G1.Text = ""
        G1.Tag = 0
        G2.Text = ""
        G2.Tag = 0
        G3.Text = ""
        G3.Tag = 0
        Label1.Tag = 1
        Label1.Text = G0.Text
        ' Subgroups are matched by id through a_gid, but stok rows are matched by group name text.
        ' Quotes in the name are doubled so the literal stays intact, and a_grup2 = N'' keeps only
        ' items not filed in a deeper group.
        TX = "SELECT       ROW_NUMBER() OVER(ORDER BY a_tri) as a_line , a_tri , a_id, a_kod,a_adi
              FROM            (SELECT        'G1' AS a_tri, a_id, a_kod, a_adi
                                        FROM            " & KUL.tfrm & "stoktur1
                                         WHERE (a_gid = " & Val(G0.Tag) & ") and (a_adi <> '')
                                        UNION ALL
                                        SELECT        TOP (100) PERCENT 'S' AS a_tri, a_id, a_kod, a_adi
                                        FROM            " & KUL.tfrm & "stok
                                        WHERE (a_grup1 = N'" & Replace(G0.Text, "'", "''") & "')  AND   (a_grup2 = N'') AND (a_akpas='" & XL_Aktif & "')
                                        ORDER BY a_adi) AS derivedtbl_1
              order by a_tri, a_adi"
        DTX = eyazdll4.SQL_TABLO(TX, "T", True, True, True)
        SY = DTX.Rows.Count
        If SY > 20 Then
            PB = 1
            PS = 20
        Else
            PB = 1
            PS = SY
        End If
        MX = SY
        Yukle(PB, PS)
    End Sub
    ''' <summary>
    ''' Level 2 keeps G0 from the previous step, so it must follow Yukle_1Bir. The query needs both
    ''' G0 and G1 ids and names to match.
    ''' </summary>
    Public Sub Yukle_2Iki(Grup1_Adi As String, Grup1_Id As Long)
        Dim TX As String = ""
        Dim SY As Integer = 0
        G1.Text = Grup1_Adi
        G1.Tag = Grup1_Id
        G2.Text = ""
        G2.Tag = 0
        G3.Text = ""
        G3.Tag = 0
        Label1.Tag = 2
        Label1.Text = G0.Text & "//" & G1.Text
        TX = "SELECT       ROW_NUMBER() OVER(ORDER BY a_tri) as a_line , a_tri , a_id, a_kod,a_adi
              FROM            (SELECT        'G2' AS a_tri, a_id, a_kod, a_adi
                                        FROM            " & KUL.tfrm & "stoktur2
                                         WHERE  (a_gid = " & Val(G0.Tag) & ") and  (a_gid1 = " & Val(G1.Tag) & ") and (a_adi <> '')
                                        UNION ALL
                                        SELECT        TOP (100) PERCENT 'S' AS a_tri, a_id, a_kod, a_adi
                                        FROM            " & KUL.tfrm & "stok
                                        WHERE (a_grup1 = N'" & Replace(G0.Text, "'", "''") & "')  AND (a_grup2 = N'" & Replace(G1.Text, "'", "''") & "') AND   (a_grup3 = N'') AND (a_akpas='" & XL_Aktif & "')
                                        ORDER BY a_adi) AS derivedtbl_1
              order by a_tri, a_adi"
        DTX = eyazdll4.SQL_TABLO(TX, "T", True, True, True)
        SY = DTX.Rows.Count
        If SY > 20 Then
            PB = 1
            PS = 20
        Else
            PB = 1
            PS = SY
        End If
        MX = SY
        Yukle(PB, PS)
    End Sub
    ''' <summary>
    ''' Level 3 works like the lower levels, filtering stoktur3 by all three stored ids and stok
    ''' rows by three names with an empty a_grup4.
    ''' </summary>
    Public Sub Yukle_3Uc(Grup1_Adi As String, Grup1_Id As Long)
        Dim TX As String = ""
        Dim SY As Integer = 0
        G2.Text = Grup1_Adi
        G2.Tag = Grup1_Id
        G3.Text = ""
        G3.Tag = 0
        Label1.Tag = 3
        Label1.Text = G0.Text & "//" & G1.Text & "//" & G2.Text
        TX = "SELECT       ROW_NUMBER() OVER(ORDER BY a_tri) as a_line , a_tri , a_id, a_kod,a_adi
              FROM            (SELECT        'G3' AS a_tri, a_id, a_kod, a_adi
                                        FROM            " & KUL.tfrm & "stoktur3
                                         WHERE  (a_gid = " & Val(G0.Tag) & ") and  (a_gid1 = " & Val(G1.Tag) & ") and (a_gid2 = " & Val(G2.Tag) & ") and (a_adi <> '')
                                        UNION ALL
                                        SELECT        TOP (100) PERCENT 'S' AS a_tri, a_id, a_kod, a_adi
                                        FROM            " & KUL.tfrm & "stok
                                        WHERE (a_grup1 = N'" & Replace(G0.Text, "'", "''") & "')  AND (a_grup2 = N'" & Replace(G1.Text, "'", "''") & "') AND (a_grup3 = N'" & Replace(G2.Text, "'", "''") & "') AND   (a_grup4 = N'') AND (a_akpas='" & XL_Aktif & "')
                                        ORDER BY a_adi) AS derivedtbl_1
              order by a_tri, a_adi"
        DTX = eyazdll4.SQL_TABLO(TX, "T", True, True, True)
        SY = DTX.Rows.Count
        If SY > 20 Then
            PB = 1
            PS = 20
        Else
            PB = 1
            PS = SY
        End If
        MX = SY
        Yukle(PB, PS)
    End Sub
    ''' <summary>
    ''' Deepest level: uses all four stored names, and its breadcrumb joins the four names with
    ''' "//".
    ''' </summary>
    Public Sub Yukle_4Dort(Grup1_Adi As String, Grup1_Id As Long)
        Dim TX As String = ""
        Dim DTY As New DataTable
        Dim SY As Integer = 0
        Dim GR As Integer = 0
        DTX.Rows.Clear()
        DTX.Columns.Clear()
        G3.Text = Grup1_Adi
        G3.Tag = Grup1_Id
        Label1.Tag = 4
        Label1.Text = G0.Text & "//" & G1.Text & "//" & G2.Text & "//" & G3.Text
        ' The outer WHERE a_tri = 'S' drops the 'G4' rows, so this level shows only stok items.
        ' Every button here is type "S", and a click reports a selection rather than descending
        ' further.
        TX = "SELECT ROW_NUMBER() OVER(ORDER BY a_tri) as a_line , a_tri , a_id, a_kod,a_adi
              FROM (SELECT        'G4' AS a_tri, a_id, a_kod, a_adi
                    FROM            " & KUL.tfrm & "stoktur3
                    WHERE  (a_gid = " & Val(G0.Tag) & ") and (a_gid1 = " & Val(G1.Tag) & ") and (a_gid2 = " & Val(G2.Tag) & ") and (a_adi <> '')
                    UNION ALL
                    SELECT        TOP (100) PERCENT 'S' AS a_tri, a_id, a_kod, a_adi
                    FROM            " & KUL.tfrm & "stok
                    WHERE (a_grup1 = N'" & Replace(G0.Text, "'", "''") & "')  AND (a_grup2 = N'" & Replace(G1.Text, "'", "''") & "')  AND (a_grup3 = N'" & Replace(G2.Text, "'", "''") & "') AND (a_grup4 = N'" & Replace(G3.Text, "'", "''") & "')   AND (a_akpas='" & XL_Aktif & "')
                    ORDER BY a_adi) AS derivedtbl_1
              WHERE a_tri = 'S'
              ORDER BY a_tri, a_adi"
        DTX = eyazdll4.SQL_TABLO(TX, "T", True, True, True)
        SY = DTX.Rows.Count
        If SY > 20 Then
            PB = 1
            PS = 20
        Else
            PB = 1
            PS = SY
        End If
        MX = SY
        Yukle(PB, PS)
    End Sub
    ''' <summary>
    ''' Routes the XLB_Click event of all twenty buttons to the one handler X_Click, which tells
    ''' them apart through the sender.
    ''' </summary>
    Private Sub ButPan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddHandler Button1.XLB_Click, AddressOf X_Click
        AddHandler Button2.XLB_Click, AddressOf X_Click
        AddHandler Button3.XLB_Click, AddressOf X_Click
        AddHandler Button4.XLB_Click, AddressOf X_Click
        AddHandler Button5.XLB_Click, AddressOf X_Click
        AddHandler Button6.XLB_Click, AddressOf X_Click
        AddHandler Button7.XLB_Click, AddressOf X_Click
        AddHandler Button8.XLB_Click, AddressOf X_Click
        AddHandler Button9.XLB_Click, AddressOf X_Click
        AddHandler Button10.XLB_Click, AddressOf X_Click
        AddHandler Button11.XLB_Click, AddressOf X_Click
        AddHandler Button12.XLB_Click, AddressOf X_Click
        AddHandler Button13.XLB_Click, AddressOf X_Click
        AddHandler Button14.XLB_Click, AddressOf X_Click
        AddHandler Button15.XLB_Click, AddressOf X_Click
        AddHandler Button16.XLB_Click, AddressOf X_Click
        AddHandler Button17.XLB_Click, AddressOf X_Click
        AddHandler Button18.XLB_Click, AddressOf X_Click
        AddHandler Button19.XLB_Click, AddressOf X_Click
        AddHandler Button20.XLB_Click, AddressOf X_Click
    End Sub
#Region "SECME TIKLAMA"
    ''' <summary>
    ''' Tur is "S" for an item. For a group click it is the level just loaded, so clicking a G0
    ''' button reports "G1".
    ''' </summary>
    Public Event X_Lannolix_Sec(Tur As String, Id As Long, Ad As String)
    ''' <summary>
    ''' Uses late binding: sender.TAG carries the row's a_id and sender.Parent carries Tip and
    ''' Metin, which Yukle set from a_tri and a_adi. Types other than S and G0–G3 are ignored.
    ''' </summary>
    Private Sub X_Click(sender As Object, e As EventArgs)
        If sender.Parent.Tip = "S" Then
            RaiseEvent X_Lannolix_Sec("S", Val(sender.TAG), sender.Parent.Metin)
        Else
            If sender.Parent.Tip = "G0" Then
                ' The panel reloads before the event is raised. The host therefore gets
                ' X_Lannolix_Olay with the new rows before X_Lannolix_Sec.
                Yukle_1Bir(sender.Parent.Metin, Val(sender.TAG))
                RaiseEvent X_Lannolix_Sec("G1", Val(sender.TAG), sender.Parent.Metin)
            Else
                ' Each group branch calls the loader for the next depth and then raises the
                ' selection event. The host therefore sees X_Lannolix_Olay for the new page before
                ' X_Lannolix_Sec.
                If sender.Parent.Tip = "G1" Then
                    Label1.Tag = 2
                    Label1.Text = sender.Parent.Metin
                    Yukle_2Iki(sender.Parent.Metin, Val(sender.TAG))
                    RaiseEvent X_Lannolix_Sec("G2", Val(sender.TAG), sender.Parent.Metin)
                Else
                    If sender.Parent.Tip = "G2" Then
                        Label1.Tag = 3
                        Label1.Text = sender.Parent.Metin
                        Yukle_3Uc(sender.Parent.Metin, Val(sender.TAG))
                        RaiseEvent X_Lannolix_Sec("G3", Val(sender.TAG), sender.Parent.Metin)
                    Else
                        If sender.Parent.Tip = "G3" Then
                            Label1.Tag = 4
                            Label1.Text = sender.Parent.Metin
                            Yukle_4Dort(sender.Parent.Metin, Val(sender.TAG))
                            RaiseEvent X_Lannolix_Sec("G4", Val(sender.TAG), sender.Parent.Metin)
                        Else
                        End If
                    End If
                End If
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Jumps straight back to the top level from any depth.
    ''' </summary>
    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click
        Call Yukle_0Sifir()
    End Sub
    ''' <summary>
    ''' Goes up one level using the depth in Label1.Tag and reloads the parent from the stored G
    ''' fields. At depth 2 it calls Yukle_1Bir(G0.Text, G0.Tag), and at depth 4 it reloads level 3
    ''' from G2. Depths 0 and 1 both reload the top level.
    ''' </summary>
    Private Sub PictureBox4_Click(sender As Object, e As EventArgs) Handles PictureBox4.Click
        If Val(Label1.Tag) = 0 Then
            Call Yukle_0Sifir()
        ElseIf Val(Label1.Tag) = 1 Then
            Call Yukle_0Sifir()
        ElseIf Val(Label1.Tag) = 2 Then
            Call Yukle_1Bir(G0.Text, Val(G0.Tag))
        ElseIf Val(Label1.Tag) = 3 Then
            Call Yukle_2Iki(G1.Text, Val(G1.Tag))
        ElseIf Val(Label1.Tag) = 4 Then
            Call Yukle_3Uc(G2.Text, Val(G2.Tag))
        End If
    End Sub
    ''' <summary>
    ''' Moves forward one page. With MX = 47 the pages go 1–20, 21–40, then 41–47, because fewer
    ''' than 20 rows remain after row 41. On the last page PB and PS stay unchanged and the same
    ''' page is reloaded.
    ''' </summary>
    Private Sub Saga_Click(sender As Object, e As EventArgs) Handles Saga.Click
        If PS < MX Then
            PB = PS + 1
            ' MX - PB >= 20 checks whether a full page of 20 still fits after PB; otherwise the
            ' page ends at MX.
            If MX - PB >= 20 Then PS = PB + 19 Else PS = MX
        End If
        Yukle(PB, PS)
    End Sub
    ''' <summary>
    ''' Moves back one full page. From 41–47 it goes to 21–40, so a short last page becomes a full
    ''' one again.
    ''' </summary>
    Private Sub Sola_Click(sender As Object, e As EventArgs) Handles Sola.Click
        If PB > 1 Then
            PB = PB - 20
            PS = PB + 19
        End If
        ' Keeps PB from being 0 so that Yukle never reads row index -1.
        If PB = 0 Then PB = 1
        Yukle(PB, PS)
    End Sub
End Class
