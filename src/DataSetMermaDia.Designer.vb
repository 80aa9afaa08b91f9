Option Strict Off
Option Explicit On

'''<summary>
'''Typed DataSet for the branch waste ticket (MermaSucursal_Ticket and MermaSucursal_TicketTermica).
'''Its one table, Datatable1, holds one row per waste line as FormMermaSucursal fills it.
'''</summary>
Partial Public Class DataSetMermaDia
    Inherits Global.System.Data.DataSet
    
    Public Sub New()
        MyBase.New
        Me.DataSetName = "DataSetMermaDia"
        Dim tabla As New Global.System.Data.DataTable("Datatable1")
        tabla.Columns.Add("clave", GetType(String))
        tabla.Columns.Add("id_inventariodetalle", GetType(Integer))
        tabla.Columns.Add("FECHA", GetType(Date))
        tabla.Columns.Add("FOLIO", GetType(Integer))
        tabla.Columns.Add("ARTICULO", GetType(String))
        tabla.Columns.Add("CANTIDADMERMA", GetType(Decimal))
        MyBase.Tables.Add(tabla)
    End Sub
    
    Public ReadOnly Property Datatable1() As Global.System.Data.DataTable
        Get
            Return MyBase.Tables("Datatable1")
        End Get
    End Property
End Class
