''' <summary>
''' The search dialog of ClassBusquedas.ConsultaPedidosEspeciales; FormConsultaGeneral does the work.
''' </summary>
Public Class FormConsultaPedidosEspeciales
    Inherits FormConsultaGeneral
End Class
