' Loads a special order into this form, keeps its line items in gridProducto, writes line-item
' changes back to pedidoespecialdetalle and works out payment change. buscarPedido can first show
' a search listing, then reads the order header and its active detail lines by the composite key
' lblIdOrden plus txtIdOrdenSucursal, and calls calcularTotal. The grid column "modificado" is the
' shared state: loaded rows get 0, rows added by agregarProducto get 1, and rows marked 3 are left
' out of the total and soft-deleted by accionSQL. accionSQL picks between INSERT and UPDATE by
' which toolbar buttons buscarPedido left visible.
Imports MySql.Data.MySqlClient
Partial Public Class FormPedidosEspeciales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With buscarEvento True the form is cleared and a listing is shown first; with False the
    ''' order already held in lblIdOrden and txtIdOrdenSucursal is reloaded directly.
    ''' </summary>
    Public Sub buscarPedido(Optional buscarEvento As Boolean = True)
        Try
            Dim filtroEntregado As String = ""
            Dim sql As String
            sql = ""
            ' Checked lists only orders with entregado = 2; unchecked lists those with entregado 0
            ' or 1.
            If chkEntregados.Checked Then
                filtroEntregado = " AND p.entregado = 2"

            Else
                filtroEntregado = " AND p.entregado IN(0,1)"
            End If
            If buscarEvento Then
                limpiar()
                ' @contador starts at the row count of all pedidoespecial rows plus one, not the
                ' filtered count, and drops by one per row. With 3 rows in the table it starts at
                ' 4, so rows get 3, 2, 1.
                sql = "SELECT p.id_pedidoespecial,p.id_sucursal,@contador := @contador - 1 AS '# orden',CONCAT(c.nombre,' ',c.apellido) AS Nombre,t.telefono, (SELECT IFNULL(SUM(anticipo),0.00) FROM anticipos WHERE id_pedidoespecial = p.id_pedidoespecial AND id_pedidoespecialsucursal = p.id_sucursal AND status = 1) AS ANTICIPO,pagototal,IFNULL(fechaentrega,'-') AS 'Fecha entrega'   ,p.id_pedidoespecial AS 'orden sucursal' ,s.nombre AS 'enviado a' ,id_sucursalenviar FROM pedidoespecial p INNER JOIN sucursal s ON s.id_sucursal = p.id_sucursalenviar INNER JOIN (SELECT @contador := (SELECT COUNT(*) + 1 FROM pedidoespecial)) cnt INNER JOIN cliente c ON c.id_cliente = p.id_cliente AND c.id_sucursal = p.id_clientesucursal INNER JOIN telefono t ON t.id_telefono  = c.id_telefono AND t.id_sucursal = c.id_telefonosucursal WHERE p.status in(1,2) " & filtroEntregado & " ORDER BY p.id_pedidoespecial DESC;"
                ClassBusquedas.ConsultaPedidosEspeciales(cnx.DataTable(sql), {txtIdOrdenSucursal, txtOrden, Me.lblIdOrden}, {1, 0, 0}, Me, 5, True)
                ' An empty lblIdOrden after the listing means nothing was chosen, so a new ID is
                ' prepared and loading stops.
                txtOrden.Text = lblIdOrden.Text
                If txtOrden.Text = "" Then
                    obtenerID()
                    Exit Sub

                End If
            End If

            ' Columns are read by position below: 0 name, 1 advance sum, 2 date or '-', 3 time, 4
            ' and 5 client key, 6 observaciones, 7 target branch.
            sql = "SELECT c.nombre, (SELECT IFNULL(SUM(anticipo),0.00) FROM anticipos WHERE id_pedidoespecial = p.id_pedidoespecial AND id_pedidoespecialsucursal = p.id_sucursal AND status = 1) AS anticipo, IFNULL(DATE(p.fechaentrega), '-'), IFNULL(TIME_FORMAT(p.fechaentrega, '%h:%i:%s %p'),'-'), c.id_cliente,c.id_sucursal, p.observaciones, p.id_sucursalenviar, p.entregado FROM PEDIDOESPECIAL p INNER JOIN cliente c ON c.id_cliente = p.id_cliente AND c.id_sucursal = p.id_clientesucursal WHERE p.id_pedidoespecial = '" & Escapar(lblIdOrden.Text) & "' " & " AND p.id_sucursal = '" & Escapar(txtIdOrdenSucursal.Text) & "';"
            Dim fecha() As String
            Dim rowsReader As MySqlDataReader
            rowsReader = cnx.consulta(sql)
            If rowsReader.HasRows Then
                ' A found order switches to edit mode. accionSQL later runs UPDATE when
                ' TSModificar is visible and INSERT when TSGuardar is visible.
                TSGuardar.Visible = False
                TSModificar.Visible = True
                TSImprimir.Visible = True
                rowsReader.Read()
                txtCliente.Text = rowsReader.GetValue(0)
                lblIdCliente.Text = rowsReader.GetValue(4)
                lblIdClienteSucursal.Text = rowsReader.GetValue(5)
                If Not rowsReader.GetValue(6) Is DBNull.Value Then
                    txtObservaciones.Text = rowsReader.GetValue(6)

                End If
                If Not rowsReader.GetValue(7) Is DBNull.Value Then
                    cmbSucursal.SelectedValue = rowsReader.GetValue(7)
                End If
                ' Marks the order as supplied by this branch when the chosen target branch is the
                ' current IDSucursal.
                If cmbSucursal.SelectedValue <> 0 And cmbSucursal.SelectedValue = IDSucursal Then
                    lblMensajeSurtir.Text = "LA SUCURSAL SURTIRA ESTE PEDIDO"
                End If
                ' A zero or NULL advance overwrites the supply message, because this check runs
                ' after it.
                If Not rowsReader.GetValue(1) Is DBNull.Value Then
                    txtAnticipoTotales.Text = rowsReader.GetValue(1)
                    If CDec(txtAnticipoTotales.Text) = 0 Then
                        lblMensajeSurtir.Text = "PEDIR ANTICIPO AL CLIENTE"
                    End If
                Else
                    txtAnticipoTotales.Text = 0
                    lblMensajeSurtir.Text = "PEDIR ANTICIPO AL CLIENTE"
                End If

                ' '-' is the IFNULL placeholder for no delivery date. Otherwise the delivery
                ' option is checked and the date and the formatted time are loaded.
                If rowsReader.GetValue(2) <> "-" Then
                    chkEntrega.Checked = True
                    fecha = Split(rowsReader.GetValue(2), " ", -1)

                    dtFechaEntrega.Value = Date.Parse(rowsReader.GetValue(2))
                    cmbHorarios.Text = rowsReader.GetValue(3)

                End If
                rowsReader.Close()
                cnx.Desconecta()

            End If
            ' Only detail lines with status 1 are read, so rows soft-deleted by accionSQL stay
            ' hidden. TRUNCATE cuts the line total instead of rounding: 3 × 1.235 = 3.705 becomes
            ' 3.70.
            sql = "SELECT a.id_articulo,a.nombre,p.cantidad,p.costo,TRUNCATE(p.cantidad * p.costo,2) FROM pedidoespecialdetalle p INNER JOIN articulo a ON a.id_articulo = p.id_articulo WHERE id_pedidoespecial = '" & Escapar(lblIdOrden.Text) & "' AND id_pedidoespecialsucursal = '" & Escapar(txtIdOrdenSucursal.Text) & "' AND p.status = 1;"
            rowsReader = cnx.consulta(sql)
            While rowsReader.Read()
                ' The quantity of article 598 is kept in ValorOriginalRollos. agregarProducto
                ' resets it to "0".
                If rowsReader.GetValue(0) = "598" Then
                    ValorOriginalRollos = rowsReader.GetValue(2)

                End If
                ' Loaded rows get modificado 0, so accionSQL writes nothing for them unless that
                ' value changes. The "* 1" forces a number before Format.
                gridProducto.Rows.Add(rowsReader.GetValue(0), rowsReader.GetValue(1), rowsReader.GetValue(2), Format(rowsReader.GetValue(3) * 1, "##,##0.00"), Format(rowsReader.GetValue(4) * 1, "##,##0.00"), 0, "+", "-")
            End While
            funciones.AlternarColoresGrid(gridProducto)
            rowsReader.Close()
            cnx.Desconecta()

            calcularTotal()

            btnCobrar.Enabled = True
            btnAnticipos.Enabled = True
            ' Only when the advances equal the total, for example 500.00 and 500.00, is the order
            ' checked for status 1 and entregado 1. A non-empty result shows TSTerminarVenta.
            If CDec(txtAnticipoTotales.Text) = CDec(txtTotal.Text) Then
                Dim resultadoEntrega = cnx.DevolverCAMPO(Me.Name, "SELECT IFNULL(entregado,FALSE) FROM pedidoespecial WHERE id_pedidoespecial = '" & Escapar(lblIdOrden.Text) & "' AND id_sucursal = '" & Escapar(txtIdOrdenSucursal.Text) & "' AND status = 1 AND entregado = 1")
                If resultadoEntrega <> "" Then
                    TSTerminarVenta.Visible = True

                End If

            End If
            rowsReader.Close()
            ' Controls are unlocked only when an order number, at least one line and a client are
            ' all present.
            If txtOrden.Text <> "" And gridProducto.RowCount > 0 And lblIdCliente.Text <> "" Then
                sbBloquearControles(False)

            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "buscarPedido")

        End Try
    End Sub
    ''' <summary>
    ''' Sums precioTotal over rows not marked 3. For rows of 100.00 and 50.00 where the second is
    ''' marked 3, the total is 100.00. On an exception the error is logged and txtTotal keeps its
    ''' old text.
    ''' </summary>
    Private Sub calcularTotal()
        Try
            Dim Total As Decimal = 0
            For Each Reg As DataGridViewRow In gridProducto.Rows
                If Reg.Cells("modificado").Value <> 3 Then
                    Total += CDec(Reg.Cells("precioTotal").Value)
                End If

            Next
            txtTotal.Text = Format(Total, "##,##0.00")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "calcularTotal")

        End Try

    End Sub
    Private Sub actualizarAnticipo()
        ' Compares text, so only the exact string "0.00" skips saving the advance.
        If txtAnticipoDado.Text <> "0.00" Then
            guardarAnticipo(lblIdOrden.Text, txtAnticipoDado.Text, txtIdOrdenSucursal.Text, True)

        End If
    End Sub
    Private Shared Function Escapar(valor As Object) As String
        ' Convert.ToString turns Nothing or DBNull into an empty string before escaping, so null
        ' cells give '' in the SQL.
        Return MySqlHelper.EscapeString(Convert.ToString(valor))
    End Function
    Private Sub accionSQL(Optional accion As String = "", Optional IDpedido As String = "")
        Try
            Dim SQL As String = ""
            Dim consulta As String = ""
            Dim IdsucursalPedidoEspecial As String
            ' "guardar" uses the passed IDpedido with the current branch as the order's branch.
            ' Any other action uses the loaded order's ID and branch.
            If accion = "guardar" Then
                consulta = ",id_pedidoespecial = '" & Escapar(IDpedido) & "'"
                IdsucursalPedidoEspecial = IDSucursal
            Else
                consulta = ",id_pedidoespecial = '" & Escapar(lblIdOrden.Text) & "'"
                IdsucursalPedidoEspecial = txtIdOrdenSucursal.Text
            End If

            For Each fila As DataGridViewRow In gridProducto.Rows
                Select Case fila.Cells("modificado").Value
                    ' A row marked 1 is updated in edit mode or inserted for a new order. The
                    ' leading "$" is stripped from the price first.
                    Case 1
                        If TSModificar.Visible Then
                            SQL = "UPDATE pedidoespecialdetalle SET cantidad = '" & Escapar(fila.Cells("cantidad").Value) & "', costo = '" & Escapar(fila.Cells("precio").Value.ToString.TrimStart("$")) & "', actualizacion = NOW()" & " ,id_sucursalactualiza = '" & IDSucursal & "'" & " ,id_usuarioactualiza = '" & IDUsuario & "',id_usuariosucursalactualiza = '" & IDUsuarioSucursal & "'" & " WHERE id_pedidoespecial = '" & Escapar(lblIdOrden.Text) & "' AND id_articulo = '" & Escapar(fila.Cells("id_articulo").Value) & "' AND id_sucursal = '" & Escapar(txtIdOrdenSucursal.Text) & "'"
                            cnx.manipuladorDatos(SQL, False)

                        End If
                        If TSGuardar.Visible Then
                            SQL = "INSERT INTO pedidoespecialdetalle SET id_sucursal = '" & IDSucursal & "'" & consulta & ", id_pedidoespecialsucursal = '" & Escapar(IdsucursalPedidoEspecial) & "'," & " id_articulo = '" & Escapar(fila.Cells("id_articulo").Value) & "', cantidad = '" & Escapar(fila.Cells("cantidad").Value) & "' ," & " costo = '" & Escapar(fila.Cells("precio").Value.ToString.TrimStart("$")) & "'" & ",fechaalta = NOW() "
                            cnx.manipuladorDatos(SQL, False)

                        End If

                    ' Rows marked 3 are not deleted; they get status 0 with the updating user and
                    ' branch recorded.
                    Case 3
                        SQL = "UPDATE pedidoespecialdetalle SET cantidad = '" & Escapar(fila.Cells("cantidad").Value) & "', costo = '" & Escapar(fila.Cells("precio").Value.ToString.TrimStart("$")) & "', actualizacion = NOW()" & " ,id_sucursalactualiza = '" & IDSucursal & "', status  = 0" & " ,id_usuarioactualiza = '" & IDUsuario & "',id_usuariosucursalactualiza = '" & IDUsuarioSucursal & "'" & " WHERE id_pedidoespecial = '" & Escapar(lblIdOrden.Text) & "' AND id_articulo = '" & Escapar(fila.Cells("id_articulo").Value) & "' AND id_pedidoespecialsucursal = '" & Escapar(txtIdOrdenSucursal.Text) & "'"
                        cnx.manipuladorDatos(SQL, False)

                End Select

            Next

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "accionSQL")

        End Try
    End Sub
    ''' <summary>
    ''' Sums IMPORTE from gridPagos and subtracts payments whose id_tipopagoventa is above 1 from
    ''' PagoFinal, leaving what the type 1 payment must cover. Example: total 350.00, type 1 200.00,
    ''' type 3 200.00. Received is 400.00, change is 50.00 and PagoFinal is 150.00.
    ''' </summary>
    Sub calcularCambio()
        Try
            Dim pocision As Integer = -1
            Dim totalRecibido As Decimal = 0.0
            Dim aplicarCambio = False
            Dim PagoFinal = CDec(txtTotalVenta.Text)
            If gridPagos.RowCount > 0 Then
                For Each fila In gridPagos.Rows
                    If fila.Cells("IMPORTE").Value.ToString <> "" Then
                        totalRecibido += fila.Cells("IMPORTE").Value

                    End If
                    ' Type 2 payments also show the operation fields further down.
                    If fila.cells("id_tipopagoventa").value > 1 Then
                        PagoFinal -= fila.Cells("IMPORTE").Value
                        If fila.cells("id_tipopagoventa").value = 2 Then
                            aplicarCambio = True

                        End If

                    End If

                Next

                ' Change is recalculated only while txtCambio is zero or negative. A negative
                ' result is clamped to "0.00".
                If CDec(txtCambio.Text) <= 0 Then
                    txtCambio.Text = Format(totalRecibido - CDec(txtTotalVenta.Text), "##,##0.00")
                    If txtCambio.Text < 0 Then
                        txtCambio.Text = "0.00"
                    End If
                End If
                txtTotalRecibido.Text = Format(totalRecibido, "##,##0.00")
            Else
                ' With no payment rows the received amount is 0, so change stays "0.00" for any
                ' non-negative total.
                If Format(totalRecibido - CDec(txtTotalVenta.Text), "##,##0.00") < 0 Then
                    txtCambio.Text = "0.00"
                Else
                    txtCambio.Text = Format(totalRecibido - CDec(txtTotalVenta.Text), "##,##0.00")
                End If

                txtTotalRecibido.Text = Format(totalRecibido, "##,##0.00")
            End If
            ' Writes PagoFinal into IMPORTEREAL of the first type 1 row found. If other payment
            ' types exceed the total, PagoFinal goes negative and every payment row is cleared.
            If PagoFinal >= 0 Then
                pocision = funciones.regresarPosicion(1, "id_tipopagoventa", gridPagos)
                If pocision >= 0 Then
                    gridPagos.Item("IMPORTEREAL", pocision).Value = PagoFinal

                End If
            Else
                gridPagos.Rows.Clear()
                PagoFinal = txtTotalVenta.Text


            End If

            txtEfectivo.Text = ""
            txtEfectivo.Focus()
            If aplicarCambio Then
                lbOperacion.Visible = True
                txtOperacion.Visible = True
            Else
                lbOperacion.Visible = False
                txtOperacion.Visible = False

            End If
            ' The text is compared to 0 through VB implicit conversion, so a negative shortfall is
            ' shown as zero.
            If txtFaltante.Text < 0 Then
                txtFaltante.Text = "0.00"

            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "calcularCambio()")

        End Try
    End Sub
    ''' <summary>
    ''' Returns active, saleable articles, filtered by a LIKE on txtProducto when Filtrar is True. A
    ''' MySqlException is logged with the query and an empty table is returned.
    ''' </summary>
    Private Function DataTableArticulos(Optional Filtrar As Boolean = False) As DataTable
        Dim ComplementoFiltrar As String
        Dim DevolverTabla As New DataTable
        Dim SQL As String = ""
        Try
            If Filtrar = True Then

                ComplementoFiltrar = " AND a.nombre LIKE '%" & MySqlHelper.EscapeString(txtProducto.Text) & "%'"

            Else
                ComplementoFiltrar = ""
            End If


            SQL = "SELECT a.id_articulo,a.nombre,a.clave FROM articulo a WHERE a.status = 1 and a.venta = 1" & ComplementoFiltrar & ";"
            DevolverTabla = cnx.DataTable(SQL)
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "DataTableArticulos.. CONSULTA: " & SQL)
            Return DevolverTabla
        End Try

        Return DevolverTabla
    End Function

    Private Sub agregarProducto()
        Try

            ' Checks run in this order: an article is chosen, a quantity is given,
            ' validarExistencia does not return True, and BuscarArticulo succeeds. Any failure
            ' returns without adding a row.
            If lblIdArticulo.Text.Length <= 0 Then
                ShowMessage.ShowMsg("SELECCIONE UN ARTICULO PRIMERO PARA AGREGAR")
                Exit Sub
            End If

            If Trim(txtCantidad.Text).Length = 0 Then
                ShowMessage.ShowMsg("PORFAVOR,ESCRIBA LA CANTIDAD A CAPTURAR DEL ARTICULO")
                txtCantidad.Focus()
                Exit Sub

            End If
            If validarExistencia() Then
                Exit Sub
            End If

            If BuscarArticulo() Then
                ' The new row is marked "1" so accionSQL will write it. The line total is price
                ' times quantity, for example 40.00 × 2.5 = 100.00. The total box is not refreshed
                ' here.
                gridProducto.Rows.Add(lblIdArticulo.Text, txtProducto.Text, txtCantidad.Text, txtPrecio.Text, CDec(txtPrecio.Text) * CDec(txtCantidad.Text), "1", "+", "-")
                btnCobrar.Enabled = True
            Else
                Exit Sub
            End If

            funciones.AlternarColoresGrid(gridProducto)
            ' Input fields and the article 598 quantity are reset only after a successful add.
            lblIdArticulo.Text = ""
            txtProducto.Text = ""
            txtCantidad.Text = ""
            txtPrecio.Text = ""
            ValorOriginalRollos = "0"

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "agregarProducto")

        End Try
    End Sub

End Class
