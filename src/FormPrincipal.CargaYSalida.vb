' Drives the main form's startup, exit and several menu and notification events. On load it
' records whether the register was started, applies permissions to the window and menu, and builds
' the columns of two ticket tables. Closing or clicking the first notifier marks this branch's
' pending VENTATMP rows for fecha as received. Exit may remind the user about the day's cut, then
' disconnects and ends the application. A background worker runs backups, and
' VerificarTurnoAbierto looks up the open shift of the current register and stores its ids in
' shared fields.
Imports MySql.Data.MySqlClient

Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs on the worker thread. It waits one second before calling the backup routine, and a
    ''' False result is only logged, never shown to the user.
    ''' </summary>
    Private Sub WorkerRespaldos_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles WorkerRespaldos.DoWork
        Threading.Thread.Sleep(1000)
        If Not Funciones.Respaldos(cnx) Then
            cnx.Log("Error al hacer Respaldo", Me.Name, "WorkerRespaldos_DoWork")
        End If

    End Sub

    ''' <summary>
    ''' One handler serves three notifiers. The sender is compared with each field to pick a branch,
    ''' and only taskbarNotifier1 has an action.
    ''' </summary>
    Private Sub Notifier_CloseButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles taskbarNotifier1.CloseButtonClick, taskrecibidos.CloseButtonClick, taskbarNotifier3.CloseButtonClick
        Dim notification As TaskBarNotifier
        Try
            notification = DirectCast(sender, TaskBarNotifier)

            If notification.Equals(taskbarNotifier1) Then
                taskbarNotifier1.Close()

                ' Stamps receipt on rows sent by this branch whose delivery date equals fecha,
                ' with STATUS=1 and RECIBIDO=0. The RECIBIDO=0 filter means a repeated click
                ' leaves already received rows untouched.
                cnx.manipuladorDatos(" UPDATE VENTATMP SET RECIBIDO=1, ACTUALIZACION=NOW(), ID_SUCURSALACTUALIZA='" & IDSucursal & "',  ID_USUARIO='" & IDUsuario & "', ID_USUARIOSUCURSAL='" & IDUsuarioSuc & "'  WHERE ID_SUCURSALENVIA='" & IDSucursal & "' AND  DATE(FECHAENTREGA)='" & Funciones.ConvertirFechaaMysql(fecha) & "' AND STATUS=1 AND RECIBIDO=0;", False)

            ElseIf notification.Equals(taskrecibidos) Then


            ElseIf notification.Equals(taskbarNotifier3) Then

            End If
        Catch exc As Exception
            ' Any failure, including a sender that is not a TaskBarNotifier, is logged instead of
            ' raised.
            cnx.Log(exc.Message, Me.Name, "Notifier_CloseButtonClick()")
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the notifier text has the same effect as closing it: the same receipt update for
    ''' taskbarNotifier1.
    ''' </summary>
    Private Sub Notifier_TextClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles taskbarNotifier1.TextClick, taskrecibidos.TextClick, taskbarNotifier3.TextClick
        Dim notification As TaskBarNotifier
        Try
            notification = DirectCast(sender, TaskBarNotifier)

            If notification.Equals(taskbarNotifier1) Then

                taskbarNotifier1.Close()

                cnx.manipuladorDatos(" UPDATE VENTATMP SET RECIBIDO=1, ACTUALIZACION=NOW(), ID_SUCURSALACTUALIZA='" & IDSucursal & "',  ID_USUARIO='" & IDUsuario & "', ID_USUARIOSUCURSAL='" & IDUsuarioSuc & "'  WHERE ID_SUCURSALENVIA='" & IDSucursal & "' AND  DATE(FECHAENTREGA)='" & Funciones.ConvertirFechaaMysql(fecha) & "' AND STATUS=1 AND RECIBIDO=0;", False)
            ElseIf notification.Equals(taskrecibidos) Then

            ElseIf notification.Equals(taskbarNotifier3) Then

            End If

        Catch exc As Exception
            cnx.Log(exc.Message, Me.Name, "Notifier_TextClick()")
        End Try
    End Sub

    Private Sub tFormProduccion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tFormProduccion.Click
        ' The production form opens only while the register has no cut yet. Otherwise the user
        ' sees a security message.
        If venta.cajaTieneCorte(Me.Name) = False Then
            FormProduccion.ShowDialog()
        Else
            ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE.", ShowMsgImage.Security)
        End If
    End Sub

    Private Sub tFormAltaUsuarios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tFormAltaUsuarios.Click
        FormAltaUsuarios.ShowDialog()
    End Sub

    Private Sub tFormConsultaInventario_Click(sender As Object, e As EventArgs) Handles tFormConsultaInventario.Click
        FormConsultaInventario.ShowDialog()
    End Sub

    Private Sub tFormAltaInventario_Click(sender As Object, e As EventArgs) Handles tFormAltaInventario.Click
        FormAltaInventario.ShowDialog()
    End Sub

    ''' <summary>
    ''' Only MySqlException is caught here. Any other exception from these steps is not handled in
    ''' this method.
    ''' </summary>
    Private Sub FormPrincipal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            cajainiciada = venta.inicioCaja(Me.Name)
            perfil.PermisosVentana(Me)
            perfil.ValidaPermisos(MenuPrincipal)
            nombre_usuario = ToolStripNombreUsuario.Text.Trim
            ' Columns.Add throws on a duplicate name, so this must run once per table instance.
            crearDtTicketsVenta()
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "FormPrincipal_Load")
        End Try

    End Sub

    Private Sub TSSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSSalir.Click
        ' A result of "0" means less than an hour remains before horasalida. For example, with
        ' horasalida 20:00 and now 19:30, 20:30 <= 20:00 is 0, so the checks run. At 18:00 the
        ' result is 1 and no reminder appears.
        If cnx.DevolverCAMPO(Me.Name, "select date_add(now(),interval 1 hour)  <= horasalida from sucursal where status=1 and id_sucursal='" & IDSucursal & "' limit 1") = "0" Then
            ' The reminder needs an uncut register opened today, and cajaTieneCorte must also
            ' report no cut.
            If cnx.devolverRegistro(Me.Name, "select id_caja from caja where date(fechaalta)=date(now()) and status=1 and corte=0 and id_sucursal='" & IDSucursal & "';") Then
                If venta.cajaTieneCorte(Me.Name) = False Then ShowMessage.ShowMsg("NO OLVIDES HACER TU CORTE FINAL DEL DÍA", ShowMsgImage.Alert)

            End If
        End If

        ' Runs whether or not the reminder was shown, so exit is never blocked.
        cnx.Desconecta()
        Funciones.cerrarVentaTelefono()
        Application.Exit()

    End Sub

    ''' <summary>
    ''' Both tables get the same schema: two string columns followed by three integer columns.
    ''' </summary>
    Private Sub crearDtTicketsVenta()
        dtVentaMostrador.Columns.Add("ticket", Type.GetType("System.String"))
        dtVentaMostrador.Columns.Add("hora_entrega", Type.GetType("System.String"))
        dtVentaMostrador.Columns.Add("pedido_mas_tarde", Type.GetType("System.Int32"))
        dtVentaMostrador.Columns.Add("diferencia", Type.GetType("System.Int32"))
        dtVentaMostrador.Columns.Add("alarma", Type.GetType("System.Int32"))


        dtVentaTelefono.Columns.Add("ticket", Type.GetType("System.String"))
        dtVentaTelefono.Columns.Add("hora_entrega", Type.GetType("System.String"))
        dtVentaTelefono.Columns.Add("pedido_mas_tarde", Type.GetType("System.Int32"))
        dtVentaTelefono.Columns.Add("diferencia", Type.GetType("System.Int32"))
        dtVentaTelefono.Columns.Add("alarma", Type.GetType("System.Int32"))
    End Sub

    Private Sub TSTiempos_Click(sender As Object, e As EventArgs) Handles TSTiempos.Click
        ' Delegates to the menu item's handler only when that item is enabled. Permissions that
        ' disable tFormTiempos therefore also block this shortcut.
        If tFormTiempos.Enabled Then
            tFormTiempos_Click(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Checks three things in turn: any active shift today for the branch, an unfinished shift for
    ''' this register, and then the ids of that shift. It returns True only when a row was read.
    ''' </summary>
    Function VerificarTurnoAbierto(form As String) As Boolean
        Dim Resultado As Boolean = False
        Try
            If (cnx.devolverRegistro(form, "select id_cajaturno from cajaturno where date(fechaalta)=date(now()) and status=1 and id_sucursal='" & IDSucursal & "' limit 1; ")) Then
                If (cnx.devolverRegistro(form, "select ID_CAJATURNO from cajaturno where date(fechaalta)=date(now())  and id_sucursal='" & IDSucursal & "' and finturno=0  and status=1 and id_caja='" & IDCaja & "' and id_cajasucursal='" & IDCajaSuc & "' limit 1;")) Then
                    Dim res As MySqlDataReader = cnx.consulta("select id_cajaturno, id_sucursal from cajaturno where date(fechaalta)=curdate() and id_sucursal='" & IDSucursal & "' and status=1 AND finturno=0 and id_caja='" & IDCaja & "' and id_cajasucursal='" & IDCajaSuc & "' limit 1;")
                    If res.HasRows Then
                        While res.Read
                            ' Because of LIMIT 1, the loop runs at most once. ID_TURNO receives
                            ' id_cajaturno and ID_TURNOSUCURSAL receives id_sucursal.
                            ID_TURNO = res.GetValue(0)
                            ID_TURNOSUCURSAL = res.GetValue(1)
                            Resultado = True
                        End While
                    Else
                        Resultado = False
                    End If
                    res.Close()
                    ' The reader is closed and the connection released only on this path. The
                    ' earlier checks return without reaching it.
                    cnx.Desconecta()
                Else
                    Resultado = False
                End If
            Else
                Resultado = False
            End If

        Catch ex As MySqlException
            ' Every error yields False and is logged under the caller's form name instead of this
            ' form's name.
            Resultado = False
            cnx.Log(ex.Message, form, "VerificarTurnoAbierto")
        Catch ex As Exception
            Resultado = False
            cnx.Log(ex.Message, form, "VerificarTurnoAbierto")
        End Try
        Return Resultado
    End Function
End Class
