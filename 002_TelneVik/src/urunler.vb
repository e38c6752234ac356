''' <summary>
''' The product list screen that only the caption harvester Ana.x_Lisan_Cevrimi creates. Its
''' callers use nothing of it but the form.
''' </summary>
Public Class urunler
    Inherits System.Windows.Forms.Form
End Class
