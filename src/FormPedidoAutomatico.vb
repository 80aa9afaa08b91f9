' For the date chosen in dtpFecha, the form checks that a physical inventory capture exists and
' whether active automatic orders to supplier branches 17 and 16 are already on file, then shows a
' matching notice. The load handler and dtpFecha_ValueChanged set the shared fields
' SucursalPendiente and _Cantidad. EnviarPedidoAutomatico reads those fields on a background
' thread to decide which supplier's orders to cancel and regenerate, and whether to handle both.
' Generation copies physical counts into inventario, builds the delivery dates with NumPedidos,
' counts them with CantidadPedido, and passes each date to ClassPedido.setPedidoDetalles. The
' worker updates controls through Invoke and closes the form when it finishes.
Imports MySql.Data.MySqlClient
Imports System.Threading

Public Class FormPedidoAutomatico
    'AQUI MANEJAMOS UNA VARIABLE PARA INICIALIZAR EL MENSAJE 
    Dim MensajeEnviado As String
    Dim MensajeNoEnviado As String
    Dim MensajeSemiEnviado As String
    ''' <summary>
    ''' Shown when only supplier 16 still lacks an order; MensajeSemiEnviado covers the case where
    ''' 17 is missing.
    ''' </summary>
    Dim _MensajeSemiEnviado As String
    Dim MensajeInventario As String
    Dim PedidosAutomatico As String
    ''' <summary>
    ''' 1 when both orders exist or neither does, so the worker processes both suppliers; 0 when
    ''' only SucursalPendiente needs an order.
    ''' </summary>
    Dim _Cantidad As Integer
    Dim cnx As ClassConexion = New ClassConexion
    Dim funciones As ClassFunciones = New ClassFunciones
    ''' <summary>
    ''' Supplier id still missing an order; 0 means none was singled out, and the worker then starts
    ''' with 17.
    ''' </summary>
    Dim SucursalPendiente As Integer
    Private PedidoAutomatico As ClassPedido = New ClassPedido
    Private PedidoComplemento As ClassComplentosPedido = New ClassComplentosPedido
    Private pedido As Threading.Thread
    ''' <summary>
    ''' Running count of delivery dates; CantidadPedido adds to it and the result goes to every
    ''' setPedidoDetalles call.
    ''' </summary>
    Dim NumeroPedidos As Integer = 0
    'EVENTOS DEL FORMULARIO
    Private Sub FormPedidoAutomatico_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Limits the picker to yesterday through now, so every check and the 9 PM timestamp in
            ' the worker only ever apply to these two days.
            dtpFecha.MinDate = DateTime.Now.AddDays(-1)
            dtpFecha.MaxDate = DateTime.Now
            CircularProgress1.Focus()
            MensajeInventario = "NO HA CAPTURADO EL INVENTARIO " + vbNewLine + _
            "FISICO. PARA INICIAR ESTE PROCESO " + vbNewLine + _
            "ES NECESARIO CAPTURAR SU INVENTA-" + vbNewLine + _
            "RIO YA QUE SE TOMA COMO BASE PARA " + vbNewLine + _
            "LA GENERACIÓN DEL PEDIDO."
            MensajeEnviado = "YA SE REALIZÓ EL PEDIDO DE LAS AREAS " + vbNewLine + _
            "DE ALMACEN Y COMISARIATO. SI INICIA " + vbNewLine + _
            "ESTE PROCESO LOS FOLIO ANTERIORES " + vbNewLine + _
            "SERÁN CANCELADOS Y SE REALIZARÁN " + vbNewLine + _
            "DE NUEVO."
            MensajeNoEnviado = "AÚN NO SE REALIZA EL PEDIDO DE LAS " + vbNewLine + _
            "AREAS DE ALMACEN Y COMISARIATO. " + vbNewLine + _
            "PARA GENERAR LOS PEDIDOS DE CLICK " + vbNewLine + _
            "EN EL BOTON DE 'GENERAR Y ENVIAR'."
            MensajeSemiEnviado = "EL PEDIDO DE 'COMISARIATO' AÚN NO " + vbNewLine + _
            "SE REALIZA. DE CLICK EN EL BOTÓN " + vbNewLine + _
            "DE 'GENERAR Y ENVIAR' Y ESPERE " + vbNewLine + _
            "A QUE EL PROCESO TERMINE."
            _MensajeSemiEnviado = "EL PEDIDO DE 'ALMACÉN' AÚN NO " + vbNewLine + _
            "SE REALIZA. DE CLICK EN EL BOTÓN " + vbNewLine + _
            "DE 'GENERAR Y ENVIAR' Y ESPERE " + vbNewLine + _
            "A QUE EL PROCESO TERMINE."
            ' Configuration row 19; the worker processes both suppliers in one run only when this
            ' value equals 1 and _Cantidad is 1.
            PedidosAutomatico = cnx.DevolverCAMPO("", "SELECT valor FROM configuracionesauditoria WHERE id_configuracionesauditoria = 19")
            ' The physical count is the basis of the order, so without an active capture for the
            ' date the generate button is hidden and the order checks are skipped.
            If Not cnx.devolverRegistro(Me.Name, "Select id_inventariofisico from inventariofisico where date(fechaalta) = '" + funciones.ConvertirFechaaMysql(dtpFecha.Value) + "' and status = 1") Then
                lblTexto.Text = MensajeInventario
                TSGenerar.Visible = False
                Exit Sub
            End If
            Dim SucursalPedido As String
            ' Slot 0 receives the active, non-extra order id for supplier 17 and slot 1 the id for
            ' 16; an empty result means no such order.
            Dim SucursalPedido2(1) As String
            Dim sucursal As Integer = 17
            For x As Integer = 0 To 1
                SucursalPedido = cnx.DevolverCAMPO(Me.Name, "Select id_pedidosucursal From pedidosucursal Where id_sucursalpedido = " & sucursal & " And id_sucursal = " & IDSucursal & " and date(Fechaalta) = '" + funciones.ConvertirFechaaMysql(dtpFecha.Value) + "' and status = 1 and extra = 0")
                SucursalPedido2(x) = SucursalPedido
                sucursal = 16
            Next
            ' Both present: regenerating will cancel the earlier folios. Exactly one present: the
            ' other supplier becomes SucursalPendiente. Neither present: both will be generated.
            If SucursalPedido2(0) <> Nothing And SucursalPedido2(1) <> Nothing Then
                lblTexto.Text = MensajeEnviado
                _Cantidad = 1
            ElseIf SucursalPedido2(0) = Nothing And SucursalPedido2(1) <> Nothing Then
                ' The id is read back from the sucursal table, so SucursalPendiente becomes 17
                ' only if that row exists.
                SucursalPendiente = cnx.DevolverCAMPO(Me.Name, "Select id_sucursal from sucursal where id_sucursal = 17")
                lblTexto.Text = MensajeSemiEnviado
                _Cantidad = 0
            ElseIf SucursalPedido2(0) <> Nothing And SucursalPedido2(1) = Nothing Then
                SucursalPendiente = cnx.DevolverCAMPO(Me.Name, "Select id_sucursal from sucursal where id_sucursal = 16")
                lblTexto.Text = _MensajeSemiEnviado
                _Cantidad = 0
            Else
                lblTexto.Text = MensajeNoEnviado
                _Cantidad = 1
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "FormPedidoAutomatico_Load")
        End Try
    End Sub
    Private Sub TSGenerar_Click(sender As System.Object, e As EventArgs) Handles TSGenerar.Click
        Try
            ' The toolbar stays disabled while the worker runs, which prevents a second thread
            ' from starting; the worker enables it again before closing the form.
            ToolStrip.Enabled = False
            pedido = New System.Threading.Thread(AddressOf EnviarPedidoAutomatico)
            pedido.Start()
            Progress(True)
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "TSGenerar_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Runs on the thread started by TSGenerar_Click. The order is: fix the first supplier, read
    ''' settings and dates, overwrite stock from the physical count, cancel old orders, then write
    ''' new details per date.
    ''' </summary>
    Private Sub EnviarPedidoAutomatico()
        Dim mensaje, mensaje1 As String
        Dim lock As Object = New Object
        Dim args As EventArgs = New EventArgs
        Dim dia(6) As String
        Dim fecha As Date
        Dim pedidoTipoSurtido As Integer
        Dim enviado As Boolean = False
        Try
            ' Zero means the form found both orders or neither, so processing starts with supplier
            ' 17.
            If SucursalPendiente = 0 Then
                SucursalPendiente = 17
            End If
            ' Surtido type from configuration. When it is 1, only the first delivery date is sent
            ' with type 1, and later dates go as 0.
            pedidoTipoSurtido = cnx.DevolverCAMPO(Me.Name, "Select valor from configuracionesauditoria where configuracion like '%PEDIDO AUTOMATICO TIPO SURTIDO%'")
            dia = NumPedidos()
            ' Runs before any cancellation, so if it throws, the existing orders are left
            ' untouched and the catch below reports the error.
            Call InventarioCuadre()
            PedidoAutomatico.SucursalProveedor = SucursalPendiente
            PedidoAutomatico.IDSucursaltmp = PedidoAutomatico.SucursalProveedor
            mensaje1 = cnx.DevolverCAMPO(Me.Name, "Select nombre from sucursal where id_sucursal = " + PedidoAutomatico.SucursalProveedor.ToString)
            mensaje = "Este proceso puede demorar unos minutos. " & vbNewLine & _
             "Favor de no apagar el equipo " & vbNewLine & _
            "ni interrumpir el proceso.Generando " & vbNewLine & _
                "Información del pedido de "

            ' The label belongs to the UI thread, so this worker thread has to marshal the change
            ' through Invoke.
            lblTexto.Invoke(New MethodInvoker(Sub() lblTexto.Text = mensaje + mensaje1 + "'"))

            ' Example: with two non-empty dates and the field at 0, NumeroPedidos becomes 2.
            NumeroPedidos = CantidadPedido(dia)
            ' For yesterday the timestamp is fixed at 9:00 PM of that date. For today the picker's
            ' value is used as is.
            If dtpFecha.Value.Date < DateTime.Now.Date Then
                fecha = dtpFecha.Value.Date & " 09:00:00 PM"
            Else
                fecha = dtpFecha.Value
            End If
            If PedidosAutomatico = 1 And _Cantidad = 1 Then
                For z = 0 To _Cantidad
                    ' Sets status 0 on this supplier's earlier non-extra, not-yet-supplied orders
                    ' for the date, recording this branch as the updater, before the new details
                    ' are written.
                    cnx.manipuladorDatos("update pedidosucursal set status = 0, id_sucursalactualiza = " & IDSucursal & " Where id_sucursalpedido = " & PedidoAutomatico.SucursalProveedor & " And id_sucursal = " & IDSucursal & " and date(Fechaalta) = '" & funciones.ConvertirFechaaMysql(dtpFecha.Value) & "' and extra = 0 and surtido = 0", False)
                    For x As Integer = 0 To dia.Length - 1
                        If Not dia(x) Is Nothing Then
                            ' Each entry is rewritten in place to MySQL date format before it is
                            ' handed to setPedidoDetalles.
                            dia(x) = funciones.ConvertirFechaaMysql(dia(x))
                            PedidoAutomatico.setPedidoDetalles(dia(x), True, pedidoTipoSurtido, funciones.ConvertirFechaHoraaMysql(fecha), NumeroPedidos)
                            ' Example: for dates Tue and Wed with type 1, Tue is sent with type 1,
                            ' then Wed is replaced by now plus 3 days and sent with type 0.
                            If pedidoTipoSurtido = 1 Then
                                pedidoTipoSurtido = 0
                                If dia(x + 1) <> Nothing Then
                                    dia(x + 1) = DateTime.Now.AddDays(3)
                                End If

                            End If
                        End If
                    Next
                    PedidoAutomatico.SucursalProveedor = 16

                    mensaje1 = cnx.DevolverCAMPO(Me.Name, "Select nombre from sucursal where id_sucursal = " + PedidoAutomatico.SucursalProveedor.ToString)
                    lblTexto.Invoke(New MethodInvoker(Sub() lblTexto.Text = mensaje + mensaje1 + "'"))

                    mensaje1 = cnx.DevolverCAMPO(Me.Name, "Select nombre from sucursal where id_sucursal = " + PedidoAutomatico.SucursalProveedor.ToString)
                    ' The first pass rewrote the entries of dia, so the array is cleared and
                    ' rebuilt, and the surtido type is reloaded, so the second supplier starts
                    ' from the same inputs.
                    For x As Integer = 0 To dia.Length - 1
                        dia(x) = Nothing
                    Next
                    dia = NumPedidos()
                    pedidoTipoSurtido = cnx.DevolverCAMPO(Me.Name, "Select valor from configuracionesauditoria where configuracion like '%PEDIDO AUTOMATICO TIPO SURTIDO%'")
                Next
            Else
                ' Single-supplier path: only the pending supplier's orders are cancelled and
                ' regenerated, with the same per-date rules as above.
                cnx.manipuladorDatos("update pedidosucursal set status = 0, id_sucursalactualiza = " & IDSucursal & " Where id_sucursalpedido = " & PedidoAutomatico.SucursalProveedor & " And id_sucursal = " & IDSucursal & " and date(Fechaalta) = '" & funciones.ConvertirFechaaMysql(dtpFecha.Value) & "' and extra = 0 and surtido = 0", False)
                For X As Integer = 0 To dia.Length - 1
                    If Not dia(X) Is Nothing Then
                        dia(X) = funciones.ConvertirFechaaMysql(dia(X))
                        PedidoAutomatico.setPedidoDetalles(dia(X), True, pedidoTipoSurtido, funciones.ConvertirFechaHoraaMysql(fecha), NumeroPedidos)
                        If pedidoTipoSurtido = 1 Then
                            pedidoTipoSurtido = 0
                            If dia(X + 1) <> Nothing Then
                                dia(X + 1) = DateTime.Now.AddDays(3)
                            End If

                        End If
                    End If
                Next
            End If

            ' Clears PedidoAutomatico.dtEspecial once every date has been written.
            PedidoAutomatico.dtEspecial.Rows.Clear()
            ' Reached only if no exception occurred, so the success message appears only after a
            ' complete run.
            enviado = True

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "tsEnviar_Click()")
            ShowMessage.ShowMsg("SURGIÓ UN ERROR AL TRATAR DE ENVIAR INVENTARIO FÍSICO", ShowMsgImage.Critical)
        End Try
        ' The steps below run on both success and failure: stop the spinner, reset aviso on every
        ' inventario row, re-enable the toolbar and close the form.
        CircularProgress1.Invoke(New MethodInvoker(Sub() CircularProgress1.IsRunning = False))
        cnx.manipuladorDatos("Update inventario set aviso = 0", False)
        If enviado Then ShowMessage.ShowMsg("SE ENVIÓ LA INFORMACIÓN CON ÉXITO", ShowMsgImage.Info)
        ToolStrip.Invoke(New MethodInvoker(Sub() ToolStrip.Enabled = True))
        Me.Invoke(New MethodInvoker(Sub() Me.Close()))
    End Sub
    ''' <summary>
    ''' Adds the number of non-Nothing entries to the NumeroPedidos field and returns the total. The
    ''' field keeps its previous value, so repeated calls add up.
    ''' </summary>
    Private Function CantidadPedido(ByVal dias() As String)
        For x As Integer = 0 To dias.Length - 1
            If Not dias(x) Is Nothing Then
                NumeroPedidos = NumeroPedidos + 1
            End If
        Next
        Return NumeroPedidos
    End Function
    ''' <summary>
    ''' Reads the weekday column of surtido_pedidoautomatico for this branch. If the selected day is
    ''' not flagged 1, the result is an empty seven-slot array. Otherwise it collects consecutive
    ''' days starting tomorrow and stops after the first collected day whose column is 1. Example:
    ''' Monday selected with Mon=1, Tue=0, Wed=1 gives Tue and Wed. At most seven dates are
    ''' collected.
    ''' </summary>
    Private Function NumPedidos()
        Dim fecha As Date = dtpFecha.Value
        Dim existe As Integer
        Dim dia(6) As String
        Dim diaactual As String = ""
        Dim Num As Integer = 0
        Dim buscaPedidoComplemento As New ClassComplentosPedido

        Try
            Select Case fecha.DayOfWeek
                Case DayOfWeek.Sunday
                    diaactual = "Domingo"
                Case DayOfWeek.Monday
                    diaactual = "Lunes"
                Case DayOfWeek.Tuesday
                    diaactual = "Martes"
                Case DayOfWeek.Wednesday
                    diaactual = "Miercoles"
                Case DayOfWeek.Thursday
                    diaactual = "Jueves"
                Case DayOfWeek.Friday
                    diaactual = "Viernes"
                Case DayOfWeek.Saturday
                    diaactual = "Sabado"
            End Select
            ' The column name comes from the weekday of the selected date; the query returns that
            ' day's flag for this branch.
            existe = cnx.DevolverCAMPO(Me.Name, "Select " & diaactual & " From surtido_pedidoautomatico Where id_sucursal = " & IDSucursal)
            ' DayOfWeek value 4 is Thursday; on that day the form-level PedidoComplemento, not the
            ' local buscaPedidoComplemento, gets Detergente set.
            If fecha.DayOfWeek = 4 Then
                PedidoComplemento.Detergente = True
            End If
            For x As Integer = 0 To 6
                If existe = 1 Then
                    fecha = fecha.AddDays(1)
                    dia(x) = fecha
                    diaactual = RetornaDiaPedido(fecha.DayOfWeek)
                    existe = cnx.DevolverCAMPO(Me.Name, "Select " & diaactual & " From surtido_pedidoautomatico Where id_sucursal = " & IDSucursal)
                    ' Flipping existe makes a flagged day the last one collected, while an
                    ' unflagged day lets the loop continue.
                    If existe = 1 Then
                        existe = 0
                    Else
                        existe = 1
                    End If
                Else
                    Exit For
                End If
            Next
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "NumPedidos")
            ' Rethrown after logging so the worker's catch stops generation before any
            ' cancellation.
            Throw
        End Try
        Return dia
    End Function
    ''' <summary>
    ''' Maps DayOfWeek numbers 0 to 6 to the Spanish column names used in surtido_pedidoautomatico;
    ''' any other number yields an empty string.
    ''' </summary>
    Private Function RetornaDiaPedido(ByVal NumeroDia As Integer)
        Dim diaactual As String = ""
        If NumeroDia = 0 Then 'Si es Domingo
            diaactual = "Domingo"
        End If
        If NumeroDia = 1 Then 'Si es Lunes
            diaactual = "Lunes"
        End If
        If NumeroDia = 2 Then 'Si es Martes
            diaactual = "Martes"
        End If
        If NumeroDia = 3 Then 'Si es Miercoles
            diaactual = "Miercoles"
        End If
        If NumeroDia = 4 Then 'Si es Jueves
            diaactual = "Jueves"
        End If
        If NumeroDia = 5 Then 'Si es Viernes
            diaactual = "Viernes"
        End If
        If NumeroDia = 6 Then 'Si es Sabado
            diaactual = "Sabado"
        End If
        Return diaactual
    End Function
    ''' <summary>
    ''' Called by the worker before orders are regenerated, so that the order details are built from
    ''' stock equal to the physical count.
    ''' </summary>
    Sub InventarioCuadre()
        ' Unlike the check in the load handler, this query does not filter on status, so every
        ' capture row for the date is applied.
        Dim dt As DataTable = cnx.DataTable(
                            "select id_articulo,fisico,captura from inventariofisico where date(fechaalta) = '" + funciones.ConvertirFechaaMysql(dtpFecha.Value) + "';")
        Try
            ' Each captured article's existencia is set to its fisico value, with a negative count as 0.
            For Each i As DataRow In dt.Rows
                If i(1) < 0 Then i(1) = 0

                cnx.Desconecta()
                cnx.manipuladorDatos("update inventario set existencia = " & i(1) & " where id_articulo = " & i(0), False)
            Next
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "InventarioCuadre")
            ' Rethrown so that EnviarPedidoAutomatico aborts and reports the error instead of
            ' building orders on partly updated stock.
            Throw
        End Try
    End Sub
    Private Sub Progress(ByVal Bandera As Boolean)
        If Bandera = True Then
            Me.CircularProgress1.IsRunning = True
            Me.CircularProgress1.Visible = True
        Else
            Me.CircularProgress1.IsRunning = False
            Me.CircularProgress1.Visible = False
        End If
    End Sub
    Private Sub TSSalir_Click(sender As System.Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Repeats the load checks for the new date, but also resets SucursalPendiente to 0 when both
    ''' orders or neither exist, so that a pending supplier chosen for another date is not carried
    ''' over.
    ''' </summary>
    Private Sub dtpFecha_ValueChanged(sender As Object, e As EventArgs) Handles dtpFecha.ValueChanged
        Dim SucursalPedido As String
        Dim SucursalPedido2(1) As String
        Dim sucursal As Integer = 17
        If Not cnx.devolverRegistro(Me.Name, "Select id_inventariofisico from inventariofisico where date(fechaalta) = '" + funciones.ConvertirFechaaMysql(dtpFecha.Value) + "' and status = 1") Then
            lblTexto.Text = MensajeInventario
            TSGenerar.Visible = False
            Exit Sub
        End If
        For x As Integer = 0 To 1
            SucursalPedido = cnx.DevolverCAMPO(Me.Name, "Select id_pedidosucursal From pedidosucursal Where id_sucursalpedido = " & sucursal & " And id_sucursal = " & IDSucursal & " and date(Fechaalta) = '" & funciones.ConvertirFechaaMysql(dtpFecha.Value) & "' and status = 1 and extra = 0")
            SucursalPedido2(x) = SucursalPedido
            sucursal = 16
        Next
        If SucursalPedido2(0) <> Nothing And SucursalPedido2(1) <> Nothing Then
            lblTexto.Text = MensajeEnviado
            SucursalPendiente = 0
            _Cantidad = 1
        ElseIf SucursalPedido2(0) = Nothing And SucursalPedido2(1) <> Nothing Then
            SucursalPendiente = cnx.DevolverCAMPO(Me.Name, "Select id_sucursal from sucursal where id_sucursal = 17")
            lblTexto.Text = MensajeSemiEnviado
            _Cantidad = 0
        ElseIf SucursalPedido2(0) <> Nothing And SucursalPedido2(1) = Nothing Then
            SucursalPendiente = cnx.DevolverCAMPO(Me.Name, "Select id_sucursal from sucursal where id_sucursal = 16")
            lblTexto.Text = _MensajeSemiEnviado
            _Cantidad = 0
        Else
            lblTexto.Text = MensajeNoEnviado
            SucursalPendiente = 0
            _Cantidad = 1
        End If
        ' Shows the button again, because a previously selected date without an inventory capture
        ' may have hidden it.
        TSGenerar.Visible = True
    End Sub
End Class
