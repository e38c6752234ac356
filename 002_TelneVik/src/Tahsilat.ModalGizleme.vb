Partial Public Class Tahsilat
    ''' <summary>
    ''' The payment ends by hiding itself (Me.Visible = False, Tag "1" or "0"); see Modal_Gizle.
    ''' </summary>
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        If Not Modal_Gizle(Me, value) Then MyBase.SetVisibleCore(value)
    End Sub
End Class
