Option Strict Off
Option Explicit On

'''<summary>
'''Typed DataSet for the special order ticket (TicketPedidoEspecial2 and TicketPedidoEspecialTermica).
'''FormPedidosEspeciales.llenarTicket fills its five tables by name.
'''</summary>
Partial Public Class DSPedidoEspecial
    Inherits Global.System.Data.DataSet
    
    Public Sub New()
        MyBase.New
        Me.DataSetName = "DSPedidoEspecial"
        MyBase.Tables.Add(NuevaTabla("Sucursal", "nombre", "direccion", "colonia", "ciudad"))
        MyBase.Tables.Add(NuevaTabla("SucursalEnvio", "nombre"))
        MyBase.Tables.Add(NuevaTabla("Cliente", "nombre", "telefono", "direccion"))
        'Amounts that the query passes through FORMAT() arrive as text.
        Dim pedidos As Global.System.Data.DataTable = NuevaTabla("PedidosEspeciales", "pagototal", "dado", "total_anticipos")
        pedidos.Columns.Add("faltante", GetType(Decimal))
        pedidos.Columns.Add("articulo", GetType(String))
        pedidos.Columns.Add("cantidad", GetType(String))
        pedidos.Columns.Add("costo", GetType(Decimal))
        pedidos.Columns.Add("total", GetType(String))
        pedidos.Columns.Add("cliente", GetType(String))
        pedidos.Columns.Add("fecha", GetType(String))
        pedidos.Columns.Add("hora", GetType(Global.System.TimeSpan))
        pedidos.Columns.Add("folio", GetType(String))
        MyBase.Tables.Add(pedidos)
        Dim entrega As New Global.System.Data.DataTable("FechaEntrega")
        entrega.Columns.Add("Fecha_Entrega", GetType(Date))
        MyBase.Tables.Add(entrega)
    End Sub
    
    Public ReadOnly Property Sucursal() As Global.System.Data.DataTable
        Get
            Return MyBase.Tables("Sucursal")
        End Get
    End Property
    
    Public ReadOnly Property SucursalEnvio() As Global.System.Data.DataTable
        Get
            Return MyBase.Tables("SucursalEnvio")
        End Get
    End Property
    
    Public ReadOnly Property Cliente() As Global.System.Data.DataTable
        Get
            Return MyBase.Tables("Cliente")
        End Get
    End Property
    
    Public ReadOnly Property PedidosEspeciales() As Global.System.Data.DataTable
        Get
            Return MyBase.Tables("PedidosEspeciales")
        End Get
    End Property
    
    Public ReadOnly Property FechaEntrega() As Global.System.Data.DataTable
        Get
            Return MyBase.Tables("FechaEntrega")
        End Get
    End Property
    
    'A table whose columns are all text.
    Private Shared Function NuevaTabla(ByVal nombre As String, ByVal ParamArray columnas() As String) As Global.System.Data.DataTable
        Dim tabla As New Global.System.Data.DataTable(nombre)
        For Each columna As String In columnas
            tabla.Columns.Add(columna, GetType(String))
        Next
        Return tabla
    End Function
End Class
