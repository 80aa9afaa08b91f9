' Handles the main window's cash and inventory actions: keyboard shortcuts, cash withdrawals, the
' end-of-day cash cut, switching user and inventory entry and exit. Each click handler runs a
' chain of guard checks against the database through cnx and venta. At the first failed check it
' shows a message and returns, so the target dialog opens only after every check passes. The
' guards share form-level state such as IDSucursal, ID_TURNO, ID_TURNOSUCURSAL, IDCaja,
' cajainiciada and the supervisor ids filled by cnx.permisoCoordinador. The longer handlers catch
' exceptions and log them through cnx.Log instead of showing them.
Imports System.Net

Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form

#Region "Atajos de teclado"
    ''' <summary>
    ''' Maps function keys to toolbar actions, clicking each button only while it is enabled, so a
    ''' shortcut cannot run an action the toolbar has disabled; Alt+F4 is checked after the Select
    ''' so it first closes the pending panel and only exits when that panel is hidden.
    ''' </summary>
    Private Sub FormPrincipal_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                If TSVentaMostrador.Enabled = True Then
                    TSVentaMostrador.PerformClick()
                End If
            Case Keys.F2
                If TSVentaTelefono.Enabled = True Then
                    TSVentaTelefono.PerformClick()
                End If
            Case Keys.F3
                If TSSteamer.Enabled = True Then
                    TSSteamer.PerformClick()
                End If
            ' The case value is e.Control And Keys.A, which evaluates to Keys.A only while Control
            ' is held, so this branch fires on Ctrl+A.
            Case e.Control And Keys.A
                FormNivelesProduccion.Show()
            Case Keys.F10
                ' F10 refreshes the pending list when its panel is already open and otherwise
                ' opens it.
                If PanelPendiente.Visible = True Then
                    pbtnRefrescar_Click(sender, e)
                Else
                    btnPendientes_Click(sender, e)
                End If
            Case Keys.F9
                If TSPrestamo.Enabled = True Then
                    TSPrestamo.PerformClick()
                End If
            Case Keys.F11
                If TSHorneados.Enabled = True Then
                    TSHorneados.PerformClick()
                    ' The oven button is hidden right after its click is performed.
                    TSHorneados.Visible = False
                End If


        End Select

        ' Modifiers must equal Keys.Alt exactly, so this matches Alt+F4 with no other modifier
        ' held.
        If e.KeyCode = Keys.F4 And e.Modifiers = Keys.Alt Then
            If PanelPendiente.Visible = True Then
                PanelPendiente.Visible = False
            Else
                TSSalir.PerformClick()
                e.Handled = True
            End If

        End If

    End Sub


#End Region

#Region "Retiros"
    Private Function AlertaRetiroEspecial(ByVal cantidad As Decimal, tipoVenta As String) As Boolean
        Dim saldoVentas As Decimal = 0
        Dim saldoNotasBaja As Decimal = 0
        Try

            ' Both queries filter on ID_TURNO and ID_TURNOSUCURSAL, so VerificarTurnoAbierto is
            ' called first while no shift id is held.
            If ID_TURNO = 0 Then
                VerificarTurnoAbierto(Me.Name)
            End If


            ' ifnull and the inner if(... is null, 0, ...) turn empty sums into 0. A shift with
            ' sales but no withdrawals yields the full cash total, and one with withdrawals but no
            ' matching sales yields a negative balance.
            saldoVentas = Convert.ToDecimal(cnx.DevolverCAMPO("FormVentaNew", "select  (ifnull(sum(vdp.importereal),0) - (SELECT if(sum(cm.cantidad) is null,0,sum(cm.cantidad)) as saldoretiros FROM caja c " &
            " inner join cajamovimiento cm on (c.id_caja = cm.id_caja AND c.id_sucursal = cm.id_cajasucursal ) " &
            " WHERE c.id_sucursal='" & IDSucursal & "' AND c.status=1 AND date(c.fechaalta)=curdate() AND  cm.id_tipoventa='" & tipoVenta & "' and cm.id_tipomovimientocaja in (1,5) and cm.status=1 and cm.id_cajaturno='" & ID_TURNO & "' and cm.id_cajaturnosucursal='" & ID_TURNOSUCURSAL & "')) as saldoReal " &
         " from venta v " &
         " inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) " &
         " where v.id_sucursal='" & IDSucursal & "'  and v.status=1 and date(v.fechaalta)=curdate()   and v.id_tipoventa='" & tipoVenta & "' and v.todopagado=0 AND  vdp.id_tipopagoventa=1 and vdp.status=1 AND v.NOTEBAJES = 0 and v.id_cajaturno='" & ID_TURNO & "' and v.id_cajaturnosucursal='" & ID_TURNOSUCURSAL & "';"))
            'Nota de bajas
            saldoNotasBaja = Convert.ToDecimal(cnx.DevolverCAMPO("FormVentaNew", "select  (ifnull(sum(vdp.importereal),0) - (SELECT if(sum(cm.cantidad) is null,0,sum(cm.cantidad)) as saldoretiros FROM caja c " &
            " inner join cajamovimiento cm on (c.id_caja = cm.id_caja AND c.id_sucursal = cm.id_cajasucursal ) " &
            " WHERE c.id_sucursal='" & IDSucursal & "' AND c.status=1 AND date(c.fechaalta)=curdate() AND  cm.id_tipoventa='8' and cm.id_tipomovimientocaja in (1,5) and cm.status=1 and cm.id_cajaturno='" & ID_TURNO & "' and cm.id_cajaturnosucursal='" & ID_TURNOSUCURSAL & "')) as saldoReal " &
         " from venta v " &
         " inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) " &
         " where v.id_sucursal='" & IDSucursal & "'  and v.status=1 and date(v.fechaalta)=curdate()   and v.id_tipoventa='" & tipoVenta & "' and v.todopagado=0 AND  vdp.id_tipopagoventa=1 and vdp.status=1 AND v.NOTEBAJES = 1 and v.id_cajaturno='" & ID_TURNO & "' and v.id_cajaturnosucursal='" & ID_TURNOSUCURSAL & "';"))
            ' The comparison is strict: with cantidad 1500, a balance of 2000 (5000 in cash minus
            ' 3000 withdrawn) returns True, while a balance of exactly 1500 returns False.
            If saldoVentas > cantidad Or saldoNotasBaja > cantidad Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Any query or conversion failure counts as not enough balance, so the caller refuses
            ' the withdrawal.
            AlertaRetiroEspecial = False
            cnx.Log(ex.Message, "ClassVenta", "AlertaRetiroEspecial()")
        End Try
    End Function

    ''' <summary>
    ''' Opens the withdrawal dialog only when the shift's cash balance for sale type 1 exceeds
    ''' Monto_Caja, the day has no cash cut yet, the cash box starts, IDCaja is non-zero and a shift
    ''' is open.
    ''' </summary>
    Private Sub tFormCajaRetiro_Click(sender As Object, e As EventArgs) Handles tFormCajaRetiro.Click

        Try
            ' The integer 1 is passed as the tipoVenta string and reaches both queries as '1'.
            If AlertaRetiroEspecial(Monto_Caja, 1) = False Then
                ShowMessage.ShowMsg("Su saldo en caja no es igual o superior a " & Format(Monto_Caja, "$##,##0.00"), ShowMsgImage.Info)
                Exit Sub
            End If
            If venta.cajaTieneCorte(Me.Name) = False Then
                ' inicioCaja's result is kept in the shared cajainiciada field.
                cajainiciada = venta.inicioCaja(Me.Name)
                If cajainiciada = False Then
                    ShowMessage.ShowMsg("NO SE HA INICIADO CAJA." & fecha, ShowMsgImage.Alert)
                    Exit Sub
                Else
                    ' When IDCaja is 0 the handler ends without any message.
                    If Trim(IDCaja) <> 0 Then

                        If venta.VerificarTurnoAbierto(Me.Name) = True Then


                            'abrir form
                            FormSeleccionarUsuarioRetiro.ShowDialog()
                        Else
                            ShowMessage.ShowMsg("ES NECESARIO INICIAR CAJA, POR FAVOR.", ShowMsgImage.Alert)
                            Exit Sub
                        End If
                    End If
                End If
            Else

                ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
                Exit Sub
            End If
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Me.Name, "tFormCajaRetiro_Click")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "tFormCajaRetiro_Click")
        End Try

    End Sub
#End Region

#Region "Corte de Caja"

    ''' <summary>
    ''' Runs the day's cash cut after a fixed sequence of checks: the virtual cut sheet (when
    ''' enabled), pending loans, open sale windows, closing measurements, an existing cut, a started
    ''' cash box and no open shift. FormCortedeCaja opens only when all of them pass.
    ''' </summary>
    Private Sub tFormCortedeCaja_Click(sender As Object, e As EventArgs) Handles tFormCortedeCaja.Click

        Try
            ' The HOJA CORTE setting decides whether the virtual cut sheet is required; only the
            ' value 1 enters the loop below.
            Dim permiso As String = cnx.DevolverCAMPO(Me.Name, "Select valor from configuracionesauditoria where configuracion like '%HOJA CORTE%'")

            If permiso = 1 Then

                Dim Continuar As Boolean = False

                ' Repeats the prompt until verificaHojaCorteVirtual reports the sheet as captured.
                ' Closing FormHojaCorte without capturing it asks again, and answering No leaves
                ' the handler.
                While Not Continuar

                    If Not venta.verificaHojaCorteVirtual Then
                        Dim resp As DialogResult = ShowMessage.ShowMsg("NO SE HA CAPTURADO LA HOJA DE CORTE VIRTUAL, ¿DESEA REALIZARLO AHORA?.", "", ShowMsgButtons.YesNo)

                        If resp = Windows.Forms.DialogResult.Yes Then
                            ' The cut sheet can be filled in only while no shift is open.
                            If Not venta.VerificarTurnoAbierto(Me.Name) Then

                                FormHojaCorte.ShowDialog()

                                If venta.verificaHojaCorteVirtual Then
                                    Continuar = True
                                End If

                            Else

                                ShowMessage.ShowMsg("EXISTE TURNO ABIERTO, VERIFIQUE POR FAVOR.", ShowMsgImage.Alert)
                                Exit Sub

                            End If

                        Else
                            Exit Sub
                        End If
                    Else
                        Continuar = True
                    End If

                End While

            End If

            ' Outstanding general loans block the cut until they are collected.
            If venta.prestamoGralPendiente Then
                ShowMessage.ShowMsg("HAY PRESTAMO(S) PENDIENTE DE COBRAR", ShowMsgImage.Alert)
                Exit Sub
            End If

            ' The cut stops while CheckForm finds either the counter or the phone sale window.
            If Funciones.CheckForm(FormVentaNew) IsNot Nothing Then
                ShowMessage.ShowMsg("CIERRE LA VENTANA DE VENTA DE MOSTRADOR PARA CONTINUAR, POR FAVOR", ShowMsgImage.Critical)
                Exit Sub
            End If

            If Funciones.CheckForm(FormVentaTelefonoNew) IsNot Nothing Then
                ShowMessage.ShowMsg("CIERRE LA VENTANA DE VENTA DE TELEFONO PARA CONTINUAR, POR FAVOR.", ShowMsgImage.Critical)
                Exit Sub
            End If

            ' Missing closing measurements can be captured on the spot in FormLecturas; the check
            ' runs again afterwards and the cut stops if they are still missing.
            If venta.RevisarMediciones = False Then
                Dim resp As DialogResult = ShowMessage.ShowMsg("NO SE HAN CAPTURADO LAS MEDICIONES DE CIERRE, ¿DESEA REALIZARLO AHORA?.", "", ShowMsgButtons.YesNo)

                If resp = Windows.Forms.DialogResult.Yes Then
                    FormLecturas.ShowDialog()
                    If venta.RevisarMediciones = False Then
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            End If

            ' Same start sequence as the withdrawal: a day without a cut must start the cash box,
            ' and the result goes into cajainiciada.
            If venta.cajaTieneCorte(Me.Name) = False Then
                cajainiciada = venta.inicioCaja(Me.Name)
                If cajainiciada = False Then
                    ShowMessage.ShowMsg("NO SE HA INICIADO CAJA.", ShowMsgImage.Alert)
                    Exit Sub
                End If

                If (Trim(IDCaja) <> 0) Then


                    ' Unlike the withdrawal handler, the cut requires that no shift is open.
                    If Not venta.VerificarTurnoAbierto(Me.Name) Then

                        FormCortedeCaja.ShowDialog()
                    Else
                        ShowMessage.ShowMsg("HAY UN TURNO DE CAJA ABIERTO" & Chr(13) & Chr(10) & "ES NECESARIO HACER CORTE DE CAJA " & Chr(13) & Chr(10) & "PARA CONTINUAR.", ShowMsgImage.Alert)
                        Exit Sub
                    End If

                End If
            Else

                ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
                Exit Sub
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "tFormCortedeCaja_Click")
        End Try

    End Sub
#End Region

#Region "Convocatorias"
    ''' <summary>
    ''' Launches the Windows calculator; a failure to start it is only logged.
    ''' </summary>
    Private Sub TSCalculadora_Click_(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSCalculadora.Click
        'ABRE LA CALCULADORA DE WINDOWS 
        Dim myProcess = New Process()
        Try
            myProcess.StartInfo.FileName = "calc.exe"
            myProcess.StartInfo.Arguments = ""
            myProcess.Start()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "ToolStripButton1_Click_1")
        End Try
    End Sub
#End Region

#Region "Clientes"
    Private Sub tFormAltaClientes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tFormAltaClientes.Click
        FormAltaClientes.ShowDialog()
    End Sub
#End Region

#Region "Retiros"
    ''' <summary>
    ''' The toolbar button reuses the last-withdrawal menu handler and follows that menu item's
    ''' Enabled state.
    ''' </summary>
    Private Sub TSRetiro_Click(sender As Object, e As EventArgs) Handles TSRetiro.Click
        If tFormUltimoRetiro.Enabled = True Then
            tFormUltimoRetiro_Click(sender, e)
        End If
    End Sub
#End Region

#Region "CerrarUsuario"
    ''' <summary>
    ''' Restarts the application so another user can log in, first reminding about the final cut
    ''' when the branch closing time is near.
    ''' </summary>
    Public Sub TSCambiarUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSCambiarUsuario.Click
        Try
            ' The query yields 1 while now plus one hour is still at or before the branch's
            ' horasalida, and 0 otherwise. For example, with horasalida 21:00 at 20:30, the test
            ' 21:30 <= 21:00 is false and returns "0", so the reminder shows if no cut exists yet.
            Dim hora As String = cnx.DevolverCAMPO(Me.Name, "select date_add(now(),interval 1 hour)  <= horasalida from sucursal where status=1 and id_sucursal='" & IDSucursal & "' limit 1")
            If hora = "0" Then
                If venta.cajaTieneCorte(Me.Name) = False Then
                    ShowMessage.ShowMsg("NO OLVIDES HACER TU CORTE FINAL DEL DÍA", ShowMsgImage.Alert)
                End If
            End If
            ' The phone sale window is closed before Application.Restart shuts this instance down
            ' and starts a new one.
            Funciones.cerrarVentaTelefono()
            Application.Restart()
    
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "ToolStripCambiarUsuario_Click()")
        End Try
    End Sub
#End Region

#Region "Movimiento de Inventario"

    Private Sub tFormMovimientoInventarioEntrada_Click(sender As Object, e As EventArgs) Handles tFormMovimientoInventarioEntrada.Click
        FormMovimientoInventarioEntrada.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the inventory exit (physical count) dialog after a chain of checks. These cover the
    ''' authorized PC, the capture schedule, no cash cut, the count not already sent, and no pending
    ''' internal sales or transfers. The user must also confirm the platform sales and the day's
    ''' waste, with coordinator approval for those confirmations.
    ''' </summary>
    Private Sub tFormMovimientoInventarioSalida_Click(sender As Object, e As EventArgs) Handles tFormMovimientoInventarioSalida.Click

        Dim ipPC = ""

        Dim tablaPlataformas As New DataTable
        Dim hayMerma As Boolean
        Dim mensajeDePlataformas As String = ""
        Try

            ' The setting holds two comma-separated parts: a flag, where 1 limits the count to one
            ' PC, and the last octet of that PC's IPv4 address. The same row is read once per
            ' part, and a value without a comma makes GetValue(1) throw, which the Catch logs.
            Dim inventarioFisico As String = cnx.DevolverCAMPO(Me.Name, "SELECT valor FROM configuracionesauditoria WHERE configuracion = 'IP PC INVENTARIO FISICO';").Split(",").GetValue(0)
            Dim ipAutorizada As String = cnx.DevolverCAMPO(Me.Name, "SELECT valor FROM configuracionesauditoria WHERE configuracion = 'IP PC INVENTARIO FISICO';").Split(",").GetValue(1)

            'Busca la direccion de la PC
            If inventarioFisico = "1" Then

                ' Takes the first IPv4 address of this machine and compares its last octet. With
                ' the setting "1,25", a PC whose address ends in .25 gives "25" and is allowed,
                ' while one ending in .30 is refused.
                ipPC = Dns.GetHostEntry(My.Computer.Name).AddressList.FirstOrDefault(Function(i) i.AddressFamily = Sockets.AddressFamily.InterNetwork).ToString
                If ipAutorizada <> ipPC.Split(".").GetValue(3) Then
                    ShowMessage.ShowMsg("NO SE PUEDE ABRIR EL INVENTARIO FISICO EN ESTE EQUIPO", ShowMsgImage.Alert)
                    Exit Sub
                End If

            End If

            If venta.fnHorarioCapturaInventarioFisico(Me.Name) = False Then
                ShowMessage.ShowMsg("NO SE HA CUMPLIDO LA HORA PARA CAPTURAR INVENTARIO DE " & nSucursalCompleto & " VERIFIQUE POR FAVOR..")
                Exit Sub
            End If

            If venta.cajaTieneCorte(Me.Name) Then
                ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE", ShowMsgImage.Security)
                Exit Sub
            End If

            ' A count already sent today for this branch cannot be opened again.
            If cnx.devolverRegistro("FormMovimientoInventarioSalida", "SELECT ID_INVENTARIOFISICO FROM INVENTARIOFISICO WHERE DATE(FECHAALTA)=CURDATE()  AND STATUS=1 AND ID_SUCURSAL='" & IDSucursal & "'  AND ENVIADO = 1  limit 1;") Then
                ShowMessage.ShowMsg("EL INVENTARIO FISICO YA SE HA ENVIADO.", ShowMsgImage.Info)
                Exit Sub
            End If

            'Validar que no haya pendientes
            'Ventas internas
            If venta.pendientesCargarVentaInterna() Then
                ShowMessage.ShowMsg("HAY FOLIOS PENDIENTES DE CARGAR, " & Chr(13) + Chr(10) & "VE AL MENÚ PRINCIPAL OPCIÓN " & Chr(13) + Chr(10) & "COMPRAS -> Folio de Compra de Almacen/Comisariato", ShowMsgImage.Alert)
                Exit Sub
            End If
            'Traspasos
            If venta.pendientesCargarTraspaso() Then
                ShowMessage.ShowMsg("HAY TRASPASOS DE ENTRADA PENDIENTES DE CARGAR", ShowMsgImage.Alert)
                Exit Sub
            End If

            ' Folios waiting for cancellation do not block the count; their ids, joined by
            ' group_concat, are added as a row of gridPendientes.
            If venta.pendientesFoliosCancelar() Then
                Dim folioPendientesCancelar = cnx.DevolverCAMPO(Me.Name, "select group_concat(id_venta) from venta where date(fechaalta)=date(now()) and id_sucursal='" & IDSucursal & "' and status=3; ")
                gridPendientes.Rows.Add("FOLIOS PENDIENTES DE CANCELAR POR EL COORDINADOR: " & folioPendientesCancelar & " ")
            End If

            tablaPlataformas = venta.ventasplataformas

            ' Builds one line per platform in the form PLATAFORMA: VENTAS, separated by CR LF, for
            ' the confirmation message.
            If tablaPlataformas.Rows.Count > 0 Then

                For i As Integer = 0 To tablaPlataformas.Rows.Count - 1
                    If mensajeDePlataformas = "" Then
                        mensajeDePlataformas = tablaPlataformas.Rows(i).Item("PLATAFORMA") & ": " & tablaPlataformas.Rows(i).Item("VENTAS")
                    Else
                        mensajeDePlataformas &= Chr(13) & Chr(10) & tablaPlataformas.Rows(i).Item("PLATAFORMA") & ": " & tablaPlataformas.Rows(i).Item("VENTAS")
                    End If
                Next

                If ShowMessage.ShowMsg("LAS VENTAS CAPTURADAS DE PLATAFORMA SON:" & Chr(13) + Chr(10) & mensajeDePlataformas & Chr(13) + Chr(10) & "¿ESTÁ SGURO QUE SON TODAS?", "", ShowMsgButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    ' If the supervisor ids stay 0 in this branch, the handler stops without a
                    ' message.
                    cnx.permisoCoordinador()

                    ' Approval needs both supervisor ids non-zero. With LECTOR_HUELLA set to 1 the
                    ' coordinator's fingerprint must also validate, and otherwise the permission
                    ' alone is enough.
                    If IDUsuarioSupervisor <> 0 And IDUsuarioSupervisorSuc <> 0 Then
                        If cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;") Then
                            Dim checacoordiandor As New ClassHuella
                            If Not checacoordiandor.validarHuella(IDUsuarioSupervisor, IDUsuarioSupervisorSuc) Then
                                Exit Sub
                            End If
                        Else
                            'Sin proceso
                        End If
                    Else
                        Exit Sub
                    End If


                Else
                    ShowMessage.ShowMsg("REGISTRE SUS VENTAS DE PLATAFORMA PENDIENTES...", ShowMsgImage.Alert)
                    Exit Sub
                End If
            Else
                ' With no platform sales recorded, the user must still confirm and pass the same
                ' coordinator approval.
                If ShowMessage.ShowMsg("NO HAY VENTAS DE PLATAFORMA REGISTRADAS" & Chr(13) + Chr(10) & "¿ESTÁ SGURO QUE NO HAY PENDIENTES DE REGISTRAR?", "", ShowMsgButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    cnx.permisoCoordinador()

                    If IDUsuarioSupervisor <> 0 And IDUsuarioSupervisorSuc <> 0 Then
                        If cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;") Then
                            Dim checacoordiandor As New ClassHuella
                            If Not checacoordiandor.validarHuella(IDUsuarioSupervisor, IDUsuarioSupervisorSuc) Then
                                Exit Sub
                            End If
                        Else
                            'Sin proceso
                        End If
                    Else
                        Exit Sub
                    End If


                Else
                    ShowMessage.ShowMsg("REGISTRE SUS VENTAS DE PLATAFORMA PENDIENTES...", ShowMsgImage.Alert)
                    Exit Sub
                End If
            End If

            ' A day that already has waste recorded opens the dialog directly. Without it, the
            ' user confirms and the coordinator approves, which can be a second approval after the
            ' platform one.
            hayMerma = ValidarEnvioMerma()
            If hayMerma = False Then
                If ShowMessage.ShowMsg("No se ha capturado la Merma del Dia. ¿Desea Continuar?", "", ShowMsgButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    cnx.permisoCoordinador()

                    ' When the supervisor ids are 0 here, no dialog opens and the handler ends
                    ' without a message.
                    If IDUsuarioSupervisor <> 0 And IDUsuarioSupervisorSuc <> 0 Then
                        If cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;") Then
                            Dim checacoordiandor As New ClassHuella
                            If Not checacoordiandor.validarHuella(IDUsuarioSupervisor, IDUsuarioSupervisorSuc) Then
                                Exit Sub
                            End If
                            FormMovimientoInventarioSalida.ShowDialog()

                        Else
                            FormMovimientoInventarioSalida.ShowDialog()
                        End If
                    End If
                Else
                    Exit Sub
                End If
            Else
                FormMovimientoInventarioSalida.ShowDialog()

            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "SalidasDeInventarioToolStripMenuItem_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Any inventory movement of type 10 dated today for this branch counts.
    ''' </summary>
    Function ValidarEnvioMerma()
        ' Declared with no As clause, the function returns its Boolean as Object, which the caller
        ' assigns to the Boolean hayMerma.
        If cnx.devolverRegistro(Me.Name, "SELECT * FROM inventariomovimiento WHERE id_tipomovimientoinventario = 10 AND date(fechaalta) = date(now()) AND id_sucursal='" & IDSucursal & "';") Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region

End Class
