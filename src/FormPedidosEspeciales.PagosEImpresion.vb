' Runs the payment panel, the product and phone searches, and ticket printing for the
' special-order form. Picking card or cash/card mode calls limpiarFormaPago, copies txtTotal into
' txtTotalVenta and starts txtFaltante at the total less the advance (txtAnticipoTotales); each
' cash entry then adds to a single gridPagos row of payment type 1 and lowers txtFaltante.
' FormPedidosEspeciales_Shown builds the two BusquedaGrid helpers that the product and phone
' handlers fill. imprimirTicket feeds the same order data to two Crystal tickets, and
' TSImprimir_Click uses it to finish a pending order.
Imports MySql.Data.MySqlClient

Partial Public Class FormPedidosEspeciales
    Inherits System.Windows.Forms.Form


#Region "FormaPago"
    Private Sub btnEfectivo_Click(sender As Object, e As EventArgs) Handles btnEfectivo.Click
        Dim rowIndex As Integer
        Try
            ' Blank input only returns focus. A lone "." is turned away before CDec, which cannot
            ' convert it.
            If Trim(txtEfectivo.Text).Length > 0 Then
                If Trim(txtEfectivo.Text) = "." Then
                    txtEfectivo.Focus()
                    Return
                End If
                ' Finds the row of payment type 1 (cash). A negative index means no cash row
                ' exists yet.
                rowIndex = funciones.regresarPosicion(1, "id_tipopagoventa", gridPagos)
                If rowIndex >= 0 Then
                    ' Repeated cash entries build up in one row. For example, 100 then 50 gives an
                    ' IMPORTE of 150, and txtFaltante drops by each amount.
                    gridPagos.Item("IMPORTE", rowIndex).Value += CDec(txtEfectivo.Text)
                    If txtFaltante.Text = "" Then
                        txtFaltante.Text = CDec(txtTotalVenta.Text) - CDec(txtEfectivo.Text)
                    Else
                        txtFaltante.Text = CDec(txtFaltante.Text) - CDec(txtEfectivo.Text)
                    End If
                Else
                    ' Columns are type id, description, amount and a trailing 0.
                    gridPagos.Rows.Add(1, "PAGO EN EFECTIVO", txtEfectivo.Text, 0)
                    ' limpiarFormaPago sets the missing amount to "0.00". Zero here means no advance
                    ' was subtracted yet (none, or one that covers the total), so the count starts
                    ' from the sale total less the advance.
                    If CDec(txtFaltante.Text) = 0 Then
                        ' With total 500, no advance and cash 150, txtFaltante becomes 350.
                        txtFaltante.Text = CDec(txtTotalVenta.Text) - CDec(txtAnticipoTotales.Text) - CDec(txtEfectivo.Text)
                    Else
                        ' Only runs when an amount is still owed. With total 500, advance 100 and
                        ' txtFaltante 400, a first cash entry of 150 sets txtCambio to -250.00 and
                        ' then txtFaltante to 250.
                        If CDec(txtFaltante.Text) > 0 Then txtCambio.Text = Format((CDbl(txtEfectivo.Text) - CDec(txtFaltante.Text)) * 1, "##,##0.00")
                        txtFaltante.Text = CDec(txtFaltante.Text) - CDec(txtEfectivo.Text)
                    End If

                End If
                ' Runs for every accepted amount, whichever branch updated txtFaltante.
                calcularCambio()
            Else
                txtEfectivo.Focus()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnEfectivo_Click")
        End Try
    End Sub
    Private Sub btnPagoTarjeta_Click(sender As Object, e As EventArgs) Handles btnPagoTarjeta.Click
        Try
            Call limpiarFormaPago()
            lblFormaPago.Text = "PAGO CON TARJETA"
            funciones.Centrar(pnlTarjeta)
            ' Strips leading "$" so CDbl can parse it. The "##,##0.00" format turns 1234.5 into
            ' "1,234.50".
            txtTotalVenta.Text = Format((CDbl(txtTotal.Text.TrimStart("$")) * 1), "##,##0.00")
            If CDec(txtAnticipoTotales.Text) > 0 Then
                ' When the advance covers the whole total, txtFaltante stays at the "0.00" set by
                ' limpiarFormaPago.
                If CDec(txtAnticipoTotales.Text) < CDec(txtTotal.Text) Then
                    txtFaltante.Text = Format(CDec(txtTotalVenta.Text) - CDec(txtAnticipoTotales.Text), "##,##0.00")
                End If
            End If
            ' Card mode keeps the cash button off. btnLimpiarPago_Click restores this through the
            ' lblFormaPago text, so that label and the mode must stay in step.
            btnEfectivo.Enabled = False
            txtEfectivo.Enabled = True
            btnLimpiarPago.Enabled = True
            pnlTarjeta.Visible = True
            btnTarjeta.Visible = True
            txtOperacion.Visible = True
            lbOperacion.Visible = True
            pnlFormaPago.Visible = False
            txtEfectivo.Focus()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnPagoTarjeta_Click")

        End Try

    End Sub
    ''' <summary>
    ''' Resets the payment state that every mode shares and removes all gridPagos rows. It
    ''' re-enables both payment buttons, so callers must disable the one that does not apply
    ''' afterwards.
    ''' </summary>
    Private Sub limpiarFormaPago()
        txtTotalRecibido.Text = "0.00"
        txtCambio.Text = "0.00"
        txtFaltante.Text = "0.00"
        txtOperacion.Text = ""
        btnTarjeta.Enabled = True
        btnEfectivo.Enabled = True
        gridPagos.Rows.Clear()
    End Sub
    Private Sub btnTarjeta_Click_1(sender As Object, e As EventArgs) Handles btnTarjeta.Click
        pagoTarjeta()
    End Sub
    Private Sub btnEfectivoTarjeta_Click(sender As Object, e As EventArgs) Handles btnEfectivoTarjeta.Click
        Try
            Call limpiarFormaPago()
            txtEfectivo.Enabled = True
            btnLimpiarPago.Enabled = True
            pnlTarjeta.Visible = True
            pnlFormaPago.Visible = False
            funciones.Centrar(pnlTarjeta)
            lblFormaPago.Text = "PAGO EN EFECTIVO O TARJETA"
            txtTotalVenta.Text = Format((CDbl(txtTotal.Text.TrimStart("$")) * 1), "##,##0.00")
            If CDec(txtAnticipoTotales.Text) > 0 Then
                ' Unlike card mode, this skips the advance-below-total check and the number
                ' format, so an advance above the total leaves a negative amount missing.
                txtFaltante.Text = CDec(txtTotalVenta.Text) - CDec(txtAnticipoTotales.Text)
            End If
            txtEfectivo.Focus()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnEfectivoTarjeta_Click")
        End Try
    End Sub
    Private Sub btnLimpiarPago_Click(sender As Object, e As EventArgs) Handles btnLimpiarPago.Click
        Call limpiarFormaPago()
        ' Recomputes the missing amount the same way card mode does, because limpiarFormaPago has
        ' zeroed it.
        If CDec(txtAnticipoTotales.Text) > 0 Then
            If CDec(txtAnticipoTotales.Text) < CDec(txtTotal.Text) Then
                txtFaltante.Text = Format(CDec(txtTotalVenta.Text) - CDec(txtAnticipoTotales.Text), "##,##0.00")
            End If
        End If
        ' Mode is read back from the label text, so these strings must match the ones the mode
        ' buttons assign.
        If lblFormaPago.Text = "PAGO CON TARJETA" Then btnEfectivo.Enabled = False
        If lblFormaPago.Text = "PAGO EN EFECTIVO" Then btnTarjeta.Enabled = False
        txtEfectivo.Focus()
    End Sub
#End Region

#Region "tbproducto"
    ''' <summary>
    ''' Keys typed while the result grid has focus are mirrored into txtProducto. That text change
    ''' starts a new search, so the user can keep refining without returning to the textbox.
    ''' </summary>
    Private Sub DataGridBusquedaCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridBusquedaCodigo.KeyPress
        Try
            If Char.IsLetter(e.KeyChar) Or Char.IsNumber(e.KeyChar) Then
                txtProducto.Text = txtProducto.Text & e.KeyChar
            ElseIf (e.KeyChar = Convert.ToChar(Keys.Back)) Then
                ' Backspace drops the last character with Mid and does nothing on empty text.
                If txtProducto.Text.Length > 0 Then txtProducto.Text = Mid(txtProducto.Text, 1, Len(txtProducto.Text) - 1)
            ElseIf e.KeyChar = Convert.ToChar(Keys.Space) Then
                txtProducto.Text = txtProducto.Text + " "
            End If
            ' Enter (character 13) moves on to the quantity field.
            If e.KeyChar = Chr(13) Then txtCantidad.Focus()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridBusquedaCodigo_KeyPress")
        End Try
    End Sub
#End Region

    Private Sub FormPedidosEspeciales_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            ' Binds a search helper to the product textbox and its grid.
            mClassArticulo = New BusquedaGrid()
            With mClassArticulo
                .Iniciar(txtProducto, DataGridBusquedaCodigo)
                .AltoLista = 400
                .ColumnaDefault = 1
                .ShowToolTip = False
                .ShowDialog = True
                .Forma = 35
            End With
            ' Binds a second helper to the phone textbox and gridTelefono, with a smaller list
            ' height.
            mClassBuscaTel = New BusquedaGrid()
            With mClassBuscaTel
                .Iniciar(txtTelefono, gridTelefono)
                .AltoLista = 200
                .ColumnaDefault = 6
                .ShowToolTip = False
                .ShowDialog = True
                .Forma = 36
            End With

            Dim mostrarRollos As String = ""
            Dim cantidadRollos As String = ""

            mostrarRollos = cnx.DevolverCAMPO(Me.Name, "SELECT valor FROM configuracionesauditoria WHERE CONFIGURACION = 'MOSTRAR CANTIDAD ROLLOS DISPONIBLES PUNTO VENTA';")
            ' Only the stored configuration value "1" turns on Timer1 and the roll-count labels.
            ' The label keeps its designer text when the global variable comes back empty.
            If mostrarRollos = "1" Then
                Timer1.Enabled = True
                lblRollosDisponibles.Visible = True
                lblCantidadRollos.Visible = True
                cantidadRollos = cnx.DevolverCAMPO(Me.Name, "SELECT valor FROM variablessistemaglobales WHERE configuracion = 'ROLLOS PARA VENTA';")
                If Not cantidadRollos = "" Then lblCantidadRollos.Text = cantidadRollos
            End If
            ' While quitarPendientes is set, search, clear and charge are disabled, so reprinting
            ' through TSImprimir_Click is the only way forward.
            If quitarPendientes Then
                btnbuscarPedido.Enabled = False
                btnLimpiar.Enabled = False
                btnCobrar.Enabled = False
                ShowMessage.ShowMsg("REIMPRIME EL TICKET POR FAVOR Y A CONTINUACION PUEDE DARLE SALIDA AL REPARTIDOR COMO SI FUERA UNA VENTA NORMAL.")
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "FormPedidosEspeciales_Shown")
        End Try
    End Sub

    Private Sub txtProducto_TextChanged(sender As Object, e As EventArgs) Handles txtProducto.TextChanged
        Try
            ' BusquedaArt skips exactly one refresh and is cleared on every change, so it must be
            ' set just before a programmatic text change.
            If Not BusquedaArt Then
                With mClassArticulo

                    ' Empty text does not query, so clearing the box leaves the grid as it was.
                    If txtProducto.Text.Length > 0 Then
                        .LlenarGrid(DataTableArticulos(True))
                        .m_DataGridView.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                        .m_DataGridView.Focus()
                        .showList()

                    End If
                End With
            End If
            BusquedaArt = False
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "txtCodigo_TextChanged")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "txtCodigo_TextChanged")
        End Try
    End Sub

    Private Sub txtProducto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtProducto.KeyPress
        If txtProducto.Text.Length > 0 Then
            ' Enter only advances when some product text has been typed.
            If e.KeyChar = ChrW(Keys.Enter) Then
                txtCantidad.Focus()
            End If
        End If
    End Sub
    Private Sub txtProducto_KeyDown(sender As Object, e As KeyEventArgs) Handles txtProducto.KeyDown

    End Sub

    Private Sub txtEfectivo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEfectivo.KeyPress
        ' Limits cash input to digits and a single decimal point.
        funciones.SoloNumeros(e)
        funciones.SoloUnPunto(Trim(txtEfectivo.Text), e, True)
    End Sub
    Private Sub txtOperacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtOperacion.KeyPress
        funciones.SoloNumeros(e)
    End Sub
    Private Sub gridTelefono_KeyPress(sender As Object, e As KeyPressEventArgs) Handles gridTelefono.KeyPress
        Try
            If e.KeyChar = ChrW(Keys.Enter) Then txtProducto.Focus()
        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "gridTelefono_KeyPress")
        End Try
    End Sub
    Private Sub txtCliente_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCliente.KeyPress
    End Sub
    Private Sub txtTelefono_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTelefono.KeyPress
        Try
            ' Any character other than a digit, backspace or Enter is replaced with a null char,
            ' so it never reaches the box.
            If InStr(1, "0123456789" & vbBack & vbCr, e.KeyChar) = 0 Then
                e.KeyChar = vbNullChar
            End If
            If e.KeyChar = vbCr Then
                Dim lstTelefono As BusquedaGrid
                lstTelefono = mClassBuscaTel

                Dim dtTelefonos As DataTable = New DataTable
                Dim sql As String = ""
                ' The phone value is escaped before it is put into the SQL. Only clients with
                ' status 1 are returned. The LEFT JOIN keeps clients that have no colonia, showing
                ' their COLONIA as null.
                sql = " SELECT id_cliente, cli.id_sucursal, cli.NOMBRE, cli.APELLIDO, UPPER(CO.NOMBRE) AS COLONIA,/*cli.APELLIDO,*/ cli.CALLE,cli.NUMERO,t.TELEFONO,cli.DETALLES/*,  cli.EMAIL , cli.INTERIOR*/ " &
                      " FROM cliente cli  " &
                      " INNER JOIN telefono t ON (t.id_telefono=cli.id_telefono AND t.id_sucursal = cli.id_telefonosucursal) " &
                      "  LEFT join colonia co ON (cli.ID_COLONIA = CO.ID_COLONIA and cli.id_coloniasucursal = co.id_sucursal)" &
                      " WHERE t.TELEFONO = '" & MySqlHelper.EscapeString(Trim(txtTelefono.Text)) & "' AND CLI.STATUS=1;"
                dtTelefonos = cnx.DataTable(sql)
                ' No match shows lblAvisoTel and leaves the list closed. A later match hides the
                ' label again.
                If dtTelefonos.Rows.Count <= 0 Then
                    lblAvisoTel.Visible = True
                    Return
                Else
                    lblAvisoTel.Visible = False
                End If
                With lstTelefono
                    .LlenarGrid(dtTelefonos)
                    .m_DataGridView.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                    .m_DataGridView.Focus()
                    .showList()
                End With
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "txtTelefono_KeyPress")
        End Try

    End Sub
    Private Sub txtCantidad_KeyPress_1(sender As Object, e As KeyPressEventArgs) Handles txtCantidad.KeyPress
        ' Enter moves focus to the add button. The filters still run on the same key.
        If e.KeyChar = ChrW(Keys.Enter) Then
            btnAgregarProducto.Focus()
        End If
        funciones.SoloNumeros(e)
        ' Quantities are whole numbers only.
        funciones.SinPunto(txtCantidad.Text, e)
    End Sub
    Private Sub txtTelefono_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTelefono.KeyDown


    End Sub

    Private Sub ToolStrip_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip.ItemClicked

    End Sub
    Private Sub lblIdArticulo_TextChanged(sender As Object, e As EventArgs) Handles lblIdArticulo.TextChanged

        ' Looks up the article's name by id and writes it to txtProducto. Because BusquedaArt is
        ' not set here, the change opens a product search too.
        If Not lblIdArticulo.Text = "" Then
            Dim Sql As String = ""
            Sql = " SELECT nombre from articulo where id_articulo = '" & MySqlHelper.EscapeString(lblIdArticulo.Text) & "'"
            txtProducto.Text = cnx.DevolverCAMPO(Me.Name, Sql)
        End If
    End Sub
    Private Sub TSImprimir_Click(sender As Object, e As EventArgs) Handles TSImprimir.Click
        Dim Query As String
        Try
            ' Prints as a reprint, using the order id and branch held on the form.
            If imprimirTicket(lblIdOrden.Text, txtIdOrdenSucursal.Text, True) Then
                Call ShowMessage.ShowMsg("IMPRESION EXITOSA", ShowMsgImage.Info)
                ' Finishing a pending order marks its reminder, then adds a TIEMPO row with every
                ' time set to NOW(), status 1 and bolsa 1. It then triggers the pending list on
                ' FormVentaTelefonoNew and closes this form.
                If quitarPendientes Then
                    '-------------------------------------- pass de la impresion de reproduccion

                    Query = "UPDATE pedidoespecial SET recordatorio = 1 WHERE id_pedidoespecial = '" & MySqlHelper.EscapeString(lblIdOrden.Text) & "' AND id_sucursal = '" & MySqlHelper.EscapeString(txtIdOrdenSucursal.Text) & "'"
                    cnx.manipuladorDatos(Query, False)
                    cnx.manipuladorDatos("INSERT into TIEMPO SET  ID_VENTA = '" & MySqlHelper.EscapeString(lblIdOrden.Text) & "'  ,ID_VENTASUCURSAL = '" & IDSucursal & "'  ,HORAVENTA = NOW()  ,HORAPAQUETE = NOW() ,STATUS=1  ,ID_SUCURSAL = '" & IDSucursal & "'  ,BOLSA = 1 ,FECHAALTA = NOW(); ", False)

                    FormVentaTelefonoNew.btnPendientes.PerformClick()
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "TSImprimir_Click")
        End Try
    End Sub


    ''' <summary>
    ''' Returns True once printing finishes. Any exception is logged and turns into False, so
    ''' callers only test the result.
    ''' </summary>
    Public Function imprimirTicket(ByVal IDpedido As String, Optional ByVal sucursal As String = "", Optional reimpresion As Boolean = False, Optional Entregado As Boolean = False) As Boolean
        Try
            Dim Sql As String = ""
            Dim dsTicket3 As DSPedidoEspecial = New DSPedidoEspecial
            Dim pago As String
            ' The payment notice reads as "ANTICIPO " plus the payment type. Entregado swaps it
            ' for the literal 'MOSTRADOR', but the query still needs an active advance on an
            ' active order to return a row.
            pago = "CONCAT('ANTICIPO ', tp.tipo) AS PAGO"
            Dim avisosucursal As CrystalDecisions.Shared.ParameterDiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue()
            Dim avisoPago As CrystalDecisions.Shared.ParameterDiscreteValue = New CrystalDecisions.Shared.ParameterDiscreteValue()
            Dim reporteTicket As TicketPedidoEspecial2 = New TicketPedidoEspecial2
            Dim reporterTicketTermica As TicketPedidoEspecialTermica = New TicketPedidoEspecialTermica

            If Entregado Then pago = "'MOSTRADOR' AS PAGO"

            ' When an order has several active advances, ORDER BY pago DESC LIMIT 1 keeps the
            ' label that sorts last.
            Sql = "SELECT " & pago &
                " FROM pedidoespecial p " &
                " INNER JOIN anticipos a ON a.id_pedidoespecial = p.id_pedidoespecial AND a.id_pedidoespecialsucursal = p.id_sucursal " &
                " INNER JOIN tipopagoventa tp ON tp.id_tipopagoventa = a.id_tipopagoventa " &
                " WHERE a.status = 1 AND p.status = 1 AND a.id_pedidoespecial = '" & MySqlHelper.EscapeString(If(IDpedido, "")) & "' AND a.id_pedidoespecialsucursal= '" & MySqlHelper.EscapeString(If(sucursal, "")) & "' ORDER BY pago DESC LIMIT 1;"
            avisoPago.Value = cnx.DevolverCAMPO("imprimirticket", Sql)

            ' llenarTicket is called once per report, so each ticket gets its own data source.
            reporteTicket.SetDataSource(llenarTicket(IDpedido, sucursal, reimpresion))
            reporterTicketTermica.SetDataSource(llenarTicket(IDpedido, sucursal, reimpresion))
            ' The parameter value is never assigned before this test. Entregado picks "VUELVA
            ' PRONTO" for the branch notice, and otherwise it names the branch shown in
            ' cmbSucursal.
            If avisosucursal.Value = "" Then
                If Entregado Then
                    avisosucursal.Value = "VUELVA PRONTO"
                Else
                    avisosucursal.Value = "AVISO :" & vbCrLf & "EL PEDIDO DEBE SER" & vbCrLf & "RECOGIDO EN LA SUCURSAL : " & vbCrLf & Trim(cmbSucursal.Text)
                End If
                reporteTicket.SetParameterValue(0, avisosucursal)
                reporterTicketTermica.SetParameterValue(0, avisosucursal)
            Else
                reporteTicket.SetParameterValue(0, avisosucursal)
                reporterTicketTermica.SetParameterValue(1, avisosucursal)
            End If
            ' Parameter 1 of both reports carries the payment notice.
            reporteTicket.SetParameterValue(1, avisoPago)
            reporterTicketTermica.SetParameterValue(1, avisoPago)
            ' The on-screen viewer always shows the thermal layout, whichever printer type is set.
            FormReporte.CrystalReportViewer1.ReportSource = reporterTicketTermica
            ' A thermal printer gets two copies; any other tipoImpresora value prints one copy of
            ' the regular ticket.
            If tipoImpresora.ToUpper = "TERMICA" Then
                reporterTicketTermica.PrintToPrinter(1, False, 0, 0)
                reporterTicketTermica.PrintToPrinter(1, False, 0, 0)
            Else
                reporteTicket.PrintToPrinter(1, False, 0, 0)
            End If
            reporteTicket.Refresh()
            reporteTicket.Dispose()
            reporterTicketTermica.Refresh()
            reporterTicketTermica.Dispose()
            dsTicket3.Dispose()
            reporteTicket.Close()
            reporterTicketTermica.Close()
            Return True
        Catch ex As Exception
            Me.cnx.Log(ex.Message, Me.Name, "imprimirTicket")
            Return False
        End Try
    End Function
End Class
