' eyazdll4's panel: a Panel drawn double-buffered, so a background image set at run time (the
' payment panels of Tahsilat) repaints without flicker.
Public Class eyazPanel
    Inherits Panel

    Public Sub New()
        DoubleBuffered = True
        ResizeRedraw = True
    End Sub
End Class
