''' <summary>
''' The search dialog of ClassBusquedas.MuestraRegistros; FormConsultaGeneral does the work.
''' </summary>
Public Class FormConsultaGral
    Inherits FormConsultaGeneral
End Class
