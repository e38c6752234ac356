''' <summary>
''' The reports menu that Ana's Raporlar item opens when shifts are off. Its callers use nothing
''' of it but the form; no issue brings the reports themselves yet.
''' </summary>
Public Class Raporlar
    Inherits System.Windows.Forms.Form
End Class
