' Holds the declared half of a Windows Forms dialog: its DevExpress and WinForms controls, public
' fields that callers read or set, and its teardown. Visibility changes and the parameterless
' Dispose both consult Modal_Gizle first, and base behaviour runs only when it returns False.
Imports eyaz
Imports System.Data.OleDb
imports System.Data.Sql
Imports System.Data.SqlClient
Partial Public Class TAKSIT
    Inherits System.Windows.Forms.Form

    Public GELEN As Satis

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents B_CIK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents B_KAYIT As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FTUR As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents K_ID As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents L_BORC_TOPLAMI As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label

    Public eb_sira As Long
    Public KASA_ID As Long
    Public BELGENO As String
    Public EV_TARIH As String
    Public SW As Boolean = False
    Public Sonuc As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first so the WithEvents controls exist before handlers or
    ''' callers use them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit dispose releases the component container; on the finalizer path only
        ' the base runs.
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Çıkış, closing and a saved plan end the dialog by hiding it, a deleted plan by Dispose(); see
    ''' Modal_Gizle (Kartlar.ModalGizleme.vb).
    ''' </summary>
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        ' A True result means Modal_Gizle has handled the change, so the base call is skipped.
        If Not Modal_Gizle(Me, value) Then MyBase.SetVisibleCore(value)
    End Sub

    Public Overloads Sub Dispose()
        ' This hides Component.Dispose by signature, so a call made through a Component or
        ' IDisposable reference still reaches the base Dispose directly.
        If Not Modal_Gizle(Me, False) Then MyBase.Dispose()
    End Sub
End Class
