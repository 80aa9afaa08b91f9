' Builds the courtesy-sale form's data: on load it creates the sale table, and once shown it
' resets the form. CrearBotonesFamilia reads product families from MySQL into BotonFamilia, sets
' RecordCount and then displays the family buttons through MostrarBotonesFamilia.
Partial Public Class FormVentaCortesiaSupervisor
    Inherits System.Windows.Forms.Form

    Private Sub FormVenta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ventas.CrearDataTableVenta()
    End Sub

    Private Sub FormVenta_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Limpiar()
    End Sub

    Private Sub CrearBotonesFamilia()
        Try
            'leer query
            RecordCount = 0
            Dim dr As MySql.Data.MySqlClient.MySqlDataReader
            ' A family qualifies only if it has an active, saleable article that is active at the
            ' current branch. The join with group by gives one row per family, ordered by ORDEN.
            dr = cnx.consulta(" SELECT f.id_familia, if(f.familia is null,'S/FAMILIA',f.familia) as familia " &
                    "FROM familia f " &
                    " INNER join articulo a on (a.id_familia = f.id_familia)  " &
                    "INNER JOIN ARTICULOPORSUCURSAL APS ON (APS.ID_ARTICULO = A.ID_ARTICULO) " &
                    "where f.status = 1 and a.venta=1 and a.status=1 and f.consumo=0  AND APS.STATUS=1 AND APS.ID_SUCURSAL = '" & IDSucursal & "'  group by f.id_familia order by f.ORDEN asc;")
            'crear array BotonFamilia
            Dim arrayLength As Int32 = 0
            While dr.Read
                ' ReDim Preserve can grow only the last dimension, so row 0 holds ids, row 1 holds
                ' names, and each record adds a column. With zero rows the array is left as it
                ' was.
                ReDim Preserve BotonFamilia(1, arrayLength)
                BotonFamilia(0, arrayLength) = dr.GetValue(0)
                BotonFamilia(1, arrayLength) = dr.GetValue(1)
                arrayLength += 1
                RecordCount += 1
            End While
            dr.Close()
            cnx.Desconecta()
            ' Display starts again from index 0 of the newly loaded array.
            Recorrer = 0
            MostrarBotonesFamilia(Recorrer)
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Name, "CrearBotones")
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "CrearBotones")
        End Try

    End Sub
End Class
