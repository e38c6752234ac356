' The tests (tests/TelneVik.Tests) drive the forms' controls and modules.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("TelneVik.Tests")>

Namespace My
    ' The program starts with Ana as its main form (MyType WindowsForms).
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.TelneVik.Ana
        End Sub
    End Class
End Namespace
