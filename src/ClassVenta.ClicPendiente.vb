Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

Partial Public Class ClassVenta

    Public Sub BotonVentaPendienteClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Array() As String
        Dim cadena As String = ""

        Dim fechaVE As Date
        Dim ampm As String = ""

        Dim index As Integer

        Dim drB As MySqlDataReader

        ' Set while reading the payment rows, from payment type 1 and type 2; together they choose
        ' the payment label text.
        Dim conEfectivo As Boolean = False
        Dim conTarjeta As Boolean = False


        ' True when `BOTON`'s text contains "NO TE BAJES"; only the counter branch uses it, as the
        ' argument to `FormVentaNew.Limpiar`.
        Dim vieneRetiro As Boolean = False
        Dim tipomedio As Short = 0
        ' Set only after a branch stops its timers, so `Finally` restarts timers only when they
        ' were stopped, including when an exception interrupts the load.
        Dim timersDetenidos As Boolean = False
        Try

            ' Array(0) is used as `id_venta` and Array(1) as `id_sucursal` below, so a name like
            ' "1520-3" reopens sale 1520 of branch 3.
            cadena = CType(sender, Button).Name
            Array = cadena.Split("-")

            BOTON.BackColor.ToArgb()

            vieneRetiro = BOTON.Text.Contains("NO TE BAJES")

            ' A light-blue button is a special order and is opened in `FormPedidosEspeciales`, not
            ' in a sales form.
            If sender.Backcolor.ToArgb().ToString() = Color.LightBlue.ToArgb Then

                ' The order id and branch id are taken from `BOTON`'s name, split on "-", and
                ' written to the form's labels before the searches run.
                Dim arrayPedidosEsp() As String = BOTON.Name.Split("-")

                FormPedidosEspeciales.Show()
                FormPedidosEspeciales.lblIdOrden.Text = arrayPedidosEsp(0)
                FormPedidosEspeciales.txtIdOrdenSucursal.Text = arrayPedidosEsp(1)

                ' The order is looked up first, then its client; `TSModificar` is hidden, and
                ' `quitarPendientes` is set to True afterwards.
                FormPedidosEspeciales.buscarPedido(False)
                FormPedidosEspeciales.buscarCliente(True)

                FormPedidosEspeciales.TSModificar.Visible = False
                FormPedidosEspeciales.quitarPendientes = True

            ElseIf Not Trim(cadena) = "" Then
                ' Both form names map to the same form instance, so either value of `formulario`
                ' opens `FormVentaTelefonoNew`.
                If formulario = "FormVentaTelefono" Or formulario = "FormVentaTelefonoNew" Then
                    FormVentaTelefonoNew.Limpiar(False)
                    FormVentaTelefonoNew.groupDatosClientes.Enabled = False
                    FormVentaTelefonoNew.groupDatosClientes.BackColor = Color.White
                    ' Both pending timers stay stopped while the form is refilled. They are
                    ' started again when the click ends, in the Finally block.
                    FormVentaTelefonoNew.timerPendientes.Stop()
                    FormVentaTelefonoNew.TimerCreaPendientes.Stop()
                    timersDetenidos = True

                    ' Only a row with a nonzero `id_remoto` returns a value; an empty result
                    ' becomes "0", which is then passed to `BuscarVentaPendiente` and
                    ' `buscarCliente`.
                    FolioRemoto = cnx.DevolverCAMPO("ClassVenta", "Select id_remoto from ventatmp where id_venta = " & Trim(Array(0)) & " and id_sucursal = " & Trim(Array(1)) & " and id_remoto <> 0;")
                    If FolioRemoto = "" Then
                        FolioRemoto = "0"
                    End If

                    ID_VentaWeb = cnx.DevolverCAMPO("ClassVenta", "Select ID_VentaWeb from ventatmp where id_venta = " & Trim(Array(0)) & " and id_sucursal = " & Trim(Array(1)) & ";")
                    If (ID_VentaWeb = "") Then ID_VentaWeb = "0"

                    ' Unlike the two values above, `ESVENTAAPP` gets no default when the query
                    ' returns nothing.
                    ESVENTAAPP = cnx.DevolverCAMPO("ClassVenta", "Select ESVENTAAPP from ventatmp where id_venta = " & Trim(Array(0)) & " and id_sucursal = " & Trim(Array(1)) & ";")

                    BuscarVentaPendiente(Array(0), Array(1), datagridVenta, True, FolioRemoto)

                    ' Only a `relacionventas` row registered today counts. If there is none, the
                    ' query returns "" and `tipomedio` is 0.
                    tipomedio = IIf(cnx.DevolverCAMPO("ClassVenta", "select ID_TIPOMEDIO from relacionventas where id_venta = " & Trim(Array(0)) & " and date(FECHAALTA) = curdate();") = "", 0, cnx.DevolverCAMPO("ClassVenta", "select ID_TIPOMEDIO from relacionventas where id_venta = " & Trim(Array(0)) & " and date(FECHAALTA) = curdate();"))

                    FormVentaTelefonoNew.lbIDCliente.Text = id_cliente
                    FormVentaTelefonoNew.lbl_IDClienteremoto.Text = id_clienteremoto
                    FormVentaTelefonoNew.lbIDClienteSuc.Text = id_clientesucursal
                    FormVentaTelefonoNew.lblD_Venta.Text = Array(0)
                    FormVentaTelefonoNew.lbIDVentaSuc.Text = Array(1)

                    FormVentaTelefonoNew.tipomedio = tipomedio
                    FormVentaTelefonoNew.buscarCliente(FolioRemoto, "0", "", "", ID_VentaWeb)

                    ' An unpaid sale leaves the client data and the "all paid" box editable. A
                    ' fully paid sale locks both, disables saving as pending and enables charging.
                    If todopagado = 0 Then
                        FormVentaTelefonoNew.HabilitaDeshabilitaInfoCliente(True)
                        FormVentaTelefonoNew.checkTodoPagado.Checked = False
                        FormVentaTelefonoNew.checkTodoPagado.Enabled = True
                    Else
                        FormVentaTelefonoNew.HabilitaDeshabilitaInfoCliente(False)
                        FormVentaTelefonoNew.checkTodoPagado.Checked = True
                        FormVentaTelefonoNew.checkTodoPagado.Enabled = False

                        FormVentaTelefonoNew.btnPendiente.Enabled = False

                        FormVentaTelefonoNew.btnCobrar.Enabled = True
                        FormVentaTelefonoNew.btnLimpiar.Enabled = True
                        FormVentaTelefonoNew.DataGridVenta.Enabled = True
                    End If

                    FormVentaTelefonoNew.txtTotalVenta.Text = CStr(totalVenta)
                    FormVentaTelefonoNew.lbTipoVenta.Text = CStr(id_tipoVenta)

                    FormVentaTelefonoNew.txtObservacion.Text = Trim(observacionVenta)

                    ' `fechaVenta` is first converted with `ConvertirFechaHoraaMysql`, then parsed
                    ' by `CDate` into the date that fills the hour, minute and AM/PM fields.
                    fechaVE = CDate(funciones.ConvertirFechaHoraaMysql(fechaVenta))

                    ' For a web sale (`ID_VentaWeb` not "0"), the observation is also copied into
                    ' the comments box in upper case.
                    If Not ID_VentaWeb = "0" Then
                        FormVentaTelefonoNew.txtComentarios.Text = Trim(observacionVenta).ToUpper()
                    End If

                    FormVentaTelefonoNew.CalcularTotalVenta()

                    ' The "tt" designator depends on the current culture; for example, "p. m."
                    ' upper-cases to "P. M." and becomes "PM", the text searched for in `cmbampm`.
                    ampm = fechaVE.ToString("tt")

                    If ampm.ToUpper() = "A. M." Or ampm.ToUpper() = "AM" Or ampm.ToUpper() = "A M" Or ampm.ToUpper() = "A.M." Then
                        ampm = "AM"
                    ElseIf ampm.ToUpper() = "P. M." Or ampm.ToUpper() = "PM" Or ampm.ToUpper() = "P M" Or ampm.ToUpper() = "P.M." Then
                        ampm = "PM"
                    End If

                    ' A culture with no designator gives an empty string, and index -1 clears the
                    ' selection. `FindString` also gives -1 when no item starts with the text.
                    If Trim(ampm).Length > 0 Then
                        index = FormVentaTelefonoNew.cmbampm.FindString(ampm)
                    Else
                        index = -1
                    End If
                    ' The "order for later" box is checked only when `iPedido_Mas_Tarde` is 1.
                    If iPedido_Mas_Tarde = 1 Then
                        FormVentaTelefonoNew.checkHora.Checked = True
                    Else
                        FormVentaTelefonoNew.checkHora.Checked = False
                    End If
                    FormVentaTelefonoNew.cmbampm.SelectedIndex = index
                    ' "hh" is the 12-hour hour, so 14:05 shows "02" and "05" with PM selected.
                    FormVentaTelefonoNew.txtHora.Text = fechaVE.ToString("hh")
                    FormVentaTelefonoNew.txtMinutos.Text = fechaVE.ToString("mm")

                    FormVentaTelefonoNew.PanelVentaFinal.Visible = True
                    FormVentaTelefonoNew.PanelVentaFinal.BringToFront()

                    ' The panel-closing handler is called with this click's own `sender` and `e`.
                    FormVentaTelefonoNew.imgCerrarVentasPendientes_Click(sender, e)

                    FormVentaTelefonoNew.btnCancelarPendiente.Enabled = True

                    FormVentaTelefonoNew.btnCobrar.Focus()
                    FormVentaTelefonoNew.btnPendiente.Enabled = False

                    FormVentaTelefonoNew.cmbSucursales.SelectedValue = CInt(Array(1))


                    ' `abortaChange` is True only while `sbActualizarCmbPlataforma` runs for
                    ' `id_plataforma`; the next line resets it, not `Finally`.
                    FormVentaTelefonoNew.abortaChange = True

                    FormVentaTelefonoNew.sbActualizarCmbPlataforma(id_plataforma)

                    FormVentaTelefonoNew.abortaChange = False


                    FormVentaTelefonoNew.lbl_ID_VentaWeb.Text = ID_VentaWeb
                    FormVentaTelefonoNew.lbl_ESVENTAAPP.Text = CStr(ESVENTAAPP)
                    FormVentaTelefonoNew.txt_ComisionTarjeta.Text = CStr(ComisionTarjeta)

                    ' The branch combo is set a second time for a non-web sale, after the platform
                    ' combo has been refreshed.
                    If ID_VentaWeb = "0" Then
                        FormVentaTelefonoNew.cmbSucursales.SelectedValue = CInt(Array(1))
                    End If

                    ' Called after all the controls above have been filled and enabled.
                    perfil.PermisosVentana(FormVentaTelefonoNew)

                ElseIf formulario = "FormVenta" Or formulario = "FormVentaNew" Then

                    ' `vieneRetiro` is passed here; the phone branch always passes False.
                    FormVentaNew.Limpiar(vieneRetiro)

                    ' The counter form has only this one pending timer to stop.
                    FormVentaNew.timerPendientes.Stop()
                    timersDetenidos = True

                    FolioRemoto = cnx.DevolverCAMPO("ClassVenta", "Select id_remoto from ventatmp where id_venta = " & Trim(Array(0)) & " and id_sucursal = " & Trim(Array(1)) & " and id_remoto <> 0")
                    If FolioRemoto = "" Then
                        FolioRemoto = "0"
                    End If

                    ID_VentaWeb = cnx.DevolverCAMPO("ClassVenta", "Select ID_VentaWeb from ventatmp where id_venta = " & Trim(Array(0)) & " and id_sucursal = " & Trim(Array(1)) & ";")
                    If (ID_VentaWeb = "") Then
                        ID_VentaWeb = "0"
                    End If

                    ESVENTAAPP = cnx.DevolverCAMPO("ClassVenta", "Select ESVENTAAPP from ventatmp where id_venta = " & Trim(Array(0)) & " and id_sucursal = " & Trim(Array(1)) & ";")

                    BuscarVentaPendiente(Array(0), Array(1), datagridVenta, True, FolioRemoto)
                    ' The first line is made current, as a click would; Mono's binding leaves none.
                    If FormVentaNew.DataGridVenta.RowCount > 0 Then FormVentaNew.DataGridVenta.CurrentCell = FormVentaNew.DataGridVenta.Item(0, 0)

                    If (todopagado = 0) Then
                        FormVentaNew.checkTodoPagado.Enabled = False
                        FormVentaNew.checkTodoPagado.Checked = False
                        FormVentaNew.btnCobrar.Enabled = True
                        FormVentaNew.btnGuardar.Enabled = True
                    Else
                        FormVentaNew.checkTodoPagado.Enabled = False
                        FormVentaNew.checkTodoPagado.Checked = True
                        FormVentaNew.btnGuardar.Enabled = False
                        FormVentaNew.btnCobrar.Enabled = True
                    End If

                    ' The `pasoporel` box is read-only and mirrors the value. When it is set, the
                    ' "all paid" panel is hidden.
                    If pasoporel = 0 Then
                        FormVentaNew.checkPasoporel.Checked = False
                        FormVentaNew.checkPasoporel.Enabled = False
                    Else
                        FormVentaNew.checkPasoporel.Checked = True
                        FormVentaNew.checkPasoporel.Enabled = False
                        FormVentaNew.panelTodoPagado.Visible = False
                    End If

                    ' With a stored card number, `BuscarTarjeta` fills the card fields
                    ' (`iID_tarjeta`, `dSALDO`, `sNOMBRE` and others) copied below. Without one,
                    ' only the client name from `nombreCompleto` is shown.
                    If Not Trim(sNUMTARJETA) = "" Then
                        BuscarTarjeta(sNUMTARJETA)

                        FormVentaNew.lbIDTarjeta.Text = iID_tarjeta
                        FormVentaNew.lbIDTarjetaPuntosSuc.Text = iID_tarjetaSuc
                        FormVentaNew.txtSaldo.Text = CStr(dSALDO)
                        FormVentaNew.lbIDCliente.Text = iID_Cliente
                        FormVentaNew.lbIDClienteSuc.Text = iID_ClienteSuc
                        FormVentaNew.txtCliente.Text = sNOMBRE

                        FormVentaNew.txtNumTarjeta.Text = sNUMTARJETA
                    Else
                        FormVentaNew.txtCliente.Text = nombreCompleto
                    End If

                    FormVentaNew.CalcularTotalVenta()

                    FormVentaNew.lblD_Venta.Text = Array(0)
                    FormVentaNew.lbl_IDClienteRemoto.Text = id_clienteremoto
                    FormVentaNew.lbIDVentaSuc.Text = Array(1)

                    FormVentaNew.cmbSucursales.SelectedValue = CInt(Array(1))

                    FormVentaNew.txtTotalVenta.Text = CStr(totalVenta)
                    FormVentaNew.lbTipoVenta.Text = CStr(id_tipoVenta)

                    FormVentaNew.txtPuntosGastados.Text = CStr(pGastados)
                    FormVentaNew.txtPuntosGenerados.Text = CStr(pGenerados)

                    FormVentaNew.btnCancelarPendiente.Enabled = True

                    FormVentaNew.txtObservacion.Text = Trim(observacionVenta)

                    fechaVE = CDate(funciones.ConvertirFechaHoraaMysql(fechaVenta))

                    FormVentaNew.lbl_ID_VentaWeb.Text = ID_VentaWeb
                    FormVentaNew.lbl_ESVENTAAPP.Text = CStr(ESVENTAAPP)
                    FormVentaNew.txt_ComisionTarjeta.Text = CStr(ComisionTarjeta)

                    ampm = fechaVE.ToString("tt")

                    If ampm.ToUpper() = "A. M." Or ampm.ToUpper() = "AM" Or ampm.ToUpper() = "A M" Or ampm.ToUpper() = "A.M." Then
                        ampm = "AM"
                    ElseIf ampm.ToUpper() = "P. M." Or ampm.ToUpper() = "PM" Or ampm.ToUpper() = "P M" Or ampm.ToUpper() = "P.M." Then
                        ampm = "PM"
                    End If

                    If Trim(ampm).Length > 0 Then
                        index = FormVentaNew.cmbampm.FindString(ampm)
                    Else
                        index = -1
                    End If
                    If iPedido_Mas_Tarde = 1 Then
                        FormVentaNew.checkHora.Checked = True
                    Else
                        FormVentaNew.checkHora.Checked = False
                    End If
                    FormVentaNew.cmbampm.SelectedIndex = index
                    FormVentaNew.txtHora.Text = fechaVE.ToString("hh")
                    FormVentaNew.txtMinutos.Text = fechaVE.ToString("mm")

                    FormVentaNew.PanelVentaFinal.Visible = True

                    ' Saving stays disabled for a reopened sale, whatever the paid branch above
                    ' chose.
                    FormVentaNew.btnGuardar.Enabled = False
                    perfil.PermisosVentana(FormVentaNew)


                End If

                ' Runs for any non-blank button name, whatever `formulario` holds, so the payment
                ' form is refilled even when neither sales branch ran.
                FormPagoVenta.limpiarDatosPago()

                FormPagoVenta.gridPagos.Rows.Clear()

                ' Reads the sale's active payment rows (status 1). A null payment type is read as
                ' 1, so such rows count as cash.
                drB = cnx.consulta("select ifnull(ID_TIPOPAGOVENTA,1) as id_tipopagoventa,detalle as formadepago,importe,importereal from ventatmpdetallepago where id_ventatmp='" & Array(0) & "' and id_sucursal='" & Array(1) & "' and status=1;")

                If drB.HasRows Then
                    While drB.Read()
                        ' Type 1 marks cash and type 2 marks card. Every row is added to the grid
                        ' as type, detail, amount and real amount, whatever its type.
                        If drB.GetValue(0) = 1 Then
                            conEfectivo = True
                        ElseIf drB.GetValue(0) = 2 Then
                            conTarjeta = True
                        End If
                        FormPagoVenta.gridPagos.Rows.Add(drB.GetValue(0), drB.GetValue(1), drB.GetValue(2), drB.GetValue(3))

                    End While
                End If

                cnx.Desconecta()
                drB.Close()

                ' The label is set from the two flags. With no cash or card rows, none of the
                ' three texts is written here.
                If conEfectivo = True And conTarjeta = True Then
                    FormPagoVenta.txtSeleccion.Text = "PAGO CON EFECTIVO Y TARJETA"
                ElseIf conEfectivo = True And conTarjeta = False Then
                    FormPagoVenta.txtSeleccion.Text = "PAGO EN EFECTIVO"
                ElseIf conEfectivo = False And conTarjeta = True Then
                    FormPagoVenta.txtSeleccion.Text = "PAGO CON TARJETA"
                End If


                ' The cash, card and clear buttons are disabled, so the loaded payments are shown
                ' without being changed from this form.
                FormPagoVenta.btnEfectivo.Enabled = False
                FormPagoVenta.btnTarjeta.Enabled = False
                FormPagoVenta.btnLimpiar.Enabled = False


            End If


        Catch ex As Exception
            ' Errors are only logged, with nothing shown to the user.
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassVenta", "BotonVentaPendienteClick()")
        Finally
            ' The timers are chosen by the current value of `formulario`, the same test that chose
            ' which form's timers were stopped.
            If timersDetenidos Then
                If formulario = "FormVentaTelefono" Or formulario = "FormVentaTelefonoNew" Then
                    FormVentaTelefonoNew.timerPendientes.Start()
                    FormVentaTelefonoNew.TimerCreaPendientes.Start()
                ElseIf formulario = "FormVenta" Or formulario = "FormVentaNew" Then
                    FormVentaNew.timerPendientes.Start()
                End If
            End If
        End Try

    End Sub


End Class
