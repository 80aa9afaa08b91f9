' Looks up an article's sale price by the ID in lblIdArticulo and fills txtOrden with the next
' order number, logging any error through cnx instead of raising it.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Partial Public Class FormPedidosEspeciales
    Inherits System.Windows.Forms.Form

    Private WithEvents mClassArticulo As BusquedaGrid
    Private WithEvents mClassBuscaTel As BusquedaGrid

    Public Function obtenerPrecioArticulo()
        Dim Dr As MySqlDataReader = Nothing
        Dim sqlPrecio As String = ""
        Dim precioVenta As String
        Try
            ' The escaped ID is quoted, so it is compared as text.
            sqlPrecio = "SELECT precioventa FROM articulo where id_articulo = '" & MySqlHelper.EscapeString(lblIdArticulo.Text) & "'"
            Dr = cnx.consulta(sqlPrecio)
            Dr.Read()
            precioVenta = CStr(Dr.GetValue(0))
            Dr.Close()
            Return precioVenta
        Catch ex As Exception
            If Dr IsNot Nothing AndAlso Not Dr.IsClosed Then Dr.Close()
            cnx.Log(ex.Message, Me.Name, "obtenerPrecioArticulo")
            ' On any error the caller gets False instead of a price string.
            Return False
        End Try
    End Function
    Public Sub obtenerID()

        Try
            ' With an empty table MAX gives NULL and NULL + 1 stays NULL, so IFNULL yields folio
            ' 1; a highest ID of 41 yields 42.
            txtOrden.Text = cnx.DevolverCAMPO(Me.Name, "SELECT IFNULL((SELECT MAX(id_pedidoespecial) FROM pedidoespecial) + 1,1) AS FOLIO;")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "obtenerID")
        End Try

    End Sub
End Class
