' Runs the keyboard shortcuts, the close and restart paths, and the courtesy workflow of the
' phone-sale form, including the capture of the consumer's name for consumption items. Overlay
' panels behave as modal dialogs: panelModal(False) disables the sale grid and navigation controls
' while the consumption or courtesy panel is open, and panelModal(True) enables them again when it
' closes. mostrarOcultarPanelConsumo stores the pending article in hidden labels, and
' btnAgregaConsumo later reads them back to add or increment a grid row. btnCortesias opens the
' courtesy panel and marks the sale type as "6". btnAplicaCortesia then validates the panel,
' requires coordinator authorization, charges the sale as type 6 and records the courtesy relation
' and the authorization. Form fields such as id_padre, promocion, codigoCortesia and the
' supervisor IDs carry state between these handlers.
Partial Public Class FormVentaTelefonoNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each key is tested in turn, so F5 and F8 still run when an overlay is open. Any exception is
    ''' logged under this handler's name and is not shown to the user.
    ''' </summary>
    Private Sub FormVenta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.F9 Then
                ' When the main form's loan button is disabled, F9 falls through and none of the
                ' other branches react to it.
                If FormPrincipal.TSPrestamo.Enabled Then
                    FormPrincipal.TSPrestamo.PerformClick()
                    e.Handled = True
                    Exit Sub
                End If
            End If
            ' Escape closes only the first visible overlay, checked in this order: notes, points
            ' lookup, final sale, consumption, courtesies. The form itself closes only when none
            ' of these overlays is visible.
            If e.KeyCode = Keys.Escape Then
                If panelNotas.Visible Then
                    btnOcultaNota_Click(sender, e)
                ElseIf panelConsultaPuntos.Visible Then
                    cerrarConsultaPuntos_Click(sender, e)
                ElseIf PanelVentaFinal.Visible Then
                    btnVolver_Click(sender, e)
                ElseIf PanelPideConsumo.Visible Then
                    mostrarOcultarPanelConsumo(0, 0, Nothing, False)
                ElseIf panelCortesias.Visible Then
                    imgCerrarCortesia_Click(sender, e)
                Else
                    ' The sale is closed through funciones, then controls are released and
                    ' removed, then the form closes. This is the same teardown as the Alt+F4
                    ' branch below, so keep the two branches in step. A confirmation is asked only
                    ' when the grid holds rows.
                    If DataGridVenta.RowCount > 0 Then
                        If ShowMessage.ShowMsg("SE BORRARÁ LA VENTA QUE ESTA EN PROCESO", "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                            funciones.cerrarVentaTelefono()
                            funciones.LiberarControles(Me)
                            Controls.Clear()
                            Me.Close()
                        End If
                    Else
                        funciones.cerrarVentaTelefono()
                        funciones.LiberarControles(Me)
                        Controls.Clear()
                        Me.Close()
                    End If
                End If
            End If
            If e.KeyCode = Keys.F5 Then
                btnPagar_Click(sender, e)
            End If

            If e.KeyCode = Keys.F8 Then
                btnPendientes_Click(sender, e)
            End If

            ' e.Modifiers must be exactly Alt, so Alt+Shift+F4 does not match. e.Handled is set in
            ' every branch, whether the user confirms or declines.
            If e.KeyCode = Keys.F4 And e.Modifiers = Keys.Alt Then
                If DataGridVenta.RowCount > 0 Then
                    If ShowMessage.ShowMsg("SE BORRARÁ LA VENTA EN PROCESO", "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        funciones.cerrarVentaTelefono()
                        funciones.LiberarControles(Me)
                        Me.Controls.Clear()
                        Me.Close()
                        e.Handled = True
                    Else
                        e.Handled = True
                    End If
                Else
                    funciones.cerrarVentaTelefono()
                    funciones.LiberarControles(Me)
                    Me.Controls.Clear()
                    Me.Close()
                    e.Handled = True
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "FormVenta_KeyDown")
        End Try
    End Sub

    ''' <summary>
    ''' Places the notes panel at a fixed point (5,105), gives the notes box focus and shows the
    ''' panel. It then sets the move timer's interval before setPositions runs.
    ''' </summary>
    Private Sub btnRetiroCaja_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        panelNotas.Location = New Point(5, 105)
        txtNotas.Focus()
        panelNotas.Visible = True
        TimerMoverPanel.Interval = "1"
        setPositions()
    End Sub

    ''' <summary>
    ''' The consumption panel is hidden first so that panelModal(True) enables the sale controls
    ''' again. With rows in the grid, a confirmation clears the sale and the FormPagoVenta payment
    ''' data. With an empty grid, a restart confirmation is asked instead and the payment data is
    ''' not cleared. In both cases the form is only hidden, not closed, before the main form's
    ''' change-user action runs.
    ''' </summary>
    Private Sub btnCerrarCaja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrarCaja.Click
        If PanelPideConsumo.Visible Then
            mostrarOcultarPanelConsumo(0, 0, Nothing, False)
        End If
        If DataGridVenta.RowCount > 0 Then
            If ShowMessage.ShowMsg("SE BORRARÁ LA VENTA EN PROCESO", "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Limpiar(False)
                FormPagoVenta.limpiarDatosPago()
                funciones.cerrarVentaTelefono()
                Me.Hide()
                FormPrincipal.TSCambiarUsuario_Click(sender, e)
            End If
        Else
            If ShowMessage.ShowMsg("SE INICIARÁ DE NUEVO EL SISTEMA", "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Limpiar(False)
                funciones.cerrarVentaTelefono()
                Me.Hide()
                FormPrincipal.TSCambiarUsuario_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub txtNombre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNombre.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtNombre.Text, e)
        funciones.SoloLetras(e)
        ' actualizar flags the client record as edited once a letter or digit is typed while a
        ' found client (encontrado, with a non-empty lbIDCliente) is loaded.
        If (Char.IsLetterOrDigit(e.KeyChar) And encontrado = True And Trim(lbIDCliente.Text) <> "") Then
            actualizar = True
        End If
    End Sub

    Private Sub txtNumTarjeta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumTarjeta.KeyPress
        funciones.TAB(e)
        funciones.SoloNumeros(e)
    End Sub

    ''' <summary>
    ''' Adds the article stored in lbIDArticulo/lbArticulo by mostrarOcultarPanelConsumo, tagged
    ''' with the consumer's name. An empty name keeps the panel open and shows an alert.
    ''' </summary>
    Private Sub btnAgregaConsumo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregaConsumo.Click
        Try
            If Trim(txtNombreConsumo.Text) <> "" Then
                ' id_padre = 0 means a standalone article, searched by its name. Otherwise the
                ' article belongs to the promotion whose parent is id_padre, and the search
                ' matches on id_depende.
                If id_padre = 0 Then
                    If Not funciones.BuscarTextoGridVenta(lbArticulo.Text, "ARTICULO", Nothing, 0, DataGridVenta, promocion) Then
                        AgregaArticuloyCompuesto(lbIDArticulo.Text, 0, 1, False)
                    Else
                        ' For an existing line, the quantity goes up by one and the name is
                        ' appended to column 13. For example, "ANA" becomes "ANA, LUIS". The
                        ' append targets DataGridVenta.CurrentRow, so it hits the matched line
                        ' only if the search leaves that row current.
                        AumentaDisminuyeCantidad(1, True)
                        DataGridVenta.Item(13, DataGridVenta.CurrentRow.Index).Value = DataGridVenta.Item(13, DataGridVenta.CurrentRow.Index).Value & ", " & Trim(txtNombreConsumo.Text)
                    End If
                Else
                    If Not funciones.BuscarPromocion(lbArticulo.Text, "ARTICULO", "id_depende", id_padre, DataGridVenta, promocion) Then
                        AgregaArticuloyCompuesto(lbIDArticulo.Text, 0, 1, False)
                    Else
                        AumentaDisminuyeCantidad(1, True)
                        DataGridVenta.Item(13, DataGridVenta.CurrentRow.Index).Value = DataGridVenta.Item(13, DataGridVenta.CurrentRow.Index).Value & ", " & Trim(txtNombreConsumo.Text)
                    End If
                End If
                ' id_padre is reset so the next consumption item is not attached to this
                ' promotion. After that, the panel is hidden and totals and colours are
                ' recomputed.
                id_padre = 0
                btnConsumos_Click(sender, e)
                mostrarOcultarPanelConsumo(0, 0, Nothing, False)
                CalcularTotalVenta()
                ventas.colorearGrid("cantidad", DataGridVenta)
            Else
                txtNombreConsumo.Focus()
                ShowMessage.ShowMsg("INTRODUCE EL NOMBRE DEL USUARIO QUE PIDE CONSUMO.", ShowMsgImage.Alert)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "btnAgregaConsumo_Click()")
        End Try
    End Sub

    ''' <summary>
    ''' With mostrar True, the rest of the form is disabled, the panel is centred on top and the
    ''' article ID, replacement ID and name go into hidden labels that btnAgregaConsumo reads. With
    ''' mostrar False, the arguments are ignored: the labels and name are cleared and the form is
    ''' enabled again. Integer arguments become label text through implicit conversion, so 0 is
    ''' stored as "0".
    ''' </summary>
    Sub mostrarOcultarPanelConsumo(ByVal IDArticulo As Integer, ByVal id_producto_cambio As Integer, ByVal producto As String, mostrar As Boolean)

        If mostrar Then
            panelModal(False)
            funciones.Centrar(PanelPideConsumo)
            PanelPideConsumo.BringToFront()
            PanelPideConsumo.Visible = True
            lbIDArticulo.Text = IDArticulo
            lbIDCambio.Text = id_producto_cambio
            lbArticulo.Text = producto
            txtNombreConsumo.Text = ""
            txtNombreConsumo.Focus()
        Else
            panelModal(True)
            lbIDArticulo.Text = ""
            lbIDCambio.Text = ""
            lbArticulo.Text = ""
            txtNombreConsumo.Text = ""
            PanelPideConsumo.Visible = False
        End If
        ' Grid colouring runs on both paths, because showing or hiding the panel can follow a
        ' quantity change.
        ventas.colorearGrid("CANTIDAD", DataGridVenta)

    End Sub

    ''' <summary>
    ''' Discards the pending item the same way a successful add does, including resetting id_padre,
    ''' but without touching the grid.
    ''' </summary>
    Private Sub btnCancelarConsumo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelarConsumo.Click
        id_padre = 0
        btnConsumos_Click(sender, e)
        mostrarOcultarPanelConsumo(0, 0, Nothing, False)
    End Sub

    Private Sub txtNombreConsumo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNombreConsumo.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtNombreConsumo.Text, e)
        funciones.SoloLetras(e)
    End Sub

    Private Sub btnCortesias_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCortesias.Click
        ' A selected platform value above 2 marks a platform sale, and the courtesy panel refuses
        ' to open for it.
        If cmbPlataformas.SelectedValue > 2 Then
            ShowMessage.ShowMsg("LAS CORTESÍAS NO PUEDEN ESTAR MARCADAS COMO PLATAFORMA, FAVOR DE VERIFICAR...", ShowMsgImage.Alert, "RESTAURANTE EJEMPLO")
            Exit Sub
        Else
            If Trim(lblD_Venta.Text).Length > 0 And Trim(lbIDVentaSuc.Text).Length > 0 Then
                Limpiar(False)
                FormPagoVenta.limpiarDatosPago()
            End If
            If checkTodoPagado.Checked Then
                ShowMessage.ShowMsg("LAS CORTESÍAS NO PUEDEN ESTAR MARCADAS COMO TODO PAGADO, FAVOR DE VERIFICAR...", ShowMsgImage.Alert, "RESTAURANTE EJEMPLO")
                Exit Sub
            Else
                promocion = False
                If panelConsultaPuntos.Visible Then
                    panelConsultaPuntos.Visible = False
                End If
                If PanelVentaFinal.Visible Then
                    PanelVentaFinal.Visible = False
                End If
                If PanelVentasPendientes.Visible Then
                    PanelVentasPendientes.Visible = False
                End If
                ' "6" matches tipoVentaCortesia in btnAplicaCortesia. The other overlays are
                ' hidden first, so Escape's priority order reaches the courtesy panel.
                lbTipoVenta.Text = "6"
                panelCortesias.BringToFront()
                panelCortesias.Visible = True
                txtFolioCortesia.Focus()
                panelModal(False)
            End If
        End If
    End Sub

    Private Sub txtFolioCortesia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFolioCortesia.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtFolioCortesia.Text, e)
    End Sub

    Private Sub imgCerrarClienteConsumo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgCerrarClienteConsumo.Click
        btnCancelarConsumo_Click(sender, e)
    End Sub

    ''' <summary>
    ''' A single switch for every control outside the overlays. Openers pass False and closers pass
    ''' True, so an opener without a matching closer leaves the sale screen disabled.
    ''' </summary>
    Sub panelModal(habilitar As Boolean)
        PanelSaldoVenta.Enabled = habilitar
        btnInicio.Enabled = habilitar
        btnPrimero.Enabled = habilitar
        btnAbajo.Enabled = habilitar
        btnArriba.Enabled = habilitar
        btnUltimo.Enabled = habilitar
        btnAgrega.Enabled = habilitar
        btnElimina.Enabled = habilitar
        btnLimpiaLista.Enabled = habilitar
        btnLimpiar.Enabled = habilitar
        PanelArticulos.Enabled = habilitar
        panelListaVenta.Enabled = habilitar
        PanelVentasPendientes.Enabled = habilitar
    End Sub

    ''' <summary>
    ''' Escape and the cancel button both route here, so closing the courtesy panel always clears
    ''' the current sale and the payment data.
    ''' </summary>
    Private Sub imgCerrarCortesia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles imgCerrarCortesia.Click
        Limpiar(False)
        FormPagoVenta.limpiarDatosPago()
    End Sub

    Private Sub btnCancelarCortesía_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelarCortesía.Click
        imgCerrarCortesia_Click(sender, e)
    End Sub

    ''' <summary>
    ''' There are three ways to apply a courtesy. With codigoCortesia set, the code is a gift
    ''' promotion when chkRegalo is checked; otherwise it is first tried as a loyalty-card number
    ''' and then as a branch courtesy code. With no code, checkCortesia must be checked, and the
    ''' courtesy is recorded with no card or code. Every path that charges the sale needs the client
    ''' name, the authorizer and the reason, plus coordinator approval.
    ''' </summary>
    Private Sub btnAplicaCortesia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAplicaCortesia.Click
        Dim result As Boolean = False
        Dim consulta As MySql.Data.MySqlClient.MySqlDataReader
        Dim idTipoPago As Integer = 0
        Dim tipoVentaCortesia As Integer = 6
        Try
            If cmbPlataformas.SelectedValue > 2 Then
                ShowMessage.ShowMsg("UNA VENTA DE PLATAFORMA NO PUEDE SER DE CORTESÍA", ShowMsgImage.Security)
                Exit Sub
            End If
            If DataGridVenta.RowCount > 0 Then
                ' Once the cash register's cut exists, no courtesy may be registered for this
                ' session.
                If ventas.cajaTieneCorte(Me.Name) Then
                    ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE, NO PUEDE REGISTRAR CORTESIAS", ShowMsgImage.Security)
                    Exit Sub
                End If
                idTipoPago = 0
                If Not Trim(codigoCortesia) = "" Then
                    If DataGridVenta.RowCount > 0 Then
                        If Trim(txtPara.Text).Length <= 0 Then
                            ShowMessage.ShowMsg("INTRODUCE EL NOMBRE DEL CLIENTE POR FAVOR.", ShowMsgImage.Alert)
                            txtPara.Focus()
                        ElseIf Trim(txtAutoriza.Text).Length <= 0 Then
                            ShowMessage.ShowMsg("INTRODUCE EL NOMBRE DEL USUARIO " & vbNewLine & "QUE AUTORIZA LA CORTESIA." & vbNewLine & "NO OLVIDES MANDAR EL TICKET EN LA PAPELERÍA.", ShowMsgImage.Alert)
                            txtAutoriza.Focus()
                        ElseIf Trim(txtMotivoCortesia.Text) = "" Then
                            ShowMessage.ShowMsg("DEBE ESPECIFICAR EL MOTIVO DE LA CORTESÍA", ShowMsgImage.Alert)
                            txtMotivoCortesia.Focus()
                        Else
                            If chkRegalo.Checked Then
                                CortesiaPromo()
                            Else
                                ' The first query only tests that an active card (STATUS=1,
                                ' CLAVE=1) with this number exists. The reader below fetches the
                                ' card ID, its branch and the owner's name.
                                result = cnx.devolverRegistro(Name, "SELECT CONCAT(NOMBRE,' ',IF(APELLIDO IS NULL,'',APELLIDO)) AS CLIENTE FROM TARJETAPUNTOS T " & _
                                                             " INNER JOIN CLIENTE C ON (T.ID_CLIENTE = C.ID_CLIENTE AND T.ID_CLIENTESUCURSAL = C.ID_SUCURSAL) " & _
                                                             " WHERE T.STATUS=1 AND T.CLAVE=1 AND T.NUMERO='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Trim(codigoCortesia)) & "' LIMIT 1;")
                                If result Then
                                    consulta = cnx.consulta("SELECT T.ID_TARJETAPUNTOS,T.ID_SUCURSAL,CONCAT(NOMBRE,' ',IF(APELLIDO IS NULL,'',APELLIDO)) AS CLIENTE FROM TARJETAPUNTOS T " & _
                                                                " INNER JOIN CLIENTE C ON (T.ID_CLIENTE = C.ID_CLIENTE AND T.ID_CLIENTESUCURSAL = C.ID_SUCURSAL) " & _
                                                                " WHERE T.STATUS=1 AND T.CLAVE=1 AND T.NUMERO='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Trim(codigoCortesia)) & "' LIMIT 1;")
                                    ' LIMIT 1 yields at most one row, and that row overwrites
                                    ' txtPara with the card owner's name, replacing the name the
                                    ' user typed.
                                    If consulta.HasRows Then
                                        While (consulta.Read())
                                            lbIDSuc.Text = consulta.GetValue(1)
                                            lbIDCortesia.Text = consulta.GetValue(0)
                                            txtPara.Text = consulta.GetValue(2)
                                        End While
                                    End If
                                    ' The reader is closed and the connection released before the
                                    ' modal authorization dialog opens.
                                    consulta.Close()
                                    cnx.Desconecta()
                                    FormAutorizaciones.opcion = "COORDINADOR"
                                    FormAutorizaciones.ShowDialog()
                                    ' The user is treated as not authorized only when both
                                    ' supervisor IDs stay 0. In that case the handler exits and
                                    ' the sale and panel stay as they were.
                                    If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                                        Exit Sub
                                    End If
                                    ventas.consumo = 1
                                    ventas.observacionVenta = Trim(txtMotivoCortesia.Text)
                                    ' Payment type 0 and sale type 6. The detail text reads like
                                    ' "JUAN AUTORIZA: MARIA".
                                    ventas.CobrarVenta(idTipoPago, Nothing, Nothing, Nothing, Nothing, Nothing, Trim(txtPara.Text) & " AUTORIZA: " & Trim(txtAutoriza.Text), txtTotalVenta.Text, txtTotalVenta.Text, 0, 0, 0, tipoVentaCortesia, codigoCortesia, DataGridVenta, "FormVenta", 0)
                                    ' Uses ventas.FolioConfirmacion, so it must run after
                                    ' CobrarVenta. Card IDs go in the fifth and sixth arguments,
                                    ' and courtesy-code IDs go in the third and fourth on the
                                    ' other path.
                                    ventas.RelacionVentaCortesia(ventas.FolioConfirmacion, IDSucursal, Nothing, Nothing, Trim(lbIDCortesia.Text), Trim(lbIDSuc.Text), IDUsuarioSupervisor, IDUsuarioSupervisorSuc)
                                    cnx.Autorizaciones(IDUsuarioSupervisor, IDUsuarioSupervisorSuc, ventas.FolioConfirmacion, "CORTESIA", Trim(txtMotivoCortesia.Text), IDUsuario, IDUsuarioSuc)
                                    Limpiar(False)
                                Else
                                    ' A courtesy code matches when the branch ID concatenated with
                                    ' the code equals the typed text. For example, branch 3 with
                                    ' code "A12" must be entered as "3A12". The courtesy must also
                                    ' be active, unredeemed and enabled for this branch.
                                    result = cnx.devolverRegistro(" FormVenta", "Select c.id_cortesia FROM cortesia c " & _
                                                          " inner join cortesiasucursal cs on (cs.id_cortesia=c.id_cortesia AND c.id_sucursal = cs.id_cortesiasuc) " & _
                                                          " where cs.id_sucursal='" & IDSucursal & "' " & _
                                                          " AND c.status=1 AND cs.status=1 AND c.canjeado=0 AND  concat(c.id_sucursal,c.codigo) ='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(codigoCortesia) & "';")
                                    ' When the code matches neither a card nor a courtesy, the
                                    ' handler ends without any message.
                                    If result Then
                                        FormAutorizaciones.opcion = "COORDINADOR"
                                        FormAutorizaciones.ShowDialog()
                                        If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                                            Exit Sub
                                        End If
                                        ventas.consumo = 1
                                        ventas.observacionVenta = Trim(txtMotivoCortesia.Text)
                                        ventas.CobrarVenta(idTipoPago, Nothing, Nothing, Nothing, Nothing, Nothing, Trim(txtPara.Text) & " AUTORIZA: " & Trim(txtAutoriza.Text), txtTotalVenta.Text, txtTotalVenta.Text, 0, 0, 0, tipoVentaCortesia, " CÓDIGO DE CORTESÍA: " & codigoCortesia, DataGridVenta, "FormVenta", 0)
                                        ventas.RelacionVentaCortesia(ventas.FolioConfirmacion, IDSucursal, Trim(lbIDCortesia.Text), Trim(lbIDSuc.Text), Nothing, Nothing, IDUsuarioSupervisor, IDUsuarioSupervisorSuc)
                                        ' Marks the code as redeemed, so the canjeado=0 filter
                                        ' rejects it on any later attempt.
                                        ventas.canjearCortesia(Trim(codigoCortesia), Trim(lbIDSuc.Text))
                                        cnx.Autorizaciones(IDUsuarioSupervisor, IDUsuarioSupervisorSuc, ventas.FolioConfirmacion, "CORTESIA", Trim(txtMotivoCortesia.Text), IDUsuario, IDUsuarioSuc)
                                        Limpiar(False)
                                    End If
                                End If
                            End If
                        End If
                    Else
                        ShowMessage.ShowMsg("AGREGAR PRODUCTOS A LA LISTA POR FAVOR.", ShowMsgImage.Alert)
                    End If
                Else
                    ' With no code and checkCortesia unchecked, the button does nothing.
                    If checkCortesia.Checked Then
                        If Trim(txtPara.Text).Length <= 0 Then
                            ShowMessage.ShowMsg("INTRODUCE EL NOMBRE DEL CLIENTE POR FAVOR.", ShowMsgImage.Alert)
                            txtPara.Focus()
                        ElseIf Trim(txtAutoriza.Text).Length <= 0 Then
                            ShowMessage.ShowMsg("INTRODUCE EL NOMBRE DEL USUARIO " & vbNewLine & "QUE AUTORIZA LA CORTESIA." & vbNewLine & "NO OLVIDES MANDAR EL TICKET EN LA PAPELERÍA.", ShowMsgImage.Alert)
                            txtAutoriza.Focus()
                        ElseIf Trim(txtMotivoCortesia.Text) = "" Then
                            ShowMessage.ShowMsg("DEBE ESPECIFICAR EL MOTIVO DE LA CORTESÍA", ShowMsgImage.Alert)
                            txtMotivoCortesia.Focus()
                        Else
                            FormAutorizaciones.opcion = "COORDINADOR"
                            FormAutorizaciones.ShowDialog()
                            If IDUsuarioSupervisor = 0 And IDUsuarioSupervisorSuc = 0 Then
                                Exit Sub
                            End If
                            ventas.consumo = 1
                            ventas.observacionVenta = Trim(txtMotivoCortesia.Text)
                            ventas.CobrarVenta(idTipoPago, Nothing, Nothing, Nothing, Nothing, Nothing, Trim(txtPara.Text) & " AUTORIZA: " & Trim(txtAutoriza.Text), txtTotalVenta.Text, txtTotalVenta.Text, 0, 0, 0, tipoVentaCortesia, codigoCortesia, DataGridVenta, "FormVenta", 0)
                            ' All four card and code ID arguments are Nothing, since this courtesy
                            ' has neither.
                            ventas.RelacionVentaCortesia(ventas.FolioConfirmacion, IDSucursal, Nothing, Nothing, Nothing, Nothing, IDUsuarioSupervisor, IDUsuarioSupervisorSuc)
                            cnx.Autorizaciones(IDUsuarioSupervisor, IDUsuarioSupervisorSuc, ventas.FolioConfirmacion, "CORTESIA", Trim(txtMotivoCortesia.Text), IDUsuario, IDUsuarioSuc)
                            Limpiar(False)
                        End If
                    End If
                End If
            Else
                ' An empty grid blocks every path before any validation or database access.
                ShowMessage.ShowMsg("AGREGA PRODUCTOS A LA LISTA, POR FAVOR.", ShowMsgImage.Alert)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "btnAplicaCortesia_Click()")
        End Try
    End Sub
End Class
