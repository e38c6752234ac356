Partial Class A_LISANS
    ''' <summary>
    ''' The dialog ends with Me.Dispose() (demo mode, activation). Under Mono disposing a form
    ''' inside its own ShowDialog throws out of ShowDialog into the caller (Ana's start); ending the
    ''' dialog gives the caller the same return, as on Windows.
    ''' </summary>
    Public Overloads Sub Dispose()
        If Modal Then
            DialogResult = DialogResult.OK
        Else
            MyBase.Dispose()
        End If
    End Sub
End Class
