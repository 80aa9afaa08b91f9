' Menu and toolbar handlers for the main form that open child forms only after database checks
' pass. Most handlers use the same gate: venta.cajaTieneCorte must be False, then venta.inicioCaja
' refreshes the shared cajainiciada flag, then the shared IDCaja must be non-zero before the form
' opens. Toolbar buttons forward to the matching menu handler only while that menu item is
' enabled, so disabling a menu entry also disables its shortcut. Handlers wrapped in Try log
' exceptions through cnx.Log with a label string instead of showing them; handlers without Try let
' exceptions propagate. Closing the form stops a timer, disconnects and exits the application.
Imports System.Diagnostics
Imports System.Linq
Imports System.Net

Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form


    Private Sub tFormVentasInternas_Click(sender As Object, e As EventArgs) Handles tFormVentasInternas.Click
        Dim ENTRADA As Integer
        Dim SALIDA As Integer

        ' Checked before the cash-cut test: once today's physical inventory for this branch
        ' (STATUS=1) is marked ENVIADO=1, transfers are refused even if the day has no cut yet.
        If cnx.devolverRegistro("FormMovimientoInventarioSalida", "SELECT ID_INVENTARIOFISICO FROM INVENTARIOFISICO WHERE DATE(FECHAALTA)=CURDATE()  AND STATUS=1 AND ID_SUCURSAL='" & IDSucursal & "'  AND ENVIADO = 1  limit 1;") = True Then

            ShowMessage.ShowMsg("EL INVENTARIO FISICO YA SE HA ENVIADO.", ShowMsgImage.Info)
            Exit Sub
        End If

        If venta.cajaTieneCorte(Me.Name) = True Then
            ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
            Exit Sub
        End If

        ' Both flags come from configuracionesauditoria and are assigned to Integer, so VALOR is
        ' converted to a number; this handler has no Try, so a failed query or conversion
        ' propagates to the caller.
        ENTRADA = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'TRASPASOS A PLANTA';")
        SALIDA = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'TRASPASOS A SUCURSAL';")

        ' Transfers are denied only when both directions are disabled; for example ENTRADA=1 and
        ' SALIDA=0 still opens FormVentasInternas.
        If ENTRADA = 0 And SALIDA = 0 Then
            ShowMessage.ShowMsg("NO ESTAN PERMITIDOS LOS TRASPASOS PARA ESTA SUCURSAL ", ShowMsgImage.Security)
            Exit Sub
        End If

        FormVentasInternas.ShowDialog()
    End Sub


    Private Sub tFormTraspasoEntradaConfirmar_Click(sender As Object, e As EventArgs) Handles tFormTraspasoEntradaConfirmar.Click

        If venta.cajaTieneCorte(Me.Name) = True Then
            ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
            Exit Sub
        End If

        FormTraspasoEntradaConfirmar.ShowDialog()
    End Sub

    Private Sub tFormCompraProveedor_Click(sender As Object, e As EventArgs) Handles tFormCompraProveedor.Click

        ' The current time is read from the database server with NOW(), not from this PC's clock,
        ' so both values share the server's time base; neither Parse call is protected, so a
        ' malformed value propagates out of the handler.
        Dim HoraConfigurada As TimeSpan = TimeSpan.Parse(cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'HORARIO REGISTRO COMPRAS EXTERNAS';"))
        Dim HoraActual As TimeSpan = TimeSpan.Parse(cnx.DevolverCAMPO(Me.Name, "SELECT CONCAT(TIME(NOW())) HORA;"))

        If venta.cajaTieneCorte(Me.Name) = False Then

            ' The comparison is strict: with a configured 14:00:00, a current time of exactly
            ' 14:00:00 is already rejected.
            If HoraActual < HoraConfigurada Then
                ' The returned value is stored in cajainiciada for later use but not tested here,
                ' so the purchase form opens whether or not the day's cash has been started.
                cajainiciada = venta.inicioCaja(Me.Name)
                FormCompraProveedor.ShowDialog()
            Else
                ShowMessage.ShowMsg("YA SE PASÓ DE LA HORA PARA CAPTURAR COMPRAS A PROVEEDORES.", ShowMsgImage.Security)
            End If

        Else
            ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
        End If
    End Sub

    Private Sub tFormConsultaSaldosRepartidor_Click(sender As Object, e As EventArgs) Handles tFormConsultaSaldosRepartidor.Click
        Try
            If venta.cajaTieneCorte(Me.Name) = False Then

                cajainiciada = venta.inicioCaja(Me.Name)
                If cajainiciada = False Then
                    ShowMessage.ShowMsg("NO SE HA INICIADO CAJA DEL DÍA ", ShowMsgImage.Alert)
                    Exit Sub
                End If


                ' Trim turns IDCaja into text and the comparison with 0 converts it back to a
                ' number; when the id is 0 the handler ends without any message.
                If Trim(IDCaja) <> 0 Then

                    ' Home-delivery sales (id_tipoventa=2) from today still with armado=0 only
                    ' raise a warning; the form still opens afterwards.
                    If cnx.devolverRegistro(Me.Name, "select id_venta from venta where armado=0  and id_sucursal='" & IDSucursal & "' and date(fechaalta)=date(now()) and id_tipoventa=2 and status=1 limit 1; ") = True Then
                        ShowMessage.ShowMsg("HAY PEDIDOS DE DOMICILIO PENDIENTES DE DAR BOLSA", ShowMsgImage.Alert)
                    End If

                    If venta.pendientesSalida Then
                        ShowMessage.ShowMsg("HAY PEDIDOS DE DOMICILIO PENDIENTES DE DAR SALIDA.", ShowMsgImage.Alert)
                    End If
                    ' The result of the shift check is not used, so the balance form opens
                    ' regardless of whether a shift is open.
                    venta.VerificarTurnoAbierto(Me.Name)
                    FormConsultaSaldosRepartidor.ShowDialog()


                End If
            Else
                ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
            End If
        Catch ex As Exception
            ' The label passed to the log differs from this handler's name, so log searches must
            ' use that label.
            cnx.Log(ex.Message, Me.Name, "RetirosRepartidoresToolStripMenuItem_Click")
        End Try
    End Sub

    Private Sub FormPrincipal_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The timer is stopped and the database connection closed before any exit request, so both
        ' happen on every close reason, including the second pass described below.
        tiempoSolicitaPollo.Stop()
        cnx.Desconecta()
        ' Under Mono, Application.Exit raises this event again on its way out; only the first close exits.
        If e.CloseReason <> CloseReason.ApplicationExitCall Then Application.Exit()
    End Sub

    Private Sub tFormCargarComprasManual_Click(sender As Object, e As EventArgs) Handles tFormCargarComprasManual.Click

        If venta.cajaTieneCorte(Me.Name) = True Then
            ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
            Exit Sub
        End If
        FormCargarComprasManual.ShowDialog()
    End Sub

    Private Sub tFormMiUsuario_Click(sender As Object, e As EventArgs) Handles tFormMiUsuario.Click
        FormMiUsuario.ShowDialog()
    End Sub

    Private Sub tFormCancelarTicket_Click(sender As Object, e As EventArgs) Handles tFormCancelarTicket.Click
        ' Show is modeless, unlike the ShowDialog calls elsewhere, so the main window stays usable
        ' while ticket cancellation is open.
        FormCancelarTicket.Show()
    End Sub

    Private Sub tFormPedidoConfiguracion_Click(sender As Object, e As EventArgs) Handles tFormPedidoConfiguracion.Click
        FormPedidoConfiguracion.ShowDialog()
    End Sub

    Private Sub tFormPlaneacionPedidoDias_Click(sender As Object, e As EventArgs) Handles tFormPlaneacionPedidoDias.Click
        FormPlaneacionPedidoDias.ShowDialog()
    End Sub

    Private Sub tFormTraspasoEntradaManual_Click(sender As Object, e As EventArgs) Handles tFormTraspasoEntradaManual.Click

        If venta.cajaTieneCorte(Me.Name) = True Then
            ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
            Exit Sub
        End If

        FormTraspasoEntradaManual.ShowDialog()
    End Sub

    Private Sub tFormReporteVentaPaquetes_Click(sender As Object, e As EventArgs) Handles tFormReporteVentaPaquetes.Click
        FormReporteVentaPaquetes.ShowDialog()
    End Sub

    Private Sub tFormRetiros_Click(sender As Object, e As EventArgs) Handles tFormRetiros.Click
        Try

            If venta.cajaTieneCorte(Me.Name) = False Then

                cajainiciada = venta.inicioCaja(Me.Name)
                If cajainiciada = False Then
                    ShowMessage.ShowMsg("NO SE HA INICIADO CAJA DEL DÍA " & fecha, ShowMsgImage.Alert)
                    Exit Sub
                End If

                If Trim(IDCaja) <> 0 Then
                    FormRetiros.ShowDialog()
                End If
            Else
                ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "tFormRetiros_Click")
        End Try


    End Sub

    Private Sub TSSteamerMostrador_Click(sender As Object, e As EventArgs) Handles TSSteamerMostrador.Click
        ' Forwarding only while the menu item is enabled keeps the toolbar button from bypassing
        ' whatever disabled that item.
        If tFormArmadoPedidoMostrador.Enabled = True Then
            tFormArmadoPedidoMostrador_Click(sender, e)
        End If
    End Sub

    Private Sub tFormInventarioFisicoHistorico_Click(sender As Object, e As EventArgs) Handles tFormInventarioFisicoHistorico.Click
        FormInventarioFisicoHistorico.ShowDialog()
    End Sub
    Private Sub tFormInventarioAuditoria_Click(sender As Object, e As EventArgs) Handles tFormInventarioAuditoria.Click
        FormInventarioAuditoria.ShowDialog()
    End Sub

    Private Sub tFormCajaArqueo_Click(sender As Object, e As EventArgs) Handles tFormCajaArqueo.Click
        Try

            If venta.cajaTieneCorte(Me.Name) = False Then
                cajainiciada = venta.inicioCaja(Me.Name)
                If cajainiciada = False Then
                    ShowMessage.ShowMsg("NO SE HA INICIADO CAJA DEL DÍA " & fecha, ShowMsgImage.Alert)
                    Exit Sub
                End If
                If Trim(IDCaja) <> 0 Then
                    FormCajaArqueo.ShowDialog()
                End If
            Else
                ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "ArqueoDeCajaToolStripMenuItem_Click_1")
        End Try
    End Sub

    Private Sub TSSteamer_Click(sender As Object, e As EventArgs) Handles TSSteamer.Click
        If tFormArmadoPedido.Enabled = True Then
            tFormArmadoPedido_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Same gate as the other cash handlers, but the assembly form is shown modelessly after
    ''' closing FormTiempos and FormTiempoRegreso.
    ''' </summary>
    Private Sub tFormArmadoPedido_Click(sender As Object, e As EventArgs) Handles tFormArmadoPedido.Click
        Try

            If venta.cajaTieneCorte(Me.Name) = False Then
                cajainiciada = venta.inicioCaja(Me.Name)
                If cajainiciada = False Then
                    ShowMessage.ShowMsg("NO SE HA INICIADO CAJA", ShowMsgImage.Alert)
                    Exit Sub
                End If

                If Trim(IDCaja) <> 0 Then
                    FormTiempos.Close()
                    FormTiempoRegreso.Close()
                    FormArmadoPedido.Show()
                    ' BringToFront matters when FormArmadoPedido is already open, since Show alone
                    ' may leave it behind other windows.
                    FormArmadoPedido.BringToFront()
                End If
            Else
                ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "tFormArmadoPedido_Click")
        End Try
    End Sub

    Private Sub TSVentaMostrador_Click(sender As Object, e As EventArgs) Handles TSVentaMostrador.Click
        ' The check is on tFormVentaNew while the call goes to tFormVenta_Click, so the shortcut
        ' follows the enabled state of tFormVentaNew.
        If tFormVentaNew.Enabled = True Then : tFormVenta_Click(sender, e) : End If
    End Sub

    Private Sub TSVentaTelefono_Click(sender As Object, e As EventArgs) Handles TSVentaTelefono.Click
        If tFormVentaTelefonoNew.Enabled = True Then : tFormVentaTelefono_Click(sender, e) : End If
    End Sub

    Private Sub tFormConsultaTiempo_Click(sender As Object, e As EventArgs) Handles tFormReporteTiempo.Click
        FormReporteTiempo.ShowDialog()
    End Sub

    Private Sub TSMenuSalir_Click(sender As Object, e As EventArgs) Handles TSMenuSalir.Click
        ' Exit and log-off from the menu reuse the toolbar handlers, so both paths share one
        ' implementation.
        TSSalir_Click(sender, e)
    End Sub

    Private Sub FormAcercade_Click(sender As Object, e As EventArgs) Handles tFormAcercade.Click
        FormAcercade.ShowDialog()
    End Sub

    Private Sub CerrarSesiónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CerrarSesiónToolStripMenuItem.Click
        TSCambiarUsuario_Click(sender, e)
    End Sub

    Private Sub tFormAltaColonias_Click(sender As Object, e As EventArgs) Handles tFormAltaColonias.Click
        FormAltaColonias.ShowDialog()
    End Sub

    Private Sub tFormAltaClienteFactura_Click(sender As Object, e As EventArgs) Handles tFormAltaClienteFactura.Click
        FormAltaClienteFactura.ShowDialog()
    End Sub

    Private Sub tFormExtras_Click(sender As Object, e As EventArgs) Handles tFormExtras.Click
        Try

            Dim HoraDesde, HoraHasta, consulta As String

            ' The time shown in the status strip is refreshed from dtHora before the window check,
            ' so the comparison uses that control's value.
            fechaHora = dtHora.Value
            ToolStripHora.Text = fechaHora.ToString("HH:mm")

            consulta = "SELECT valor FROM configuracionesauditoria WHERE configuracion = 'HORARIO PEDIDO EXTRA';"
            ' The setting is expected as "start-end" and the query runs twice, once per half; a
            ' value without "-" makes GetValue(1) throw, which is caught and logged below.
            HoraDesde = cnx.DevolverCAMPO(Me.Name, consulta).Split("-").GetValue(0)
            HoraHasta = cnx.DevolverCAMPO(Me.Name, consulta).Split("-").GetValue(1)

            ' Times are compared as text, which works only because "HH:mm" is zero-padded; with
            ' "08:00-11:30", "09:15" opens the form and "11:31" is rejected, and both bounds are
            ' inclusive. A setting written as "8:00" would break this, since "09:15" sorts before
            ' "8:00".
            If Not (ToolStripHora.Text.Substring(0, 5) < HoraDesde Or ToolStripHora.Text.Substring(0, 5) > HoraHasta) Then
                FormExtras.Show()
            Else
                MsgBox("SE ENCUENTRA FUERA DE HORARIO PARA PEDIR EXTRAS", MsgBoxStyle.Information, "GRANJA EJEMPLO")
            End If

        Catch ex As Exception
            ' The log label names a different method, so look for that label when tracing failures
            ' from this handler.
            cnx.Log(ex.Message, Me.Name, "Timer1_Tick()")
        End Try
    End Sub

    Private Sub tFormConsultaPedidos_Click(sender As Object, e As EventArgs) Handles tFormConsultaPedidos.Click
        FormConsultaPedidos.Show()
    End Sub

    Private Sub tFormReporteMovInventario_Click(sender As Object, e As EventArgs) Handles tFormReporteMovInventario.Click
        FormReporteMovInventario.Show()
    End Sub

    Private Sub tFormArmadoPedidoMostrador_Click(sender As Object, e As EventArgs) Handles tFormArmadoPedidoMostrador.Click
        Try
            If venta.cajaTieneCorte(Me.Name) = False Then

                cajainiciada = venta.inicioCaja(Me.Name)
                If cajainiciada = False Then
                    ShowMessage.ShowMsg("NO SE HA INICIADO CAJA ", ShowMsgImage.Alert)
                    Exit Sub
                End If

                If Trim(IDCaja) <> 0 Then
                    FormArmadoPedidoMostrador.Show()
                End If
            Else
                ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "tFormArmadoPedidoMostrador_Click")
        End Try
    End Sub

    Private Sub TSVentasPendientes_Click(sender As Object, e As EventArgs) Handles TSVentasPendientes.Click
        If tFormDatosVentasPend.Enabled = True Then
            tFormDatosVentasPend_Click(sender, e)
        End If
    End Sub
    Private Sub tFormDatosVentasPend_Click(sender As Object, e As EventArgs) Handles tFormDatosVentasPend.Click
        Try
            If venta.cajaTieneCorte(Me.Name) = False Then
                cajainiciada = venta.inicioCaja(Me.Name)
                If cajainiciada = False Then
                    ShowMessage.ShowMsg("NO SE HA INICIADO CAJA DEL DÍA " & fecha, ShowMsgImage.Alert)
                    Exit Sub
                End If

                If Trim(IDCaja) <> 0 Then
                    FormDatosVentasPendientesSucursal.Show()
                End If
            Else
                ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "tFormDatosVentasPend_Click")
        End Try
    End Sub

    Private Sub tFormVideos_Click(sender As Object, e As EventArgs) Handles tFormVideos.Click
        FormVideos.Show()
    End Sub

    Private Sub tRespaldoBD_Click(sender As Object, e As EventArgs) Handles tRespaldoBD.Click
        HacerRespaldo()
    End Sub

    Public Sub HacerRespaldo()
        ' RunWorkerAsync raises InvalidOperationException while a previous backup is still
        ' running, so a request made while the worker is busy is ignored.
        If WorkerRespaldos.IsBusy Then Exit Sub
        ' The backup itself runs in the worker's DoWork handler on a background thread, so the UI
        ' stays responsive during it.
        WorkerRespaldos.RunWorkerAsync()
    End Sub

    Private Sub tFormInicioCaja_Click(sender As Object, e As EventArgs) Handles tFormCajaInicio.Click
        Try
            Dim validarIP, ipAutorizada As String
            Dim consulta As String

            Dim ipPC As String = ""

            consulta = "SELECT valor FROM configuracionesauditoria WHERE configuracion = 'IP PC INICIO CAJA';"
            ' The setting is read as "flag,lastOctet"; the query runs twice, and a value without a
            ' comma makes GetValue(1) throw, which the general Catch logs.
            validarIP = cnx.DevolverCAMPO(Me.Name, consulta).Split(",").GetValue(0)
            ipAutorizada = cnx.DevolverCAMPO(Me.Name, consulta).Split(",").GetValue(1)

            If validarIP = "1" Then

                ' Picks the first host address whose text contains ".", which skips IPv6 entries
                ' and selects an IPv4 address.
                ipPC = Dns.GetHostEntry(My.Computer.Name).AddressList.FirstOrDefault(Function(a) a.ToString().Contains(".")).ToString

                If ipAutorizada <> ipPC.Split(".").GetValue(3) Then
                    ShowMessage.ShowMsg("NO SE PUEDE ABRIR EL INICIO DE CAJA EN ESTE EQUIPO", ShowMsgImage.Alert)
                    Exit Sub
                End If

            End If

            ' When start-of-day readings are missing, the user may enter them now; the check is
            ' repeated after FormLecturas closes, and the handler continues only if the readings
            ' now exist.
            If venta.RevisarMedicionesInicio = False Then
                If ShowMessage.ShowMsg("NO SE HAN CAPTURADO LAS MEDICIONES DE INICO, ¿DESEA REALIZARLO AHORA?.", "", ShowMsgButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    FormLecturas.ShowDialog()
                    If venta.RevisarMedicionesInicio = False Then
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            End If

            If venta.cajaTieneCorte(Me.Name) = False Then

                ' FormCajaInicio opens in two cases: no cash start exists today, or a cash start
                ' exists but VerificarTurnoAbierto reports no open shift.
                cajainiciada = venta.inicioCaja(Me.Name)
                If cajainiciada = False Then
                    FormCajaInicio.ShowDialog()
                Else
                    If venta.VerificarTurnoAbierto(Me.Name) = False Then
                        FormCajaInicio.ShowDialog()
                    End If
                End If
            Else
                ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
            End If

        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Me.Name, "tFormInicioCaja_Click")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "tFormInicioCaja_Click")
        End Try
    End Sub

    Private Sub TSInicioCaja_Click(sender As Object, e As EventArgs) Handles TSInicioCaja.Click
        ' PerformClick raises the menu item's Click event, so the full IP, readings and cash
        ' checks run exactly as for a menu click.
        If tFormCajaInicio.Enabled Then tFormCajaInicio.PerformClick()
    End Sub

    Private Sub timerBuscaPendientes_Tick(sender As Object, e As EventArgs) Handles timerBuscaPendientes.Tick
        ' Runs on every timer tick on the UI thread, so the time ActualizarPendientes takes blocks
        ' the form while it runs.
        cnx.ActualizarPendientes()
    End Sub

    Private Sub tFormActualizacion_Click(sender As Object, e As EventArgs) Handles tFormActualizacion.Click
        Try

            Dim msginfo As String = ""

            ' A True result from actualizarSistema is treated as a newer version being available.
            If cnx.actualizarSistema() Then

                msginfo = "Se ha encontrado una nueva versión del sistema.¿Desea actualizarlo ahora?"

                If ShowMessage.ShowMsg(msginfo, "", ShowMsgButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    ' The updater is started from the application folder before this form closes;
                    ' Close raises FormClosing, which disconnects the database and calls
                    ' Application.Exit.
                    Process.Start(Application.StartupPath & "\ActualizadorPuntoVenta.exe")
                    Me.Close()
                    Me.Dispose()
                End If
            Else
                msginfo = "NO HAY VERSIONES RECIENTES DE SISTEMA," & vbNewLine & "SOPORTE SISTEMAS EXT 110"
                ShowMessage.ShowMsg(msginfo, ShowMsgImage.Info)
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "tFormActualizacion_Click")
        End Try
    End Sub

    Private Sub TSActivarSincronizador_Click(sender As Object, e As EventArgs) Handles TSActivarSincronizador.Click
        ' Same routine as the automatic path, invoked here with False from the toolbar.
        SbActivarSincronizador(False)
    End Sub

    Private Sub tFormRepartidoresSucursal_Click(sender As Object, e As EventArgs) Handles tFormRepartidoresSucursal.Click
        FormRepartidoresSucursal.ShowDialog()
    End Sub

    Private Sub TSRespaldoInformacionManual_Click(sender As Object, e As EventArgs) Handles tFormRespaldoInformacion.Click
        FormRespaldoInformacion.ShowDialog()

    End Sub

    ''' <summary>
    ''' No Try here, so database errors from these checks reach the caller unlogged.
    ''' </summary>
    Private Sub tFormModificarFormaPago_Click(sender As Object, e As EventArgs) Handles tFormModificarFormaPago.Click

        If venta.cajaTieneCorte(Me.Name) = False Then

            cajainiciada = venta.inicioCaja(Me.Name)
            If cajainiciada = False Then
                ShowMessage.ShowMsg("NO SE HA INICIADO CAJA DEL DÍA " & fecha, ShowMsgImage.Alert)
                Exit Sub
            End If

            ' Same numeric test on IDCaja as the other cash handlers; a zero id ends silently.
            If Trim(IDCaja) <> 0 Then
                FormModificarFormaPago.ShowDialog()
            End If
        Else
            ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
        End If
    End Sub

    Private Sub tFormGastos_Click(sender As Object, e As EventArgs) Handles tFormGastos.Click
        If venta.cajaTieneCorte(Me.Name) = False Then

            cajainiciada = venta.inicioCaja(Me.Name)
            If cajainiciada = False Then
                ShowMessage.ShowMsg("NO SE HA INICIADO CAJA DEL DÍA ", ShowMsgImage.Alert)
                Exit Sub
            End If
            If Trim(IDCaja) <> 0 Then


                ' Unlike the balance-inquiry handler, expenses require an open shift: a cash start
                ' without an open shift shows a message instead of the form.
                If venta.VerificarTurnoAbierto(Me.Name) = True Then
                    FormGastos.ShowDialog()
                Else
                    ShowMessage.ShowMsg("NO HAS INICIADO CAJA", ShowMsgImage.Alert)
                End If

            End If

        Else
            ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
        End If
    End Sub
End Class
