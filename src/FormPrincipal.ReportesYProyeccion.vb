' Menu and toolbar handlers of the main form, most of which open another form; several open it
' only after passing checks. Loans and special orders need three things: no cash cut yet, a
' started cash session (cajainiciada, IDCaja) and, for loans, an open shift. The shrinkage form
' also needs that today's physical inventory has not been sent. confirmacionTraspasos lists
' pending transfers, asks for confirmation, then asks for authorization by fingerprint or
' supervisor form and writes an audit row. The authorization forms set shared user IDs that these
' handlers read afterwards. A side panel lists today's branch forecasts and colors each available
' quantity by its value.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports DevComponents.DotNetBar
Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form

#Region "PRESTAMOS"

    ''' <summary>
    ''' Checks run in a fixed order: no cut today, cash session started, nonzero IDCaja, then open
    ''' shift. Only when all pass does the loans dialog open. A zero IDCaja ends the handler with no
    ''' message.
    ''' </summary>
    Private Sub tFormPrestamosCajaSucursal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tFormPrestamosCajaSucursal.Click
        Try
            If venta.cajaTieneCorte(Name) = False Then
                ' inicioCaja's result is stored in the shared cajainiciada field, not a local, so
                ' other code on the form sees the latest value.
                cajainiciada = venta.inicioCaja(Name)
                If cajainiciada = 0 Then
                    ShowMessage.ShowMsg("NO SE HA INICIADO CAJA." & fecha, ShowMsgImage.Alert)
                Else
                    If Trim(IDCaja) <> 0 Then
                        If venta.VerificarTurnoAbierto(Name) = True Then

                            FormPrestamosCajaSucursal.ShowDialog()

                        Else
                            ShowMessage.ShowMsg("ES NECESARIO INICIAR CAJA, POR FAVOR.", ShowMsgImage.Alert)
                        End If
                    End If
                End If
            Else
                ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Name, "tFormPrestamosCajaSucursal_Click")

        Catch ex As Exception
            cnx.Log(ex.Message, Name, "tFormPrestamosCajaSucursal_Click")
        End Try
    End Sub

#End Region

#Region "TRASPASOS"

    ''' <summary>
    ''' Returns True when there is no pending-transfer text, or when the user confirms and
    ''' authorization succeeds. Returns False when the user declines, no user is authorized, the
    ''' fingerprint check fails or any exception occurs.
    ''' </summary>
    Public Function confirmacionTraspasos() As Boolean
        Dim consultaDobleFicha As String = ""
        Try
            consultaDobleFicha = venta.consultaTraspasos(False)
            ' Text that is empty or only spaces means there is nothing to confirm, so the flow
            ' skips straight to Return True.
            If Trim(consultaDobleFicha).Length > 0 Then
                If ShowMessage.ShowMsg(consultaDobleFicha, "¿Deseas continuar?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then
                    ' If the configuration row LECTOR_HUELLA has valor=1, authorization uses the
                    ' fingerprint form. Otherwise it uses the supervisor form.
                    If cnx.devolverRegistro(Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;") Then
                        With FormAutorizacionesSimples
                            .opcion = "STEAMER"
                            ' ShowDialog is only called when the form is not already visible,
                            ' because calling it on a visible form throws
                            ' InvalidOperationException.
                            If Not FormAutorizacionesSimples.Visible Then FormAutorizacionesSimples.ShowDialog()
                        End With
                        ' The authorization form leaves both package-user IDs at 0 when nobody
                        ' authenticated. Because the code uses And, one nonzero ID is enough to
                        ' continue.
                        If IDUsuariopaquete = 0 And IDUsuariopaqueteSuc = 0 Then
                            Return False
                        End If
                        If Not huella.validarHuella(IDUsuariopaquete, IDUsuariopaqueteSuc) Then
                            Return False
                        End If
                    Else
                        With FormAutorizaciones
                            .opcion = "VIDEOS"
                            If Not FormAutorizaciones.Visible Then FormAutorizaciones.ShowDialog()
                        End With
                        If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                            Return False
                        End If
                    End If
                    ' Writes the audit row only after authorization succeeds, using the branch and
                    ' the supervisor IDs currently held in the shared fields.
                    cnx.manipuladorDatos("insert auditoria set " _
                                       & "id_sucursal='" & IDSucursal & "' " _
                                       & ",ventana='" & "CONFIRMATRASPASO" & "'" _
                                       & ",id_usuario='" & IDUsuarioSupervisor & "'" _
                                       & ",ID_USUARIOSUCURSAL='" & IDUsuarioSupervisorSuc & "'" _
                                       & ",sistema='PUNTO DE VENTA'" _
                                       & ",movimiento='AUTORIZACIÓN DE TRASPASOS'" _
                                       & ",fechaalta=now()" _
                                       & ",status=1", False)

                Else
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "confirmacionTraspasos")
            ' Any failure is logged and treated as "not confirmed", so the caller never proceeds
            ' on an error.
            Return False
        End Try
    End Function

#End Region

#Region "PANEL PENDIENTES"

    ''' <summary>
    ''' Toggles the pending panel on or off. BringToFront runs first so the panel is not hidden
    ''' behind other controls when shown.
    ''' </summary>
    Private Sub TSPendientes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSPendientes.Click
        Try
            PanelPendiente.BringToFront()
            If PanelPendiente.Visible = True Then
                PanelPendiente.Visible = False
            Else
                PanelPendiente.Visible = True
            End If
            ' The list is reloaded on every click, including when the panel has just been hidden.
            ListaDePendientes()
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "TSPendientes_Click")
        End Try
    End Sub

#End Region

#Region "PROYECCION DE VENTA"

    Private Sub ProyeccionesDeVentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tFormProyeccionesVentaSucursal.Click
        FormProyeccionesVentaSucursal.Show()
    End Sub

#End Region

#Region "COMPENSACIONES"

    Private Sub tFormReporteCompensacionesSucursal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tFormReporteCompensacionesSucursal.Click
        FormReporteCompensacionesSucursal.Show()
    End Sub

#End Region

#Region "PEDIDO AUTOMATICO"
    Private Sub tFormPedidosAutomatico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tFormPedidosAutomatico.Click
        FormPedidosAutomatico.Show()
    End Sub

#End Region

#Region "MERMA"

    ''' <summary>
    ''' Shrinkage can be recorded only before the day's cash cut and only while today's physical
    ''' inventory for this branch has not been sent.
    ''' </summary>
    Private Sub tFormMermaSucursal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tFormMermaSucursal.Click
        Try
            If venta.cajaTieneCorte(Name) = False Then
                ' The query looks for an active inventory with ENVIADO = 1 dated today for
                ' IDSucursal. LIMIT 1 is enough because it only tests whether such a row exists.
                ' The log context passed here is "FormMovimientoInventarioSalida", not this form's
                ' Name.
                If cnx.devolverRegistro("FormMovimientoInventarioSalida", "SELECT ID_INVENTARIOFISICO FROM INVENTARIOFISICO WHERE DATE(FECHAALTA)=CURDATE()  AND STATUS=1 AND ID_SUCURSAL='" & IDSucursal & "'  AND ENVIADO = 1  limit 1;") Then
                    ShowMessage.ShowMsg("EL INVENTARIO FISICO YA SE HA ENVIADO.", ShowMsgImage.Info)
                Else
                    FormMermaSucursal.Show()
                End If
            Else


                ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE", ShowMsgImage.Security)


            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "tFormMermaSucursal_Click")
        End Try
    End Sub

#End Region

#Region "DETERMINACION DE COSTOS"

    Private Sub tFormDeterminacionCostoporSucursal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tFormDeterminacionCostoporSucursal.Click
        FormDeterminacionCostoporSucursal.Show()
    End Sub

#End Region

#Region "REPORTES DE COMPRAS, ALMACEN Y COSTOS"

    Private Sub tFormReporteTraspasos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tFormReporteTraspasos.Click
        FormReporteTraspasos.ShowDialog()

    End Sub

    Private Sub tFormReporteComprasArticulos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tFormReporteComprasArticulos.Click
        FormReporteComprasArticulos.ShowDialog()
    End Sub

    Private Sub tFormMovimientoArticulosSucursal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tFormMovimientoArticulosSucursal.Click
        FormMovimientoArticulosSucursal.Show()
    End Sub

    Private Sub tFormReporteValorInventario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tFormReporteValorInventarioSucursal.Click
        FormReporteValorInventarioSucursal.ShowDialog()
    End Sub

#End Region

#Region "ACTUALIZACION DE USUARIO SUCURSAL"

    Private Sub tFormActualizacionUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tFormActualizacionUsuario.Click
        FormActualizacionUsuario.ShowDialog()
    End Sub

#End Region

#Region "ORDEN DE SERVICIO"

    Private Sub OrdenDeServicioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrdenDeServicioToolStripMenuItem.Click
        FormOrdenServicio.ShowDialog()
    End Sub
#End Region

#Region "PROGRAMACION DE EVENTO"

    Private Sub tFormProgramacionEvento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FormProgramacionEvento.ShowDialog()
    End Sub

#End Region

#Region "NIVELES DE PRODUCCION"

    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        FormNivelesProduccion.Show()

    End Sub

#End Region

    Private Sub AumentoDePedidosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AumentoDePedidosToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Each tick builds a new MysqlBackup and calls Respaldar on it. There is no try/catch here, so
    ''' exception handling is up to Respaldar.
    ''' </summary>
    Private Sub TimerBackup_Tick(sender As Object, e As EventArgs) Handles TimerBackup.Tick
        Dim mysqlbackup As New MysqlBackup
        mysqlbackup.Respaldar()

    End Sub

    ''' <summary>
    ''' Uses the same cut, session and IDCaja checks as the loans handler. The result of
    ''' VerificarTurnoAbierto is ignored, so the dialog opens whether or not a shift is open. This
    ''' handler also has no exception handling.
    ''' </summary>
    Private Sub tFormPedidosEspeciales_Click(sender As Object, e As EventArgs) Handles tFormPedidosEspeciales.Click
        If venta.cajaTieneCorte(Name) = False Then
            cajainiciada = venta.inicioCaja(Name)
            If cajainiciada = 0 Then
                ShowMessage.ShowMsg("NO SE HA INICIADO CAJA", ShowMsgImage.Alert)
            Else
                If Trim(IDCaja) <> 0 Then
                    venta.VerificarTurnoAbierto(Name)
                    FormPedidosEspeciales.ShowDialog()
                End If
            End If
        Else
            ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
        End If
    End Sub


    Private Sub tFormInventarioActual_Click(sender As Object, e As EventArgs) Handles tFormInventarioActual.Click
        FormInventarioActual.Show()
    End Sub

    ''' <summary>
    ''' Sets Valor to 0 on configuration row 23. The confirmation message only appears if the update
    ''' call returns without throwing.
    ''' </summary>
    Private Sub ActualizarPantallasDeVentaTelefonoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ActualizarPantallasDeVentaTelefonoToolStripMenuItem.Click
        Try
            cnx.manipuladorDatos("Update ConfiguracionesAuditoria Set Valor = 0 Where ID_ConfiguracionesAuditoria = 23", False)
            ShowMessage.ShowMsg("Ventana de Venta Telefono Actualizada", ShowMsgImage.Info)
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "ActualizarPantallasDeVentaTelefonoToolStripMenuItem_Click")
        End Try
    End Sub

    ''' <summary>
    ''' The COORDINADOR authorization dialog is always shown first. The guide opens only if that
    ''' dialog left at least one supervisor ID nonzero.
    ''' </summary>
    Private Sub tFormGuiaUsuario_Click(sender As Object, e As EventArgs) Handles tFormGuiaUsuario.Click
        With FormAutorizaciones
            .opcion = "COORDINADOR"
            .ShowDialog()
        End With
        If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
            Exit Sub
        End If
        FormGuiaUsuario.ShowDialog()
    End Sub


    Private Sub tFormDescansoCambio_Click(sender As Object, e As EventArgs) Handles tFormDescansoCambio.Click
        FormDescansoCambio.Show()
    End Sub

    Private Sub AcidezFreidorasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tFormAcidezFreidora.Click
        FormAcidezFreidora.Show()


    End Sub


    Private Sub GenerarPedidoAutomaticoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tFormPedidoAutomatico.Click
        FormPedidoAutomatico.ShowDialog()


    End Sub

    Private Sub TiempoDeProduccionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TiempoDeProduccionToolStripMenuItem.Click
        FormTiemposProduccion.ShowDialog()

    End Sub

    Private Sub ProyecciónDeVentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tFormProyeccionVentas.Click
        FormProyeccionVentas.ShowDialog()
    End Sub

    Private Sub ClientesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClientesToolStripMenuItem.Click


    End Sub

    Private Sub MedicionesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tFormLecturas.Click
        FormLecturas.ShowDialog()


    End Sub

    ''' <summary>
    ''' This check is the reverse of the loans handler: the cut sheet opens only when
    ''' VerificarTurnoAbierto reports no open shift.
    ''' </summary>
    Private Sub HojaDeCorteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tFormHojaCorte.Click
        Try
            If venta.VerificarTurnoAbierto(Name) = False Then
                FormHojaCorte.ShowDialog()
            Else
                ShowMessage.ShowMsg("EXISTE TURNO ABIERTO, VERIFIQUE POR FAVOR.", ShowMsgImage.Alert)
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Name, "tFormHojaCorte_Click")

        Catch ex As Exception
            cnx.Log(ex.Message, Name, "tFormHojaCorte_Click")
        End Try
    End Sub

    Private Sub ReporteDeVentaDePaquetesPorOperativoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tFormReportePaquetesOperativos.Click
        FormReportePaquetesOperativos.Show()


    End Sub

    Private Sub ConfigurarFreidoraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfigurarFreidoraToolStripMenuItem.Click
        FormConsultarFreidora.ShowDialog()


    End Sub

    ''' <summary>
    ''' Only profile 15 gets through. Any other profile falls through with no message.
    ''' </summary>
    Private Sub PedidoPrevioYExtrasSupervisorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PedidoPrevioYExtrasSupervisorToolStripMenuItem.Click
        ' Refreshing ToolStripHora from dtHora is a visible side effect, and its text is what the
        ' time window is compared against.
        fechaHora = dtHora.Value()
        ToolStripHora.Text = fechaHora.ToString("HH:mm")

        Dim Horario As String = "SELECT valor FROM configuracionesauditoria WHERE configuracion = 'HORARIO PEDIDO EXTRA';"

        ' The configuration value is expected to be "start-end". A value with no "-" makes
        ' GetValue(1) throw, and nothing here catches it. The same query runs twice, once for each
        ' half.
        Dim HorarioInicio As String = cnx.DevolverCAMPO(Name, Horario).Split("-").GetValue(0)
        Dim HorarioFin As String = cnx.DevolverCAMPO(Name, Horario).Split("-").GetValue(1)

        If IDPerfil = 15 Then
            ' The comparison is between strings, which only works because both sides are
            ' zero-padded 24-hour "HH:mm". For example, with window "08:00-11:00", "09:30" passes
            ' and "11:05" fails because "11:05" > "11:00". Both ends of the window are inclusive.
            If ToolStripHora.Text.Substring(0, 5) >= HorarioInicio And ToolStripHora.Text.Substring(0, 5) <= HorarioFin Then
                FormExtrasSupervisor.Show()
            Else
                MsgBox("SE ENCUENTRA FUERA DE HORARIO PARA PEDIR EXTRAS", vbInformation, "PUNTO DE VENTA")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fixes the panel's position and size and the grid's size before showing the panel, then loads
    ''' the data.
    ''' </summary>
    Private Sub TSHorneados_Click(sender As Object, e As EventArgs) Handles TSHorneados.Click
        PnlProyeccionSucursales.Location = New Point(20, 150)
        PnlProyeccionSucursales.Size = New Size(325, 528)
        dgvProyeccionSucursales.Size = New Size(302, 460)
        PnlProyeccionSucursales.Visible = True
        buscarProySuc()

    End Sub

    ''' <summary>
    ''' Closing only hides the panel and leaves the grid data in place, so reopening through
    ''' TSHorneados reloads it anyway.
    ''' </summary>
    Private Sub btnCerrarProySuc_Click(sender As Object, e As EventArgs) Handles btnCerrarProySuc.Click
        PnlProyeccionSucursales.Visible = False
        TSHorneados.Visible = True

    End Sub

    Private Sub btnBuscarProySuc_Click(sender As Object, e As EventArgs) Handles btnBuscarProySuc.Click
        buscarProySuc()
    End Sub

    ''' <summary>
    ''' Loads today's active forecasts joined to the branch name. formatoDvg refers to columns by
    ''' these exact aliases, so renaming a selected column requires changing both methods.
    ''' </summary>
    Private Sub buscarProySuc()
        Try
            Dim dt As DataTable = cnx.DataTable("SELECT AP.ID_ARTICULOPRONOSTICOS, AP.ID_SUCURSAL, S.NOMBRE AS SUCURSAL, AP.ID_ARTICULO, AP.DISPONIBLE " _
                                                & "FROM ARTICULOPRONOSTICOS AP " _
                                                & "INNER JOIN SUCURSAL S ON S.ID_SUCURSAL=AP.ID_SUCURSAL " _
                                                & "WHERE DATE(AP.FECHAALTA)=CURDATE() AND AP.STATUS=1;")
            ' The grid must be bound before formatoDvg runs, because the named columns only exist
            ' after binding.
            dgvProyeccionSucursales.DataSource = dt
            formatoDvg()
        Catch ex As MySqlException
            ' The log context names the search button even when the panel-open handler is the
            ' caller.
            cnx.Log(ex.Message, Name, "btnBuscarProySuc_Click()")
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "btnBuscarProySuc_Click()")
        End Try
    End Sub

    ''' <summary>
    ''' Hides the ID columns, lets the branch-name column fill the remaining width, centers text and
    ''' turns off column sorting and reordering.
    ''' </summary>
    Private Sub formatoDvg()
        Me.dgvProyeccionSucursales.Columns("ID_ARTICULOPRONOSTICOS").Visible = False
        Me.dgvProyeccionSucursales.Columns("ID_SUCURSAL").Visible = False
        Me.dgvProyeccionSucursales.Columns("ID_ARTICULO").Visible = False

        Me.dgvProyeccionSucursales.Columns("SUCURSAL").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        Me.dgvProyeccionSucursales.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.dgvProyeccionSucursales.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.dgvProyeccionSucursales.AutoResizeColumns()

        Me.dgvProyeccionSucursales.AllowUserToOrderColumns = False
        For Each col As DataGridViewColumn In dgvProyeccionSucursales.Columns
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        ' A single bold style object is applied to the DISPONIBLE column and to every SUCURSAL
        ' cell.
        Dim Style As DataGridViewCellStyle = New DataGridViewCellStyle()

        Style.Font = New Font(dgvProyeccionSucursales.Font, FontStyle.Bold)
        dgvProyeccionSucursales.Columns("DISPONIBLE").DefaultCellStyle = Style
        ' "#0.00" always shows two decimals and at least one integer digit, e.g. 0.5 shows as
        ' "0.50".
        dgvProyeccionSucursales.Columns("DISPONIBLE").DefaultCellStyle.Format = "#0.00"

        ' Alternating colors are applied before the per-cell loop, so the red, green and orange
        ' set below override them on DISPONIBLE cells.
        Funciones.AlternarColoresGrid(dgvProyeccionSucursales)

        For Each row As DataGridViewRow In dgvProyeccionSucursales.Rows
            row.Cells("SUCURSAL").Style = Style
            ' Colors by comparison with 2: below 2 is red, above 2 is green, exactly 2 is orange.
            ' For example, 1.5 is red, 2.00 is orange and 3 is green. The comparison uses late
            ' binding on the cell's Object value.
            If row.Cells("DISPONIBLE").Value < 2 Then
                row.Cells("DISPONIBLE").Style.BackColor = Color.Red
                row.Cells("DISPONIBLE").Style.ForeColor = Color.White
            ElseIf row.Cells("DISPONIBLE").Value > 2 Then
                row.Cells("DISPONIBLE").Style.BackColor = Color.Green
                row.Cells("DISPONIBLE").Style.ForeColor = Color.White
            ElseIf row.Cells("DISPONIBLE").Value = 2 Then
                row.Cells("DISPONIBLE").Style.BackColor = Color.DarkOrange
                row.Cells("DISPONIBLE").Style.ForeColor = Color.White
            End If
        Next
    End Sub


End Class
