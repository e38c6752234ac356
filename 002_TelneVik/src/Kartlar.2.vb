Partial Public Class Kartlar
    ''' <summary>
    ''' The picker ends by hiding itself (X_Click, Kapat_Click). Under Mono a modal form that is
    ''' hidden leaves the form that opened it disabled, as Tanim is on
    ''' the first run; ending the dialog through DialogResult gives the same return to the caller,
    ''' which still reads K_ID and K_AD, and Mono then enables that form again.
    ''' </summary>
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        If Not value AndAlso Modal AndAlso DialogResult = DialogResult.None Then
            DialogResult = DialogResult.OK
            Return
        End If
        MyBase.SetVisibleCore(value)
    End Sub
End Class
