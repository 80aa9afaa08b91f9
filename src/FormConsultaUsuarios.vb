''' <summary>
''' The search dialog of ClassBusquedas.MuestraUsuario; FormConsultaGeneral does the work.
''' </summary>
Public Class FormConsultaUsuarios
    Inherits FormConsultaGeneral
End Class
