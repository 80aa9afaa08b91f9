Imports System.IO
Imports System.Reflection

''' <summary>
''' Attendance and rest days, the maintenance service order, the branch's configuration screens,
''' the help screens and the main window's session, each through the form's own methods against
''' the seeded database (db/setup.sh). Message boxes are answered by Pruebas; the Telegram
''' messages are read from the stand-in's record (stubs/telegram/start.sh).
''' </summary>
Public Class ConfigTests

    ''' <summary>
    ''' Path of the Telegram record that the tests read. The tests take its line count before an
    ''' action and pass it to Lineas, so only lines appended by that action are examined.
    ''' </summary>
    Private Const Telegram As String = "/tmp/servicios/telegram.txt"

    ''' <summary>
    ''' Each test gets a new instance, so the session and the TelegramApi setting are set again
    ''' before any form is created. Messages sent by a form then go to the local address on port
    ''' 8081.
    ''' </summary>
    Public Sub New()
        Sesion()
        Global.WindowsApplication1.My.MySettings.Default("TelegramApi") = "http://127.0.0.1:8081/"
    End Sub

    ''' <summary>While accion runs, each visible T that opens is handed once to atender.</summary>
    Private Shared Sub Atender(Of T As Form)(accion As Action, atender As Action(Of T))
        ' vistos holds the forms already handled, so a form that stays open across several polls
        ' is handed to atender only once.
        Dim vistos As New List(Of T)
        Mientras(accion, Sub()
                             ' ToList copies the open forms first, because atender may close one,
                             ' as the FormConsultaArticulos callback below does. Closing a form
                             ' changes Application.OpenForms while it is being enumerated.
                             For Each f As T In Application.OpenForms.OfType(Of T)().ToList()
                                 If f.Visible AndAlso Not vistos.Contains(f) Then
                                     vistos.Add(f)
                                     atender(f)
                                 End If
                             Next
                         End Sub)
    End Sub

    ''' <summary>
    ''' Skips the first desde lines and returns the rest. When desde is the count taken before an
    ''' action, the result holds only that action's lines. ReadAllLines throws if the file is absent
    ''' at this point.
    ''' </summary>
    Private Shared Function Lineas(desde As Integer) As String()
        Return File.ReadAllLines(Telegram).Skip(desde).ToArray()
    End Function

    <Fact>
    Public Sub ChecadorRegistraEntradaYLuegoSalida()
        ' Removing today's rows for employee 2 makes the first Registrarse an entry rather than an
        ' exit, whatever earlier runs left behind.
        Campo("DELETE FROM asistencias WHERE id_empleado = 2 AND DATE(fechaalta) = CURDATE()")
        Using f As New FormChecadorSucursal
            f.Show()
            f.txtUsuario.Text = "cajero"
            f.txtPassword.Text = "cajero"
            ' The first registration today is expected to insert one open row: no hora_salida, an
            ' 08:00:00 scheduled entry and 8 hours to cover.
            f.Registrarse()
            Assert.Equal("1", Campo("SELECT COUNT(*) FROM asistencias WHERE id_empleado = 2 AND DATE(fechaalta) = CURDATE() AND hora_salida IS NULL AND horario_entrada = '08:00:00' AND horasxcubrir = 8").ToString())
            Assert.Equal("CAJERO", f.lblNombre.Text)
            ' The credentials are typed again because the test does not rely on the fields keeping
            ' their text after a registration.
            f.txtUsuario.Text = "cajero"
            f.txtPassword.Text = "cajero"
            ' A second registration on the same day is expected to close the open row by setting
            ' hora_salida, not to insert another row.
            f.Registrarse()
            Assert.Equal("1", Campo("SELECT COUNT(*) FROM asistencias WHERE id_empleado = 2 AND DATE(fechaalta) = CURDATE() AND hora_salida IS NOT NULL").ToString())
        End Using
    End Sub

    <Fact>
    Public Sub ChecadorGuardaElDescansoAlEntrarEnSuDiaDeDescanso()
        ' Keeps the employee's current rest day so the Finally block can put it back.
        Dim dia As Object = Campo("SELECT diadescanso FROM empleados WHERE id_empleado = 3 AND id_sucursal = 1")
        Campo("DELETE FROM asistencias WHERE id_empleado = 3 AND DATE(fechaalta) = CURDATE()")
        ' DAYOFWEEK(NOW()) makes today the rest day. DAYOFWEEK runs from 1 for Sunday to 7 for
        ' Saturday.
        Campo("UPDATE empleados SET diadescanso = DAYOFWEEK(NOW()) WHERE id_empleado = 3 AND id_sucursal = 1")
        Try
            Using f As New FormChecadorSucursal
                f.Show()
                Application.DoEvents()
                f.txtUsuario.Text = "repartidor"
                f.txtPassword.Text = "repartidor"
                f.Registrarse()
                ' Entering on the rest day is expected to write descanso = 1 on the open
                ' attendance row.
                Assert.Equal("1", Campo("SELECT descanso FROM asistencias WHERE id_empleado = 3 AND DATE(fechaalta) = CURDATE() AND hora_salida IS NULL").ToString())
            End Using
        Finally
            ' Restores the rest day and removes today's attendance and pending-rest rows, even
            ' when an assertion fails.
            Campo("UPDATE empleados SET diadescanso = " & dia & " WHERE id_empleado = 3 AND id_sucursal = 1")
            Campo("DELETE FROM asistencias WHERE id_empleado = 3 AND DATE(fechaalta) = CURDATE()")
            Campo("DELETE FROM descansospendientes WHERE id_empleado = 3 AND DATE(fechaalta) = CURDATE()")
        End Try
    End Sub

    <Fact>
    Public Sub DescansoSeCambiaUnaVezPorSemana()
        ' A rest day of 0 and no update date mean no change has been recorded, so the first change
        ' this week is allowed.
        Campo("UPDATE empleados SET diadescanso = 0, diadescansoactualizacion = NULL WHERE id_empleado = 2 AND id_sucursal = 1")
        Using f As New FormDescansoCambio
            ' The days that Shown lists from Wednesday to Sunday (on Monday and Tuesday it refuses).
            For Each combo As ComboBox In {f.cmbActual, f.cmbNuevo}
                ' Each row's ID is the row count before it is added, so LUNES is 0 and DOMINGO is
                ' 6. With diadescanso 0 the current day then shows as LUNES.
                Dim dias As New DataTable
                dias.Columns.Add("ID", GetType(Integer))
                dias.Columns.Add("DIA", GetType(String))
                For Each d As String In {"LUNES", "MARTES", "MIERCOLES", "JUEVES", "VIERNES", "SABADO", "DOMINGO"}
                    dias.Rows.Add(dias.Rows.Count, d)
                Next
                combo.DisplayMember = "DIA"
                combo.ValueMember = "ID"
                combo.DataSource = dias
            Next
            ' The search button opens FormConsultaGeneral. The callback filters it to CAJERO,
            ' selects the first row and invokes the private Elegir method by reflection, which is
            ' expected to fill the employee and the current day on f.
            Atender(Of FormConsultaGeneral)(Sub() Evento(f, "btnBuscar_Click"),
                                            Sub(c)
                                                c.txtBuscar.Text = "CAJERO"
                                                c.DataGridConsulta.CurrentCell = c.DataGridConsulta.Rows(0).Cells("nombre")
                                                c.DataGridConsulta.Rows(0).Cells(0).Selected = True
                                                c.GetType().GetMethod("Elegir", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, Nothing)
                                            End Sub)
            Assert.Equal("2", f.lblidEmpleado.Text)
            Assert.Equal("LUNES", f.cmbActual.Text)      ' the current rest day
            ' In the table above, value 3 is JUEVES. The change goes through admin authorisation.
            f.cmbNuevo.SelectedValue = 3
            Autorizar("admin", "admin", Sub() Evento(f, "TSCambiar_Click"))
            ' Both the employee row and the newest history row are expected to hold day 3.
            Assert.Equal("3", Campo("SELECT diadescanso FROM empleados WHERE id_empleado = 2 AND id_sucursal = 1").ToString())
            Assert.Equal("3", Campo("SELECT diadescanso FROM historial_descansos WHERE id_empleado = 2 ORDER BY id_historial_descansos DESC LIMIT 1").ToString())

            ' A second change in the same week is refused.
            f.lblidEmpleado.Text = "2"
            ' The IDs and days are set by hand, so the second attempt is refused only because of
            ' the weekly limit and not because of empty fields.
            f.lblIdSucursal.Text = "1"
            f.cmbActual.SelectedValue = 3
            f.cmbNuevo.SelectedValue = 5
            Autorizar("admin", "admin", Sub() Evento(f, "TSCambiar_Click"))
            Assert.Equal("3", Campo("SELECT diadescanso FROM empleados WHERE id_empleado = 2 AND id_sucursal = 1").ToString())
            ' After the refusal the employee keeps day 3, and the weekly-limit message is shown.
            Assert.Contains(Mensajes, Function(m) m.Contains("YA SE HA CAMBIADO EL DIA DE DESCANSO"))
        End Using
    End Sub

    <Fact>
    Public Sub OrdenDeServicioSeGeneraYSeTermina()
        ' Counts the lines already in the Telegram record, or 0 if the file does not exist yet, so
        ' Lineas(antes) later returns only this order's messages.
        Dim antes As Integer = If(File.Exists(Telegram), File.ReadAllLines(Telegram).Length, 0)
        Using f As New FormOrdenServicio
            f.Show()
            Application.DoEvents()
            f.cmbDepartamento.SelectedValue = 1
            f.txtTrabajoSolicitado.Text = "LA CAMPANA DE LA FREIDORA NO EXTRAE EL HUMO"
            Evento(f, "TSGenerar_Click")
            ' The new order is taken to be the highest ID, which holds only if nothing else
            ' inserts an order at the same time.
            Dim id As String = Campo("SELECT MAX(id_ordenservicio) FROM ordenservicio").ToString()
            ' The generated order is expected with status 1, done by branch 1 and requested by
            ' user 1.
            Assert.Equal("1", Campo("SELECT status FROM ordenservicio WHERE id_ordenservicio = " & id & " AND id_sucursalrealiza = 1 AND id_usuariosolicita = 1").ToString())
            ' Each record line is a first field, a tab, then the text. The check looks for first
            ' field -4 and text ending with the order number and the requested work.
            Assert.Contains(Lineas(antes), Function(l) l.StartsWith("-4" & vbTab) AndAlso l.EndsWith("NUEVA ORDEN DE SERVICIO PARA MANTENIMIENTO: No." & id & " - LA CAMPANA DE LA FREIDORA NO EXTRAE EL HUMO"))

            ' The search button opens FormConsultaArticulos. Selecting its first row and closing
            ' it is expected to load the order back into f.
            Atender(Of FormConsultaArticulos)(Sub() f.btnBuscar.PerformClick(),
                                              Sub(c)
                                                  c.DataGridProveedores.Rows(0).Selected = True
                                                  c.Close()
                                              End Sub)
            ' Once loaded, the form is expected to be 639 high, to show the order number and to
            ' show the modify button.
            Assert.Equal(639, f.Height)
            Assert.Equal(id, f.txtOrden.Text)
            Assert.True(f.TSModificar.Visible)
            f.txtDiagnostico.Text = "SE LIMPIO EL EXTRACTOR Y SE CAMBIO LA BANDA"
            f.rbTerminado.Checked = True
            ' Saving the order as finished, with a diagnosis and authorisation, is expected to
            ' change its status from 1 to 3.
            Autorizar("admin", "admin", Sub() Evento(f, "TSModificar_Click"))
            Assert.Equal("3", Campo("SELECT status FROM ordenservicio WHERE id_ordenservicio = " & id).ToString())
        End Using
    End Sub

    <Fact>
    Public Sub RepartidoresYHorariosDeLaSucursalSeGuardan()
        ' Seeds branch 1 with 2 drivers, a 10:00 delivery hour and status 1. Only the time part of
        ' the date matters to the form.
        Campo("UPDATE sucursaldetalle SET num_repartidores = 2, hora_serviciodomicilio = '2000-01-01 10:00:00', status = 1 WHERE id_sucursal = 1")
        Using f As New FormRepartidoresSucursal
            f.Show()
            Application.DoEvents()
            Assert.Equal(1, f.gridSucursales.Rows.Count)
            f.gridSucursales.CurrentCell = f.gridSucursales.Rows(0).Cells(1)
            ' The handler is called directly with column 1 and row 0, the same cell made current
            ' above, so the branch loads into the editing fields.
            Evento(f, "gridSucursales_CellDoubleClick", New DataGridViewCellEventArgs(1, 0))
            Assert.Equal("2", f.txtNumRepartidores.Text)
            Assert.Equal(New TimeSpan(10, 0, 0), f.TimeServicio.Value.TimeOfDay)
            f.txtNumRepartidores.Text = "4"
            ' Today plus 22 hours gives 22:00. The saved value is read back through TIME(), so
            ' only the time is compared.
            f.TimeCierre.Value = Today.AddHours(22)
            Evento(f, "TSInsertar_Click")
            Assert.Equal("4 22:00:00", Campo("SELECT CONCAT(num_repartidores, ' ', TIME(hora_salida)) FROM sucursaldetalle WHERE id_sucursal = 1").ToString())
            ' After saving, the drivers field is expected to be cleared.
            Assert.Equal("", f.txtNumRepartidores.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ConfiguracionesGuardanCorreoDeInventarioYLectorDeHuella()
        Try
            Using f As New FormConfiguracionesSucursal
                f.Show()
                Application.DoEvents()
                ' The seeded settings are expected to show as: send the inventory e-mail, yes;
                ' fingerprint reader, no.
                Assert.True(f.rbEnviarSI.Checked)
                Assert.True(f.rbLectorNo.Checked)
                f.rbEnviarNo.Checked = True
                f.rbLectorSi.Checked = True
                Evento(f, "TSGuardar_Click")
            End Using
            ' Checked after the form is disposed. Each choice is stored as 0 or 1.
            Assert.Equal("0", Campo("SELECT valor FROM configuracionesauditoria WHERE configuracion = 'ENVIAR_CORREO_INVENTARIO'").ToString())
            Assert.Equal("1", Campo("SELECT valor FROM configuracionesauditoria WHERE configuracion = 'LECTOR_HUELLA'").ToString())
        Finally
            ' Puts back the seeded values in one statement: LECTOR_HUELLA 0 and
            ' ENVIAR_CORREO_INVENTARIO 1. This runs whether or not the assertions passed.
            Campo("UPDATE configuracionesauditoria SET valor = IF(configuracion = 'LECTOR_HUELLA', 0, 1) WHERE configuracion IN ('ENVIAR_CORREO_INVENTARIO', 'LECTOR_HUELLA')")
        End Try
    End Sub

    <Fact>
    Public Sub AyudaMuestraElManualYLaGuiaDelProcedimiento()
        ' The manual is a small HTML file written to the temp folder, and MANUAL_SUCURSAL is
        ' pointed at its path.
        Dim manual As String = Path.Combine(Path.GetTempPath(), "manual.html")
        File.WriteAllText(manual, "<html><body>MANUAL</body></html>")
        Try
            Campo("UPDATE configuracionesauditoria SET valor = '" & manual & "' WHERE configuracion = 'MANUAL_SUCURSAL'")
            Using f As New FormManualTecnico
                f.Show()
                Application.DoEvents()
                Assert.True(f.Visible)
            End Using
        Finally
            Campo("UPDATE configuracionesauditoria SET valor = '' WHERE configuracion = 'MANUAL_SUCURSAL'")
        End Try

        ' Removes earlier GUIA rows so that only the inserted guide can match a tree node.
        Campo("DELETE FROM videotutoriales WHERE nombre LIKE 'GUIA %'")
        Campo("INSERT INTO videotutoriales SET nombre = 'GUIA ACTIVIDADES DEL AREA DE CAJA', ruta = '/guias/caja.pdf', status = 1")
        Using f As New FormGuiaUsuario
            f.Show()
            Dim nodo As TreeNode = Todos(f.TreeView1.Nodes).First(Function(n) n.Text = "ACTIVIDADES DEL ÁREA DE CAJA")
            Evento(f, "TreeView1_NodeMouseDoubleClick", New TreeNodeMouseClickEventArgs(nodo, MouseButtons.Left, 2, 0, 0))
            ' The PDF control's private file field is read by reflection. It is expected to hold
            ' the startup folder followed by the stored ruta.
            Assert.Equal(Application.StartupPath & "/guias/caja.pdf", f.PDF1.GetType().GetField("file", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f.PDF1))
        End Using
    End Sub

    ''' <summary>
    ''' Yields every node depth first: each node, then all of its descendants, before its next
    ''' sibling.
    ''' </summary>
    Private Shared Function Todos(nodos As TreeNodeCollection) As IEnumerable(Of TreeNode)
        Return nodos.Cast(Of TreeNode)().SelectMany(Function(n) {n}.Concat(Todos(n.Nodes)))
    End Function

    <Fact>
    Public Sub SalirRecuerdaElCorteYCierraElPrograma()
        ' A closing hour of 00:00 puts the current time past closing, and the register inserted
        ' next is open and uncut. Exiting is therefore expected to remind the user about the final
        ' cut.
        Campo("UPDATE sucursal SET horasalida = '00:00:00' WHERE id_sucursal = 1")
        Campo("INSERT INTO caja SET fechaalta = NOW(), id_usuario = 1, id_usuariosucursal = 1, cajainicio = 0, id_sucursal = 1, status = 1, corte = 0")
        Dim id As String = Campo("SELECT MAX(id_caja) FROM caja").ToString()
        Campo("INSERT INTO medicion SET id_sucursal = 1, fechaalta = CONCAT(CURDATE(), ' 08:00:00'), status = 1")
        Try
            Dim principal As New FormPrincipal
            principal.Show()
            Application.DoEvents()
            ' Clears the messages shown while the window opened, so only those raised by exiting
            ' are checked.
            Mensajes.Clear()
            Evento(principal, "TSSalir_Click")
            Assert.Contains(Mensajes, Function(m) m.Contains("NO OLVIDES HACER TU CORTE FINAL DEL DÍA"))
            ' After the reminder, exiting is expected to close and dispose the main window.
            Assert.True(principal.IsDisposed)
        Finally
            ' Pending messages are processed before cleanup, so the window has finished closing
            ' before its register row is deleted.
            Application.DoEvents()
            Campo("DELETE FROM caja WHERE id_caja = " & id)
            Campo("UPDATE sucursal SET horasalida = '23:00:00' WHERE id_sucursal = 1")
        End Try
    End Sub

    <Fact>
    Public Sub MensajeDiarioDePlantillaSeEnviaUnaVez()
        Dim antes As Integer = If(File.Exists(Telegram), File.ReadAllLines(Telegram).Length, 0)
        ' One statement makes the review hour 00:00:00, which is already past, and marks the
        ' message as not sent.
        Campo("UPDATE configuracionesauditoria SET valor = IF(configuracion = 'HORARIO REVISION PLANTILLA', '00:00:00', '0') WHERE configuracion IN ('HORARIO REVISION PLANTILLA', 'MSJ TELEGRAM PLANTILLA ENVIADO')")
        Try
            Dim principal As New FormPrincipal
            Dim enviar As MethodInfo = GetType(FormPrincipal).GetMethod("enviaMsjPlantilla", BindingFlags.NonPublic Or BindingFlags.Instance)
            ' The private method is called twice. The sent flag written by the first call is
            ' expected to stop the second call from sending, so only one set of lines appears.
            enviar.Invoke(principal, Nothing)
            enviar.Invoke(principal, Nothing)
            Dim enviados As String() = Lineas(antes).Where(Function(l) l.Contains("LA PLANTILLA ES:")).ToArray()
            ' Exactly one template line each is expected for first fields -3, -6 and -9, in that
            ' order.
            Assert.Equal({"-3", "-6", "-9"}, enviados.Select(Function(l) l.Split(vbTab)(0)).ToArray())
            Assert.Equal("1", Campo("SELECT valor FROM configuracionesauditoria WHERE configuracion = 'MSJ TELEGRAM PLANTILLA ENVIADO'").ToString())
        Finally
            ' Restores a 23:59:59 review hour and marks the message as sent.
            Campo("UPDATE configuracionesauditoria SET valor = IF(configuracion = 'HORARIO REVISION PLANTILLA', '23:59:59', '1') WHERE configuracion IN ('HORARIO REVISION PLANTILLA', 'MSJ TELEGRAM PLANTILLA ENVIADO')")
        End Try
    End Sub

    <Fact>
    Public Sub CierreAutomaticoCierraLaVentanaALaHoraIndicada()
        Campo("INSERT INTO medicion SET id_sucursal = 1, fechaalta = CONCAT(CURDATE(), ' 08:00:00'), status = 1")
        Dim principal As New FormPrincipal
        Try
            principal.Show()
            Application.DoEvents()
            ' The value is an enabled flag, a comma, then an HH:mm time taken from the window's
            ' own dtHora plus one second. The closing minute therefore matches the window's clock
            ' unless the minute turns over in between.
            Campo("UPDATE configuracionesauditoria SET valor = '1," & principal.dtHora.Value.AddSeconds(1).ToString("HH:mm") & "' WHERE configuracion = 'HORARIO CIERRE AUTOMATICO DEL SISTEMA'")
            ' The tick handler is called directly instead of waiting for the timer.
            Evento(principal, "Timer1_Tick")
            Assert.True(principal.IsDisposed)
        Finally
            Application.DoEvents()
            ' Resets the setting to disabled, 00:00.
            Campo("UPDATE configuracionesauditoria SET valor = '0,00:00' WHERE configuracion = 'HORARIO CIERRE AUTOMATICO DEL SISTEMA'")
        End Try
    End Sub

End Class
