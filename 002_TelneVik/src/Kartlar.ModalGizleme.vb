Partial Public Class Kartlar
    ''' <summary>
    ''' The picker ends by hiding itself (X_Click, Kapat_Click); see Modal_Gizle.
    ''' </summary>
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        If Not Modal_Gizle(Me, value) Then MyBase.SetVisibleCore(value)
    End Sub
End Class

Friend Module ModalGizleme
    ''' <summary>
    ''' Under Mono a modal form that hides itself leaves the form that opened it disabled (Tanim on
    ''' the first run, the sale screen after the checkout). Ending the dialog through DialogResult
    ''' gives the caller the same return, and Mono then enables that form again. True when the
    ''' dialog was ended instead of hidden.
    ''' </summary>
    Friend Function Modal_Gizle(ByVal F As Form, ByVal value As Boolean) As Boolean
        If value OrElse Not F.Modal OrElse F.DialogResult <> DialogResult.None Then Return False
        F.DialogResult = DialogResult.OK
        Return True
    End Function
End Module
