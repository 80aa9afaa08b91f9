''' <summary>
''' The search dialog of ClassBusquedas.MuestraInventario; FormConsultaGeneral does the work.
''' </summary>
Public Class FormConsultaArticulosInventario
    Inherits FormConsultaGeneral
End Class
