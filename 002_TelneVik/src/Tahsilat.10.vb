Partial Public Class Tahsilat
    ''' <summary>
    ''' The payment ends by hiding itself (Me.Visible = False, Tag "1" or "0"). Under Mono a modal
    ''' form that is hidden leaves the sale screen that opened it disabled (see Kartlar.2.vb);
    ''' ending the dialog through DialogResult gives Satis the same return, and Mono then enables
    ''' the sale screen again.
    ''' </summary>
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        If Not value AndAlso Modal AndAlso DialogResult = DialogResult.None Then
            DialogResult = DialogResult.OK
            Return
        End If
        MyBase.SetVisibleCore(value)
    End Sub
End Class
