Imports MySql.Data.MySqlClient
''' <summary>
''' Plans which order configuration (FormPedidoConfiguracion) applies on a date (pedidoplaneacion).
''' FormPedidos reads one plan per date, so planning a date again replaces its plan.
''' </summary>
Public Class FormPlaneacionPedidoDias
    ''' <summary>
    ''' One connection object serves every handler here; it is handed to
    ''' FormPedidoConfiguracion.Ejecutar for each query and used to log MySQL errors.
    ''' </summary>
    Dim cnx As New ClassConexion

    Private Sub FormPlaneacionPedidoDias_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Past dates cannot be picked, which matches the grid listing only plans from
            ' CURDATE() on.
            dtpFecha.MinDate = Today
            FormPedidoConfiguracion.LlenarConfiguraciones(cnx, cmbConfiguracion)
            MostrarPlaneacion()
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "FormPlaneacionPedidoDias_Load")
        End Try
    End Sub

    Private Sub MostrarPlaneacion()
        ' Parameters bind by position to ?p0, ?p1… in Ejecutar. The label joins text and id, so
        ' configuration 3 shows as "CONFIGURACIÓN 3".
        DataGridPlaneacion.DataSource = FormPedidoConfiguracion.Ejecutar(cnx, "SELECT id_pedidoplaneacion AS ID, fechaplaneacion AS FECHA, CONCAT('CONFIGURACIÓN ', id_configuracionpedido) AS CONFIGURACION " &
                                                                             "FROM pedidoplaneacion WHERE id_sucursal = ?p0 AND fechaplaneacion >= CURDATE() ORDER BY fechaplaneacion;", IDSucursal)
        ' The ID column stays in the data so btnEliminar can read it from the current row.
        DataGridPlaneacion.Columns("ID").Visible = False
    End Sub

    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        If cmbConfiguracion.SelectedValue Is Nothing Then
            ShowMessage.ShowMsg("ELIJA UNA CONFIGURACIÓN DE PEDIDO.", ShowMsgImage.Alert)
            Exit Sub
        End If
        Try
            ' Delete-then-insert replaces any plan for this branch and date, keeping one row per
            ' date. Passing Value.Date drops the picker's time part, so the equality still
            ' matches.
            FormPedidoConfiguracion.Ejecutar(cnx, "DELETE FROM pedidoplaneacion WHERE id_sucursal = ?p0 AND fechaplaneacion = ?p1;", IDSucursal, dtpFecha.Value.Date)
            FormPedidoConfiguracion.Ejecutar(cnx, "INSERT INTO pedidoplaneacion (fechaplaneacion, id_configuracionpedido, id_sucursal) VALUES (?p0, ?p1, ?p2);", dtpFecha.Value.Date, cmbConfiguracion.SelectedValue, IDSucursal)
            MostrarPlaneacion()
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "btnAgregar_Click")
        End Try
    End Sub

    Private Sub btnEliminar_Click(sender As Object, e As EventArgs) Handles btnEliminar.Click
        ' With no row selected there is nothing to delete.
        If DataGridPlaneacion.CurrentRow Is Nothing Then Exit Sub
        Try
            ' Rows are removed by their own id, so only the selected date's plan goes.
            FormPedidoConfiguracion.Ejecutar(cnx, "DELETE FROM pedidoplaneacion WHERE id_pedidoplaneacion = ?p0;", DataGridPlaneacion.CurrentRow.Cells("ID").Value)
            MostrarPlaneacion()
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "btnEliminar_Click")
        End Try
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub
End Class
