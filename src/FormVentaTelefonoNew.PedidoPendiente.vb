' Saves a telephone order as a pending sale and resets the customer side of the form.
' btnPendiente_Click runs the checks in order: platform and consumption tickets, the home-delivery
' article and its price, delivery time, branch closing time, phone, neighbourhood and branch
' confirmations. It then opens FormSeleccionTipoPago in "GUARDAR" mode. guardarPendienteTelefono
' is public and takes the cash total and operation. It gets or registers the customer through
' datosCliente, records the grid through ventas.VentasPendientes, then clears the form. The
' form-level flags encontrado and actualizar are shared: txtExtension_KeyPress sets actualizar,
' datosCliente reads it, and limpiaDatosCliente resets both.
Imports System.IO.Ports
Imports System.Data.OleDb


Partial Public Class FormVentaTelefonoNew
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Resets customer labels, search flags and text boxes, then reloads the default delivery time.
    ''' registroNuevo is set last, so it stays unchanged if any earlier step throws. Errors are
    ''' logged under the btnLimpiarCliente_Click name.
    ''' </summary>
    Public Sub limpiaDatosCliente()
        Try
            lbIDCliente.Text = ""
            lbIDClienteSuc.Text = ""
            busquedaColonia = False
            encontrado = False
            actualizar = False
            lbIDColonia.Text = ""
            lbIDColSuc.Text = ""
            ' Called here with False; btnPendiente_Click calls the same helper with True before
            ' checking the validar flag.
            funciones.RecorrerControles(PanelVentaFinal, False)
            txtExtension.Text = ""
            ' Set to "0" rather than empty so later reads still see a number.
            txtCP.Text = "0"
            txtDetalles.Text = ""
            txtnumInt.Text = ""
            txtApellido.Text = ""
            txtComentarios.Text = ""
            cliente.limpiaVariablesCliente()
            btnCancelarPendiente.Enabled = False
            checkTodoPagado.Checked = False
            ' Kept numeric because fnValidarPrecioSAD reads this label through CDec.
            lblPrecioColonia.Text = "0"
            HoradeEntrega()
            registroNuevo = True


        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnLimpiarCliente_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Takes the database server's clock and splits it into the hour, minute and AM/PM controls.
    ''' Example: a server time of 15:07 gives "03", "07" and a combo search for "PM".
    ''' </summary>
    Private Sub HoradeEntrega()
        ' **** SE ESTABLECE LA HORA PREDETERMINADA ****
        Dim item As Integer
        Dim hr As String = ""
        fechaHora = cnx.DevolverCAMPO(Me.Name, "select now();")
        ' **** SE REVISA SI LA HORA SEA AM O PM ****
        hr = fechaHora.ToString("tt")

        ' The "tt" designator depends on the current culture, so the dotted and spaced forms are
        ' mapped to plain AM or PM. That lets them match the combo items. Any other designator is
        ' passed through unchanged.
        If (hr.ToUpper = "A. M." Or hr.ToUpper = "AM" Or hr.ToUpper = "A M" Or hr.ToUpper = "A.M.") Then
            hr = "AM"
        ElseIf (hr.ToUpper = "P. M." Or hr.ToUpper = "PM" Or hr.ToUpper = "P M" Or hr.ToUpper = "P.M.") Then
            hr = "PM"
        End If

        ' An empty designator, as in cultures with no AM/PM, leaves the combo with no selection
        ' (-1).
        If Trim(hr).Length > 0 Then
            item = cmbampm.FindString(hr)
        Else
            item = -1
        End If
        cmbampm.SelectedIndex = item
        ' "hh" is the 12-hour clock, so this matches the AM/PM combo.
        txtHora.Text = fechaHora.ToString("hh")
        txtMinutos.Text = fechaHora.ToString("mm")
    End Sub

    ''' <summary>
    ''' Returns True without checking the grid when the 'OPERATIVO COMO REPARTIDOR' setting is not
    ''' "0" or the platform value is above 2. Otherwise it returns True only if some grid row has
    ''' ID_ARTICULO 1311. An exception returns whatever had been found before it.
    ''' </summary>
    Private Function fnValidarSAD() As Boolean
        Dim operativoComoRepartidor As String
        Dim validaSad As Boolean = False
        Try
            operativoComoRepartidor = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';")
            If operativoComoRepartidor = "0" And Not cmbPlataformas.SelectedValue > 2 Then
                If DataGridVenta.RowCount > 0 Then
                    For a As Integer = 0 To DataGridVenta.RowCount - 1
                        If DataGridVenta.Rows(a).Cells("ID_ARTICULO").Value = 1311 Then
                            validaSad = True
                            Exit For
                        End If
                    Next
                End If
            Else
                validaSad = True
            End If
            Return validaSad
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "fnValidarSAD()")
            Return validaSad
        End Try
    End Function
    ''' <summary>
    ''' Platform values of 2 or more skip the price check; note that fnValidarSAD only skips above
    ''' 2. Otherwise the first row with ID_ARTICULO 1311 decides the result. Example: row price 35
    ''' and label "35" give True, and label "40" gives False. No such row gives False.
    ''' </summary>
    Private Function fnValidarPrecioSAD() As Boolean
        Dim validaSad As Boolean = False
        Try
            If cmbPlataformas.SelectedValue >= 2 Then
                Return True
            End If
            If DataGridVenta.RowCount > 0 Then
                For a As Integer = 0 To DataGridVenta.RowCount - 1
                    If DataGridVenta.Rows(a).Cells("ID_ARTICULO").Value = 1311 Then
                        If DataGridVenta.Rows(a).Cells("PRECIO").Value = CDec(lblPrecioColonia.Text) Then
                            validaSad = True
                        Else
                            validaSad = False
                        End If
                        Exit For
                    End If
                Next
            End If
            Return validaSad
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "fnValidarSAD()")
            Return validaSad
        End Try
    End Function

    ''' <summary>
    ''' Each failed check shows a message, and most also focus a control, then leave. Only when
    ''' every check passes is the payment-type dialog opened. The save itself happens in
    ''' guardarPendienteTelefono.
    ''' </summary>
    Private Sub btnPendiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPendiente.Click
        Dim idCliente As String = ""
        Dim fecha As String = ""
        Dim hora As String = ""
        Dim CantidadControles As Integer = 0
        Dim datos As New ArrayList
        Dim vales = ""
        Dim validaSad As Boolean = False
        Dim operativoComoRepartidor As String
        Dim tipopagoventa As Integer = 0
        Dim fechapromesa As String = ""
        Try
            ' Read once here and reused to decide whether the missing-delivery message is shown.
            operativoComoRepartidor = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';")
            If cmbPlataformas.SelectedValue > 2 Then
                ShowMessage.ShowMsg("LOS TICKETS DE PLATAFORMA, DEBEN IMPRIMIRSE. " + vbNewLine + "DA CLICK EN EL BOTON COBRAR. POR FAVOR", ShowMsgImage.Alert)
                Exit Sub
            End If
            If consumo Then
                ShowMessage.ShowMsg("LOS TICKETS DE CONSUMO, DEBEN IMPRIMIRSE. " + vbNewLine + "DA CLICK EN EL BOTON COBRAR. POR FAVOR", ShowMsgImage.Alert)
                Exit Sub
            End If
            ' When the customer picks up the order (pasoporel), the home-delivery article and
            ' price checks are skipped.
            If Not checkPasoporel.Checked Then
                ' Branch 9 and the other branches run the same two checks in the same order:
                ' article present, then price matching the neighbourhood.
                If ModuloVariablesGlobales.IDSucursal = 9 Then
                    If consumo = False Then
                        validaSad = fnValidarSAD()
                        If validaSad = False Then
                            If operativoComoRepartidor = "0" And Not cmbPlataformas.SelectedValue > 2 Then
                                ShowMessage.ShowMsg("AGREGUE EL SERVICIO A DOMICILIO", ShowMsgImage.Alert)
                            End If
                            Exit Sub
                        End If
                        If Not fnValidarPrecioSAD() Then
                            ShowMessage.ShowMsg("EL PRECIO DEL SERVICIO A DOMICILIO CAPTURADO NO COINCIDE CON EL DE LA COLONIA SELECCIONADA, FAVOR DE ACTUALIZARLO...", ShowMsgImage.Alert)
                            Exit Sub
                        End If
                    End If
                Else
                    validaSad = fnValidarSAD()
                    If validaSad = False Then
                        If operativoComoRepartidor = "0" And Not cmbPlataformas.SelectedValue > 2 Then
                            ShowMessage.ShowMsg("AGREGUE EL SERVICIO A DOMICILIO", ShowMsgImage.Alert)
                        End If
                        Exit Sub
                    End If
                    If Not fnValidarPrecioSAD() Then
                        ShowMessage.ShowMsg("EL PRECIO DEL SERVICIO A DOMICILIO CAPTURADO NO COINCIDE CON EL DE LA COLONIA SELECCIONADA, FAVOR DE ACTUALIZARLO...", ShowMsgImage.Alert)
                        Exit Sub
                    End If
                End If
            End If

            ' With a set delivery time, the promise text is built as "<date> hh:mm AM/PM" from the
            ' picker and time boxes. Without it, the current local time is shown instead.
            ' guardarPendienteTelefono rebuilds its own value from the time controls either way.
            If checkHora.Checked = True Then
                If cmbampm.SelectedIndex < 0 Then
                    cmbampm.Focus()
                    ShowMessage.ShowMsg("DEBES SELECCIONAR AM O PM EN LA HORA", ShowMsgImage.Alert)
                    Exit Sub
                End If
                '**** OBTENER HORA ****
                If Trim(txtHora.Text) = "" Then
                    ShowMessage.ShowMsg("VERIFICA LA HORA DE ENTREGA DEL PEDIDO POR FAVOR.", ShowMsgImage.Alert)
                    txtHora.Focus()
                    Exit Sub
                Else
                    hora = CStr(FechaEntrega.Value.Date) & " " & Trim(txtHora.Text) & ":" & Trim(txtMinutos.Text) & " " & cmbampm.Text
                    fechapromesa = hora
                End If
            Else
                hora = ""
                fechapromesa = Now
            End If



            ' The closing time is fetched only while the cached value is empty, so changing the
            ' branch later does not refresh it. This also sets cliente.idSucursal as a side
            ' effect.
            If horaCierreSucursal = "" Then
                With cliente
                    .idSucursal = cmbSucursales.SelectedValue
                    horaCierreSucursal = .HorarioCierreSucursal()
                End With
            End If

            If fnValidaSucursalPlataforma() = False Then Exit Sub

            ' With an empty sale grid nothing else happens and no message is shown.
            If DataGridVenta.RowCount > 0 Then
                ' The minimum of 6 is measured on the untrimmed text, so surrounding spaces count
                ' towards it.
                If Trim(txtTelefono.Text) <> "" And txtTelefono.Text.Length >= 6 Then

                    ' validar is reset right after being read, so the next click starts without a
                    ' stale stop.
                    funciones.RecorrerControles(PanelVentaFinal, True)
                    If validar = True Then
                        validar = False
                        Exit Sub
                    End If
                    ' Both neighbourhood ids empty means the typed neighbourhood was not matched.
                    ' Going on needs a coordinator authorization. If neither supervisor id is set
                    ' after the dialog, the click stops.
                    If Trim(lbIDColonia.Text) = "" And Trim(lbIDColSuc.Text) = "" Then
                        If ShowMessage.ShowMsg("VERIFICA QUE LA COLONIA SE HA ESCRITO CORRECTAMENTE " & vbNewLine & Trim(txtColonia.Text) & vbNewLine & vbNewLine & "SI ES CORRECTO PIDE AUTORIZACIÓN AL COORDINADOR. " & vbNewLine & "¿DESEA CONTINUAR?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then

                            FormAutorizaciones.opcion = "COORDINADOR"
                            FormAutorizaciones.ShowDialog()
                            If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                                ShowMessage.ShowMsg("NO TIENES PERMISO PARA DAR DE ALTA UNA COLONIA", ShowMsgImage.Critical)
                                txtColonia.Focus()
                                Exit Sub
                            End If
                        Else
                            txtColonia.Focus()
                            Exit Sub
                        End If
                    End If

                    If cmbSucursales.SelectedIndex < 0 Then cmbSucursales.Focus() : ShowMessage.ShowMsg("DEBES SELECCIONAR LA SUCURSAL A DONDE CORRESPONDE EL PEDIDO", ShowMsgImage.Alert) : Exit Sub

                    If checkTodoPagado.Checked Then
                        If ShowMessage.ShowMsg("EL PEDIDO ""TODO PAGADO"" SE ENVIARÁ A LA SUCURSAL " & cmbSucursales.Text & vbNewLine & "NO OLVIDES GUARDAR EL TICKET Y EL DINERO QUE RECIBISTE," & vbNewLine & "¿DESEAS CONTINUAR? ", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.No Then cmbSucursales.Focus() : Exit Sub
                    Else
                        If cmbSucursales.SelectedValue <> IDSucursal Then
                            If ShowMessage.ShowMsg("EL PEDIDO SE ENVIARÁ A LA SUCURSAL " & cmbSucursales.Text & vbNewLine & "¿DESEAS CONTINUAR? ", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.No Then cmbSucursales.Focus() : Exit Sub
                        End If
                    End If

                    ' Final confirmation showing the branch and promise time. Answering No returns
                    ' focus to the hour box or to this button.
                    If ShowMessage.ShowMsg("EL PEDIDO SE ENVIARÁ A LA SUCURSAL " & cmbSucursales.Text & vbNewLine & "LA FECHA Y HORA DE ENTREGA ES LA SIGUIENTE:" & vbNewLine & """" & fechapromesa & """" & vbNewLine & "¿DESEAS CONTINUAR? ", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                        With ventas
                            ' lbTipoVenta gets "1" for pickup and "2" for delivery, and
                            ' guardarPendienteTelefono later passes it to VentasPendientes.
                            If checkPasoporel.Checked Then
                                .pasoporel = 1
                                lbTipoVenta.Text = "1"
                            Else
                                .pasoporel = 0
                                lbTipoVenta.Text = "2"
                            End If
                            .observacionVenta = Trim(txtObservacion.Text)
                            ' The payment dialog opens only while lblD_Venta is empty.
                            If Trim(lblD_Venta.Text) <> "" Then
                            Else
                                Enabled = False
                                FormSeleccionTipoPago.EsPlataforma = IIf(cmbPlataformas.SelectedValue > 2, True, False)
                                FormSeleccionTipoPago.form = Me.Name.ToUpper


                                ' Prepares FormPagoVenta for a save: the total is copied, cobrar
                                ' is disabled and guardar is enabled.
                                FormPagoVenta.txtTotalVenta.Text = txtTotalVenta.Text
                                FormSeleccionTipoPago.txtImporte.Text = "$ " & txtTotalVenta.Text

                                FormPagoVenta.btnCobrar.Enabled = False
                                FormPagoVenta.btnGuardar.Enabled = True
                                FormPagoVenta.tipoFormaPago = True

                                FormSeleccionTipoPago.opcionCobro = "GUARDAR"
                                FormSeleccionTipoPago.ShowDialog()

                                Enabled = True
                            End If
                        End With
                    Else
                        If checkHora.Checked Then
                            txtHora.Focus()
                        Else
                            btnPendiente.Focus()
                        End If
                    End If
                Else
                    ShowMessage.ShowMsg("DEBE INGRESAR EL TELÉFONO MÍNIMO 6 CARACTERES", ShowMsgImage.Alert)
                    txtTelefono.Focus()
                End If


            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnPendiente_Click()")
        End Try
    End Sub

    ''' <summary>
    ''' The promise time is always built from the picker and time boxes. checkHorapedido separately
    ''' records whether the operator set a time. The text is converted with ConvertirFechaHoraaMysql
    ''' before saving. Errors are logged and rethrown to the caller.
    ''' </summary>
    Public Sub guardarPendienteTelefono(ByVal totalEfectivo As Decimal, ByVal operacion As String)
        Dim idCliente As String = ""
        Dim fecha As String = ""
        Dim hora As String = ""
        Dim CantidadControles As Integer = 0
        Dim todoPagado As Integer = 0
        Dim checkHorapedido As Integer = 0
        Dim datos As New ArrayList

        Dim fechapromesa As String = ""
        Try
            datos.Clear()

            fechapromesa = CStr(FechaEntrega.Value.Date) & " " & Trim(txtHora.Text) & ":" & Trim(txtMinutos.Text) & " " & cmbampm.Text


            If checkTodoPagado.Checked = True Then
                todoPagado = 1
            Else
                todoPagado = 0
            End If
            ' If datosCliente fails it returns an empty list, so datos(0) throws. The exception is
            ' logged here and passed on to the payment window, which says so; nothing is saved or cleared.
            datos = datosCliente()
            idCliente = datos(0)
            fecha = datos(1)
            If checkHora.Checked = True Then
                checkHorapedido = 1
            Else
                checkHorapedido = 0
            End If
            With ventas
                ' Customer name is first and last name joined by a space. The operacion argument
                ' is passed in two positions, and lbTipoVenta carries the pickup/delivery code set
                ' in btnPendiente_Click.
                .VentasPendientes(0, Nothing, Nothing, Nothing, idCliente, fecha, Trim(txtNombre.Text) & " " & Trim(txtApellido.Text), txtTotalVenta.Text, totalEfectivo, 0, 0, 0, lbTipoVenta.Text, operacion, DataGridVenta, "FormVentaTelefono", funciones.ConvertirFechaHoraaMysql(fechapromesa), cmbSucursales.SelectedValue, todoPagado, operacion, checkHorapedido)
            End With
            ' The form is cleared only after VentasPendientes returns. On an exception the entered
            ' data stays so the operator can retry.
            Limpiar(False)
            limpiaDatosCliente()
            ShowMessage.ShowMsg("SE GUARDÓ CORRECTAMENTE", ShowMsgImage.Info)
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "guardarPendienteTelefono()")
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Typing a letter or digit after an existing customer was found marks the record as changed.
    ''' datosCliente then calls ModificarCliente.
    ''' </summary>
    Private Sub txtExtension_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtExtension.KeyPress
        funciones.TAB(e)
        funciones.SoloNumeros(e)
        If Char.IsLetterOrDigit(e.KeyChar) And encontrado And Trim(lbIDCliente.Text) <> "" Then
            actualizar = True
        End If
    End Sub

    ''' <summary>
    ''' Copies the form into cliente and returns the customer id and branch customer id. A local id
    ''' (lbIDCliente) is used first, then a remote one (lbl_IDClienteremoto). Either is updated only
    ''' when actualizar is set. With neither, AltaCliente registers a new customer and its ids are
    ''' returned.
    ''' </summary>
    Public Function datosCliente() As ArrayList
        Dim resp As String = ""
        Dim resp2 As String = ""
        Dim operativoComoRepartidor As String
        Dim datos As New ArrayList
        Dim horaPedidoStr As String = ""
        Try
            operativoComoRepartidor = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';")
            datos.Clear()
            With cliente
                .telefono = Trim(txtTelefono.Text)
                .formulario = Me.Name
                .id_colonia = Trim(lbIDColonia.Text)
                .id_coloniasucursal = Trim(lbIDColSuc.Text)
                .colonia = Trim(txtColonia.Text)
                ' With no locality selected, 1 is used.
                If cmbLocalidad.SelectedIndex < 0 Then
                    .localidad = 1
                Else
                    .localidad = cmbLocalidad.SelectedValue
                End If
                .codigopostal = Trim(txtCP.Text)
                .nombre = Trim(txtNombre.Text)
                .apellido = Trim(txtApellido.Text)
                .calle = Trim(txtCalle.Text)
                .numero = Trim(txtNumero.Text)
                .num_interior = Trim(txtnumInt.Text)
                .extension = Trim(txtExtension.Text)
                .preciocolonia = 0D
                ' Details and comments are uppercased with line breaks replaced by spaces so they
                ' are stored on one line.
                If Trim(txtDetalles.Text).Length > 0 Then
                    .detalles = funciones.quitarSaltosLinea(Trim(txtDetalles.Text).ToUpper, " ")
                Else
                    .detalles = ""
                End If
                If Trim(txtComentarios.Text).Length > 0 Then
                    .comentario = funciones.quitarSaltosLinea(Trim(txtComentarios.Text).ToUpper, " ")
                Else
                    .comentario = ""
                End If

                .email = ""
                If Trim(lbIDCliente.Text) <> "" Then
                    datos.Add(Trim(lbIDCliente.Text))
                    datos.Add(Trim(lbIDClienteSuc.Text))
                    If actualizar Then
                        .id_cliente = datos(0)
                        .id_clientesucursal = datos(1)
                        .idSucursal = cmbSucursales.SelectedValue
                        .ModificarCliente(True)
                    End If
                Else
                    If Trim(lbl_IDClienteremoto.Text) <> "" Then
                        datos.Add(Trim(lbl_IDClienteremoto.Text))
                        ' The branch customer id comes from lbIDClienteSuc in the remote case as
                        ' well.
                        datos.Add(Trim(lbIDClienteSuc.Text))
                        If actualizar Then
                            .id_cliente = datos(0)
                            .id_clientesucursal = datos(1)
                            .idSucursal = cmbSucursales.SelectedValue
                            .ModificarCliente(True)
                        End If
                    Else
                        .idSucursal = cmbSucursales.SelectedValue
                        .AltaCliente(True, "FormVentaTelefono")
                        datos.Add(.id_cliente)
                        datos.Add(.id_clientesucursal)
                    End If
                End If

                ' cliente's neighbourhood ids are written back to the labels after the update or
                ' registration.
                lbIDColonia.Text = .id_colonia
                lbIDColSuc.Text = .id_coloniasucursal
            End With

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "datosCliente()")
            datos.Clear()
        End Try
        ' On an exception the list is empty.
        Return datos
    End Function

    ''' <summary>
    ''' Only applies the TAB key helper.
    ''' </summary>
    Private Sub horaPedido_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        funciones.TAB(e)
    End Sub

    ''' <summary>
    ''' LiberarControles is run on the panel before Controls.Clear removes its children, then the
    ''' pending-sales panel is hidden.
    ''' </summary>
    Public Sub imgCerrarVentasPendientes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgCerrarVentasPendientes.Click
        funciones.LiberarControles(panelMuestraVentasPendientes)
        panelMuestraVentasPendientes.Controls.Clear()
        PanelVentasPendientes.Visible = False
    End Sub

    Public Sub HabilitaDeshabilitaInfoCliente(ByVal opcion As Boolean)
        txtTelefono.Enabled = opcion
        txtExtension.Enabled = opcion
        txtNombre.Enabled = opcion
        txtApellido.Enabled = opcion
        txtCalle.Enabled = opcion
        txtNumero.Enabled = opcion
        txtnumInt.Enabled = opcion
        txtColonia.Enabled = opcion
        txtCP.Enabled = opcion
        cmbLocalidad.Enabled = opcion
        txtDetalles.Enabled = opcion
        btnVolver.Enabled = opcion
        DataGridVenta.Enabled = opcion
        btnInicio.Enabled = opcion
        btnPrimero.Enabled = opcion
        btnAbajo.Enabled = opcion
        btnArriba.Enabled = opcion
        btnUltimo.Enabled = opcion
        btnAgrega.Enabled = opcion
        btnElimina.Enabled = opcion
        btnLimpiaLista.Enabled = opcion
        btnLimpiar.Enabled = opcion
        btnLimpiarCliente.Enabled = opcion
        btnPendiente.Enabled = opcion
        cmbSucursales.Enabled = opcion
        checkTodoPagado.Enabled = opcion
        panelHora.Enabled = opcion
    End Sub

End Class
