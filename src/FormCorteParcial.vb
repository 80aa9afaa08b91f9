Imports System.Data
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports Gma.QrCodeNet.Encoding.Windows.Render
Imports System.Drawing.Printing
Imports System.Threading
Imports System.Net.Dns

Public Class FormCorteParcial

    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim venta As New ClassVenta
    ''' <summary>
    ''' Used only when the LECTOR_HUELLA setting is 1, to check the fingerprint of the supervisor
    ''' who authorized the close.
    ''' </summary>
    Dim huella As New ClassHuella
    ''' <summary>
    ''' Sends the surplus or shortage text to the prDireccion and prGerencia recipients, and only
    ''' for the main (non NOTEBAJES) difference.
    ''' </summary>
    Dim telegram As New ClassTelegram
    ''' <summary>
    ''' Used once, after a successful close, to run CIERRE_LOTE on the pin pad when the USA PINPAD
    ''' setting is "1".
    ''' </summary>
    Dim banorte As New ClassPinPadBanorte

    ''' <summary>
    ''' Reassigned in dgvDenominaciones_EditingControlShowing whenever a cell enters edit mode, so
    ''' the WithEvents KeyPress handler follows the editing textbox currently in use.
    ''' </summary>
    Private WithEvents cellTextBox As DataGridViewTextBoxEditingControl
    ''' <summary>
    ''' Confirmation phrase loaded by inicioUltimoRetiro; btnRetiro_Click compares the typed text
    ''' against its trimmed upper-case form.
    ''' </summary>
    Dim respuestabd As String
    ''' <summary>
    ''' Fixed when the form is shown: 0 when no ULTIMORETIRO audit row exists for this turn today,
    ''' otherwise 1; only 0 lets btnAceptarPuntero_Click run the diferenciaRetiros check and write
    ''' the attempt audit row.
    ''' </summary>
    Dim intentos As Integer
    ''' <summary>
    ''' Counted drawer total of the main pass, set in btnAceptarPuntero_Click and saved by
    ''' guardarPuntero as puntero.TOTAL.
    ''' </summary>
    Dim totalPuntero As Decimal = 0
    ''' <summary>
    ''' Counted total of the NOTEBAJES pass; btnAceptarPuntero_Click subtracts punteroNTB from it to
    ''' get the NOTEBAJES withdrawal.
    ''' </summary>
    Dim totalPunteroNTB As Decimal = 0
    ''' <summary>
    ''' Holds the setting as text; where it is passed as a Boolean, VB converts "1" to True and "0"
    ''' to False.
    ''' </summary>
    Dim usaNoTeBajes As String
    ''' <summary>
    ''' Points to the DataTable that was bound to the grid when the main pass was accepted. Because
    ''' mostrarPanelDenominaciones builds a new table on each call, this reference keeps the main
    ''' counts after the grid is rebound for the NOTEBAJES pass. Its columns are id_denominacion,
    ''' DENOMINACION and CANTIDAD.
    ''' </summary>
    Dim denominacionesMos As New DataTable
    ''' <summary>
    ''' Same as denominacionesMos, for the NOTEBAJES pass; guardarPuntero writes its rows with
    ''' NOTEBAJES = 1.
    ''' </summary>
    Dim denominacionesNTB As New DataTable

    ''' <summary>
    ''' Performs the close after the phrase matches. It records the final withdrawal first, reads
    ''' the turn totals, writes surplus or shortage rows, marks the turn finished, stores the count,
    ''' logs events, and runs the pin pad batch close. The queries use the global caja and turn ids,
    ''' and fecha must be a MySQL date string, because it is compared with date(fechaalta).
    ''' </summary>
    Private Sub corteParcial(ByVal idCajaCorte As Integer, ByVal idCajaSucCorte As Integer, fecha As String, Optional ByVal usaNnoTeBajes As Boolean = False)
        Dim mensaje_error = ""
        Dim datos As String
        Dim retiro As Decimal
        Dim gastos As Decimal
        Dim dif As Decimal
        Dim TotalSistema As Decimal
        Dim retiroNoTeBajes As Decimal
        Dim gastosNoTeBajes As Decimal
        Dim difNoTeBajes As Decimal
        Dim TotalSistemaNoTeBajes As Decimal
        Dim activadoPinPad As String = ""
        Dim llaveAbierta As String = ""
        Dim ambientePinPad As String = ""
        Dim ds As New DataSetTicketVenta.dtRespuestaPinpadDataTable
        Dim aceptacion As String
        Dim tipo As Integer
        Dim motivo As Integer
        Try
            ' Answering No takes the Else branch, which logs a cancelled event and shows the save
            ' button again so the close can be retried.
            If ShowMsg("SE HARÁ CORTE DE CAJA DEL DÍA " & ModuloVariablesGlobales.fecha & ", ¿DESEA CONTINUAR? ", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then

                ' The withdrawal is inserted before the totals query so that this last type 1
                ' movement is included in the retiros sum. If guardarRetiro rethrows, Catch
                ' handles it and none of the rows below are written.
                Call guardarRetiro()
                If usaNnoTeBajes Then Call guardarRetiro(True)
                ShowMsg("SE REGISTRÓ EL ÚLTIMO RETIRO CORRECTAMENTE.", ShowMsgImage.Info)
                ' Starts FormPrincipal's bgwEspera. The quitarSplashEspera calls on the success
                ' path and in Catch are its counterparts.
                FormPrincipal.bgwEspera.RunWorkerAsync()
                Dim reader As MySqlDataReader = cnx.consulta("select @retiros := ifnull((select if(sum(cm.cantidad) is null,0,sum(cm.cantidad)) from cajamovimiento cm where cm.id_caja = c.id_caja and cm.id_cajasucursal = c.id_sucursal and cm.status=1 and cm.id_sucursal = c.id_sucursal and cm.id_tipoventa =1 and id_tipomovimientocaja IN (1,5) and date(cm.fechaalta)='" & fecha & "' and cm.id_cajaturno='" & ID_TURNO & "' and cm.id_cajaturnosucursal='" & ID_TURNOSUCURSAL & "'),0) as retiros, @gastos := ifnull((select if(sum(cm.cantidad) is null,0,sum(cm.cantidad)) from cajamovimiento cm where cm.id_caja = c.id_caja and cm.id_cajasucursal = c.id_sucursal and cm.status=1 and cm.id_sucursal = c.id_sucursal and cm.id_tipoventa =1 and id_tipomovimientocaja=5 and date(cm.fechaalta)='" & fecha & "' and cm.id_cajaturno='" & ID_TURNO & "' and cm.id_cajaturnosucursal='" & ID_TURNOSUCURSAL & "'),0) as gastos, @mostrador := ifnull((SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fecha & "' AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.NOTEBAJES = 0 AND v.id_tipoventa=1 AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL= c.id_sucursal AND v.todopagado=0 and vdp.id_tipopagoventa=1 and v.id_cajaturno='" & ID_TURNO & "' and v.id_cajaturnosucursal='" & ID_TURNOSUCURSAL & "'),0) as mostrador, @Diferencia := (ifnull(@retiros,0)) - ifnull(@mostrador,0) as diferencia from caja c inner join cajaturno t on (t.id_caja=c.id_caja and t.id_cajasucursal=c.id_sucursal) where c.status = 1 And c.corte = 0 and c.id_caja='" & IDCaja & "' and c.id_sucursal='" & IDCajaSuc & "' and t.id_cajaturno='" & ID_TURNO & "' and t.id_sucursal='" & ID_TURNOSUCURSAL & "';")
                If reader.HasRows Then
                    ' With several rows the last one wins. With none, the four Decimals stay 0, so
                    ' dif is 0 and no surplus or shortage row is written.
                    While reader.Read
                        retiro = reader.GetValue(0)
                        gastos = reader.GetValue(1)
                        TotalSistema = reader.GetValue(2)
                        dif = reader.GetValue(3)
                    End While
                End If
                reader.Close()
                ' Each reader is closed and Desconecta is called before the next consulta, the
                ' same pattern used after every reader in this form.
                cnx.Desconecta()
                If usaNnoTeBajes Then
                    ' Same query for the NOTEBAJES side: movements with id_tipoventa 8 (what
                    ' guardarRetiro(True) inserts) and sales with NOTEBAJES = 1.
                    Dim reader2 As MySqlDataReader = cnx.consulta("select @retiros := ifnull((select if(sum(cm.cantidad) is null,0,sum(cm.cantidad)) from cajamovimiento cm where cm.id_caja = c.id_caja and cm.id_cajasucursal = c.id_sucursal and cm.status=1 and cm.id_sucursal = c.id_sucursal and cm.id_tipoventa =8 and id_tipomovimientocaja IN (1,5) and date(cm.fechaalta)='" & fecha & "' and cm.id_cajaturno='" & ID_TURNO & "' and cm.id_cajaturnosucursal='" & ID_TURNOSUCURSAL & "'),0) as retiros, @gastos := ifnull((select if(sum(cm.cantidad) is null,0,sum(cm.cantidad)) from cajamovimiento cm where cm.id_caja = c.id_caja and cm.id_cajasucursal = c.id_sucursal and cm.status=1 and cm.id_sucursal = c.id_sucursal and cm.id_tipoventa =8 and id_tipomovimientocaja=5 and date(cm.fechaalta)='" & fecha & "' and cm.id_cajaturno='" & ID_TURNO & "' and cm.id_cajaturnosucursal='" & ID_TURNOSUCURSAL & "'),0) as gastos, @mostrador := ifnull((SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fecha & "' AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.NOTEBAJES = 1 AND v.id_tipoventa=1 AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL= c.id_sucursal AND v.todopagado=0 and vdp.id_tipopagoventa=1 and v.id_cajaturno='" & ID_TURNO & "' and v.id_cajaturnosucursal='" & ID_TURNOSUCURSAL & "'),0) as mostrador, @Diferencia := (ifnull(@retiros,0)) - ifnull(@mostrador,0) as diferencia from caja c inner join cajaturno t on (t.id_caja=c.id_caja and t.id_cajasucursal=c.id_sucursal) where c.status = 1 And c.corte = 0 and c.id_caja='" & IDCaja & "' and c.id_sucursal='" & IDCajaSuc & "' and t.id_cajaturno='" & ID_TURNO & "' and t.id_sucursal='" & ID_TURNOSUCURSAL & "';")
                    If reader2.HasRows Then
                        While reader2.Read
                            retiroNoTeBajes = reader2.GetValue(0)
                            gastosNoTeBajes = reader2.GetValue(1)
                            TotalSistemaNoTeBajes = reader2.GetValue(2)
                            difNoTeBajes = reader2.GetValue(3)
                        End While
                    End If
                    reader2.Close()
                    cnx.Desconecta()
                    ' This textbox is visible only when the Shown handler found the setting equal
                    ' to "1".
                    txtDiferenciaNTB.Text = Format(difNoTeBajes, "#0.00")
                End If

                ' Replaces the grid total from calculargasto with the type 5 sum read from the
                ' database.
                txtTotalGasto.Text = gastos
                txtDiferenciaM.Text = Format(dif, "#0.00")

                ' A positive dif means more was withdrawn than cash was sold, and it is stored as
                ' a surplus row (sobrante=1, cobrado=1). A negative dif is stored as a shortage
                ' with a positive amount. For example, 35.50 gives a surplus of 35.50, -120 gives
                ' a faltante of 120, and 0 writes nothing.
                If dif > 0 Then
                    cnx.manipuladorDatos("insert into faltante set id_sucursal='" & IDSucursal & "', cantidad='" & dif & "', id_usuario='" & Trim(lbIDusuario.Text) & "', id_usuariosucursal='" & Trim(lbIDusuariosucursal.Text) & "', id_sucursalfaltante='" & IDSucursal & "', observacionfaltante='SOBRANTE DE CORTE DE CAJA',fechafaltante=now(), cobrado=1,fechaalta=now(),status=1,sobrante=1;", False)
                    Dim sobrante = "SOBRANTE DE CORTE DE CAJA POR $" & dif & "."
                    ' The same text goes to both recipients. NOTEBAJES differences further down
                    ' get faltante rows but no message and no event.
                    telegram.configuraMensaje(telegram.prDireccion, "", sobrante)
                    telegram.configuraMensaje(telegram.prGerencia, "", sobrante)

                    ' Three lookups keyed by the form name: the acceptance criterion, the event
                    ' type, and the first column of sucesos_motivos for that type. tipo must be
                    ' read before motivo because motivo's query embeds it. The same trio is
                    ' repeated before each GuardarSuceso in this method.
                    aceptacion = cnx.DevolverCAMPO(Me.Name, "Select id_criterioaceptacion From tipo_suceso Where clave = '" & Me.Name & "' And sistema = 'SISTEMA PUNTO DE VENTA'")
                    tipo = cnx.DevolverCAMPO(Me.Name, "Select id_tiposuceso From tipo_suceso Where clave = '" & Me.Name & "' And sistema = 'SISTEMA PUNTO DE VENTA'")
                    motivo = cnx.DevolverCAMPO(Me.Name, "select id_motivo as ID, motivo as descripcion From sucesos_motivos where id_tiposuceso = " & tipo)
                    cnx.GuardarSuceso(IDSucursal, "PUNTO DE VENTA", Me.Name, "CORTE DE CAJA PARCIAL", aceptacion, motivo, "SOBRANTE DE CORTE DE CAJA POR: " & dif, Trim(lbIDusuario.Text), Trim(lbIDusuariosucursal.Text), 0)

                ElseIf dif < 0 Then
                    ' The amount is negated so the stored shortage is positive. Unlike the surplus
                    ' insert, this one sets tipofaltante=1, cobrado=0 and sobrante=0, and passes
                    ' True.
                    Dim modificarInt = cnx.manipuladorDatos("insert into faltante set id_sucursal='" & IDSucursal & "', cantidad='" & dif * -1 & "', id_usuario='" & Trim(lbIDusuario.Text) & "', id_usuariosucursal='" & Trim(lbIDusuariosucursal.Text) & "', id_sucursalfaltante='" & IDSucursal & "', observacionfaltante='FALTANTE DE CORTE CAJA',tipofaltante=1, fechafaltante=now(), cobrado=0,fechaalta=now(),status=1,sobrante=0;", True)
                    Dim faltante = "FALTANTE DE CORTE CAJA POR $" & dif * -1 & "."
                    telegram.configuraMensaje(telegram.prDireccion, "", faltante)
                    telegram.configuraMensaje(telegram.prGerencia, "", faltante)

                    aceptacion = cnx.DevolverCAMPO(Me.Name, "Select id_criterioaceptacion From tipo_suceso Where clave = '" & Me.Name & "' And sistema = 'SISTEMA PUNTO DE VENTA'")
                    tipo = cnx.DevolverCAMPO(Me.Name, "Select id_tiposuceso From tipo_suceso Where clave = '" & Me.Name & "' And sistema = 'SISTEMA PUNTO DE VENTA'")
                    motivo = cnx.DevolverCAMPO(Me.Name, "select id_motivo as ID, motivo as descripcion From sucesos_motivos where id_tiposuceso = " & tipo)
                    cnx.GuardarSuceso(IDSucursal, "PUNTO DE VENTA", Me.Name, "CORTE DE CAJA PARCIAL", aceptacion, motivo, "FALTANTE DE CORTE DE CAJA POR: " & dif, Trim(lbIDusuario.Text), Trim(lbIDusuariosucursal.Text), 0)
                End If

                If usaNnoTeBajes Then
                    ' NOTEBAJES surplus and shortage follow the same sign rule as above, with
                    ' their own observation texts.
                    If difNoTeBajes > 0 Then
                        cnx.manipuladorDatos("insert into faltante set id_sucursal='" & IDSucursal & "', cantidad='" & difNoTeBajes & "', id_usuario='" & Trim(lbIDusuario.Text) & "', id_usuariosucursal='" & Trim(lbIDusuariosucursal.Text) & "', id_sucursalfaltante='" & IDSucursal & "', observacionfaltante='SOBRANTE DE CORTE DE CAJA NO TE BAJES',fechafaltante=now(), cobrado=1,fechaalta=now(),status=1,sobrante=1;", False)
                    ElseIf difNoTeBajes < 0 Then
                        Dim modificarInt = cnx.manipuladorDatos("insert into faltante set id_sucursal='" & IDSucursal & "', cantidad='" & difNoTeBajes * -1 & "', id_usuario='" & Trim(lbIDusuario.Text) & "', id_usuariosucursal='" & Trim(lbIDusuariosucursal.Text) & "', id_sucursalfaltante='" & IDSucursal & "', observacionfaltante='FALTANTE DE CORTE CAJA NO TE BAJES',tipofaltante=1, fechafaltante=now(), cobrado=0,fechaalta=now(),status=1,sobrante=0;", True)
                    End If
                End If

                ' Without NOTEBAJES only the main totals are written; with it, the NTB columns are
                ' filled as well. finturno=1 is what TSGuardar_Click checks to refuse a second
                ' close, and the Shown handler filters on finturno=0. The operation number is
                ' escaped before it is embedded.
                If Not usaNnoTeBajes Then
                    cnx.manipuladorDatos("update cajaturno set totalretiros='" & retiro & "', totalsistema='" & TotalSistema & "', diferencia='" & dif & "', finturno=1, horafinturno=now(), actualizacion=now(), id_sucursalactualiza='" & IDSucursal & "', OPERACION_TERMINAL =  '" & MySqlHelper.EscapeString(txtOperacion.Text) & "' where id_cajaturno='" & ID_TURNO & "' and id_sucursal='" & ID_TURNOSUCURSAL & "' and status=1;", False)
                Else

                    cnx.manipuladorDatos("update cajaturno set totalretiros='" & retiro & "', totalretirosNTB='" & retiroNoTeBajes & "', totalsistema='" & TotalSistema & "', totalsistemaNTB='" & TotalSistemaNoTeBajes & "', diferencia='" & dif & "', diferenciaNTB='" & difNoTeBajes & "', finturno=1, horafinturno=now(), actualizacion=now(), id_sucursalactualiza='" & IDSucursal & "', OPERACION_TERMINAL =  '" & MySqlHelper.EscapeString(txtOperacion.Text) & "' where id_cajaturno='" & ID_TURNO & "' and id_sucursal='" & ID_TURNOSUCURSAL & "' and status=1;", False)
                End If
                ' The audit text names the cashier shown in txtUmostrador.
                cnx.manipuladorDatos("insert into auditoria set id_sucursal='" & IDSucursal & "', ventana='CORTEPARCIAL', id_usuario='" & IDUsuario & "', id_usuariosucursal='" & IDUsuarioSuc & "', sistema='PUNTO DE VENTA', movimiento='CORTE PARCIAL A " & MySqlHelper.EscapeString(Trim(txtUmostrador.Text)) & "' ,fechaalta=now(),status=1;", False)
                ' Runs after the turn update. It needs the denomination tables that
                ' btnAceptarPuntero_Click stored, and saves only the main counted total in the
                ' header.
                Call guardarPuntero(ID_TURNO, usaNnoTeBajes)
                lbMensaje.Text = "SE HA REALIZADO CON ÉXITO EL CORTE DE CAJA."


                ' Logs the successful close as an event, using the same lookup trio as above.
                aceptacion = cnx.DevolverCAMPO(Me.Name, "Select id_criterioaceptacion From tipo_suceso Where clave = '" & Me.Name & "' And sistema = 'SISTEMA PUNTO DE VENTA'")
                tipo = cnx.DevolverCAMPO(Me.Name, "Select id_tiposuceso From tipo_suceso Where clave = '" & Me.Name & "' And sistema = 'SISTEMA PUNTO DE VENTA'")
                motivo = cnx.DevolverCAMPO(Me.Name, "select id_motivo as ID, motivo as descripcion From sucesos_motivos where id_tiposuceso = " & tipo)
                cnx.GuardarSuceso(IDSucursal, "PUNTO DE VENTA", Me.Name, "CORTE DE CAJA PARCIAL", aceptacion, motivo, "CORTE DE CAJA PARCIAL REALIZADO", Trim(lbIDusuario.Text), Trim(lbIDusuariosucursal.Text), 0)

                ' salir restores the panels. Sleep then blocks the UI thread for two seconds
                ' before the result messages appear.
                Call salir()
                funciones.quitarSplashEspera()
                Thread.Sleep(2000)

                ' Shortage messages show the amount negated, so -120 is shown as 120.
                If dif < 0 Then
                    ShowMsg("SE REGISTRÓ UN FALTANTE A: " & vbNewLine & Trim(txtUmostrador.Text) & vbNewLine & "POR LA CANTIDAD DE $ " & dif * -1, ShowMsgImage.Info)
                End If
                If usaNnoTeBajes AndAlso difNoTeBajes < 0 Then ShowMsg("SE REGISTRÓ UN FALTANTE DE NO TE BAJES A: " & vbNewLine & Trim(txtUmostrador.Text) & vbNewLine & "POR LA CANTIDAD DE $ " & difNoTeBajes * -1, ShowMsgImage.Info)
                ShowMsg("SE HA REALIZADO CON ÉXITO EL CORTE DE CAJA," & vbNewLine & "A CONTINUACIÓN SE REALIZARÁ EL CORTE DE LA TERMINAL " & vbNewLine & "QUE PASES UN EXCELENTE DÍA.", ShowMsgImage.Info)

                ' The batch close runs only when USA PINPAD equals "1". AMBIENTE PINPAD "0"
                ' selects "AUT", and any other value, including empty, selects "PRD". The returned
                ' table is passed to LogPinPad.
                activadoPinPad = cnx.DevolverCAMPO("ClassVenta", "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'USA PINPAD';")
                If activadoPinPad = "1" Then
                    ambientePinPad = cnx.DevolverCAMPO("ClassPinPadBanorte", "SELECT VALOR FROM CONFIGURACIONESAUDITORIA WHERE CONFIGURACION = 'AMBIENTE PINPAD';")
                    If ambientePinPad = "0" Then ambientePinPad = "AUT" Else ambientePinPad = "PRD"

                    ds = banorte.fnTransaccion(ambientePinPad, ClassPinPadBanorte.OpcionesBanorte.CIERRE_LOTE.ToString, 0D, "", 0D, "", 0, "", "")

                    cnx.LogPinPad(ds, "0", "FormCorteParcial", "corteParcial")
                End If
                ' The save button stays hidden after success; the finturno check in
                ' TSGuardar_Click would block a second run anyway.
                TSGuardar.Visible = False
            Else
                ' The cancel path logs the event, restores the panels, re-enables and shows the
                ' save button, and saves a screen capture named with the branch, the form name and
                ' the converted date.
                ShowMsg("HAZ DADO CLICK EN LA OPCION ""NO"" " & vbNewLine & "RECUERDA QUE ES NECESARIO REALIZAR TU CORTE DE CAJA " & vbNewLine & "PARA FINALIZAR TU DIA LABORAL.", ShowMsgImage.Critical)
                aceptacion = cnx.DevolverCAMPO(Me.Name, "Select id_criterioaceptacion From tipo_suceso Where clave = '" & Me.Name & "' And sistema = 'SISTEMA PUNTO DE VENTA'")
                tipo = cnx.DevolverCAMPO(Me.Name, "Select id_tiposuceso From tipo_suceso Where clave = '" & Me.Name & "' And sistema = 'SISTEMA PUNTO DE VENTA'")
                motivo = cnx.DevolverCAMPO(Me.Name, "select id_motivo as ID, motivo as descripcion From sucesos_motivos where id_tiposuceso = " & tipo)
                cnx.GuardarSuceso(IDSucursal, "PUNTO DE VENTA", Me.Name, "CORTE DE CAJA PARCIAL", aceptacion, motivo, "PROCESO DE CORTE DE CAJA PARCIAL CANCELADO", Trim(lbIDusuario.Text), Trim(lbIDusuariosucursal.Text), 0)


                lbMensaje.Text = "NO SE HA REALIZADO EL CORTE DE CAJA."
                Call salir()
                TSGuardar.Enabled = True
                TSGuardar.Visible = True
                funciones.imprimirPantalla("C:\Dropbox\" & nombreSuc & "\ERROR_" & Me.Name & "_" & funciones.ConvertirFechaHoraparaLog(ModuloVariablesGlobales.fecha) & ".jpg")
                Exit Sub
            End If

        Catch ex As Exception
            ' On any exception the wait is ended, the message is logged, and an erroneous-close
            ' event is recorded.
            funciones.quitarSplashEspera()
            cnx.Log(ex.Message, Me.Name, "corteParcial")
            aceptacion = cnx.DevolverCAMPO(Me.Name, "Select id_criterioaceptacion From tipo_suceso Where clave = '" & Me.Name & "' And sistema = 'SISTEMA PUNTO DE VENTA'")
            tipo = cnx.DevolverCAMPO(Me.Name, "Select id_tiposuceso From tipo_suceso Where clave = '" & Me.Name & "' And sistema = 'SISTEMA PUNTO DE VENTA'")
            motivo = cnx.DevolverCAMPO(Me.Name, "select id_motivo as ID, motivo as descripcion From sucesos_motivos where id_tiposuceso = " & tipo)
            cnx.GuardarSuceso(IDSucursal, "PUNTO DE VENTA", Me.Name, "CORTE DE CAJA PARCIAL", aceptacion, motivo, "CORTE DE CAJA PARCIAL ERRÓNEO", Trim(lbIDusuario.Text), Trim(lbIDusuariosucursal.Text), 0)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds gridGasto for this turn. It adds today's purchases from suppliers with insumo=0 and
    ''' proveedorsucursal=1 (third column 0), then today's branch expenses (third column id_gasto),
    ''' and totals them with calculargasto. Clearing first keeps repeated calls, such as after
    ''' btnAgregar, from duplicating rows.
    ''' </summary>
    Public Sub consultaGastos()
        Try

            gridGasto.Rows.Clear()
            ' group_concat joins the article names of one purchase, grouped per compra. The join
            ' of the movement id with c.factura ties the purchase to this turn.
            Dim r1 As MySqlDataReader = cnx.consulta("select concat('FOLIO: ',c.folio,' COMPRA DE: ',group_concat(a.nombre)) as descripcion,c.total from compra c inner join compradetalle cd on (cd.id_compra=c.id_compra and cd.id_comprasucursal=c.id_sucursal) inner join articulo a on (a.id_articulo=cd.id_articulo)  inner join cajamovimiento cm on (cm.id_movimientocaja=c.factura and cm.id_sucursal=c.id_sucursal) where c.id_proveedor in (select id_proveedor from proveedor where insumo=0 and proveedorsucursal=1 and status=1) and date(c.fechaalta)=date(now()) and c.status=1 and c.id_sucursal='" & IDSucursal & "' and cm.id_cajaturno='" & ID_TURNO & "' and cm.id_cajaturnosucursal='" & ID_TURNOSUCURSAL & "' group by c.id_compra;")
            If r1.HasRows Then
                While r1.Read
                    gridGasto.Rows.Add(r1.GetValue(0), r1.GetValue(1), 0)
                End While
            End If
            r1.Close()
            cnx.Desconecta()


            Dim r2 As MySqlDataReader = cnx.consulta("select g.observacion,g.gasto,g.id_gasto from gastosucursal g inner join cajamovimiento cm on (cm.id_movimientocaja=g.id_movimientocaja and cm.id_sucursal=g.id_movimientocajasucursal) where date(g.fechaalta)=date(now()) and cm.id_cajaturno='" & ID_TURNO & "' and cm.id_cajaturnosucursal='" & ID_TURNOSUCURSAL & "' and g.status=1 and cm.status=1 and id_sucursalalta='" & IDSucursal & "';")
            If r2.HasRows Then
                While r2.Read
                    gridGasto.Rows.Add(r2.GetValue(0), r2.GetValue(1), r2.GetValue(2))
                End While
            End If
            r2.Close()
            cnx.Desconecta()

            Call calculargasto()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "consultaGastos()")
        End Try
    End Sub

    ''' <summary>
    ''' Adds up the "gasto" column, skipping cells whose text is empty, and writes 0 when the grid
    ''' has no rows. For example, rows of 150 and 80.50 give 230.50.
    ''' </summary>
    Sub calculargasto()
        Try
            Dim total As Decimal = 0
            If gridGasto.Rows.Count > 0 Then
                For Each fila As Object In gridGasto.Rows
                    If fila.Cells("gasto").Value.ToString <> "" Then
                        total = total + fila.Cells("gasto").Value
                    End If
                Next
                txtTotalGasto.Text = total
            Else
                txtTotalGasto.Text = 0
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "Calculargasto()")
        End Try
    End Sub

    ''' <summary>
    ''' Runs the checks in order and returns False at the first that fails; an exception also counts
    ''' as failure. With conMensaje False no message is shown, and the no-expenses question is
    ''' skipped, so an empty expense grid passes.
    ''' </summary>
    Private Function validaciones(ByVal conMensaje As Boolean) As Boolean
        Try

            If (IDCaja = Nothing) Or (IDCajaSuc = Nothing) Then
                If conMensaje Then ShowMsg("SURGIÓ UN PROBLEMA INTÉNTELO DE NUEVO", ShowMsgImage.Alert)
                Return False
            End If
            If (ID_TURNO = Nothing) Or (ID_TURNOSUCURSAL = Nothing) Then
                If conMensaje Then ShowMsg("NO HAY TURNO ABIERTO, VUELVA INTENTARLO POR FAVOR", ShowMsgImage.Alert)
                Return False
            End If

            ' Ventas pending cancellation and TIEMPO rows with BOLSA = 0 for this branch each
            ' block the close.
            If venta.pendientesFoliosCancelar() Then
                If conMensaje Then ShowMsg("HAY VENTAS PENDIENTES DE CANCELAR POR EL COORDINADOR.", ShowMsgImage.Alert)
                Return False
            End If
            If cnx.devolverRegistro(Me.Name, "SELECT * FROM TIEMPO WHERE STATUS=1 AND ID_SUCURSAL='" & IDSucursal & "'  AND BOLSA = 0 LIMIT 1;") Then
                If conMensaje Then ShowMsg("HAY PEDIDOS EN STEAMER QUE NO SE HA DADO BOLSA", ShowMsgImage.Alert)
                Return False

            End If
            ' The check uses And, so it blocks only when both hidden user labels are empty.
            If Trim(lbIDusuario.Text) = "" And Trim(lbIDusuariosucursal.Text) = "" Then
                btnUMostrador.Focus()
                If conMensaje Then ShowMsg("SELECCIONE EL USUARIO RESPONSABLE EN CAJA, POR FAVOR", ShowMsgImage.Alert)
                Return False
            End If

            ' An empty expense grid does not block the close; the cashier is only asked, and the
            ' default button is Yes.
            If gridGasto.RowCount <= 0 Then
                If conMensaje Then
                    If ShowMsg("NO SE HAN REGISTRADO GASTOS, ¿DESEA CONTINUAR?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.No Then
                        Return False
                    End If
                End If
            End If

            Return True
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "validaciones()")
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Prepares the form: clears the results, shows the NOTEBAJES difference only when the setting
    ''' is "1", and loads the open turn. The cashier, expenses and phrase are loaded only when that
    ''' turn exists.
    ''' </summary>
    Private Sub FormCorteParcial_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Dim fechaTurno As String = ""
        Try
            txtDiferenciaM.Text = ""
            txtTotalGasto.Text = "0.00"
            lbMensaje.Text = ""

            usaNoTeBajes = cnx.DevolverCAMPO(Me.Name, "select valor from configuracionesauditoria where configuracion like 'VENTAS NO TE BAJES';")

            If usaNoTeBajes = "1" Then
                lblDiferenciaNTB.Visible = True
                txtDiferenciaNTB.Visible = True
            Else
                lblDiferenciaNTB.Visible = False
                txtDiferenciaNTB.Visible = False
            End If

            ' lbFecha is filled only for this turn if it was opened today and still has
            ' finturno=0. Otherwise it is empty and the save button is hidden, so a turn from
            ' another day or one already closed cannot be cut here. btnRetiro_Click later converts
            ' this text into corteParcial's fecha.
            lbFecha.Text = cnx.DevolverCAMPO(Me.Name, "select fechaalta from cajaturno where status=1 and date(fechaalta)=date(now()) and id_cajaturno='" & ID_TURNO & "' and id_sucursal='" & ID_TURNOSUCURSAL & "' and finturno=0; ")
            fechaTurno = funciones.ConvertirFechaHoraaMysql(lbFecha.Text)
            If Trim(fechaTurno).Length > 0 Then
                TSGuardar.Visible = True
                ' Takes the cashier from the turn row; DBNull values leave the fields empty.
                Dim con10 As MySqlDataReader = cnx.consulta("select c.id_usuario,c.id_usuariosucursal, concat(nombre,' ',ifnull(u.apellido,'')) as usuario from cajaturno c inner join usuario u on (u.id_usuario=c.id_usuario and u.id_sucursal=c.id_usuariosucursal) where date(c.fechaalta)=date(now()) and c.id_sucursal='" & IDSucursal & "' and c.id_cajaturno='" & ID_TURNO & "' and c.id_sucursal='" & ID_TURNOSUCURSAL & "' and c.status=1 and c.finturno=0;")
                If con10.HasRows Then
                    While con10.Read
                        If con10.GetValue(0) IsNot System.DBNull.Value Then lbIDusuario.Text = con10.GetValue(0) Else lbIDusuario.Text = ""
                        If con10.GetValue(1) IsNot System.DBNull.Value Then lbIDusuariosucursal.Text = con10.GetValue(1) Else lbIDusuariosucursal.Text = ""
                        If con10.GetValue(2) IsNot System.DBNull.Value Then txtUmostrador.Text = con10.GetValue(2) Else txtUmostrador.Text = ""
                    End While
                End If
                con10.Close()
                cnx.Desconecta()

                Call consultaGastos()
                Call inicioUltimoRetiro()
            Else
                TSGuardar.Visible = False
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "FormCorteParcial_Shown")
        End Try
    End Sub

    ''' <summary>
    ''' Esc closes the form. F9 acts like the save button only while that button is enabled and
    ''' visible, so the keyboard cannot start the flow while it is hidden during processing or after
    ''' success.
    ''' </summary>
    Private Sub FormCorteParcial_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call TSSalir_Click(sender, e)
        End If

        If e.KeyCode = Keys.F9 Then
            If TSGuardar.Enabled = True And TSGuardar.Visible = True Then
                Call TSGuardar_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the counting panel with a fresh table of active denominations and an integer CANTIDAD
    ''' column that defaults to 0. The label text set here is the mode flag: btnAceptarPuntero_Click
    ''' compares the exact main-pass text, and any other text means the NOTEBAJES pass. The main
    ''' panel is disabled while counting.
    ''' </summary>
    Private Sub mostrarPanelDenominaciones(Optional ByVal notebajes As Boolean = False)
        Dim columnaPuntero As DataColumn
        Dim dtDenominacion As DataTable
        Dim SQL As String = ""

        Try
            dtDenominacion = New DataTable
            columnaPuntero = New DataColumn

            If notebajes = False Then
                lblDenominaciones.Text = "Capture su final físico:"
            Else
                lblDenominaciones.Text = "Capture su final físico de NO TE BAJES:"
            End If

            pnlPrincipal.Enabled = False
            SQL = "SELECT id_denominacion, denominacion AS DENOMINACION FROM denominaciones WHERE status = 1;"
            dtDenominacion = cnx.DataTable(SQL)
            If dtDenominacion.Rows.Count > 0 Then

                With columnaPuntero
                    .ColumnName = "CANTIDAD"
                    .DataType = GetType(Integer)
                    .DefaultValue = 0
                End With

                dtDenominacion.Columns.Add(columnaPuntero)

                dgvDenominaciones.DataSource = dtDenominacion

                ' Column 0 (id) is hidden, column 1 (value) is read-only, and column 2 takes up to
                ' 4 characters; with the digits-only KeyPress filter, counts run from 0 to 9999.
                dgvDenominaciones.Columns(0).ReadOnly = True
                dgvDenominaciones.Columns(0).Visible = False
                dgvDenominaciones.Columns(1).ReadOnly = True
                CType(dgvDenominaciones.Columns(2), DataGridViewTextBoxColumn).MaxInputLength = 4
                funciones.CambiarColorGrid(dgvDenominaciones)
                ' Centers the panel on the form. For example, a form 670 wide and a panel 400 wide
                ' give x = 135.
                pnlPuntero.Location = New Point((Me.Width - pnlPuntero.Width) / 2, (Me.Height - pnlPuntero.Height) / 2)
                pnlPuntero.Enabled = True
                pnlPuntero.BringToFront()
                pnlPuntero.Visible = True
                txtTotalPuntero.Text = "0.00"

                dgvDenominaciones.ClearSelection()
                ' Starts editing the first CANTIDAD cell with its text selected, so the first
                ' digit typed replaces the 0.
                dgvDenominaciones.CurrentCell = dgvDenominaciones("CANTIDAD", 0)
                dgvDenominaciones.BeginEdit(True)
            Else
                ShowMsg("NO EXISTEN DENOMINACIONES", ShowMsgImage.Critical)
                Exit Sub
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "mostrarPanelDenominaciones")
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the counted total after each edit. A DBNull in the edited cell becomes 0, and
    ''' each numeric count is multiplied by its denomination. For example, 3 of 500, 4 of 200 and 10
    ''' of 1 give "2310.00".
    ''' </summary>
    Private Sub sumarTotalPuntero()
        Dim indiceColumna As Integer = 0
        Dim indiceFila As Integer = 0
        Dim total As Decimal = 0

        Try
            indiceColumna = dgvDenominaciones.CurrentCell.ColumnIndex
            indiceFila = dgvDenominaciones.CurrentCell.RowIndex

            If IsDBNull(dgvDenominaciones.Item(indiceColumna, indiceFila).Value) Then
                dgvDenominaciones.Item(indiceColumna, indiceFila).Value = 0
            End If

            For Each fila In dgvDenominaciones.Rows
                If IsNumeric(fila.Cells(2).value) Then
                    total = total + (fila.Cells(2).value * fila.Cells(1).value)
                End If
            Next

            txtTotalPuntero.Text = Format(total, "###0.00")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "sumarTotalPuntero")
        End Try
    End Sub

    ''' <summary>
    ''' Writes one puntero header for the turn with totalPuntero. The value returned with True is
    ''' used as ID_PUNTERO for the detail rows. Without NOTEBAJES the details omit that column; with
    ''' it, main rows get NOTEBAJES = 0 and NTB rows get 1. fila(0) is the denomination id and
    ''' fila(2) the count. Errors are only logged, so the close goes on.
    ''' </summary>
    Private Sub guardarPuntero(ByVal id_cajaturno As String, Optional ByVal usaNnoTeBajes As Boolean = False)
        Dim SQL As String = ""
        Dim id_punteroInsert As String = ""
        Dim l As Integer = 0

        Try
            SQL = "INSERT INTO puntero SET ID_CAJATURNO='" & id_cajaturno & "'," & vbNewLine &
              "ID_SUCURSAL='" & IDSucursal & "'," & vbNewLine &
              "ID_USUARIO='" & IDUsuario & "'," & vbNewLine &
              "TOTAL='" & totalPuntero & "'," & vbNewLine &
              "FECHAALTA=now();"
            id_punteroInsert = cnx.manipuladorDatos(SQL, True)

            If Not usaNnoTeBajes Then
                For Each fila In denominacionesMos.Rows
                    SQL = "INSERT INTO punterodetalle SET ID_PUNTERO='" & id_punteroInsert & "'," & vbNewLine &
                          "ID_SUCURSAL='" & IDSucursal & "'," & vbNewLine &
                          "ID_DENOMINACION='" & fila(0) & "'," & vbNewLine &
                          "CANTIDAD='" & fila(2) & "'," & vbNewLine &
                          "FECHAALTA=now();"
                    cnx.manipuladorDatos(SQL, False)
                Next
            Else
                For Each fila In denominacionesMos.Rows
                    SQL = "INSERT INTO punterodetalle SET ID_PUNTERO='" & id_punteroInsert & "'," & vbNewLine &
                          "ID_SUCURSAL='" & IDSucursal & "'," & vbNewLine &
                          "ID_DENOMINACION='" & fila(0) & "'," & vbNewLine &
                          "CANTIDAD='" & fila(2) & "'," & vbNewLine &
                          "FECHAALTA=now(), " & vbNewLine &
                          "NOTEBAJES = 0; "
                    cnx.manipuladorDatos(SQL, False)
                Next

                For Each fila In denominacionesNTB.Rows
                    SQL = "INSERT INTO punterodetalle SET ID_PUNTERO='" & id_punteroInsert & "'," & vbNewLine &
                          "ID_SUCURSAL='" & IDSucursal & "'," & vbNewLine &
                          "ID_DENOMINACION='" & fila(0) & "'," & vbNewLine &
                          "CANTIDAD='" & fila(2) & "'," & vbNewLine &
                          "FECHAALTA=now(), " & vbNewLine &
                          "NOTEBAJES = 1;"
                    cnx.manipuladorDatos(SQL, False)
                Next
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "guardarPuntero")
        End Try
    End Sub

    ''' <summary>
    ''' Filters keys only in the count column. Anything other than digits and control keys such as
    ''' Backspace is rejected, and when the whole text is selected it is cleared so the typed digit
    ''' replaces it.
    ''' </summary>
    Private Sub cellTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cellTextBox.KeyPress
        Dim indiceColumna = dgvDenominaciones.CurrentCell.ColumnIndex
        Dim txtDatos As TextBox = TryCast(sender, TextBox)
        Dim esDigito As Boolean
        Dim esControl As Boolean
        Dim esValido As Boolean

        Try
            If indiceColumna = 2 Then
                If txtDatos Is Nothing Then
                    e.Handled = True
                    Exit Sub
                End If

                esDigito = Char.IsDigit(e.KeyChar)
                esControl = Char.IsControl(e.KeyChar)

                If esDigito OrElse esControl Then
                    esValido = True
                Else
                    e.Handled = True
                    Exit Sub
                End If

                If esValido And txtDatos.SelectionLength = txtDatos.TextLength And Not Char.IsControl(e.KeyChar) Then
                    txtDatos.Text = String.Empty
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "cellTextBox_KeyPress")
        End Try
    End Sub

    Private Sub TSGuardar_Click(sender As Object, e As EventArgs) Handles TSGuardar.Click

        Dim resCount As String = ""
        Dim mensajePregunta As String = ""

        Try
            ' The terminal operation number must be captured, and "0" or empty is rejected;
            ' corteParcial stores it in OPERACION_TERMINAL.
            If txtOperacion.Text = "0" Or txtOperacion.Text = "" Then
                ShowMsg("ES NECESARIO CAPTURAR EL NÚMERO DE OPERACIÓN " & vbNewLine & "ESTE SE OBTIENE AL REALIZAR EL CORTE DE TERMINAL.", ShowMsgImage.Alert)
                txtOperacion.Focus()
                Exit Sub
            End If

            resCount = cnx.DevolverCAMPO(Me.Name, "SELECT COUNT(ID_VENTA) CANTIDAD FROM ventatmp WHERE todopagado = 1 AND STATUS <> 0 AND DATE(fechaalta) = CURDATE() AND ID_SUCURSAL = " & IDSucursal & ";")
            If resCount <> "0" Then
                If resCount = "1" Then
                    mensajePregunta = "SE REGISTRO " & resCount & " VENTA TODOPAGADO, ¿ESTO ES CORRECTO?"
                Else
                    mensajePregunta = "SE REGISTRARON " & resCount & " VENTAS TODOPAGADO, ¿ESTO ES CORRECTO?"
                End If

                If Not ShowMsg(mensajePregunta, "", ShowMsgButtons.YesNoCancel, ShowMsgDefaultButton.Button2, "LANNENEX") = DialogResult.Yes Then
                    Exit Sub
                End If
            End If

            ' Hidden while processing; each early exit below shows it again so the cashier can
            ' retry.
            TSGuardar.Visible = False
            lbMensaje.Text = ""

            ' Runs before the closed-turn check and validaciones, even when those later stop the
            ' close.
            venta.cancelarVentasConError()

            ' finturno=1 is set by corteParcial, so a turn already closed cannot be closed twice.
            If cnx.devolverRegistro(Me.Name, "select id_cajaturno from cajaturno where id_cajaturno='" & ID_TURNO & "' and id_sucursal='" & ID_TURNOSUCURSAL & "' and finturno=1") Then
                ShowMsg("YA SE HA REALIZADO EL CORTE DE CAJA.", ShowMsgImage.Security)
                TSGuardar.Visible = True
                Exit Sub
            End If

            If validaciones(True) Then
                ShowMsg("SOLICITA LA AUTORIZACIÓN DEL COORDINADOR " & vbNewLine & "PARA FINALIZAR TU CORTE DE CAJA.", ShowMsgImage.Info)

                ' With LECTOR_HUELLA = 1 the simple authorization dialog is followed by
                ' fingerprint validation; otherwise the regular dialog is used. Both supervisor
                ' ids being 0 means no authorization, and since the test uses And, a nonzero id in
                ' either passes.
                If cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;") = True Then
                    FormAutorizacionesSimples.opcion = "COORDINADOR"
                    If FormAutorizacionesSimples.Visible = False Then
                        FormAutorizacionesSimples.ShowDialog()
                    End If
                    If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                        TSGuardar.Visible = True
                        Exit Sub
                    End If
                    If huella.validarHuella(IDUsuarioSupervisor, IDUsuarioSupervisorSuc) = False Then TSGuardar.Visible = True : Exit Sub
                Else
                    FormAutorizaciones.opcion = "COORDINADOR"
                    If FormAutorizaciones.Visible = False Then
                        FormAutorizaciones.ShowDialog()
                    End If
                    If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                        TSGuardar.Visible = True
                        Exit Sub
                    End If
                End If

                ' The flow continues in btnAceptarPuntero_Click once the cashier has entered the
                ' counts.
                Call mostrarPanelDenominaciones()

            Else
                TSGuardar.Visible = True
                Exit Sub
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "TSGuardar_Click")
        End Try
    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Accepts one counting pass, with the mode taken from the label text. The counted total must
    ''' be above 0. The branch amount (puntero or punteroNTB) is subtracted to give the withdrawal;
    ''' for example, 2310 counted minus 1000 gives 1310. After a summary confirmation and the
    ''' first-attempt check, the amount goes to the labels. The NOTEBAJES pass opens next when the
    ''' setting is on; otherwise the phrase panel appears.
    ''' </summary>
    Private Sub btnAceptarPuntero_Click(sender As Object, e As EventArgs) Handles btnAceptarPuntero.Click
        Dim puntero As Decimal
        Dim diferencia As Decimal = 0
        Dim total As Decimal = 0
        Dim denominaciones As String = ""
        Dim mensaje As String = ""

        Try
            If lblDenominaciones.Text = "Capture su final físico:" Then
                ' Keeps a reference to the bound table; guardarPuntero reads its rows after the
                ' grid has been rebound.
                denominacionesMos = dgvDenominaciones.DataSource
            Else
                denominacionesNTB = dgvDenominaciones.DataSource
            End If

            If txtTotalPuntero.Text.Length > 0 Then
                If lblDenominaciones.Text = "Capture su final físico:" Then
                    totalPuntero = CDec(txtTotalPuntero.Text)
                Else
                    totalPunteroNTB = CDec(txtTotalPuntero.Text)
                End If

                If (lblDenominaciones.Text = "Capture su final físico:" And totalPuntero <= 0) Or (lblDenominaciones.Text <> "Capture su final físico:" And totalPunteroNTB <= 0) Then
                    ShowMsg("ES NECESARIO QUE CAPTURE SU FINAL FÍSICO", ShowMsgImage.Alert)
                    If lblDenominaciones.Text = "Capture su final físico:" Then
                        Call mostrarPanelDenominaciones()
                    Else
                        Call mostrarPanelDenominaciones(True)
                    End If

                    Exit Sub
                End If
            Else
                ShowMsg("EL CAMPO TOTAL ESTÁ VACÍO", ShowMsgImage.Critical)
                Exit Sub
            End If

            If lblDenominaciones.Text = "Capture su final físico:" Then
                ' The result must convert to Decimal; it is subtracted from the counted total to
                ' get the withdrawal amount.
                puntero = cnx.DevolverCAMPO(Me.Name, "SELECT puntero FROM sucursal WHERE id_sucursal = " & IDSucursal & " LIMIT 1")
            Else
                puntero = cnx.DevolverCAMPO(Me.Name, "SELECT punteroNTB FROM sucursal WHERE id_sucursal = " & IDSucursal & " LIMIT 1")
            End If
            If lblDenominaciones.Text = "Capture su final físico:" Then diferencia = totalPuntero - puntero Else diferencia = totalPunteroNTB - puntero

            ' The summary lists only positive counts, as lines like "3 de $500".
            For Each row As Object In dgvDenominaciones.Rows
                If row.Cells(2).Value > 0 Then
                    denominaciones = denominaciones & row.Cells(2).Value & " de $" & row.Cells(1).Value & vbNewLine
                End If
            Next

            mensaje = "Verifique las cantidades por favor." & vbNewLine & vbNewLine & denominaciones & vbNewLine & "Con un total de: $" & IIf(lblDenominaciones.Text = "Capture su final físico:", totalPuntero, totalPunteroNTB)
            If ShowMsg(mensaje, "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.No Then
                If lblDenominaciones.Text = "Capture su final físico:" Then
                    Call mostrarPanelDenominaciones()
                Else
                    Call mostrarPanelDenominaciones(True)
                End If
                Exit Sub
            End If

            ' Only on the first attempt for this turn: the diferenciaRetiros result is converted
            ' to Int32, and a nonzero value asks whether to continue. The audit row written here
            ' is what inicioUltimoRetiro looks for, so after the form is reopened this check is
            ' skipped.
            If intentos = 0 Then
                Dim dif As Integer
                If lblDenominaciones.Text = "Capture su final físico:" Then
                    dif = Convert.ToInt32(venta.diferenciaRetiros(Me.Name, diferencia, False))
                Else
                    dif = Convert.ToInt32(venta.diferenciaRetiros(Me.Name, diferencia, True))
                End If

                If lblDenominaciones.Text = "Capture su final físico:" Then
                    cnx.manipuladorDatos("insert into auditoria set id_sucursal='" & IDSucursal & "', ventana='ULTIMORETIRO" & ID_TURNO & "', id_usuario='" & IDUsuario & "', id_usuariosucursal='" & IDUsuarioSuc & "', sistema='PUNTO DE VENTA', movimiento='INTENTO DE ÚLTIMO RETIRO, SE CAPTURA LA CANTIDAD DE RETIRO " & diferencia & "' ,fechaalta=now(),status=1;", False)
                Else
                    cnx.manipuladorDatos("insert into auditoria set id_sucursal='" & IDSucursal & "', ventana='ULTIMORETIRO" & ID_TURNO & "', id_usuario='" & IDUsuario & "', id_usuariosucursal='" & IDUsuarioSuc & "', sistema='PUNTO DE VENTA', movimiento='INTENTO DE ÚLTIMO RETIRO, SE CAPTURA LA CANTIDAD DE RETIRO NO TE BAJES " & diferencia & "' ,fechaalta=now(),status=1;", False)
                End If

                If Not dif = 0 Then
                    If lblDenominaciones.Text = "Capture su final físico:" Then
                        If ShowMsg("HAY UNA DIFERENCIA EN LA CANTIDAD DE TU RETIRO FINAL. DESEA CONTINUAR?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.No Then
                            Call mostrarPanelDenominaciones()
                            Exit Sub
                        End If
                    Else
                        If ShowMsg("HAY UNA DIFERENCIA EN LA CANTIDAD DE TU RETIRO FINAL DE NO TE BAJES. DESEA CONTINUAR?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.No Then
                            Call mostrarPanelDenominaciones(True)
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' The main pass stores the amount in figures and in words. With NOTEBAJES on it opens
            ' the second pass and returns, which is the only way into that pass.
            If lblDenominaciones.Text = "Capture su final físico:" Then
                lbCantidad.Text = diferencia
                lbCantidadLetra.Text = venta.CantidadALetras(diferencia)
                If usaNoTeBajes Then
                    Call mostrarPanelDenominaciones(True)
                    Exit Sub
                End If
            Else
                lbCantidadNTB.Text = diferencia
                lbCantidadNTBLetra.Text = venta.CantidadALetras(diferencia)
            End If

            ' Shows the phrase panel and enlarges the form to 815 high; btnVolver_Click restores
            ' the height to 629.
            pnlPuntero.Visible = False
            pnlPrincipal.Enabled = True
            Me.Size = New Size(670, 815)
            panelConfirmacion.BringToFront()
            panelConfirmacion.Visible = True
            txtRespuesta.Focus()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnAceptarPuntero_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Keeps txtTotalPuntero current after each committed cell edit.
    ''' </summary>
    Private Sub dgvDenominaciones_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDenominaciones.CellEndEdit
        Call sumarTotalPuntero()
    End Sub

    ''' <summary>
    ''' Sets intentos from whether this turn's ULTIMORETIRO audit row exists today, and loads the
    ''' confirmation phrase. When the setting is empty the phrase defaults to "ESTOY DE ACUERDO",
    ''' and it is shown in quotes, centered.
    ''' </summary>
    Private Sub inicioUltimoRetiro()
        Dim control As String = ""

        control = cnx.DevolverCAMPO(Me.Name, "select * from auditoria WHERE ventana='ULTIMORETIRO" & ID_TURNO & "' AND STATUS=1 AND ID_SUCURSAL='" & IDSucursal & "' AND DATE(FECHAALTA)=DATE(NOW());")
        If Trim(control).Length = 0 Then
            intentos = 0
        Else
            intentos = 1
        End If

        respuestabd = cnx.DevolverCAMPO(Me.Name, "SELECT valor FROM configuracionesauditoria WHERE configuracion='ULTIMO_RETIRO';")

        If Trim(respuestabd).Length = 0 Then
            respuestabd = "ESTOY DE ACUERDO"
        End If


        lbFrase.Text = """" & Trim(respuestabd) & """"
        funciones.CentrarHorizontal(lbFrase)

    End Sub

    ''' <summary>
    ''' Compares the phrase: the stored value is upper-cased, but the typed text is only trimmed, so
    ''' it must be typed in capitals; a setting of "estoy de acuerdo" expects "ESTOY DE ACUERDO". A
    ''' match calls corteParcial with lbFecha converted to a MySQL date and usaNoTeBajes converted
    ''' to Boolean.
    ''' </summary>
    Private Sub btnRetiro_Click(sender As Object, e As EventArgs) Handles btnRetiro.Click
        Try
            If Trim(respuestabd).Length = 0 Or Trim(txtRespuesta.Text).Length = 0 Then
                txtRespuesta.Focus()
                ShowMsg("INTRODUCE LA FRASE POR FAVOR.", ShowMsgImage.Alert)
                Exit Sub
            End If

            If Trim(respuestabd.ToUpper) = Trim(txtRespuesta.Text) Then
                Call corteParcial(IDCaja, IDCajaSuc, funciones.ConvertirFechaaMysql(lbFecha.Text), usaNoTeBajes)
            Else
                ShowMsg("LA FRASE QUE INGRESÓ NO ES LA CORRECTA, VUELVA A INTENTARLO POR FAVOR", ShowMsgImage.Alert)
                txtRespuesta.Focus()
                Exit Sub
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnRetiro_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Returns to counting and always reopens the main pass, so with NOTEBAJES on both passes are
    ''' done again.
    ''' </summary>
    Private Sub btnVolver_Click(sender As Object, e As EventArgs) Handles btnVolver.Click
        txtRespuesta.Text = ""
        panelConfirmacion.Visible = False
        Me.Size = New Size(670, 629)
        Call mostrarPanelDenominaciones()
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Restores the main panel and hides the counting and phrase panels; it is shared by the
    ''' success, cancel and closing paths.
    ''' </summary>
    Private Sub salir()
        pnlPrincipal.Enabled = True
        pnlPuntero.Visible = False
        txtRespuesta.Text = ""
        panelConfirmacion.Visible = False
    End Sub

    Private Sub FormCorteParcial_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Call salir()
    End Sub

    ''' <summary>
    ''' Inserts the final withdrawal as a type 1 movement with the supervisor as authorizer. The
    ''' main withdrawal takes lbCantidad with tipoventa 1 and also sets ULTIMORETIRO=1 on the turn;
    ''' the NOTEBAJES withdrawal takes lbCantidadNTB with tipoventa 8. The ticket is printed with
    ''' the returned value.
    ''' </summary>
    Private Sub guardarRetiro(Optional ByVal retiroNoTeBajes As Boolean = False)
        Dim resp As Integer
        Try
            If Not retiroNoTeBajes Then
                ' The label text is formatted with two decimals, so "1310" is stored as "1310.00".
                resp = cnx.manipuladorDatos("INSERT INTO cajamovimiento SET ID_TIPOMOVIMIENTOCAJA=1, CANTIDAD='" & Format(CDec(Trim(lbCantidad.Text)), "###0.00") & "',  FECHAALTA=now(), ID_USUARIO='" & IDUsuario & "', STATUS=1,  ID_USUARIOSUCURSAL='" & IDUsuarioSuc & "',  ID_SUCURSAL='" & IDSucursal & "', ID_CAJA='" & IDCaja & "',  ID_CAJASUCURSAL='" & IDCajaSuc & "',  ID_AUTORIZA='" & IDUsuarioSupervisor & "',  ID_AUTORIZASUCURSAL='" & IDUsuarioSupervisorSuc & "',  ID_TIPOVENTA='1',  ID_CAJATURNO='" & ID_TURNO & "',  ID_CAJATURNOSUCURSAL='" & ID_TURNOSUCURSAL & "';", True)

                cnx.manipuladorDatos("UPDATE CAJATURNO SET ULTIMORETIRO=1, ACTUALIZACION=NOW(), ID_SUCURSALACTUALIZA='" & IDSucursal & "' WHERE  ID_CAJATURNO='" & ID_TURNO & "' AND ID_SUCURSAL='" & ID_TURNOSUCURSAL & "' AND STATUS=1;", False)
            Else
                resp = cnx.manipuladorDatos("INSERT INTO cajamovimiento SET ID_TIPOMOVIMIENTOCAJA=1, CANTIDAD='" & Format(CDec(Trim(lbCantidadNTB.Text)), "###0.00") & "',  FECHAALTA=now(), ID_USUARIO='" & IDUsuario & "', STATUS=1,  ID_USUARIOSUCURSAL='" & IDUsuarioSuc & "',  ID_SUCURSAL='" & IDSucursal & "', ID_CAJA='" & IDCaja & "',  ID_CAJASUCURSAL='" & IDCajaSuc & "',  ID_AUTORIZA='" & IDUsuarioSupervisor & "',  ID_AUTORIZASUCURSAL='" & IDUsuarioSupervisorSuc & "',  ID_TIPOVENTA='8',  ID_CAJATURNO='" & ID_TURNO & "',  ID_CAJATURNOSUCURSAL='" & ID_TURNOSUCURSAL & "';", True)
            End If

            venta.ImprimirTicketRetiro(resp, "")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "guardarRetiro")
            ' Rethrows only while resp is still 0, so corteParcial stops before reading totals. A
            ' failure after a nonzero result, such as in printing, is only logged.
            If resp = 0 Then Throw
        End Try
    End Sub

    ''' <summary>
    ''' Runs each time a cell starts editing and hands the editing textbox to cellTextBox, which
    ''' carries the digits-only filter.
    ''' </summary>
    Private Sub dgvDenominaciones_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvDenominaciones.EditingControlShowing
        cellTextBox = TryCast(e.Control, DataGridViewTextBoxEditingControl)
    End Sub

    ''' <summary>
    ''' A negative difference turns the box red, a positive one green, and zero or empty text white
    ''' with black text.
    ''' </summary>
    Private Sub txtDiferenciaM_TextChanged(sender As Object, e As EventArgs) Handles txtDiferenciaM.TextChanged
        If Trim(txtDiferenciaM.Text).Length > 0 Then
            If CDec(txtDiferenciaM.Text) < 0 Then
                txtDiferenciaM.BackColor = Color.Red
                txtDiferenciaM.ForeColor = Color.White
            ElseIf CDec(txtDiferenciaM.Text) > 0 Then
                txtDiferenciaM.BackColor = Color.Green
                txtDiferenciaM.ForeColor = Color.White
            Else
                txtDiferenciaM.BackColor = Color.White
                txtDiferenciaM.ForeColor = Color.Black
            End If
        Else
            txtDiferenciaM.BackColor = Color.White
            txtDiferenciaM.ForeColor = Color.Black
        End If

    End Sub

    ''' <summary>
    ''' Blocked when any caja has corte=1 today. Otherwise FormGastos opens modally and the grid and
    ''' total are reloaded.
    ''' </summary>
    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        If cnx.devolverRegistro(Me.Name, "select id_caja from caja where date(fechaalta)=date(now()) and status=1 and corte=1;") = False Then
            FormGastos.ShowDialog()
            consultaGastos()
            If gridGasto.Rows.Count > 0 Then
                Call calculargasto()
            End If
        Else
            ShowMsg("UNA VEZ REALIZADO EL CORTE DE CAJA " & vbNewLine & "NO SE PUEDEN AGREGAR GASTOS.", ShowMsgImage.Alert)
        End If
    End Sub

    ''' <summary>
    ''' Clears the user ids before the search, so if MuestraUsuario fills nothing, the user check in
    ''' validaciones stops the close. The list holds the branch's active users whose type has the
    ''' cashier, STIMER or coordinator flags.
    ''' </summary>
    Private Sub btnUMostrador_Click(sender As Object, e As EventArgs) Handles btnUMostrador.Click
        Try
            lbIDusuario.Text = ""
            lbIDusuariosucursal.Text = ""
            ClassBusquedas.MuestraUsuario(cnx.DataTable(" select U.ID_USUARIO,u.ID_SUCURSAL, U.NOMBRE as NOMBRE, U.APELLIDO AS APELLIDO, U.USUARIO AS USUARIO  from usuario U   inner join tipousuario tu on (tu.ID_TIPOUSUARIO = u.ID_TIPOUSUARIO)  INNER JOIN USUARIOSUCURSAL US ON (US.ID_USUARIO = U.ID_USUARIO AND US.ID_USUARIOSUCURSALALTA = U.ID_SUCURSAL)  INNER JOIN SUCURSAL S ON (S.ID_SUCURSAL = US.ID_SUCURSAL) WHERE US.ID_SUCURSAL= " & IDSucursal & "  AND (TU.cajero=1 or STIMER=1 OR COORDINADORSUCURSAL=1 OR COORDINADORSUCURSALSUPLENTE=1) and u.status=1 and US.STATUS=1;"), lbIDusuario, txtUmostrador, lbIDusuariosucursal, 0, 2, 1, Me, 0, True)
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnUtelefono_Click")
        End Try
    End Sub

    ''' <summary>
    ''' The digits-only value is required to be nonzero by TSGuardar_Click and is stored escaped in
    ''' cajaturno.OPERACION_TERMINAL.
    ''' </summary>
    Private Sub txtOperacion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtOperacion.KeyPress
        funciones.SoloNumeros(e)
    End Sub
End Class
