''' <summary>
''' The search dialog of ClassBusquedas.MuestraProveedor; FormConsultaGeneral does the work.
''' </summary>
Public Class FormConsultaProveedores
    Inherits FormConsultaGeneral
End Class
