'=============================================================================================
'//  Aviso de espera ("Cargando...") de las pantallas de comisiones mientras consultan       ====
'=============================================================================================
Public Class frm_modalCargando

End Class
