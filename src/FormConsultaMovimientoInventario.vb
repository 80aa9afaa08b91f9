''' <summary>
''' The search dialog of ClassBusquedas.MuestraMovimientoInventario; FormConsultaGeneral does the work.
''' </summary>
Public Class FormConsultaMovimientoInventario
    Inherits FormConsultaGeneral
End Class
