' The fiscal register connection that KasaIslem and TelneVik (YazarKasa.Genel.sybenoKasa) share:
' one long-lived device object.
Public Module Genel
    Public sybenoKasa As New ObnoVio.Entegrasyon.SybenoEntegrasyon
End Module
