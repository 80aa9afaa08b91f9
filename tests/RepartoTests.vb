' Delivery, special orders and customers, driven through the program's own forms against the
' seeded database (db/setup.sh). Needs MariaDB and a display (Xvfb).
Public Class RepartoTests

    ''' <summary>
    ''' A phone row is inserted, then a customer that points to it. The ids are read back with MAX,
    ''' so they are this call's rows as long as nothing else writes these tables meanwhile.
    ''' </summary>
    Private Shared Function Cliente(telefono As String) As Integer
        Campo("INSERT INTO telefono SET telefono='" & telefono & "', id_sucursal=1, fechaalta=NOW()")
        Dim tel As Object = Campo("SELECT MAX(id_telefono) FROM telefono")
        ' Every customer made here is named CLIENTE PRUEBA in colony 1. Several tests look for
        ' that text.
        Campo("INSERT INTO cliente SET nombre='CLIENTE', apellido='PRUEBA', calle='UNO', numero='1', interior='', extension='', detalles='', id_telefono=" & tel & ", id_telefonosucursal=1, id_colonia=1, id_coloniasucursal=1, id_sucursal=1, fechaalta=NOW(), status=1")
        Return CInt(Campo("SELECT MAX(id_cliente) FROM cliente"))
    End Function

    ' Job 28: a new customer saved through FormAltaClientes is found again by Buscarcliente.
    <Fact>
    Public Sub AltaClienteGuardaYSeVuelveABuscar()
        ' This class has no constructor, so each test calls Sesion itself.
        Sesion()
        Dim f As New FormAltaClientes()
        f.Show()
        Application.DoEvents()
        ' The phone number is made unique down to the second.
        f.txtTelefono.Text = "5550" & Now.ToString("HHmmss")
        f.txtNombre.Text = "ANA"
        f.txtCalle.Text = "REFORMA"
        f.txtNumero.Text = "12"
        f.txtColonia.Text = "CENTRO"
        ' The colony's ids are written into the hidden labels next to its name, alongside the
        ' typed name.
        f.lblIDColonia.Text = "1"
        f.lblIDColoniaSuc.Text = "1"
        f.txtCP.Text = "00000"
        ' SelectedValue 1 works only on a combo bound with a value member.
        f.cmbLocalidad.SelectedValue = 1
        f.TSInsertar.PerformClick()

        Dim id As Object = Campo("SELECT MAX(id_cliente) FROM cliente WHERE nombre='ANA' AND calle='REFORMA' AND id_colonia=1")
        Assert.NotNull(id)
        ' MAX over no rows returns DBNull, not Nothing, so both checks are needed.
        Assert.IsNotType(Of DBNull)(id)
        f.lblIDCliente.Text = id.ToString()
        f.lblIDClienteSuc.Text = "1"
        ' Buscarcliente looks the customer up by the ids in the labels, returns True when found,
        ' and refills the fields.
        Assert.True(f.Buscarcliente())
        Assert.Equal("ANA", f.txtNombre.Text)
        Assert.Equal("CENTRO", f.txtColonia.Text)
        f.Close()
    End Sub

    ' Invoicing data of a sale saved through FormAltaClienteFactura, found again by RFC in its
    ' search dialog and modified: the clientefactura row and the company row follow.
    <Fact>
    Public Sub DatosDeFacturaSeGuardanSeBuscanPorRFCYSeModifican()
        Sesion()
        Dim idCliente As Integer = Cliente("5552" & Now.ToString("HHmmss"))
        Campo("UPDATE cliente SET email='cliente@prueba.mx' WHERE id_cliente=" & idCliente)
        ' VentaTelefono returns the tiempo id, which is mapped back here to the sale folio.
        Dim folio As Object = Campo("SELECT id_venta FROM tiempo WHERE id_tiempo=" & VentaTelefono(idCliente))
        ' The RFC is made unique per second, so the search below finds this row only.
        Dim rfc As String = "PRU" & Now.ToString("yyMMddHHmmss")
        Dim f As New FormAltaClienteFactura()
        f.Show()
        Application.DoEvents()
        f.txtID.Text = folio.ToString()
        ' Evento runs the Leave handler as leaving the box would, which loads the sale's customer.
        Evento(f, "txtID_Leave")
        Assert.Equal("CLIENTE PRUEBA", f.txtCliente.Text)
        For Each t As TextBox In {f.txtRFC, f.txtRazon, f.txtCalle, f.txtNumExt, f.txtNumInt, f.txtColonia, f.txtCP, f.txtCiudad, f.txtEstado}
            ' Each box gets its name without the three-letter prefix, in capitals: txtRazon
            ' becomes RAZON and txtNumExt becomes NUMEXT. The RFC box gets the unique value.
            t.Text = If(t Is f.txtRFC, rfc, t.Name.Substring(3).ToUpper())
        Next
        f.TSInsertar.PerformClick()
        ' The clientefactura row is looked up with the sale folio in id_cliente.
        Assert.Equal("RAZON", Campo("SELECT razonsocial FROM clientefactura WHERE status=1 AND id_cliente=" & folio & " AND rfc='" & rfc & "'"))

        f.txtID.Text = folio.ToString()
        Evento(f, "txtID_Leave")
        ' The company fields are cleared, so only the search can fill them again.
        f.btnLimpiaEmpresa.PerformClick()
        Mientras(Sub() f.btnBuscarRFC.PerformClick(),
                 Sub()
                     For Each c As FormConsultaGral In Application.OpenForms.OfType(Of FormConsultaGral)().Where(Function(x) x.Visible).ToList()
                         ' Criterion 1 and the RFC are set, then Enter goes to ProcessCmdKey. It
                         ' is taken from FormConsultaGeneral's declaration, but Invoke on a
                         ' virtual method still dispatches to the override.
                         c.comboCriterio.SelectedIndex = 1
                         c.txtBuscar.Text = rfc
                         GetType(FormConsultaGeneral).GetMethod("ProcessCmdKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {New Message(), Keys.Enter})
                     Next
                 End Sub)
        ' The first five fields must come back from the company found by RFC.
        Assert.Equal({rfc, "RAZON", "CALLE", "NUMEXT", "NUMINT"}, {f.txtRFC.Text, f.txtRazon.Text, f.txtCalle.Text, f.txtNumExt.Text, f.txtNumInt.Text})
        f.txtCalle.Text = "JUAREZ"
        ' The remaining address fields are filled again before saving.
        For Each t As TextBox In {f.txtColonia, f.txtCP, f.txtCiudad, f.txtEstado}
            t.Text = t.Name.Substring(3).ToUpper()
        Next
        f.TSGuardar.PerformClick()
        ' The change must reach both the invoicing row and the company row.
        Assert.Equal("JUAREZ", Campo("SELECT calle FROM clientefactura WHERE id_cliente=" & folio))
        Assert.Equal("JUAREZ", Campo("SELECT calle FROM empresa WHERE rfc='" & rfc & "'"))
        f.Close()
    End Sub

    ' Job 27: a special order saved with a cash advance leaves order, line and advance rows and
    ' prints its ticket; loaded again with its delivery hour and paid off, it is marked paid.
    <Fact>
    Public Sub PedidoEspecialGuardaAnticipoEImprime()
        Sesion()
        Dim idCliente As Integer = Cliente("5551" & Now.ToString("HHmmss"))
        ' This is the highest order id before the test, or 0 on an empty table.
        Dim antes As Long = CLng(Campo("SELECT IFNULL(MAX(id_pedidoespecial),0) FROM pedidoespecial"))
        Dim f As New FormPedidosEspeciales()
        f.Show()
        Application.DoEvents()
        f.lblIdCliente.Text = idCliente.ToString()
        f.lblIdClienteSucursal.Text = "1"
        f.txtNombre.Text = "CLIENTE PRUEBA"
        f.lblIdArticulo.Text = "1"
        f.txtPrecio.Text = "150.00"
        f.txtCantidad.Text = "2"
        ' The line is two units at 150, which gives the 300 total checked below.
        f.btnAgregarProducto.PerformClick()
        Assert.Equal(1, f.gridProducto.Rows.Count)
        f.cmbSucursal.SelectedValue = 1
        f.chkEntrega.Checked = True
        f.dtFechaEntrega.Value = Today.AddDays(1)
        ' Time slot "3" is later stored as 14:00 and shown as 02:00:00 PM when reloaded.
        f.cmbHorarios.SelectedValue = "3"
        f.btnCobrar.PerformClick()
        ' The cash flow runs in this order: open the charge, choose cash, type 100, apply it, and
        ' save the payment.
        f.btnPagoEfectivo.PerformClick()
        f.txtEfectivo.Text = "100"
        f.btnEfectivo.PerformClick()
        f.btnGuardar.PerformClick()
        ' Replace makes the check accept both "100" and "100.00".
        Assert.Equal("100", f.txtAnticipoDado.Text.Replace(".00", ""))
        ' The order and its advance are saved here.
        f.TSGuardar.PerformClick()

        Dim id As Long = CLng(Campo("SELECT IFNULL(MAX(id_pedidoespecial),0) FROM pedidoespecial"))
        Assert.True(id > antes)
        ' The total is 2 × 150 = 300.
        Assert.Equal(300D, CDec(Campo("SELECT pagototal FROM pedidoespecial WHERE id_pedidoespecial=" & id)))
        Assert.Equal(150D, CDec(Campo("SELECT costo FROM pedidoespecialdetalle WHERE cantidad=2 AND id_pedidoespecial=" & id)))
        Assert.Equal(100D, CDec(Campo("SELECT anticipo FROM anticipos WHERE id_pedidoespecial=" & id)))
        ' This is the newest ticket of that report class, with its line of article, quantity and
        ' cost.
        Dim impreso As String = TicketImpreso("TicketPedidoEspecial")
        Assert.Contains("articulo=POLLO ENTERO|cantidad=2|costo=150", impreso)
        Assert.Equal("14:00:00", CStr(Campo("SELECT TIME_FORMAT(fechaentrega, '%T') FROM pedidoespecial WHERE id_pedidoespecial=" & id)))

        ' Loaded again from the list of orders, the rest is paid and the order modified.
        Dim lista As Timer = Contestar(Of FormConsultaPedidosEspeciales)(
            Sub(c)
                ' The row whose first cell is the order id becomes current. The grid's protected
                ' OnCellDoubleClick is then raised, so the list's double-click handler picks it.
                c.DataGridConsulta.CurrentCell = c.DataGridConsulta.Rows.Cast(Of DataGridViewRow)().First(Function(r) CLng(r.Cells(0).Value) = id).Cells(0)
                GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c.DataGridConsulta, {New DataGridViewCellEventArgs(0, c.DataGridConsulta.CurrentRow.Index)})
            End Sub)
        ' The button opens the list as a modal window, and the timer answers it inside that loop.
        f.btnbuscarPedido.PerformClick()
        ' Disposing stops the timer, so no later list gets answered.
        lista.Dispose()
        Assert.Equal("02:00:00 PM", f.cmbHorarios.Text)
        ' A second cash payment of 200 covers the rest: 100 + 200 = 300.
        f.btnCobrar.PerformClick()
        f.btnPagoEfectivo.PerformClick()
        f.txtEfectivo.Text = "200"
        f.btnEfectivo.PerformClick()
        f.btnGuardar.PerformClick()
        f.TSModificar.PerformClick()
        ' The order must be marked paid, with its delivery hour unchanged at 14:00.
        Assert.Equal("1|14:00:00", CStr(Campo("SELECT CONCAT_WS('|', pagado, TIME_FORMAT(fechaentrega, '%T')) FROM pedidoespecial WHERE id_pedidoespecial=" & id)))
        ' Only active advances are summed, 100 + 200.
        Assert.Equal(300D, CDec(Campo("SELECT SUM(anticipo) FROM anticipos WHERE status=1 AND id_pedidoespecial=" & id)))
        f.Close()
    End Sub

    ' With rolls (article 598) in the order, another article's quantity can still pass the roll limit.
    <Fact>
    Public Sub PedidoEspecialConRollosNoLimitaOtroArticulo()
        Sesion()
        ' The roll limit is read from the global configuration.
        Dim rollos As Integer = CInt(Campo("SELECT valor FROM variablessistemaglobales WHERE configuracion LIKE '%ROLLOS PARA VENTA%' AND status = 1"))
        Dim f As New FormPedidosEspeciales()
        f.Show()
        Application.DoEvents()
        ' Article 598 is added once, then article 1 at exactly the limit.
        For Each a In {Tuple.Create("598", "1"), Tuple.Create("1", rollos.ToString())}
            f.lblIdArticulo.Text = a.Item1
            f.txtPrecio.Text = "10.00"
            f.txtCantidad.Text = a.Item2
            f.btnAgregarProducto.PerformClick()
        Next
        Assert.Equal(2, f.gridProducto.Rows.Count)
        f.gridProducto.CurrentCell = f.gridProducto.Rows(1).Cells("cantidad")
        ' A click on column 6 of the second row is expected to add one unit to its quantity.
        Evento(f, "gridProducto_CellClick", New DataGridViewCellEventArgs(6, 1))
        ' The limit plus one, for example 5 becoming 6, shows rolls do not cap another article.
        Assert.Equal(rollos + 1, CInt(f.gridProducto.Rows(1).Cells("cantidad").Value))
        f.Close()
    End Sub

    ' A packed phone sale of today for the customer, with its tiempo row; returns id_tiempo.
    Private Shared Function VentaTelefono(idCliente As Integer) As Integer
        ' The sale is type 2, already packed, with a total of 180.
        Campo("INSERT INTO venta SET id_sucursal=1, id_tipoventa=2, id_cliente=" & idCliente & ", id_clientesucursal=1, armado=1, fechaalta=NOW(), status=1, todopagado=0, pagototal=180, id_usuario=1, id_usuariosucursal=1")
        Dim folio As Object = Campo("SELECT MAX(id_venta) FROM venta")
        ' The tiempo row has packing time now, one bag, and user 1 as packer.
        Campo("INSERT INTO tiempo SET id_sucursal=1, id_venta=" & folio & ", id_ventasucursal=1, horaventa=CURTIME(), horapaquete=CURTIME(), id_usuariopaquete=1, id_usuariopaquetesucursal=1, bolsa=1, status=1, fechaalta=NOW()")
        Return CInt(Campo("SELECT MAX(id_tiempo) FROM tiempo"))
    End Function

    ' Answers, on the window thread and so also inside ShowDialog, each visible window of type T
    ' with accion, as the user at the screen would.
    Private Shared Function Contestar(Of T As Form)(accion As Action(Of T)) As Timer
        Dim reloj As New Timer With {.Interval = 300}
        AddHandler reloj.Tick, Sub()
                                   ' The timer stops while the action runs. An action that opens a
                                   ' modal window pumps messages, and without the stop that would
                                   ' fire this tick again inside it.
                                   reloj.Stop()
                                   ' ToList takes a snapshot, because an action that closes a
                                   ' window changes OpenForms.
                                   For Each f As T In Application.OpenForms.OfType(Of T)().Where(Function(x) x.Visible).ToList()
                                       accion(f)
                                   Next
                                   reloj.Start()
                               End Sub
        reloj.Start()
        ' The timer keeps answering until the caller disposes it, which each test does in Finally
        ' or right after use.
        Return reloj
    End Function

    ' Job 9: a packed phone order leaves with the driver chosen in FormTiempos, and comes back
    ' through FormTiempoRegreso once the configured wait has passed.
    <Fact>
    Public Sub RepartoSalidaYRegreso()
        Sesion()
        Dim idTiempo As Integer = VentaTelefono(Cliente("5552" & Now.ToString("HHmmss")))
        ' The driver checks in at the clock (its stand-in, stubs/checador) before the dispatch.
        Dim checador As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "checador", "checador.sh"))
        ' UseShellExecute False starts bash directly. The script path is quoted so spaces in it
        ' survive.
        Using reloj As Process = Process.Start(New ProcessStartInfo("bash", """" & checador & """ entrada 3 1") With {.UseShellExecute = False})
            reloj.WaitForExit()
            ' Exit code 0 is required before the dispatch goes on.
            Assert.Equal(0, reloj.ExitCode)
        End Using
        ' The simple authorisation takes only a user name.
        Dim repartidor = Contestar(Of FormAutorizacionesSimples)(Sub(f)
                                                                      f.txtUsuario.Text = "repartidor"
                                                                      f.btnAceptar.PerformClick()
                                                                  End Sub)
        Dim coordinador = Contestar(Of FormAutorizaciones)(Sub(f)
                                                                f.txtUsuario.Text = "admin"
                                                                f.txtPassword.Text = "admin"
                                                                f.btnAceptar.PerformClick()
                                                            End Sub)
        ' The cash withdrawal window that may appear is cancelled.
        Dim retiro = Contestar(Of FormCajaRetiro)(Sub(f) f.btnCancelar.PerformClick())
        Try
            Dim f As New FormTiempos()
            f.Show()
            Application.DoEvents()
            Dim fila = f.gridSalidas.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells(1).Value) = idTiempo)
            ' Setting the first cell to 1 marks the row for dispatch.
            fila.Cells(0).Value = 1
            f.btnSalida.PerformClick()
            ' The driver is expected as user 3.
            Assert.Equal(3, CInt(Campo("SELECT IFNULL(id_usuariorepartidor,0) FROM tiempo WHERE id_tiempo=" & idTiempo)))
            Assert.IsNotType(Of DBNull)(Campo("SELECT horasalida FROM tiempo WHERE id_tiempo=" & idTiempo))
            ' The dispatched order must leave the list.
            Assert.DoesNotContain(f.gridSalidas.Rows.Cast(Of DataGridViewRow)(), Function(r) CInt(r.Cells(1).Value) = idTiempo)
            f.Close()

            Campo("UPDATE tiempo SET horasalida=SUBTIME(CURTIME(),'00:10:00') WHERE id_tiempo=" & idTiempo)
            Dim g As New FormTiempoRegreso()
            g.Show()
            Application.DoEvents()
            ' In the return form, the tiempo id sits in column 0.
            Assert.Contains(g.DataGridView1.Rows.Cast(Of DataGridViewRow)(), Function(r) CInt(r.Cells(0).Value) = idTiempo)
            g.btnRegreso.PerformClick()
            Assert.IsNotType(Of DBNull)(Campo("SELECT horavuelta FROM tiempo WHERE id_tiempo=" & idTiempo))
            g.Close()
        Finally
            ' All three timers are disposed, whatever the outcome.
            repartidor.Dispose() : coordinador.Dispose() : retiro.Dispose()
        End Try
    End Sub

    ' Job 10: FormReporteTiempo reports one delivered order in each of three bands of minutes.
    <Fact>
    Public Sub ReporteDeTiemposMuestraCadaBandaConPedidos()
        Sesion()
        ' The day is a year and two days back, away from every other test's sales.
        Dim dia As String = Today.AddYears(-1).AddDays(-2).ToString("yyyy-MM-dd")
        Dim ventas As New List(Of String)
        Try
            ' The returns are 5, 15 and 25 minutes after the 10:00 sale.
            For Each vuelta As String In {"10:05:00", "10:15:00", "10:25:00"}
                ' The INSERT returns no result set, so the SELECT's new id is collected.
                ventas.Add(Campo("INSERT INTO venta SET id_sucursal=1, id_tipoventa=2, fechaalta='" & dia & " 10:00:00', status=1, todopagado=0, id_usuario=1, id_usuariosucursal=1; SELECT LAST_INSERT_ID()").ToString())
                Campo("INSERT INTO tiempo SET id_sucursal=1, id_venta=" & ventas.Last() & ", id_ventasucursal=1, horaventa='10:00:00', horapaquete='10:01:00', horasalida='10:02:00', horavuelta='" & vuelta & "', status=1, fechaalta='" & dia & " 10:00:00'")
            Next
            Dim g As New FormReporteTiempo()
            g.Show()
            Application.DoEvents()
            g.ComboTipoVenta.SelectedValue = 2
            g.DateTimeInicio.Value = CDate(dia)
            g.DateTimeFin.Value = CDate(dia)
            ' With bands of 10 minutes, the three returns sit ten minutes apart, and one is
            ' expected in each band.
            g.txtMinutos.Text = "10"
            g.btnBuscar.PerformClick()
            Assert.Equal({1, 1, 1}, g.DataGridTiempo.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Cells("TOTAL").Value)))
            g.Close()
        Finally
            If ventas.Count > 0 Then
                ' The tiempo rows are deleted before their sales.
                Campo("DELETE FROM tiempo WHERE id_sucursal=1 AND id_venta IN (" & String.Join(",", ventas) & ")")
                Campo("DELETE FROM venta WHERE id_venta IN (" & String.Join(",", ventas) & ")")
            End If
        End Try
    End Sub

    ' Job 10: a delivered phone order shows its stage times in FormConsultaTiempos (CALL
    ' TiemposReparto), and FormReporteTiempo counts it in the first band of minutes.
    <Fact>
    Public Sub ConsultaYReporteDeTiemposDeReparto()
        Sesion()
        Dim idTiempo As Integer = VentaTelefono(Cliente("5553" & Now.ToString("HHmmss")))
        ' The stage gaps are 10:00 to 10:05, then to 10:07, then to 10:30.
        Campo("UPDATE tiempo SET horaventa='10:00:00', horapaquete='10:05:00', horasalida='10:07:00', horavuelta='10:30:00', id_usuariorepartidor=3, id_usuariorepartidorsucursal=1 WHERE id_tiempo=" & idTiempo)
        Dim folio As String = Campo("SELECT id_venta FROM tiempo WHERE id_tiempo=" & idTiempo).ToString()

        Dim f As New FormConsultaTiempos()
        f.Show()
        Application.DoEvents()
        f.rbTelefono.Checked = True
        f.btnBuscar.PerformClick()
        Dim fila = f.gridTiempos.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells("FOLIO").Value.ToString() = folio)
        Assert.Equal("10:00:00", fila.Cells("H_VENTA").Value.ToString())
        ' The gaps are 5 minutes to packing, 2 to departure, and 23 to return.
        Assert.Equal("00:05:00", fila.Cells("dif1").Value.ToString())
        Assert.Equal("00:02:00", fila.Cells("dif2").Value.ToString())
        Assert.Equal("00:23:00", fila.Cells("dif3").Value.ToString())
        ' At least this sale's 180 is expected, since other sales of today add to the total.
        Assert.True(CDec(f.txtTotal.Text) >= 180D)
        f.Close()

        Dim g As New FormReporteTiempo()
        g.Show()
        Application.DoEvents()
        g.ComboTipoVenta.SelectedValue = 2
        ' With bands of 60 minutes, the 30-minute order falls in the first band.
        g.txtMinutos.Text = "60"
        g.btnBuscar.PerformClick()
        Dim hoy As String = "DATE(v.fechaalta)=CURDATE() AND v.id_tipoventa=2 AND v.status=1 AND t.id_sucursal=1"
        ' The form's total must equal the count of today's active phone sales at branch 1, by the
        ' same criteria.
        Assert.Equal(Campo("SELECT COUNT(*) FROM tiempo t JOIN venta v ON v.id_venta=t.id_venta AND v.id_sucursal=t.id_sucursal WHERE " & hoy).ToString(), g.txtTotal.Text)
        Assert.True(CInt(g.DataGridTiempo.Rows(0).Cells("TOTAL").Value) >= 1)
        g.Close()
    End Sub

    ' Job 7: a phone order sent to this branch is counted by the monitor (ActualizarPendientes,
    ' as user consultas), listed by FormDatosVentasPendientesSucursal and opened in
    ' FormDetallesVentas with the customer and its lines.
    <Fact>
    Public Sub MonitorDeVentasPendientesLasCuentaYMuestra()
        Sesion()
        Dim idCliente As Integer = Cliente("5554" & Now.ToString("HHmmss"))
        ' The order is sent to branch 1, not yet received, and due at 23:59 today.
        Campo("INSERT INTO ventatmp SET id_sucursal=1, id_sucursalenvia=1, id_usuario=1, id_usuariosucursal=1, id_cliente=" & idCliente & ", id_clientesucursal=1, id_tipoventa=2, id_tipopagoventa=1, status=1, recibido=0, pasoporel=0, cobrado=0, pagototal=150, observacion='SIN SALSA', fechaalta=NOW(), fechaentrega=CONCAT(CURDATE(),' 23:59:00')")
        Dim folio As String = Campo("SELECT MAX(id_venta) FROM ventatmp").ToString()
        Campo("INSERT INTO ventatmpdetalle SET id_venta=" & folio & ", id_ventasucursal=1, id_sucursal=1, id_articulo=1, cantidad=1, costo=150, status=1, fechaalta=NOW()")

        ' ActualizarPendientes fills the globals pendTelefono and datos read below.
        Assert.True(New ClassConexion().ActualizarPendientes())
        Assert.True(pendTelefono >= 1)
        Assert.Contains("PARA TELEFONO", datos)

        ' The answering action sets these variables. A value of -1 shows it never ran.
        Dim observacion As String = "", lineas As Integer = -1
        ' The detail window is read and then closed, so the caller goes on.
        Dim detalles = Contestar(Of FormDetallesVentas)(Sub(d)
                                                            observacion = d.txtObservacion.Text
                                                            lineas = d.gridDetalles.Rows.Count
                                                            d.Close()
                                                        End Sub)
        Try
            Dim f As New FormDatosVentasPendientesSucursal()
            f.Show()
            Application.DoEvents()
            Dim fila = f.gridPendientes.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells("folio").Value.ToString() = folio)
            f.gridPendientes.CurrentCell = fila.Cells("folio")
            ' mostrarDetalles opens the detail of the current row.
            f.mostrarDetalles()
            Assert.Contains("CLIENTE PRUEBA", observacion)
            Assert.Contains("SIN SALSA", observacion)
            Assert.Equal(1, lineas)
            f.Close()
        Finally
            detalles.Dispose()
        End Try
    End Sub

    ' Job 7: a received phone order due within minutosAviso minutes is counted by the monitor.
    <Fact>
    Public Sub MonitorCuentaLaVentaRecibidaQueSeEntregaDentroDelAviso()
        Sesion()
        Dim idCliente As Integer = Cliente("5553" & Now.ToString("HHmmss"))
        Assert.True(New ClassConexion().ActualizarPendientes())
        ' The baseline is taken after a first refresh.
        Dim antes As Integer = pendTelefono
        ' The order is received and due in two minutes, capped at 23:59:59 so it stays today.
        Dim folio As Object = Campo("INSERT INTO ventatmp SET id_sucursal=1, id_sucursalenvia=1, id_usuario=1, id_usuariosucursal=1, id_cliente=" & idCliente & ", id_clientesucursal=1, id_tipoventa=2, id_tipopagoventa=1, status=1, recibido=1, pasoporel=0, cobrado=0, pagototal=150, fechaalta=NOW(), fechaentrega=LEAST(NOW() + INTERVAL 2 MINUTE, CONCAT(CURDATE(),' 23:59:59')); SELECT LAST_INSERT_ID()")
        Try
            Assert.True(New ClassConexion().ActualizarPendientes())
            Assert.True(pendTelefono > antes)
        Finally
            ' Status 0 keeps this order out of later counts.
            Campo("UPDATE ventatmp SET status=0 WHERE id_venta=" & folio)
        End Try
    End Sub

    ' Job 8: an unpacked phone order is listed in FormArmadoPedido, opened in its detail with its
    ' lines, and packed with two bags by an authorised steamer.
    <Fact>
    Public Sub ArmadoDePedidoLoMarcaEnBolsa()
        Sesion()
        Dim idTiempo As Integer = VentaTelefono(Cliente("5555" & Now.ToString("HHmmss")))
        Dim folio As Integer = CInt(Campo("SELECT id_venta FROM tiempo WHERE id_tiempo=" & idTiempo))
        ' Packing is undone and one line is added, so the sale shows as unpacked.
        Campo("UPDATE venta SET armado=0 WHERE id_venta=" & folio)
        Campo("UPDATE tiempo SET horapaquete=NULL, id_usuariopaquete=NULL, id_usuariopaquetesucursal=NULL WHERE id_tiempo=" & idTiempo)
        Campo("INSERT INTO ventadetalle SET id_venta=" & folio & ", id_ventasucursal=1, id_sucursal=1, id_articulo=1, cantidad=1, costo=180, status=1, fechaalta=NOW()")
        ' The authorisation is answered with the cashier's login.
        Dim steamer = Contestar(Of FormAutorizaciones)(Sub(a)
                                                           a.txtUsuario.Text = "cajero"
                                                           a.txtPassword.Text = "cajero"
                                                           a.btnAceptar.PerformClick()
                                                       End Sub)
        Try
            Dim f As FormArmadoPedido = Global.WindowsApplication1.My.MyProject.Forms.FormArmadoPedido
            f.Show()
            Application.DoEvents()
            Dim fila = f.listaPaquetes.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells(0).Value) = folio)
            f.listaPaquetes.CurrentCell = fila.Cells(1)
            f.mostrarDetalles()
            ' The detail is a form embedded in the panel. Single requires exactly one.
            Dim d As FormArmadoPedidoDetalles = f.panelBolsa.Controls.OfType(Of FormArmadoPedidoDetalles)().Single()
            Assert.Equal(1, d.gridDetalles.Rows.Count)
            Assert.Contains("CLIENTE PRUEBA", d.txtObservacion.Text)
            ' One bag becomes two, and the packer is stored as user 2.
            d.btnAumenta.PerformClick()
            d.btnArmado.PerformClick()
            Assert.Equal(1, CInt(Campo("SELECT armado FROM venta WHERE id_venta=" & folio)))
            Assert.Equal(2, CInt(Campo("SELECT bolsa FROM tiempo WHERE id_tiempo=" & idTiempo)))
            Assert.Equal(2, CInt(Campo("SELECT id_usuariopaquete FROM tiempo WHERE id_tiempo=" & idTiempo)))
            ' A packed sale must leave the list.
            Assert.DoesNotContain(f.listaPaquetes.Rows.Cast(Of DataGridViewRow)(), Function(r) CInt(r.Cells(0).Value) = folio)
            f.Close()
        Finally
            steamer.Dispose()
        End Try
    End Sub

    ' A sale line with no production flag makes the production check of a refresh fail: the
    ' list's refresh timer still runs afterwards.
    <Fact>
    Public Sub ArmadoDePedidoSigueRefrescandoTrasUnError()
        Sesion()
        Dim folio As Integer = CInt(Campo("SELECT id_venta FROM tiempo WHERE id_tiempo=" & VentaTelefono(Cliente("5556" & Now.ToString("HHmmss")))))
        Campo("UPDATE venta SET armado=0 WHERE id_venta=" & folio)
        Try
            Dim f As New FormArmadoPedido()
            f.Show()
            Application.DoEvents()
            ' The line is inserted after the form opened, so only the next refresh meets it.
            Campo("INSERT INTO ventadetalle SET id_venta=" & folio & ", id_ventasucursal=1, id_sucursal=1, id_articulo=1, cantidad=1, costo=180, produccion=NULL, status=1, fechaalta=NOW()")
            Evento(f, "Timer1_Tick")
            ' The timer must still be enabled after the handler has run.
            Assert.True(f.Timer1.Enabled)
            f.Close()
        Finally
            ' Marked packed again, the sale leaves later lists.
            Campo("UPDATE venta SET armado=1 WHERE id_venta=" & folio)
        End Try
    End Sub

    ''' <summary>A phone sale left to pack, whose detail is opened from FormArmadoPedido's list; prueba gets both windows.</summary>
    Private Shared Sub ConDetalleAbierto(telefono As String, prueba As Action(Of FormArmadoPedido, FormArmadoPedidoDetalles))
        Sesion()
        Dim folio As Integer = CInt(Campo("SELECT id_venta FROM tiempo WHERE id_tiempo=" & VentaTelefono(Cliente(telefono & Now.ToString("HHmmss")))))
        Campo("UPDATE venta SET armado=0 WHERE id_venta=" & folio)
        Campo("INSERT INTO ventadetalle SET id_venta=" & folio & ", id_ventasucursal=1, id_sucursal=1, id_articulo=1, cantidad=1, costo=180, status=1, fechaalta=NOW()")
        Try
            Dim f As New FormArmadoPedido()
            f.Show()
            Application.DoEvents()
            ' The row of this sale becomes current before its detail is opened.
            f.listaPaquetes.CurrentCell = f.listaPaquetes.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells(0).Value) = folio).Cells(1)
            f.mostrarDetalles()
            prueba(f, f.panelBolsa.Controls.OfType(Of FormArmadoPedidoDetalles)().Single())
            f.Close()
        Finally
            Campo("UPDATE venta SET armado=1 WHERE id_venta=" & folio)
        End Try
    End Sub

    ' A key pressed in the order list while a sale's detail is open goes to that detail: + adds a bag.
    <Fact>
    Public Sub TeclaEnLaListaLlegaAlDetalleAbierto()
        ConDetalleAbierto("5557", Sub(f, d)
                                      Dim bolsas As Integer = CInt(d.txtBolsa.Text)
                                      ' Keys.Add goes to the list's protected OnKeyDown and is
                                      ' expected to reach the open detail.
                                      GetType(DataGridView).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.listaPaquetes, {New KeyEventArgs(Keys.Add)})
                                      ' The bag count must rise by one, for example 1 becoming 2.
                                      Assert.Equal(bolsas + 1, CInt(d.txtBolsa.Text))
                                  End Sub)
    End Sub

    ' Opening a second sale's detail releases the first one, so its clock timer stops.
    <Fact>
    Public Sub OtroDetalleLiberaElAnterior()
        ConDetalleAbierto("5558", Sub(f, d)
                                      ' Opening a detail again, from the same list, replaces the
                                      ' earlier one.
                                      f.mostrarDetalles()
                                      Assert.True(d.IsDisposed)
                                      Assert.False(d.Timer1.Enabled)
                                  End Sub)
    End Sub

    ' The event reminder opens when no scheduled event is active (the seed schedules none).
    <Fact>
    Public Sub RecordatorioSinEventosActivosAbre()
        Sesion()
        Dim f As New FormRecordatorio()
        f.Show()
        Application.DoEvents()
        Assert.True(f.Visible)
        f.Close()
    End Sub

    ' Job 26: a courtesy authorised by a supervisor is saved as a sale of type 6 with its line and
    ' its relation row; the supervisor's report lists the unredeemed vouchers it authorised.
    <Fact>
    Public Sub CortesiaDeSupervisorSeGuardaYSeReporta()
        Sesion()
        Dim supervisor = Contestar(Of FormAutorizaciones)(Sub(a)
                                                              a.txtUsuario.Text = "admin"
                                                              a.txtPassword.Text = "admin"
                                                              a.btnAceptar.PerformClick()
                                                          End Sub)
        Try
            Dim antes As Long = CLng(Campo("SELECT IFNULL(MAX(id_venta),0) FROM venta"))
            Dim f As New FormVentasCortesias()
            f.Show()
            Application.DoEvents()
            ' The flag is set directly, next to the article's name and id, in place of picking
            ' from the search.
            f.BusquedaGrid = True
            f.txtNombreArticulo.Text = "MEDIO POLLO"
            f.lblIDArticulo.Text = "2"
            f.txtCantidad.Text = "1"
            f.txtPrecio.Text = "95"
            f.btnAgregar.PerformClick()
            Assert.Equal(1, f.gridVenta.Rows.Count)
            f.txtMotivo.Text = "CLIENTE FRECUENTE"
            f.TSGuardar.PerformClick()
            ' The courtesy is looked up as a type 6 sale with the reason saved as its observation.
            Dim folio As Long = CLng(Campo("SELECT IFNULL(MAX(id_venta),0) FROM venta WHERE id_tipoventa=6 AND observacion='CLIENTE FRECUENTE'"))
            Assert.True(folio > antes)
            Assert.Equal(95D, CDec(Campo("SELECT costo FROM ventadetalle WHERE id_articulo=2 AND id_venta=" & folio)))
            ' The relation row must carry user 1, the supervisor who authorised it.
            Assert.Equal(1, CInt(Campo("SELECT COUNT(*) FROM relacionventacortesia WHERE id_usuario=1 AND id_venta=" & folio)))
            f.Close()
        Finally
            supervisor.Dispose()
        End Try

        Dim codigo As String = "R" & Now.ToString("HHmmss")
        ' The id is the maximum plus one, and the voucher is left unredeemed with canjeado 0.
        Campo("INSERT INTO cortesia SET id_cortesia=(SELECT IFNULL(MAX(c.id_cortesia),0)+1 FROM cortesia c), id_sucursal=1, codigo='" & codigo & "', cantidad=1, id_articulo=1, empresa='EMPRESA PRUEBA', fechaalta=NOW(), id_usuarioautoriza=1, id_usuarioautorizasucursal=1, canjeado=0, status=1")
        Dim r As New FormResporteCortesiasSucursal()
        r.Show()
        Application.DoEvents()
        ' The folio shown ends with the voucher code, and the report must show NO for redeemed.
        Dim fila = r.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(x) x.Cells("FOLIO").Value.ToString().EndsWith(codigo))
        Assert.Equal("NO", fila.Cells("CANJEADO").Value)
        Assert.Equal("EMPRESA PRUEBA", fila.Cells("EMPRESA").Value)
        r.Close()
    End Sub

    ' The newest ticket file the report stand-in printed for a report class.
    Private Shared Function TicketImpreso(clase As String) As String
        ' TICKETS_DIR is used when set, otherwise the tickets folder beside the binaries.
        Dim dir As String = If(Environment.GetEnvironmentVariable("TICKETS_DIR"), IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "tickets"))
        ' Each file is read and searched for the class marker, and the newest match is taken.
        ' First throws when no ticket matches.
        Dim archivo = IO.Directory.GetFiles(dir).Select(Function(a) New IO.FileInfo(a)).Where(Function(a) IO.File.ReadAllText(a.FullName).Contains("REPORT " & clase)).OrderByDescending(Function(a) a.LastWriteTimeUtc).First()
        Return IO.File.ReadAllText(archivo.FullName)
    End Function

End Class
