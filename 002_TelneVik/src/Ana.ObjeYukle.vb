' Records a form's controls in the L_ANALIZ table and wires three handlers of the main form.
' obje_yukle builds literal T-SQL INSERT statements and hands each one to SQL_KOS. It writes one
' row for the control passed in. When the control's runtime type name exactly matches one of five
' grid or list types, it also writes one row per column or item. All of a control's rows share the
' same form name, type name and control name. The other handlers open a debug window on a picture
' double-click, offer a license change on right-click, and apply the language picked in ComboBox3.
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Security.Cryptography
Imports ObnoVio
Imports eyaz.eyazdll4

Partial Public Class Ana
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' c is late-bound, so any member it lacks raises an error at run time. Each lookup below is
    ''' wrapped so a missing Name or Text becomes an empty string instead of aborting the whole
    ''' pass. Every string put into a literal has its single quotes doubled, so O'Neil is written as
    ''' N'O''Neil' and stays inside the quoted value.
    ''' </summary>
    Sub obje_yukle(ByVal F As Form, ByVal c As Object)

        Dim SQL_CMD As String = ""
        Dim o As String = ""
        Dim s As String = ""
        Dim XL As String = ""
        Try
            ' GetType.ToString gives the full type name, with a + for nested types. The
            ' comparisons below test exactly this text, so a derived class reports its own name
            ' and gets no extra rows.
            o = c.GetType.ToString               'nesne türü
        Catch ex As Exception
            o = ""
        End Try
       
        Try
            s = c.NAME.ToString                  'nesne adı
        Catch ex As Exception
            s = ""
        End Try
       
        Try
            XL = c.Text.ToString                 'kullanıcı dili nesne texti
        Catch ex As Exception
            XL = ""
        End Try
        
        ' Control-level row: a_proje is always T-SET, a_alanadi is fixed to A, and a_id is -1.
        ' Text values carry the N prefix so captions with non-ASCII characters keep them.
        SQL_CMD = "INSERT INTO L_ANALIZ (a_proje, a_formadi, a_nesnetur, a_nesneadi, a_alanadi, a_nesnetext, a_fontadi, a_id)"
        SQL_CMD += " VALUES "
        SQL_CMD += " ( "
        SQL_CMD += " 'T-SET', "
        SQL_CMD += " N'" & Replace(Trim(F.Name), "'", "''") & "', "          'form adı
        SQL_CMD += " N'" & Replace(Trim(o), "'", "''") & "', "          'nesne türü
        SQL_CMD += " N'" & Replace(Trim(s), "'", "''") & "', "          'nesne adı
        SQL_CMD += " N'A', "
        SQL_CMD += " N'" & Replace(Trim(XL), "'", "''") & "', "          'dil text

        ' The font recorded here is the form's font F.Font, not the control's. Any failure writes
        ' an empty font value instead.
        Try
            SQL_CMD += " N'" & Replace(Trim(F.Font.Name), "'", "''") & "', "           'font
        Catch ex As Exception
            SQL_CMD += " N'" & "" & "', "           'font
        End Try

        SQL_CMD += " -1 "
        SQL_CMD += " ) "

        SQL_KOS(SQL_CMD, False)


        ' The type checks below are separate If blocks. A type name can match at most one of them,
        ' so at most one block adds rows.
        Dim ic As Integer = 0

        If o = "eyaz.TGrid+Ozel_Grid" Then
            'grid değer girişleri
            'basliklar
            Dim dz As Integer
            ' Columns.Count - 1 is the last index. With 3 columns, dz = 2 and rows are written for
            ' ic 0, 1 and 2. With no columns, dz is -1 and the loop body never runs.
            dz = (c.Columns.Count - 1)
            ic = 0
            While ic <= dz

                SQL_CMD = "INSERT INTO L_ANALIZ (a_proje, a_formadi, a_nesnetur, a_nesneadi, a_alanadi, a_nesnetext, a_fontadi, a_id)"
                SQL_CMD += " VALUES "
                SQL_CMD += " ( "
                SQL_CMD += " 'T-SET', "
                SQL_CMD += " N'" & Replace(Trim(F.Name), "'", "''") & "', "          'form adı
                SQL_CMD += " N'" & Replace(Trim(o), "'", "''") & "', "          'nesne türü
                SQL_CMD += " N'" & Replace(Trim(s), "'", "''") & "', "          'nesne adı
                ' Per-column rows put the column Name into a_alanadi and its header caption into
                ' a_nesnetext.
                SQL_CMD += " N'" & Replace(c.Columns(ic).Name, "'", "''") & "', "          'sütun id
                SQL_CMD += " N'" & Replace(c.Columns(ic).HeaderText, "'", "''") & "', "          'sütun dil text
                Try
                    ' The column's own default cell style is read here. If that style has no font,
                    ' reading its Name fails and an empty font value is written.
                    SQL_CMD += " N'" & Replace(c.Columns(ic).DefaultCellStyle.Font.Name, "'", "''") & "', "           'font
                Catch ex As Exception
                    SQL_CMD += " N'" & "" & "', "           'font
                End Try

                SQL_CMD += " -1 "
                SQL_CMD += " ) "

                SQL_KOS(SQL_CMD, False)
                ic = ic + 1
            End While
        End If

        If o = "System.Windows.Forms.DataGridView" Then
            'grid değer girişleri
            'basliklar
            Dim dz As Integer
            dz = (c.Columns.Count - 1)
            ic = 0
            While ic <= dz


                SQL_CMD = "INSERT INTO L_ANALIZ (a_proje, a_formadi, a_nesnetur, a_nesneadi, a_alanadi, a_nesnetext, a_fontadi, a_id)"
                SQL_CMD += " VALUES "
                SQL_CMD += " ( "
                SQL_CMD += " 'T-SET', "
                SQL_CMD += " N'" & Replace(Trim(F.Name), "'", "''") & "', "          'form adı
                SQL_CMD += " N'" & Replace(Trim(o), "'", "''") & "', "          'nesne türü
                SQL_CMD += " N'" & Replace(Trim(s), "'", "''") & "', "          'nesne adı
                SQL_CMD += " N'" & Replace(c.Columns(ic).Name, "'", "''") & "', "          'sütun id
                SQL_CMD += " N'" & Replace(c.Columns(ic).HeaderText, "'", "''") & "', "          'sütun dil text
                Try
                    ' Same per-column layout as the Ozel_Grid branch, with the same empty-font
                    ' fallback.
                    SQL_CMD += " N'" & Replace(c.Columns(ic).DefaultCellStyle.Font.Name, "'", "''") & "', "           'font
                Catch ex As Exception
                    SQL_CMD += " N'" & "" & "', "           'font
                End Try

                SQL_CMD += " -1 "
                SQL_CMD += " ) "

                SQL_KOS(SQL_CMD, False)
                ic = ic + 1
            End While
        End If

        If o = "System.Windows.Forms.DataGrid" Then
            'grid değer girişleri
            'basliklar
            Try
                Dim dz As Integer
                ' Only the first table style is read. On a DataGrid with no table styles, Item(0)
                ' throws, the outer Catch swallows the error, and no column rows are written. If a
                ' failure happens partway through, rows already passed to SQL_KOS are not undone
                ' here.
                dz = (c.TableStyles.Item(0).GridColumnStyles.Count - 1)
                ic = 0
                While ic <= dz

                    SQL_CMD = "INSERT INTO L_ANALIZ (a_proje, a_formadi, a_nesnetur, a_nesneadi, a_alanadi, a_nesnetext, a_fontadi, a_id)"
                    SQL_CMD += " VALUES "
                    SQL_CMD += " ( "
                    SQL_CMD += " 'T-SET', "
                    SQL_CMD += " N'" & Replace(Trim(F.Name), "'", "''") & "', "          'form adı
                    SQL_CMD += " N'" & Replace(Trim(o), "'", "''") & "', "          'nesne türü
                    SQL_CMD += " N'" & Replace(Trim(s), "'", "''") & "', "          'nesne adı
                    ' The column style's MappingName goes into a_alanadi. Every column row records
                    ' the DataGrid's own font rather than a per-column one.
                    SQL_CMD += " N'" & Replace(c.TableStyles.Item(0).GridColumnStyles(ic).MappingName, "'", "''") & "', "          'sütun id
                    SQL_CMD += " N'" & Replace(c.TableStyles.Item(0).GridColumnStyles(ic).HeaderText, "'", "''") & "', "          'sütun dil text
                    Try
                        SQL_CMD += " N'" & Replace(c.Font.Name, "'", "''") & "', "           'font
                    Catch ex As Exception
                        SQL_CMD += " N'" & "" & "', "           'font
                    End Try

                    SQL_CMD += " -1 "
                    SQL_CMD += " ) "

                    SQL_KOS(SQL_CMD, False)
                    ic = ic + 1
                End While

            Catch ex As Exception
            End Try
        End If

        If o = "System.Windows.Forms.ListBox" Then

            Dim dz As Integer
            dz = (c.Items.Count - 1)
            ic = 0
            While ic <= dz

                SQL_CMD = "INSERT INTO L_ANALIZ (a_proje, a_formadi, a_nesnetur, a_nesneadi, a_alanadi, a_nesnetext, a_fontadi, a_id)"
                SQL_CMD += " VALUES "
                SQL_CMD += " ( "
                SQL_CMD += " 'T-SET', "
                SQL_CMD += " N'" & Replace(Trim(F.Name), "'", "''") & "', "          'form adı
                SQL_CMD += " N'" & Replace(Trim(o), "'", "''") & "', "          'nesne türü
                SQL_CMD += " N'" & Replace(Trim(s), "'", "''") & "', "          'nesne adı
                ' For list items the zero-based index is the field value, so the first item is
                ' stored as N'0'. GetItemText returns the text the list shows, using DisplayMember
                ' when one is set.
                SQL_CMD += " N'" & ic & "', "          'sıra 
                SQL_CMD += " N'" & Replace(c.GetItemText(c.Items(ic)), "'", "''") & "', "          'element dil text
                Try
                    SQL_CMD += " N'" & Replace(c.Font.Name, "'", "''") & "', "           'font
                Catch ex As Exception
                    SQL_CMD += " N'" & "" & "', "           'font
                End Try

                SQL_CMD += " -1 "
                SQL_CMD += " ) "

                SQL_KOS(SQL_CMD, False)
                ic = ic + 1
            End While
        End If

        If o = "System.Windows.Forms.ComboBox" Then
            Dim dz As Integer
            dz = (c.Items.Count - 1)
            ic = 0
            While ic <= dz

                SQL_CMD = "INSERT INTO L_ANALIZ (a_proje, a_formadi, a_nesnetur, a_nesneadi, a_alanadi, a_nesnetext, a_fontadi, a_id)"
                SQL_CMD += " VALUES "
                SQL_CMD += " ( "
                SQL_CMD += " 'T-SET', "
                SQL_CMD += " N'" & Replace(Trim(F.Name), "'", "''") & "', "          'form adı
                SQL_CMD += " N'" & Replace(Trim(o), "'", "''") & "', "          'nesne türü
                SQL_CMD += " N'" & Replace(Trim(s), "'", "''") & "', "          'nesne adı
                ' Same row layout as the ListBox branch; only the matched type name differs.
                SQL_CMD += " N'" & ic & "', "          'sıra 
                SQL_CMD += " N'" & Replace(c.GetItemText(c.Items(ic)), "'", "''") & "', "          'element dil text
                Try
                    SQL_CMD += " N'" & Replace(c.Font.Name, "'", "''") & "', "           'font
                Catch ex As Exception
                    SQL_CMD += " N'" & "" & "', "           'font
                End Try

                SQL_CMD += " -1 "
                SQL_CMD += " ) "

                SQL_KOS(SQL_CMD, False)
                ic = ic + 1
            End While
        End If

    End Sub

    ''' <summary>
    ''' Each double-click creates and shows a new, non-modal A_SQL_DEBUG window.
    ''' </summary>
    Private Sub PictureBox1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.DoubleClick
        Dim FR As New A_SQL_DEBUG
        FR.Show()
    End Sub
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown


        ' Only a right-button press leads anywhere. The title and question are passed through
        ' Sozlukde_Bul with L_LISAN, and the license form opens only when SORU returns XL_Evet.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If SORU(Sozlukde_Bul("Uyarı", L_LISAN), Sozlukde_Bul("Lisans Anahtarınızı Değiştirmek İstiyor musunuz ? ", L_LISAN), "HE") = XL_Evet Then
                Dim lisans As New A_LISANS
                lisans.Label7.Text = "Yeni Kurulum"
                ' The license form is shown modally, so this handler waits until it closes.
                lisans.ShowDialog()
            Else

            End If
        Else

        End If

    End Sub

    ''' <summary>
    ''' Picking a language copies the chosen text into Label1 and hides the combo in favour of the
    ''' label. The same text is then handed to Dil_Secimi.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        Label1.Text = ComboBox3.Text
        ComboBox3.Visible = False
        Label1.Visible = True
        Dil_Secimi(ComboBox3.Text)
    End Sub
End Class
