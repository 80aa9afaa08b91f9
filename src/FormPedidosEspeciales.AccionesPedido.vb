' Drives the special-order screen: customer and article lookup, building the article grid, saving
' a new order, modifying a loaded one, and capturing a cash payment. Saving validates and asks for
' confirmation, then calls guardarPedido, guardarArticulo, guardarAnticipo and imprimirTicket in
' that order, all keyed by the id guardarPedido returns. Modifying reads each grid row's
' "modificado" cell: 1 hands the row to guardarArticulo, 2 updates its quantity and the rolls
' stock variable, and 3 deactivates the detail. actualizarPedidoFallo links actualizarPedido to
' TSModificar_Click, so a failed header update stops the detail and advance updates. The payment
' panel writes the amount applied into txtAnticipoDado, which both the save and modify paths read.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar

Partial Public Class FormPedidosEspeciales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only actualizarPedido writes this flag. It is reset to False on entry and set to True in its
    ''' Catch, and TSModificar_Click checks it right after the call.
    ''' </summary>
    Private actualizarPedidoFallo As Boolean = False

    ''' <summary>
    ''' Shows the customer form, tells it which form to return to, and copies in the current
    ''' customer and branch ids before its search runs. Any exception is only logged.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Try
            FormAltaClientes.Show()
            FormAltaClientes.formularioRetorna = Me.Name
            FormAltaClientes.lblIDCliente.Text = lblIdCliente.Text
            FormAltaClientes.lblIDClienteSuc.Text = lblIdClienteSucursal.Text

            FormAltaClientes.Buscarcliente()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnBuscar_Click")
        End Try
    End Sub

    Private Sub txtCantidad_KeyDown(sender As Object, e As KeyEventArgs)

    End Sub

    ''' <summary>
    ''' Applies funciones.TAB first, then the numeric filters. The single decimal point check runs
    ''' against the quantity text as it is before this key is added.
    ''' </summary>
    Private Sub txtCantidad_KeyPress(sender As Object, e As KeyPressEventArgs)
        funciones.TAB(e)
        funciones.SoloNumeros(e)
        funciones.SoloUnPunto(txtCantidad.Text, e, True)
    End Sub

    Private Sub txtAnticipo_KeyPress(sender As Object, e As KeyPressEventArgs)
        funciones.SoloNumeros(e)
        funciones.SoloUnPunto(txtAnticipoTotales.Text, e, True)
    End Sub

    Private Sub btnProducto_Click(sender As Object, e As EventArgs) Handles btnProducto.Click

        ' The picker fills lblIdArticulo and txtProducto. The price lookup runs afterwards, so it
        ' sees the chosen article, and the connection is closed before focus moves to the quantity
        ' box.
        ClassBusquedas.MuestraArticulo(DataTableArticulos(False), lblIdArticulo, txtProducto, 0, 1, Me, 5)
        txtPrecio.Text = obtenerPrecioArticulo()
        cnx.Desconecta()
        txtCantidad.Focus()

    End Sub

    Private Sub btnAgregarProducto_Click(sender As Object, e As EventArgs) Handles btnAgregarProducto.Click

        ' The total is recalculated right after the row is added, so it includes the new row.
        Call agregarProducto()
        Call calcularTotal()
        txtProducto.Focus()
    End Sub

    Private Sub FormPedidosEspeciales_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call limpiar()

        Call funciones.AlternarColoresGrid(gridProducto)
        obtenerID()

        ' The first SELECT of the union produces the single placeholder row with id 0. UNION
        ' removes duplicate rows, so it appears once even if several rows have servidor = 1. The
        ' rows after it are the active selling branches.
        cnx.LlenarCombo("SELECT 0 AS id_sucursal ,'SELECCIONE SUCURSAL' AS nombre FROM sucursal WHERE servidor = 1 UNION SELECT id_sucursal,nombre FROM sucursal WHERE venta = 1 and status = 1;", cmbSucursal, "nombre", "id_sucursal")

    End Sub

    Private Sub btnLimpiar_Click(sender As Object, e As EventArgs) Handles btnLimpiar.Click
        limpiar()
    End Sub

    Private Sub TSGuardar_Click(sender As Object, e As EventArgs) Handles TSGuardar.Click
        Try

            ' validaciones returns True when something is wrong, so a True result cancels the
            ' save.
            If validaciones() Then
                Exit Sub
            End If

            If ShowMessage.ShowMsg("GUARDAR PEDIDO ESPECIAL", "¿DESEA GUARDAR ESTE PEDIDO?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ' A return of 0 means the order header could not be created, and nothing else is
            ' written.
            Dim id_pedidoespecial As Integer = guardarPedido()

            If id_pedidoespecial = 0 Then
                MsgBox("HA SURGIDO UN PROBLEMA AL GUARDAR EL PEDIDO")
                Exit Sub
            End If

            ' New orders pass an empty branch argument, while the modify path passes
            ' txtIdOrdenSucursal.Text.
            guardarArticulo(id_pedidoespecial, "")

            'guardar anticipo si se dio
            guardarAnticipo(id_pedidoespecial, txtAnticipoDado.Text, ModuloVariablesGlobales.IDSucursal, True)
            ' The ticket uses the current branch with both flags False. The modify path passes
            ' True as the third flag.
            imprimirTicket(id_pedidoespecial, ModuloVariablesGlobales.IDSucursal, False, False)

            ShowMessage.ShowMsg("EL PEDIDO HA SIDO REGISTRADO", ShowMsgImage.Alert)

            ' The form is cleared only after a full success. On an exception the entered data
            ' stays on screen.
            limpiar()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "TSGuardar_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Does not change the stock itself. It queues the UPDATE as text in consultasql with ENVIADO =
    ''' 0 and LOCAL = 1, addressed to the server branch. The LIKE pattern's quotes are doubled
    ''' because it sits inside the quoted consulta value.
    ''' </summary>
    Private Sub ReducirExistenciaRollos(cantidad As String)
        Dim idsucursalenviar As String = ""


        idsucursalenviar = cnx.DevolverCAMPO(Me.Name, "SELECT ID_SUCURSAL FROM SUCURSAL WHERE SERVIDOR = 1 AND STATUS= 1 LIMIT 0,1;")

        ' Writing with InvariantCulture keeps a period as the decimal separator inside the SQL
        ' text, so 1.5 is written as 1.5 and never as 1,5.
        Dim cantidadNumerica As String = CDec(cantidad).ToString(Globalization.CultureInfo.InvariantCulture)

        cnx.manipuladorDatos("INSERT INTO consultasql SET consulta = 'UPDATE variablessistemaglobales SET valor = (valor - " & cantidadNumerica & "), id_sucursalactualiza = " & ModuloVariablesGlobales.IDSucursal & " WHERE configuracion LIKE ''%ROLLOS PARA VENTA%''', ID_SUCURSAL = " & ModuloVariablesGlobales.IDSucursal & ", ENVIADO = 0, LOCAL = 1,ID_SUCURSALENVIAR = " & idsucursalenviar & ";", False)
    End Sub


    Private Sub btnbuscarPedido_Click(sender As Object, e As EventArgs) Handles btnbuscarPedido.Click
        ' Resets the baseline to "0" before the order loads. actualizarArticulos subtracts this
        ' baseline from edited quantities.
        ValorOriginalRollos = "0"
        buscarPedido(True)
        buscarCliente(True)
    End Sub

    Private Sub chkEntrega_CheckedChanged(sender As Object, e As EventArgs) Handles chkEntrega.CheckedChanged
        ' The delivery date and time can be edited only while delivery is checked.
        dtFechaEntrega.Enabled = chkEntrega.Checked
        cmbHorarios.Enabled = chkEntrega.Checked
    End Sub

    Private Sub TSModificar_Click(sender As Object, e As EventArgs) Handles TSModificar.Click

        If ShowMessage.ShowMsg("MODIFICAR PEDIDO ESPECIAL", "¿DESEA MODIFICAR ESTE PEDIDO?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Dim registros_validos As Boolean = False

        ' Rows marked 3 are only hidden and still appear in Rows. Any row not marked 3 is enough
        ' to allow the modification.
        For Each row As DataGridViewRow In gridProducto.Rows
            If row.Cells("modificado").Value <> "3" Then
                registros_validos = True
            End If
        Next

        If registros_validos = True Then
            Call actualizarPedido()
            ' A failed header update skips both the detail and the advance updates.
            If actualizarPedidoFallo Then
                ShowMessage.ShowMsg("HA SURGIDO UN PROBLEMA AL MODIFICAR EL PEDIDO")
                Exit Sub
            End If
            ' The order is header first, then articles, then the advance. No transaction groups
            ' these steps.
            Call actualizarArticulos()
            Call actualizarAnticipo()
        Else
            ShowMessage.ShowMsg("DEBE HABER ARTICULOS EN EL PEDIDO PARA QUE PUEDA SER MODIFICADO")
            Exit Sub
        End If

        ' This is a plain text comparison. Any text other than exactly "0.00", such as "0", leads
        ' to a ticket being printed.
        If txtAnticipoDado.Text <> "0.00" Then
            imprimirTicket(txtOrden.Text, txtIdOrdenSucursal.Text, True, False)
            ShowMessage.ShowMsg("LA MODIFICACION HA SIDO REALIZADA, PORFAVOR TOME EL TICKET")
        Else
            ShowMessage.ShowMsg("LA MODIFICACION HA SIDO REALIZADA")
        End If

        limpiar()
    End Sub

    Private Sub TSEliminar_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub gridProducto_KeyDown(sender As Object, e As KeyEventArgs) Handles gridProducto.KeyDown
        Try
            If e.KeyCode = Keys.Delete Then
                deleteArticulo()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "gridProducto_KeyDown")
        End Try
    End Sub

    ''' <summary>
    ''' After the row is removed or marked, charging is disabled once no active rows remain.
    ''' </summary>
    Private Sub deleteArticulo()

        If ShowMessage.ShowMsg("ELIMINAR ARTICULO", "¿DESEA ELIMINAR ESTE ARTICULO?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Call borrarArticulo()

        ' The flag starts as True, so an empty grid also disables btnCobrar.
        Dim registros_validos As Boolean = True

        For Each row As DataGridViewRow In gridProducto.Rows
            If row.Cells("modificado").Value <> 3 Then
                registros_validos = False
            End If
        Next

        If registros_validos = True Then
            btnCobrar.Enabled = False
        End If

    End Sub

    Private Sub actualizarPedido()
        actualizarPedidoFallo = False
        Try

            Dim registro As String = ""
            Dim setPagado As String = " ,pagado = 0"

            ' The order is marked paid when the two advance boxes together reach the total. For
            ' example, 300 + 200 against a total of 500 gives pagado = 1.
            If CDec(txtAnticipoDado.Text) + CDec(txtAnticipoTotales.Text) >= CDec(txtTotal.Text) Then
                setPagado = " ,pagado = 1"
            End If

            ' Thousands separators are removed from the total, so "1,250.00" is stored as
            ' "1250.00". The WHERE clause matches both the order id and its branch.
            registro = " UPDATE pedidoespecial SET pagototal = '" & MySqlHelper.EscapeString(txtTotal.Text.Replace(",", "")) & "'" & _
            " ,id_cliente = '" & MySqlHelper.EscapeString(lblIdCliente.Text) & "'" & _
            " ,id_clientesucursal = '" & MySqlHelper.EscapeString(lblIdClienteSucursal.Text) & "'" & _
            " ,id_usuarioactualiza = '" & ModuloVariablesGlobales.IDUsuario & "'" & _
            " ,id_usuariosucursalactualiza = '" & ModuloVariablesGlobales.IDUsuarioSuc & "'" & _
            " ,id_sucursalactualiza = '" & ModuloVariablesGlobales.IDSucursal & "'" & _
            " ,actualizacion = NOW()" & _
            " ,id_sucursalenviar = '" & MySqlHelper.EscapeString(Convert.ToString(cmbSucursal.SelectedValue)) & "'" & _
            " ,observaciones = '" & MySqlHelper.EscapeString(txtObservaciones.Text) & "'" & _
            " ,id_sucursalenviar = '" & MySqlHelper.EscapeString(Convert.ToString(cmbSucursal.SelectedValue)) & "'" & _
            " ,fechaentrega = '" & MySqlHelper.EscapeString(funciones.ConvertirFechaaMysql(dtFechaEntrega.Value) & " " & funciones.ConvertirHoraaMysql(cmbHorarios.Text)) & "'" & _
            setPagado & _
            " WHERE id_pedidoespecial = '" & MySqlHelper.EscapeString(lblIdOrden.Text) & "' AND id_sucursal = '" & MySqlHelper.EscapeString(txtIdOrdenSucursal.Text) & "'"

            cnx.manipuladorDatos(registro, False)
            cnx.Bitacora(lblIdOrden.Text, "pedidoespecial", "UPDATE")
        Catch ex As Exception
            actualizarPedidoFallo = True
            cnx.Log(ex.Message, Me.Name, "actualizarPedido")
        End Try
    End Sub

    Private Sub actualizarArticulos()
        Try

            Dim registro As String = ""

            For Each row As DataGridViewRow In gridProducto.Rows
                ' The "modificado" value selects the action: 1 for new rows, 2 for quantity edits,
                ' 3 for removals. Any other value writes nothing for that row, but the row is
                ' still logged below.
                Select Case row.Cells("modificado").Value
                    Case "1"
                        guardarArticulo(lblIdOrden.Text, txtIdOrdenSucursal.Text)
                    Case "2"

                        ' The quantity update matches by article, order and order branch.
                        ' Duplicate article rows would all receive the same quantity.
                        registro = "UPDATE pedidoespecialdetalle SET cantidad = '" & MySqlHelper.EscapeString(Convert.ToString(row.Cells("cantidad").Value)) & "'" & _
                        " ,actualizacion = NOW()" & _
                        " ,id_usuarioactualiza = '" & ModuloVariablesGlobales.IDUsuario & "'" & _
                        " ,id_usuariosucursalactualiza = '" & ModuloVariablesGlobales.IDUsuarioSuc & "'" & _
                        " ,id_sucursalactualiza = '" & ModuloVariablesGlobales.IDSucursal & "'" & _
                        " WHERE id_articulo = '" & MySqlHelper.EscapeString(Convert.ToString(row.Cells("id_articulo").Value)) & "' AND id_pedidoespecial = '" & MySqlHelper.EscapeString(lblIdOrden.Text) & "' AND id_pedidoespecialsucursal = '" & MySqlHelper.EscapeString(txtIdOrdenSucursal.Text) & "'"

                        cnx.manipuladorDatos(registro, True)

                        ' Stock drops by the new quantity minus ValorOriginalRollos. For example,
                        ' a quantity of 5 against a baseline of 3 gives valor - 2, and a smaller
                        ' quantity adds stock back. The same single baseline applies to every row
                        ' marked 2.
                        cnx.manipuladorDatos("UPDATE variablessistemaglobales SET valor = valor - " & (CDec(row.Cells("cantidad").Value) - CDec(ValorOriginalRollos)).ToString(Globalization.CultureInfo.InvariantCulture) & ", id_sucursalactualiza = '" & ModuloVariablesGlobales.IDSucursal & "' WHERE configuracion LIKE '%ROLLOS PARA VENTA%'", False)

                    Case "3"
                        ' Removal is a soft delete: the status is set to 0 and the row is kept.
                        registro = "UPDATE pedidoespecialdetalle SET status = 0 ,actualizacion = NOW()" & _
                        " ,id_usuarioactualiza = '" & ModuloVariablesGlobales.IDUsuario & "'" & _
                        " ,id_usuariosucursalactualiza = '" & ModuloVariablesGlobales.IDUsuarioSuc & "'" & _
                        " ,id_sucursalactualiza = '" & ModuloVariablesGlobales.IDSucursal & "'" & _
                        " WHERE id_articulo = '" & MySqlHelper.EscapeString(Convert.ToString(row.Cells("id_articulo").Value)) & "' AND id_pedidoespecial = '" & MySqlHelper.EscapeString(lblIdOrden.Text) & "' AND id_pedidoespecialsucursal = '" & MySqlHelper.EscapeString(txtIdOrdenSucursal.Text) & "'"

                        cnx.manipuladorDatos(registro, True)
                End Select

                ' The log entry is written for every row, whether or not it was modified. The
                ' first exception stops processing of the remaining rows.
                cnx.Bitacora(lblIdOrden.Text, "pedidoespecialdetalle", "UPDATE")
            Next
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "actualizarArticulos")
        End Try
    End Sub

    Private Sub borrarArticulo()
        Try
            ' While TSGuardar is visible, the row is simply dropped from the grid. Otherwise it is
            ' marked 3 and hidden, so actualizarArticulos can deactivate it later.
            If TSGuardar.Visible = True Then
                gridProducto.Rows.RemoveAt(gridProducto.CurrentRow.Index)
            Else
                gridProducto.Item("modificado", gridProducto.CurrentRow.Index).Value = 3
                gridProducto.Rows(gridProducto.CurrentRow.Index).Visible = False
            End If

            calcularTotal()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "borrarArticulo")
        End Try
    End Sub

    Private Sub btnRegresar_Click(sender As Object, e As EventArgs) Handles btnRegresar.Click
        Me.pnlTarjeta.Visible = False
        Me.pnlFormaPago.Visible = True
    End Sub

    ''' <summary>
    ''' The count includes rows that are hidden and marked 3.
    ''' </summary>
    Private Sub btnTarjeta_Click(sender As Object, e As EventArgs) Handles btnCobrar.Click
        If gridProducto.Rows.Count <= 0 Then
            ShowMessage.ShowMsg("DEBE HABER ARTICULOS AGREGADOS PARA SU VENTA EN EL PEDIDO" & vbNewLine & " PORFAVOR AGREGUE UNO O MAS ARTICULOS")
            Exit Sub
        End If
        Me.pnlFormaPago.Visible = True
        funciones.Centrar(Me.pnlFormaPago)
    End Sub

    Private Sub pbtn_cerrar_Click(sender As Object, e As EventArgs)
        Me.pnlTarjeta.Visible = False
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Me.pnlTarjeta.Visible = False
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click

        Try

            If txtTotalRecibido.Text.Length <= 0 Then
                ShowMessage.ShowMsg("PORFAVOR, CAPTURE EL IMPORTE RECIBIDO")
                txtEfectivo.Focus()
                Exit Sub
            End If


            ' The operation number is required only when its box is visible. The cash path hides
            ' that box.
            If Trim(txtOperacion.Text).Length = 0 And txtOperacion.Visible = True Then
                ShowMessage.ShowMsg("PORFAVOR,INGRESA EL NÚMERO DE OPERACIÓN " & vbNewLine & vbNewLine & "QUE VIENE EN EL TICKET DE LA TERMINAL BANCARIA.", ShowMsgImage.Alert)
                txtOperacion.Focus()
                Exit Sub
            End If

            Dim cambio As Decimal = 0


            ' If nothing was paid before and the amount received exceeds the sale, the advance
            ' becomes the sale total. For example, a total of 500 and 600 received gives an
            ' advance of 500.
            If CDec(txtTotalRecibido.Text) > CDec(txtTotalVenta.Text) And CDec(txtAnticipoTotales.Text) <= 0 Then
                Me.txtAnticipoDado.Text = CDec(txtTotalVenta.Text)
            Else

                ' Otherwise the received amount is capped so that the received amount plus the
                ' previous advance does not pass the total. For example, a total of 500, a
                ' previous advance of 200 and 400 received gives 600, which is 100 over, so 300 is
                ' applied.
                cambio = CDec(txtTotalRecibido.Text) + CDec(txtAnticipoTotales.Text)

                If cambio > CDec(txtTotalVenta.Text) Then
                    Me.txtAnticipoDado.Text = CDbl(txtTotalRecibido.Text) - (cambio - CDec(txtTotalVenta.Text))
                Else
                    Me.txtAnticipoDado.Text = txtTotalRecibido.Text
                End If
            End If


            Me.pnlTarjeta.Visible = False
            Me.lblTotalPagado.Text = txtTotalRecibido.Text
            ' Any other label text leaves lblIdTipoPago unchanged.
            Select Case lblFormaPago.Text
                Case "PAGO EN EFECTIVO"
                    lblIdTipoPago.Text = 1
                Case "PAGO CON TARJETA"
                    lblIdTipoPago.Text = 2
                Case "PAGO EN EFECTIVO O TARJETA"
                    lblIdTipoPago.Text = 3
            End Select

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnGuardar_Click")
        End Try
    End Sub

    Private Sub btnPagoSalir_Click(sender As Object, e As EventArgs) Handles btnPagoSalir.Click
        pnlFormaPago.Visible = False
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        pnlFormaPago.Visible = False
    End Sub

    Private Sub btnPagoEfectivo_Click(sender As Object, e As EventArgs) Handles btnPagoEfectivo.Click

        Try

            limpiarFormaPago()
            pnlFormaPago.Visible = False
            pnlTarjeta.Visible = True
            btnTarjeta.Enabled = False
            btnEfectivo.Visible = True
            txtEfectivo.Enabled = True
            lbOperacion.Visible = False
            txtOperacion.Visible = False
            lblFormaPago.Text = "PAGO EN EFECTIVO"
            pnlTarjeta.Visible = True

            funciones.Centrar(pnlTarjeta)
            txtEfectivo.Focus()
            ' Removes a leading "$" and reformats the total, so "$1250" becomes "1,250.00".
            txtTotalVenta.Text = Format(CDbl(txtTotal.Text.TrimStart("$")) * 1, "##,##0.00")

            ' The shortfall is written only when a previous advance is positive and below the
            ' total. In any other case txtFaltante is left untouched here.
            If CDec(txtAnticipoTotales.Text) > 0 Then
                If CDec(txtAnticipoTotales.Text) < CDec(txtTotal.Text) Then
                    txtFaltante.Text = CDec(txtTotalVenta.Text) - CDec(txtAnticipoTotales.Text)
                End If
            End If

            btnLimpiarPago.Enabled = True
            txtEfectivo.Focus()

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnPagoEfectivo_Click")
        End Try

    End Sub
End Class
