Imports MySql.Data.MySqlClient
Imports DevComponents.DotNetBar
Imports CrystalDecisions
Imports System.IO.FileSystemWatcher
Imports System.Drawing.Imaging

Partial Public Class FormPedidosEspeciales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True to block the add and False to allow it; agregarProducto stops on True. Only
    ''' article "598" is checked. Its stock is the value of the active global setting whose name
    ''' contains "ROLLOS PARA VENTA". Any error, including a setting that CInt cannot read, is
    ''' logged and returns True, so a failed check also blocks the add.
    ''' </summary>
    Private Function validarExistencia() As Boolean
        Try
            Dim producto = lblIdArticulo.Text
            If producto = "598" Then
                Dim cantidad = cnx.DevolverCAMPO(Me.Name, "SELECT valor FROM variablessistemaglobales WHERE configuracion LIKE '%ROLLOS PARA VENTA%' AND status = 1;")
                ' With no rolls left, the add is refused whatever quantity is typed.
                If CInt(cantidad) <= 0 Then
                    ShowMessage.ShowMsg("SE HA SOBREPASADO LA CANTIDAD DE ROLLOS PARA VENDER EN ESTE TEMPORADA.PORFAVOR AVISARLE AL CLIENTE.")
                    Return True
                End If
                ' The typed quantity alone is compared first, before any quantity already in the
                ' grid is counted.
                If CInt(Trim(txtCantidad.Text)) > CInt(cantidad) Then
                    ShowMessage.ShowMsg("ATENCION, EL NUMERO DE ROLLOS QUE SE QUIERE VENDER " & vbLf + "ES MAYOR AL NUMERO DE ROLLOS DISPONIBLES." + vbLf & "                     ROLLOS DISPONIBLES : " & cantidad & "")
                    Return True
                End If
                For Each row As DataGridViewRow In gridProducto.Rows
                    ' Only a 598 row not marked "3" takes part, since rows marked "3" are the ones
                    ' calcularTotal leaves out of the total.
                    If row.Cells("id_articulo").Value = "598" And row.Cells("modificado").Value <> "3" Then
                        ' The grid quantity plus the new quantity is checked against the available
                        ' stock plus ValorOriginalRollos. ValorOriginalRollos is the quantity
                        ' loaded with the order, which the stock figure already excludes. Example:
                        ' 10 available, 4 loaded and in the grid, adding 8 gives 12 against 14, so
                        ' the add is allowed.
                        Dim calculo As Integer = CInt(row.Cells("cantidad").Value) + CInt(txtCantidad.Text)
                        Dim totales As Integer = CInt(cantidad) + CInt(ValorOriginalRollos)
                        ' Only the message uses this figure. It shows the available stock minus
                        ' the grid quantity, floored at zero.
                        Dim totalOcupado As Integer = CInt(cantidad) - CInt(row.Cells("cantidad").Value)

                        If totalOcupado < 0 Then
                            totalOcupado = 0
                        End If

                        If calculo > totales Then
                            ShowMessage.ShowMsg("ATENCION, EL NUMERO DE ROLLOS QUE SE QUIERE VENDER " & vbLf + "ES MAYOR AL NUMERO DE ROLLOS DISPONIBLES." + vbLf & "                     ROLLOS DISPONIBLES : " & totalOcupado & "")
                            Return True
                        End If
                    End If

                Next
            End If

            If producto = "598" Then
                Dim cantidad = cnx.DevolverCAMPO(Me.Name, "SELECT valor FROM variablessistemaglobales WHERE configuracion LIKE '%ROLLOS PARA VENTA%' AND status = 1;")
                If CInt(cantidad) <= 0 Then
                    ShowMessage.ShowMsg("SE HA SOBREPASADO LA CANTIDAD DE ROLLOS PARA VENDER EN ESTE TEMPORADA.PORFAVOR AVISARLE AL CLIENTE.")
                    Return True
                End If
                If CInt(Trim(txtCantidad.Text)) > CInt(cantidad) Then
                    ShowMessage.ShowMsg("ATENCION, EL NUMERO DE ROLLOS QUE SE QUIERE VENDER " & vbLf + "ES MAYOR AL NUMERO DE ROLLOS DISPONIBLES." + vbLf & "                     ROLLOS DISPONIBLES : " & cantidad & "")
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "validarExistencia")
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Returns False when the article was merged into an existing row, and True when
    ''' agregarProducto must add a new row. A logged error also returns True, so a new row is added.
    ''' </summary>
    Private Function BuscarArticulo()
        Try
            '//////////////////////////////////////
            '////Buscamos el articulo en el grid///
            '//////////////////////////////////////
            'se realiza un ciclo en el grid
            For Each row As DataGridViewRow In gridProducto.Rows
                ' A match needs the same article id and a row not marked "3". A removed line
                ' therefore gets a fresh row instead of being revived.
                If row.Cells("id_articulo").Value = lblIdArticulo.Text And row.Cells("modificado").Value <> "3" Then
                    row.Cells("cantidad").Value = CDec(row.Cells("cantidad").Value) + CDec(txtCantidad.Text)
                    ' TSGuardar is hidden once buscarPedido has loaded a saved order. Only then is
                    ' the merged row marked "2" and shown again if hidden. While a new order is
                    ' being built, the row keeps its "1" mark.
                    If TSGuardar.Visible = False Then
                        row.Cells("modificado").Value = "2"
                        If row.Visible = False Then
                            row.Visible = True
                        End If
                    End If
                    ' The line total is rebuilt from the merged quantity. Example: 2 in the grid
                    ' plus 3 typed at 10.00 gives 5 × 10.00 = 50.
                    row.Cells("precioTotal").Value = CDec(row.Cells("cantidad").Value) * CDec(row.Cells("precio").Value)
                    Return False
                End If
            Next

            'si no existe en el grid retornamos un true para realizar la busqueda en la bd
            Return True
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "BuscarArticulo")
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Needs both the customer id and the customer branch id in the labels; with either one empty,
    ''' the lookup does nothing. Registrado = True skips the check for a missing surname.
    ''' </summary>
    Public Sub buscarCliente(Optional ByVal Registrado As Boolean = False)
        Dim dr As MySqlDataReader = Nothing
        Try
            Dim consultaCliente = ""
            If lblIdCliente.Text.Length > 0 And lblIdClienteSucursal.Text.Length > 0 Then
                consultaCliente = "SELECT CONCAT(c.nombre,' ' ,c.apellido) AS nombre,c.calle,col.nombre,numero,t.telefono " & _
                            " FROM cliente  c INNER JOIN colonia col ON col.id_colonia = c.id_colonia" & _
                            " INNER JOIN telefono t ON t.id_telefono = c.id_Telefono" & _
                            " WHERE c.id_cliente = '" & MySqlHelper.EscapeString(lblIdCliente.Text) & "' AND c.id_sucursal = '" & MySqlHelper.EscapeString(lblIdClienteSucursal.Text) & "'" & _
                            " AND c.status = 1 AND col.status = 1;"
                ' The query in effect is this one. Phone is matched by id and branch. Colony uses
                ' a LEFT JOIN, so a customer without a colony still matches and column 3 comes
                ' back as DBNull; ToString turns that into an empty box. Column 1 is the bare
                ' surname, used only for the check below.
                consultaCliente = " SELECT CONCAT(cli.NOMBRE ,' ', cli.APELLIDO), cli.apellido , cli.CALLE , " &
                                        "CO.NOMBRE AS COLONIA, cli.NUMERO , t.TELEFONO " &
                                        " FROM cliente cli " &
                                        " INNER JOIN telefono t on (t.id_telefono=cli.id_telefono AND t.id_sucursal = cli.id_telefonosucursal) " &
                                        " LEFT JOIN colonia co on (cli.ID_COLONIA = CO.ID_COLONIA AND cli.ID_COLONIASUCURSAL = co.id_sucursal) " &
                                        " WHERE cli.id_cliente='" & MySqlHelper.EscapeString(Trim(lblIdCliente.Text)) & "' " &
                                        " AND cli.id_sucursal='" & MySqlHelper.EscapeString(Trim(lblIdClienteSucursal.Text)) & "' AND cli.status=1 LIMIT 1; "
                dr = cnx.consulta(consultaCliente)

                If dr.HasRows Then
                    dr.Read()
                    If Not Registrado Then
                        ' A customer with an empty surname is sent to FormAltaClientes with both
                        ' ids to be completed. This form's boxes are left unfilled. The reader is
                        ' closed and the connection released before the other form runs its own
                        ' lookup.
                        If dr.GetValue(1) = "" Then
                            dr.Close()
                            cnx.Desconecta()
                            ShowMessage.ShowMsg("EL CLIENTE SELECCIONADO NO CUENTA CON APELLIDOS REGISTRADOS")
                            FormAltaClientes.Show()
                            FormAltaClientes.formularioRetorna = Me.Name
                            FormAltaClientes.lblIDCliente.Text = lblIdCliente.Text
                            FormAltaClientes.lblIDClienteSuc.Text = lblIdClienteSucursal.Text
                            FormAltaClientes.Buscarcliente()
                            Exit Sub
                        End If
                    End If

                    ' The reader's columns are 0 full name, 2 street, 3 colony, 4 number and 5
                    ' phone.
                    txtNombre.Text = dr.GetValue(0)

                    txtCalle.Text = dr.GetValue(2)
                    txtColonia.Text = dr.GetValue(3).ToString()
                    txtNumero.Text = dr.GetValue(4)
                    txtTelefono.Text = dr.GetValue(5)

                End If
                dr.Close()
                cnx.Desconecta()
                ' The search button is enabled once the lookup ends without error, whether or not
                ' a row was found.
                btnBuscar.Enabled = True
            End If

        Catch ex As Exception
            ' The reader is closed only if it was opened and is still open, since the error may
            ' come before or after the query.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then
                dr.Close()
                cnx.Desconecta()
            End If
            cnx.Log(ex.Message, Me.Name, "buscarCliente")
        End Try
    End Sub

    ''' <summary>
    ''' Saves changes to an already loaded order. It refuses to run with no branch selected or with
    ''' no line left that isn't marked 3. When the order total falls below the deposits already
    ''' paid, the user can choose to redo the deposit. In that case the payment panel opens, nothing
    ''' is written and the method returns early.
    ''' </summary>
    Private Sub actualizar()
        Try
            Dim sql As String
            If cmbSucursal.SelectedValue = 0 Then
                ShowMessage.ShowMsg("PORFAVOR SELECCIONE UNA SUCURSAL")
                Exit Sub
            End If
            Dim resp = ShowMessage.ShowMsg("MODIFICAR PEDIDO ESPECIAL", "¿DESEA MODIFICAR ESTE PEDIDO?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1)
            If resp = DialogResult.No Then Exit Sub
            Dim sinArticulos As Boolean = True
            For Each row As DataGridViewRow In gridProducto.Rows
                If row.Cells("modificado").Value <> 3 Then
                    sinArticulos = False
                End If
            Next

            If sinArticulos = True Then
                ShowMessage.ShowMsg("PORFAVOR, AGREGUE ARTICULOS AL PEDIDO")
                Exit Sub
            End If

            sql = ""
            Dim setEntrega As String = ""
            Dim setEfectivo As String = ""
            Dim setDetalles As String = ""
            ' Defaults to unpaid. It becomes 1 only when the deposits already paid plus the
            ' deposit being given reach the total: 300 + 200 on a 500 total marks the order paid.
            Dim setPagado As String = ",pagado = 0"
            Dim setObservaciones As String = ""
            Dim setEnviarSucursal As String = ""
            Dim consultaAnticipo As String = ""

            ' With Yes, cambioAnticipo is set, so the next call to this method voids the old
            ' deposits before saving the new one.
            If CDec(txtTotal.Text.TrimStart("$")) < CDec(txtAnticipoTotales.Text) Then
                resp = ShowMessage.ShowMsg("MODIFICAR PEDIDO ESPECIAL", "EL TOTAL A PAGAR ES MENOR QUE EL ANTICIPO DADO." & vbCrLf & "¿DESEA MODIFICAR EL ANTICIPO DADO CON ANTERIORIDAD?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1)
                If resp = DialogResult.Yes Then
                    cambioAnticipo = True
                    pnlFormaPago.Visible = True
                    funciones.Centrar(pnlFormaPago)
                    Exit Sub
                End If
            End If

            If chkEntrega.Checked = True Then
                ' The delivery date and time are written only while chkEntrega is checked;
                ' otherwise the stored fechaentrega is left as it was.
                setEntrega = ",fechaentrega = '" & funciones.ConvertirFechaaMysql(dtFechaEntrega.Value) & " " & funciones.ConvertirHoraaMysql(cmbHorarios.Text) & "'"
            End If

            If Trim(lblTotalPagado.Text).Length > 0 Then
                setEfectivo = ",efectivo = '" & Format((lblTotalPagado.Text * 1), "####0.00") & "'"
            End If


            If Trim(txtOperacion.Text).Length > 0 Then
                setDetalles = ",detalles = 'APROBACION " & MySqlHelper.EscapeString(Trim(txtOperacion.Text)) & "'"
            End If


            If Trim(txtObservaciones.Text).Length > 0 Then
                setObservaciones = ",observaciones = '" & MySqlHelper.EscapeString(Trim(txtObservaciones.Text)) & "'"
            End If

            If Trim(txtAnticipoTotales.Text).Length > 0 Then
                If CDec(txtAnticipoTotales.Text) + CDec(txtAnticipoDado.Text) >= CDec(txtTotal.Text) Then
                    setPagado = ",pagado  = 1"
                End If
            End If

            If cmbSucursal.SelectedValue <> 0 Then
                setEnviarSucursal = "," & "id_sucursalenviar = '" & cmbSucursal.SelectedValue & "'"
            End If
            ' The order is keyed by txtOrden and txtIdOrdenSucursal together, the same pair
            ' buscarPedido loads.
            sql = "UPDATE pedidoespecial SET id_cliente = '" & MySqlHelper.EscapeString(lblIdCliente.Text) &
            "', id_clientesucursal = '" & MySqlHelper.EscapeString(lblIdClienteSucursal.Text) & "'" &
            ", anticipo = '" & Format((txtAnticipoDado.Text * 1), "####0.00") & "'" &
            " ,pagototal = '" & txtTotal.Text.TrimStart("$") & "'" &
            ", id_usuarioactualiza = '" & IDUsuario & "'" &
            ", id_sucursalactualiza = '" & IDSucursal & "' " &
            ",id_usuariosucursalactualiza = '" & IDUsuarioSuc & "' " &
            ",observaciones = '" & MySqlHelper.EscapeString(txtObservaciones.Text) & "' " &
            ",actualizacion = NOW()" &
            setEntrega & setEfectivo & setDetalles & setPagado & setObservaciones & setEnviarSucursal &
            " WHERE id_pedidoespecial = '" & MySqlHelper.EscapeString(txtOrden.Text) & "' AND id_sucursal = '" & MySqlHelper.EscapeString(txtIdOrdenSucursal.Text) & "'"
            cnx.manipuladorDatos(sql, False)

            If lblTotalPagado.Text <> "" Then
                Dim Idanticipos As String = ""
                Dim anticipoDado As String
                ' A deposit that overshoots the total is cut down to what the total still needs.
                ' With 300 paid, 300 given and a total of 500, the excess is 100, so 200 is
                ' recorded.
                If CDec(txtAnticipoTotales.Text) + CDec(txtAnticipoDado.Text) >= CDec(txtTotal.Text) Then
                    anticipoDado = (CDec(txtAnticipoTotales.Text) + CDec(txtAnticipoDado.Text)) - CDec(txtTotal.Text)
                    Idanticipos = " ,anticipo = '" & CDbl(CDec(txtAnticipoDado.Text)) - (anticipoDado) & "'"
                Else
                    Idanticipos = " ,anticipo = '" & txtAnticipoDado.Text & "'"
                End If

                'tabla anticipos
                If cambioAnticipo Then
                    ' Every earlier deposit of this order is set to status 0 before
                    ' guardarAnticipo runs. Only deposits with status 1 are summed, so the new one
                    ' becomes the only deposit counted. The flag is then cleared, so later saves
                    ' leave deposits alone.
                    sql = "UPDATE anticipos SET status = 0,actualizacion = NOW(),id_usuarioactualiza = '" & IDUsuario & "'" &
                    " ,id_usuariosucursalactualiza = '" & IDUsuarioSucursal & "'" &
                    " ,id_sucursalactualiza = '" & IDSucursal & "' WHERE id_pedidoespecial = '" & MySqlHelper.EscapeString(txtOrden.Text) &
                    "' AND id_pedidoespecialsucursal = '" & MySqlHelper.EscapeString(txtIdOrdenSucursal.Text) & "'"
                    cnx.manipuladorDatos(sql, False)
                    cambioAnticipo = False
                End If
                guardarAnticipo(txtOrden.Text, Idanticipos, txtIdOrdenSucursal.Text, True)


            End If

            ' With an empty action, the detail rows are written against the loaded order and its
            ' branch, not a new id.
            accionSQL("", "")
            ' A ticket is printed unless the deposit box holds exactly the text "0.00".
            If txtAnticipoDado.Text <> "0.00" Then
                imprimirTicket(txtOrden.Text, txtIdOrdenSucursal.Text, True, False)
                ShowMessage.ShowMsg("LA MODIFICACION HA SIDO REALIZADA, PORFAVOR TOME EL TICKET")
            Else
                ShowMessage.ShowMsg("LA MODIFICACION HA SIDO REALIZADA")
            End If


            limpiar()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "actualizar")
        End Try
    End Sub
    ''' <summary>
    ''' Adds a card payment, type 2, from the amount typed in txtEfectivo. The amount must be more
    ''' than a lone ".". It must not exceed the sale total, alone or added to an existing card row.
    ''' </summary>
    Private Sub pagoTarjeta()

        Dim efectivo As Decimal = 0
        Const Id_Tipo_Pago As Integer = 2
        Dim i As Integer
        Try
            If Trim(txtEfectivo.Text).Length > 0 Then
                If Trim(txtEfectivo.Text) = "." Then
                    txtEfectivo.Focus()
                    Exit Sub
                End If

                If CDec(txtEfectivo.Text) <= txtTotalVenta.Text Then

                    i = funciones.regresarPosicion(Id_Tipo_Pago, "id_tipopagoventa", gridPagos)

                    ' An existing card row is increased in place. If the sum would pass the sale
                    ' total, the method refocuses and returns, and the grid is left unchanged.
                    If i >= 0 Then
                        efectivo = gridPagos.Item("IMPORTE", i).Value + CDec((txtEfectivo.Text))
                        'faltante
                        If efectivo > CDec(txtTotalVenta.Text) Then
                            txtEfectivo.Focus()
                            Exit Sub
                        End If
                        gridPagos.Item("IMPORTE", i).Value = efectivo
                        gridPagos.Item("IMPORTEREAL", i).Value = efectivo
                    Else
                        ' A new card row gets the typed amount in both IMPORTE and IMPORTEREAL.
                        gridPagos.Rows.Add(Id_Tipo_Pago, "PAGO CON TARJETA", txtEfectivo.Text, txtEfectivo.Text)
                        'faltante
                        If CDec(txtFaltante.Text) = 0 Then
                            txtFaltante.Text = Format((CDec(txtTotalVenta.Text) - CDec((txtEfectivo.Text))), "##,##0.00")
                        Else
                            ' With a positive shortfall, change is the amount minus the shortfall,
                            ' and the shortfall is then reduced by the amount. Any negative
                            ' shortfall is reset to zero by calcularCambio.
                            If CDec(txtFaltante.Text) > 0 Then
                                txtCambio.Text = Format(((txtEfectivo.Text - CDec(txtFaltante.Text)) * 1), "##,##0.00")
                            End If
                            txtFaltante.Text = Format((CDec(txtFaltante.Text) - CDec(txtEfectivo.Text)), "##,##0.00")
                        End If
                    End If
                    calcularCambio()
                    ' The operation box is shown for card payments. actualizar stores its text in
                    ' detalles, prefixed with "APROBACION".
                    lbOperacion.Visible = True
                    txtOperacion.Visible = True
                Else
                    ShowMessage.ShowMsg("EL IMPORTE TOTAL RECIBIDO " & vbCrLf & "NO PUEDE SER MAYOR AL TOTAL DE LA VENTA.", ShowMsgImage.Alert)
                    txtEfectivo.Focus()
                    Exit Sub
                End If

            Else
                txtEfectivo.Focus()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnTarjeta_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Enabled takes the argument as given, so False disables both the customer and article groups,
    ''' and True enables them.
    ''' </summary>
    Private Sub sbBloquearControles(habilitar As Boolean)
        Try
            grpCliente.Enabled = habilitar
            grpArticulo.Enabled = habilitar
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "sbBloquearControles")
        End Try
    End Sub

    Private Sub btnAgregarCliente_Click(sender As System.Object, e As System.EventArgs) Handles btnAgregarCliente.Click
        Try
            ' The form's name is stored in formularioRetorna before FormAltaClientes opens as a
            ' modal dialog.
            FormAltaClientes.formularioRetorna = Me.Name
            FormAltaClientes.ShowDialog()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnAgregarCliente_Click")
        End Try
    End Sub

    Private Sub FormPedidosEspeciales_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try

            ' Escape closes the topmost panel first. The card panel goes back to the payment
            ' panel; after that come the payment panel, then the deposits panel. The form closes
            ' only when no panel is open, and asks for confirmation if the grid has rows.
            If e.KeyCode = Keys.Escape Then
                If pnlTarjeta.Visible Then
                    pnlTarjeta.Visible = False
                    pnlFormaPago.Visible = True
                    Exit Sub
                ElseIf pnlFormaPago.Visible = True Then

                    pnlFormaPago.Visible = False
                    Exit Sub
                ElseIf pnlAnticipos.Visible Then
                    pnlAnticipos.Visible = False
                    Exit Sub
                Else
                    If gridProducto.Rows.Count > 0 Then
                        If ShowMessage.ShowMsg("CONFIRMACION DE CIERRE", "HAY ARTICULOS EN EL PEDIDO¿ DESEA CERRAR LA ORDEN DE PEDIDO?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                    Me.Close()
                End If
            End If

            ' F1 opens the card panel only while the payment panel is showing.
            If e.KeyCode = Keys.F1 And pnlFormaPago.Visible = True Then
                pnlTarjeta.Visible = True
            End If

            Select Case e.KeyCode
                Case Keys.F1 And pnlFormaPago.Visible = True
                    btnPagoEfectivo_Click(sender, e)
                Case Keys.F9 And pnlFormaPago.Visible = True
                    btnPagoTarjeta_Click(sender, e)
                Case Keys.F12 And pnlFormaPago.Visible = True

                    btnEfectivoTarjeta_Click(sender, e)
            End Select
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "FormPedidosEspeciales_KeyDown")
        End Try
    End Sub

    Private Sub FormPedidosEspeciales_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

    End Sub

    Private Sub TSSalir_Click(sender As System.Object, e As System.EventArgs) Handles TSSalir.Click
        Try
            ' Unlike Escape, this hides the card panel without showing the payment panel again.
            If pnlTarjeta.Visible Then
                pnlTarjeta.Visible = False
                Exit Sub
            End If
            ' Closing asks for confirmation only when the grid has rows; an empty order closes at
            ' once.
            If gridProducto.Rows.Count > 0 Then
                If ShowMessage.ShowMsg("CONFIRMACION DE CIERRE", "HAY ARTICULOS EN EL PEDIDO¿ DESEA CERRAR LA ORDEN DE PEDIDO?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.No Then
                    Exit Sub
                End If
            End If

            Me.Close()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "TSSalir_Click")
        End Try
    End Sub
End Class
