' Menu handlers on the main form open the cash-register screens only after a chain of checks, and
' a panel lists the branch's pending tasks. Most caja handlers follow the same order: the day's
' cut must not exist, venta.inicioCaja must succeed (its result is stored in the shared
' cajainiciada field), IDCaja must be nonzero, and venta.VerificarTurnoAbierto must report an open
' shift. Some handlers then query the cajaturno row for ID_TURNO and ID_TURNOSUCURSAL before
' showing a modal form. ListaDePendientes rebuilds gridPendientes from a series of queries, and
' buttons and keys show, hide or refresh that panel. A timer compares the machine's IPv4 address
' with a configured value and may start the synchronizer.
Imports System.Net

Partial Public Class FormPrincipal
    Inherits System.Windows.Forms.Form


#Region "SUB CAJA"

    ''' <summary>
    ''' Opens the closing dialog only when the current shift has not yet withdrawn its pointer.
    ''' Every failed check shows a message, except a zero IDCaja and an already withdrawn pointer,
    ''' which end the click silently.
    ''' </summary>
    Private Sub tFormCajaCierre_Click(sender As Object, e As EventArgs) Handles tFormCajaCierre.Click
        Try
            'validar que no se haya realizado el corte del día
            If venta.cajaTieneCorte(Me.Name) = False Then
                ' The result is kept in the form-level cajainiciada field, so other code that
                ' reads it sees the outcome of the most recent check.
                cajainiciada = venta.inicioCaja(Me.Name)
                If (cajainiciada = False) Then
                    ShowMessage.ShowMsg("NO SE HA INICIADO CAJA DEL DÍA " & fecha, ShowMsgImage.Alert)
                    Exit Sub
                End If
                ' IDCaja is trimmed and compared with 0 as a number. A zero id skips the rest of
                ' the checks without any message.
                If Trim(IDCaja) <> 0 Then
                    If (venta.VerificarTurnoAbierto(Me.Name)) Then
                        ' devolverRegistro is True when the query returns a row. A row here means
                        ' this shift at this branch has status=1 and retiropuntero=1, so the
                        ' dialog opens only while no such row exists.
                        If (cnx.devolverRegistro(Me.Name, "select id_cajaturno from cajaturno where id_cajaturno='" & ID_TURNO & "' and id_sucursal='" & ID_TURNOSUCURSAL & "' and status=1 and retiropuntero=1") = False) Then
                            FormCajaCierre.ShowDialog()
                        End If
                    Else : ShowMessage.ShowMsg("NO HAY UN TURNO ABIERTO PARA CERRAR CAJA.", ShowMsgImage.Info) : End If
                End If
            Else : ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
            End If
        Catch ex As Exception
            ' Errors are only logged with the form name and handler name. The user sees no
            ' message.
            cnx.Log(ex.Message, Me.Name, "tFormCajaCierre_Click")
        End Try
    End Sub

    Private Sub tFormFaltantesSucursal_Click(sender As Object, e As EventArgs) Handles tFormFaltantesSucursal.Click
        FormFaltantesSucursal.ShowDialog()
    End Sub

    ''' <summary>
    ''' Follows the same check chain as the closing handler but without the cajaturno query. It has
    ''' no Try block, so exceptions are not caught here.
    ''' </summary>
    Private Sub tFormPagoxEvento_Click(sender As Object, e As EventArgs) Handles tFormPagoxEvento.Click
        'validar que no se haya realizado el corte del día
        If venta.cajaTieneCorte(Me.Name) = False Then
            cajainiciada = venta.inicioCaja(Me.Name)
            If (cajainiciada = False) Then
                ShowMessage.ShowMsg("NO SE HA INICIADO CAJA DEL DÍA ", ShowMsgImage.Alert)
                Exit Sub
            End If
            If Trim(IDCaja) <> 0 Then
                If (venta.VerificarTurnoAbierto(Me.Name)) Then
                    FormPagoxEvento.ShowDialog()
                Else : ShowMessage.ShowMsg("NO HAS INICIADO CAJA", ShowMsgImage.Alert) : End If
            End If
        Else : ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
        End If
    End Sub

    Private Sub tFormTotalRetiros_Click(sender As Object, e As EventArgs) Handles tFormTotalRetiros.Click
        FormTotalRetiros.ShowDialog()
    End Sub

    ''' <summary>
    ''' The final withdrawal needs two things: the pointer must already be withdrawn
    ''' (RETIROPUNTERO=1 while finturno=0), and ULTIMORETIRO must not yet be 1 for the same shift.
    ''' </summary>
    Private Sub tFormUltimoRetiro_Click(sender As Object, e As EventArgs) Handles tFormUltimoRetiro.Click
        'validar que no se haya realizado el corte del día
        If venta.cajaTieneCorte(Me.Name) = False Then
            cajainiciada = venta.inicioCaja(Me.Name)
            If (cajainiciada = False) Then
                ShowMessage.ShowMsg("NO SE HA INICIADO CAJA", ShowMsgImage.Alert)
                Exit Sub
            End If
            If Trim(IDCaja) <> 0 Then
                If (venta.VerificarTurnoAbierto(Me.Name)) Then
                    ' First gate: the pointer withdrawal is recorded for a shift that has not
                    ' ended. If not, the Else branch below offers to do it.
                    If (cnx.devolverRegistro(Me.Name, "select id_cajaturno from cajaturno where id_cajaturno='" & ID_TURNO & "' and id_sucursal='" & ID_TURNOSUCURSAL & "' and RETIROPUNTERO = 1 and finturno=0;")) Then
                        ' A row with ULTIMORETIRO=1 means the final withdrawal already exists, so
                        ' it is refused instead of being recorded twice.
                        If cnx.devolverRegistro(Me.Name, "select id_cajaturno from cajaturno where id_cajaturno='" & ID_TURNO & "' and id_sucursal='" & ID_TURNOSUCURSAL & "' and ULTIMORETIRO=1 and finturno=0;") Then
                            ShowMessage.ShowMsg("YA SE HA REALIZADO EL ÚLTIMO RETIRO.", ShowMsgImage.Alert)
                        Else : FormUltimoRetiro.ShowDialog()
                        End If
                    Else
                        ' Answering No ends the click. Answering Yes sends the user into the
                        ' pointer-withdrawal flow.
                        If ShowMessage.ShowMsg("ES NECESARIO QUE RETIRES EL PUNTERO DE CAJA.", "¿DESEAS RETIRAR TU PUNTERO?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.No Then
                            Exit Sub
                        End If
                        ' The permission check uses the Enabled state of the closing menu item, so
                        ' whatever enables that item also controls this path.
                        If Me.tFormCajaCierre.Enabled = True Then
                            ' Reuses the closing handler, which runs its own cut and shift checks
                            ' again. When it returns, this click ends; the user must choose the
                            ' final withdrawal again.
                            tFormCajaCierre_Click(sender, e)
                        Else : ShowMessage.ShowMsg("NO TIENE PERMISO DE RETIRAR PUNTERO", ShowMsgImage.Alert)
                        End If
                    End If
                Else : ShowMessage.ShowMsg("ES NECESARIO INICIAR CAJA, POR FAVOR.", ShowMsgImage.Info)
                End If
            End If
        Else : ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
        End If
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order: pending loans, open sales windows, pending cash
    ''' withdrawals, and then the same caja and shift chain used for the final withdrawal. The first
    ''' check that fails shows its message and stops.
    ''' </summary>
    Private Sub tFormCorteParcial_Click(sender As Object, e As EventArgs) Handles tFormCorteParcial.Click
        ' An uncollected general loan blocks the partial cut before any window or caja check runs.
        If (venta.prestamoGralPendiente()) Then
            ShowMessage.ShowMsg("HAY PRESTAMO(S) PENDIENTE DE COBRAR", ShowMsgImage.Alert)
            Exit Sub
        End If
        'verificar que no se encuentre con una venta pendiente a mostrador
        If Funciones.CheckForm(FormVentaNew) IsNot Nothing Then
            ShowMessage.ShowMsg("CIERRE LA VENTANA DE VENTA DE MOSTRADOR PARA CONTINUAR, POR FAVOR", ShowMsgImage.Critical)
            Exit Sub
        End If
        ' Same rule as the counter-sale window: an open phone-sale form must be closed first.
        If Funciones.CheckForm(FormVentaTelefonoNew) IsNot Nothing Then
            ShowMessage.ShowMsg("CIERRE LA VENTANA DE VENTA DE TELEFONO PARA CONTINUAR, POR FAVOR.", ShowMsgImage.Critical)
            Exit Sub
        End If
        'BUSCAR RETIROS DE CAJA PENDIENTES 
        If venta.VerificarRetirosPendientes(Me.Name, Monto_Caja, 1) = False Then
            ShowMessage.ShowMsg("EXISTEN RETIROS DE CAJA PENDIENTES DE REALIZAR, VERIFIQUE POR FAVOR.", ShowMsgImage.Critical)
            Exit Sub
        End If
        'validar que no se haya realizado el corte del día
        If venta.cajaTieneCorte(Me.Name) = False Then
            cajainiciada = venta.inicioCaja(Me.Name)
            If (cajainiciada = False) Then
                ShowMessage.ShowMsg("NO SE HA INICIADO CAJA DEL DÍA " & fecha, ShowMsgImage.Alert)
                Exit Sub
            End If
            If Trim(IDCaja) <> 0 Then
                If (venta.VerificarTurnoAbierto(Me.Name)) Then
                    ' The partial cut needs the pointer withdrawn for the open shift. Because of
                    ' the next query, it is also refused once the final withdrawal exists.
                    If (cnx.devolverRegistro(Me.Name, "select id_cajaturno from cajaturno where id_cajaturno='" & ID_TURNO & "' and id_sucursal='" & ID_TURNOSUCURSAL & "' and RETIROPUNTERO = 1 and finturno=0;")) Then
                        If (cnx.devolverRegistro(Me.Name, "select id_cajaturno from cajaturno where id_cajaturno='" & ID_TURNO & "' and id_sucursal='" & ID_TURNOSUCURSAL & "' and ULTIMORETIRO=1 and finturno=0;")) Then
                            ShowMessage.ShowMsg("YA SE HA REALIZADO EL ÚLTIMO RETIRO.", ShowMsgImage.Alert)
                        Else : FormCorteParcial.ShowDialog()
                        End If
                    Else : ShowMessage.ShowMsg("ES NECESARIO QUE RETIRES TU PUNTERO", ShowMsgImage.Alert)
                    End If
                Else : ShowMessage.ShowMsg("NO SE HA INICIADO UN TURNO DE CAJA.", ShowMsgImage.Info)
                End If
            End If
        Else : ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
        End If
    End Sub

#End Region


#Region "PENDIENTES"
    ''' <summary>
    ''' Clears the grid and then adds one text row for each condition that applies. The rows appear
    ''' in the same order as the checks below, and each check is independent of the others.
    ''' </summary>
    Private Sub ListaDePendientes()
        Dim direccion As String = ""
        Dim dt As DataTable = New DataTable
        Try
            gridPendientes.Rows.Clear()
            ' The first rows are the CODIGO values of rutadetalle records created today, one grid
            ' row per record.
            dt = cnx.DataTable("SELECT CODIGO FROM rutadetalle WHERE DATE(FECHAALTA) = CURDATE();")
            If dt.Rows.Count > 0 Then
                For i = 0 To dt.Rows.Count - 1
                    gridPendientes.Rows.Add(dt.Rows(i)(0))
                Next
            End If

            'cancelar folio
            If venta.pendientesFoliosCancelar() = True Then
                ' group_concat joins today's status-3 sale ids for this branch into one
                ' comma-separated text, for example "101,105", which goes into a single row.
                Dim fc As String = cnx.DevolverCAMPO(Me.Name, "select group_concat(id_venta) from venta where date(fechaalta)=date(now()) and id_sucursal='" & IDSucursal & "' and status=3; ")
                gridPendientes.Rows.Add("FOLIOS PENDIENTES DE CANCELAR POR EL COORDINADOR: " & fc & " ")
            End If

            If venta.pendientesCargarVentaInterna() = True Then
                ' Each entry is built as id-branch name. Only internal sales for this branch with
                ' surtido=0, traspaso=0 and status=1 are listed. The date filter is inside an SQL
                ' comment, so every date is included.
                Dim vi As String = cnx.DevolverCAMPO(Me.Name, "SELECT group_concat(v.id_ventainterna,'-',s.nombre) as pendientes FROM ventainterna v inner join sucursal s on (s.id_sucursal=v.id_sucursal) where v.surtido=0 and v.traspaso=0 and v.id_sucursalventa='" & IDSucursal & "' /*and date(v.fechaalta)=date(now())*/ and v.status=1;")
                ' The row is added only when the joined text is non-empty after trimming.
                If Trim(vi).Length > 0 Then
                    gridPendientes.Rows.Add("FOLIOS PENDIENTES DE CARGAR: " & vi & ", " & vbNewLine & " opción de menú: COMPRAS -> FOLIO DE COMPRA DE ALMACEN/COMISARIATO.")
                End If
            End If
            If venta.pendientesCargarTraspaso() = True Then
                gridPendientes.Rows.Add("TIENE TRASPASOS DE ENTRADA PENDIENTES DE CARGAR," & vbNewLine & "menú principal opción TRASPASOS -> TRASPASO DE ENTRADA")
            End If
            ' The logic is reversed here: the reminder appears when the check returns False.
            If venta.pendientesCargarPanRefrescoTortilla() = False Then
                gridPendientes.Rows.Add("NO OLVIDE REGISTRAR SUS COMPRAS DE PAN, REFRESCO Y TORTILLAS")
            End If

            ' Any active TIEMPO row for this branch with BOLSA=0 triggers the bag message. limit 1
            ' stops at the first match.
            If (cnx.devolverRegistro(Me.Name, "SELECT ID_TIEMPO FROM TIEMPO WHERE STATUS=1 AND ID_SUCURSAL='" & IDSucursal & "'  AND BOLSA = 0 limit 1;")) Then
                gridPendientes.Rows.Add("HAY PEDIDOS PENDIENTES EN BOLSA.")
            End If


            If venta.pendientesSalida() = True Then
                gridPendientes.Rows.Add("TIENES PEDIDOS DE DOMICILIO PENDIENTES DE DAR SALIDA.")
            End If

            ' pendientesRegreso is called with the arguments (0, 0). A True result adds the return
            ' reminder.
            If venta.pendientesRegreso(0, 0) = True Then
                gridPendientes.Rows.Add("TIENES PEDIDOS DE DOMICILIO PENDIENTES DE DAR REGRESO.")
            End If



            If venta.prestamoGralPendiente() = True Then
                gridPendientes.Rows.Add("HAY PRESTAMO(S) PENDIENTE DE COBRAR " & vbNewLine & "menú principal opción CAJA -> Préstamo de caja")
            End If

            ' If no order has been saved, only the reminder is shown. Otherwise the code looks for
            ' today's saved orders that are still unsent.
            If venta.pendienteGuardarPedido() = False Then
                gridPendientes.Rows.Add("NO OLVIDES REALIZAR TU PEDIDO DE ALMACEN Y/O COMISARIATO.")
            Else

                ' This query only tests whether a row exists. The next query repeats the same
                ' filter to collect the destination branch names.
                If cnx.devolverRegistro(Me.Name, "select id_pedidosucursal from pedidosucursal p  inner join sucursal s on (s.id_sucursal = p.ID_SUCURSALPEDIDO)  where date(p.fechaalta)=curdate() and p.enviado=0 and p.status=1  and p.id_sucursal='" & IDSucursal & "' and p.extra=0;") Then
                    Dim p As String = ""
                    ' The names come from the branch in ID_SUCURSALPEDIDO. Only orders with
                    ' enviado=0, status=1 and extra=0 created today are included.
                    p = cnx.DevolverCAMPO(Me.Name, "select group_concat(s.nombre) from pedidosucursal p  inner join sucursal s on (s.id_sucursal = p.ID_SUCURSALPEDIDO)  where date(p.fechaalta)=curdate() and p.enviado=0 and p.status=1  and p.id_sucursal='" & IDSucursal & "' and p.extra=0;")
                    gridPendientes.Rows.Add("ES NECESARIO ENVIAR EL PEDIDO DE : " & p & ". " & vbNewLine & _
                                             "Ir al menú principal opción compras -> pedido " & vbNewLine & _
                                             "(selecciona el área del pedido y da click en el botón ENVIAR)")
                End If

            End If

            ' With no active inventory today, the reminder asks to save it. When an inventory
            ' exists but none has enviado=1, the message asks to verify it before sending.
            If Not cnx.devolverRegistro(Me.Name, "select id_inventariofisico from inventariofisico where status=1 and id_sucursal='" & IDSucursal & "'  and date(fechaalta)=date(now()) limit 1;") Then
                gridPendientes.Rows.Add("NO OLVIDES GUARDAR TU INVENTARIO FISICO")
            Else
                If Not cnx.devolverRegistro(Me.Name, "select id_inventariofisico from inventariofisico where status=1 and id_sucursal='" & IDSucursal & "'  and date(fechaalta)=date(now()) and  enviado = 1;") Then
                    gridPendientes.Rows.Add("VERIFICA TU INVENTARIO FISICO ANTES DE ENVIARLO.")
                End If
            End If


            If venta.pendienteRetirarRepartidores() = True Then
                gridPendientes.Rows.Add("AUN NO RETIRA TODO EL EFECTIVO A LOS REPARTIDORES." & vbNewLine & "Ir al menú principal opción Caja -> Retiros Repartidores.")
            End If

            ' The result of consultaTraspasos(True) is added as a row on every refresh, whatever
            ' it returns.
            gridPendientes.Rows.Add(venta.consultaTraspasos(True))
            gridPendientes.Focus()

            ' Styling is applied after the rows are filled. AllCells auto-sizing together with
            ' wrapping lets messages that contain vbNewLine show all their lines.
            With gridPendientes
                .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                .RowsDefaultCellStyle.BackColor = Color.LightBlue
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End With
        Catch ex As Exception
            ' Errors are logged under the label "pendientes()". Rows added before the failure stay
            ' in the grid.
            cnx.Log(ex.Message, Me.Name, "pendientes()")
        End Try

    End Sub
#End Region


#Region "CORTE CANCELADO"

    ''' <summary>
    ''' Uses the same cut and caja checks. With an open shift the form opens in normal mode; without
    ''' one it can still open in sinMostrador mode.
    ''' </summary>
    Private Sub tFormFormatoCancelarFolioVenta_Click(sender As Object, e As EventArgs) Handles tFormFormatoCancelarFolioVenta.Click
        Try
            'validar que no se haya realizado el corte del día
            If venta.cajaTieneCorte(Me.Name) = False Then
                cajainiciada = venta.inicioCaja(Me.Name)
                If (cajainiciada = False) Then
                    ShowMessage.ShowMsg("NO SE HA INICIADO CAJA DEL DÍA ", ShowMsgImage.Alert)
                    Exit Sub
                End If
                If Trim(IDCaja) <> 0 Then
                    If (venta.VerificarTurnoAbierto(Me.Name)) Then
                        ' The flag is set on the form's default instance before ShowDialog, so its
                        ' value is already in place when the dialog runs.
                        FormFormatoCancelarFolioVenta.sinMostrador = False
                        FormFormatoCancelarFolioVenta.ShowDialog()
                    Else
                        ' Without an open shift, the form still opens if this branch has a
                        ' status-3 sale today whose sale type is not the first active counter type
                        ' (mostrador=1).
                        If cnx.devolverRegistro(Me.Name, "select id_venta from venta where id_sucursal='" & IDSucursal & "' and date(fechaalta)=date(now()) and status=3 and id_tipoventa <> (select id_tipoventa from tipoventa where mostrador=1 and status=1 limit 1) limit 1;") Then
                            FormFormatoCancelarFolioVenta.sinMostrador = True
                            FormFormatoCancelarFolioVenta.ShowDialog()
                        Else : ShowMessage.ShowMsg("NO SE HA INICIADO UN TURNO DE CAJA.", ShowMsgImage.Info)
                        End If
                    End If
                End If
            Else : ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "tFormFormatoCancelarFolioVenta_Click")
        End Try
    End Sub

    Private Sub tFormResporteCortesiasSucursal_Click(sender As Object, e As EventArgs) Handles tFormResporteCortesiasSucursal.Click
        FormResporteCortesiasSucursal.ShowDialog()
    End Sub

#End Region

    ''' <summary>
    ''' Same check chain as the payment-per-event handler. A missing open shift shows an info
    ''' message instead of the form.
    ''' </summary>
    Private Sub tFormVentasCortesias_Click(sender As Object, e As EventArgs) Handles tFormVentasCortesias.Click
        Try
            'validar que no se haya realizado el corte del día
            If venta.cajaTieneCorte(Me.Name) = False Then
                cajainiciada = venta.inicioCaja(Me.Name)
                If (cajainiciada = False) Then
                    ShowMessage.ShowMsg("NO SE HA INICIADO CAJA DEL DÍA ", ShowMsgImage.Alert)
                    Exit Sub
                End If
                If Trim(IDCaja) <> 0 Then
                    If (venta.VerificarTurnoAbierto(Me.Name)) Then FormVentasCortesias.ShowDialog() Else ShowMessage.ShowMsg("ES NECESARIO INICIAR CAJA NUEVAMENTE POR FAVOR.", ShowMsgImage.Info)
                End If
            Else : ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DEL DÍA " & fecha, ShowMsgImage.Security)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "tFormVentasCortesias_Click")
        End Try
    End Sub

    Private Sub tFormManualTecnico_Click(sender As Object, e As EventArgs) Handles tFormManualTecnico.Click
        ' This is the only form here opened with Show instead of ShowDialog, so the manual stays
        ' open while the main form is used.
        FormManualTecnico.Show()
    End Sub

    Private Sub tFormReporteMovimientoArticulosSucursal_Click(sender As Object, e As EventArgs) Handles tFormReporteMovimientoArticulosSucursal.Click

        FormReporteMovimientoArticulosSucursal.ShowDialog()

    End Sub


    ''' <summary>
    ''' On every tick, two configuration values are read before the Try block, so database errors
    ''' from these reads are not handled inside it.
    ''' </summary>
    Private Sub Timer_Update_Tick(sender As Object, e As EventArgs) Handles Timer_Update.Tick
        Dim activar As String
        Dim ipSincronizador As String = ""
        Dim ip As String = ""
        ' LIKE matches any configuration name that contains the text, and the value of the first
        ' row returned is used.
        activar = cnx.DevolverCAMPO(Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION LIKE '%ACTIVAR TIMER ACTIVA SYNC%';")
        ipSincronizador = cnx.DevolverCAMPO(Name, "SELECT valor FROM configuracionesauditoria WHERE configuracion = 'IP SINCRONIZADOR SUCURSAL';")
        Try
            ' Resolves the computer name through DNS and takes the first IPv4 address. If there is
            ' none, or the lookup fails, the tick ends.
            Dim ipv4 As IPAddress = Dns.GetHostEntry(My.Computer.Name).AddressList.FirstOrDefault(Function(a) a.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork)
            If ipv4 Is Nothing Then Exit Sub
            ip = ipv4.ToString
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "Timer_Update_Tick")
            Exit Sub
        End Try
        If ipSincronizador = ip.Split(".").GetValue(3) Then
            If activar = "1" Then
                SbActivarSincronizador(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The panel is toggled on each click, but the list is reloaded even when the panel is being
    ''' hidden. TSPendientes is hidden and is shown again only by pbtnCerrar.
    ''' </summary>
    Private Sub btnPendientes_Click(sender As Object, e As EventArgs)
        TSPendientes.Visible = False
        PanelPendiente.BringToFront()
        If PanelPendiente.Visible = True Then
            PanelPendiente.Visible = False
        Else : PanelPendiente.Visible = True
        End If
        ListaDePendientes()
    End Sub

    Private Sub gridPendientes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridPendientes.KeyDown

        ' Escape closes the panel and F5 refreshes it, but only while the panel is visible.
        Select Case e.KeyCode
            Case Keys.Escape
                If PanelPendiente.Visible Then
                    pbtnCerrar_Click(sender, e)
                End If
            Case Keys.F5
                If PanelPendiente.Visible Then
                    pbtnRefrescar_Click(sender, e)
                End If
        End Select

    End Sub

    Private Sub pbtnCerrar_Click(sender As Object, e As EventArgs) Handles pbtnCerrar.Click
        ' Hides the panel and shows the TSPendientes button again, the reverse of what opening the
        ' panel did.
        PanelPendiente.Visible = False
        TSPendientes.Visible = True
    End Sub

    Private Sub pbtnRefrescar_Click(sender As Object, e As EventArgs) Handles pbtnRefrescar.Click
        ListaDePendientes()
    End Sub

    Private Sub tFormConfiguracionesSucursal_Click(sender As Object, e As EventArgs) Handles tFormConfiguracionesSucursal.Click
        FormConfiguracionesSucursal.ShowDialog()
    End Sub

    Private Sub tFormIncidenciasSucursal_Click(sender As Object, e As EventArgs) Handles tFormIncidenciasSucursal.Click
        FormChecadorSucursal.ShowDialog()
    End Sub

    Private Sub TSPrestamo_Click(sender As Object, e As EventArgs) Handles TSPrestamo.Click
        ' Runs the loan handler only when its menu item is enabled, so this shortcut follows the
        ' same permission as that item.
        If tFormPrestamosCajaSucursal.Enabled = True Then tFormPrestamosCajaSucursal_Click(sender, e)
    End Sub
End Class
