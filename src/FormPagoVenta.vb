''' <summary>
''' Collects how a customer pays for a sale opened from one of two calling sale forms, named in
''' form, and then either charges the sale or stores it as pending on that caller. Cash and card
''' amounts typed into txtEfectivo are gathered in gridPagos, one row per payment type (id 1 cash,
''' id 2 card), and calcularCambio recomputes the received total, the change and the cash share
''' after every change to the grid. btnCobrar decides whether a pinpad test panel must be shown
''' first, and sbCobrar checks the till, the operation number and the amounts before calling the
''' caller's charge method; btnGuardar runs a similar check and calls the caller's save-pending
''' method. Both success paths reset the screen through limpiarDatosPago, which also sets
''' modoAmbiente on both caller forms back to an empty string.
''' </summary>
Public Class FormPagoVenta

    ''' <summary>
    ''' Used for configuration lookups, till and shift checks, filling the test-options combo and
    ''' logging every caught exception.
    ''' </summary>
    Private cnx As New ClassConexion
    Private funciones As New ClassFunciones
    ''' <summary>
    ''' Only used by btnGuardar, to ask whether the till already has its cash cut before a pending
    ''' sale is saved.
    ''' </summary>
    Private ventas As New ClassVenta
    ''' <summary>
    ''' Name of the calling form, compared in upper case against "FORMVENTANEW" and
    ''' "FORMVENTATELEFONONEW"; any other value makes every Select Case here do nothing. It must be
    ''' set before the buttons are used, because ToUpper is called on it and a Nothing value raises
    ''' NullReferenceException.
    ''' </summary>
    Public form As String
    ''' <summary>
    ''' When True, the back button only closes this form and leaves the calling form as it is; when
    ''' False it re-enables the caller first.
    ''' </summary>
    Public tipoFormaPago As Boolean
    ''' <summary>
    ''' Part of the sale total still to be covered by cash once non-cash rows and the card
    ''' commission are counted. It is 0 after limpiarDatosPago until calcularCambio runs again,
    ''' which the Shown handler does, so card entries are checked against the real total.
    ''' </summary>
    Public totalRestaEfectivo As Decimal
    ''' <summary>
    ''' Passed to FormVentaNew.CobrarVenta or FormVentaTelefonoNew.cobrarVentaTelefono when the sale
    ''' is charged; only the FormVentaNew branch clears it afterwards.
    ''' </summary>
    Public FechaTmp As String = ""
    ''' <summary>
    ''' When True, btnCobrar never shows the pinpad test panel and charges directly.
    ''' </summary>
    Public EsPlataforma As Boolean = False
    ''' <summary>
    ''' Puts the screen back to its starting state after a sale is charged or saved: buttons back to
    ''' Regresar, Cobrar and Limpiar enabled with Guardar disabled, change and commission shown as
    ''' 0.00, and the test-options combo refilled with its three fixed AUT, DEC and RND entries.
    ''' </summary>
    Public Sub limpiarDatosPago() '20150729
        gridPagos.Rows.Clear()
        totalRestaEfectivo = 0
        txtCambio.Text = "0.00"
        txt_ComisionTarjeta.Text = "0.00"
        btnRegresar.Enabled = True
        btnCobrar.Enabled = True
        btnGuardar.Enabled = False
        btnLimpiar.Enabled = True
        txtOperacion.Clear()
        txtOperacion.Text = ""
        cnx.LlenarCombo("SELECT 'AUT' AS ID, 'AUTORIZACION' AS TEXTO UNION SELECT 'DEC' AS ID, 'DECLINADO' AS TEXTO UNION SELECT 'RND' AS ID, 'RANDOM' AS TEXTO;", cmbOpcionesPruebas, "TEXTO", "ID")
        pnlOpcionesPruebas.Visible = False
        'para la venta que se salga de la pantalla,
        'le volvemos a establecer que va en ambiente de PRODUCCION por defaul
        FormVentaNew.modoAmbiente = ""
        FormVentaTelefonoNew.modoAmbiente = ""
    End Sub
    ''' <summary>
    ''' Keyboard shortcuts for the whole form: Escape goes back, and C, G and L press Cobrar,
    ''' Guardar and Limpiar only while that button is enabled.
    ''' </summary>
    Private Sub FormPagoVenta_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            btnRegresar.PerformClick()
        End If

        If e.KeyCode = Keys.C Then 'BOTON COBRAR
            If btnCobrar.Enabled = True Then
                btnCobrar.PerformClick()
            End If
        End If

        If e.KeyCode = Keys.G Then
            If btnGuardar.Enabled = True Then
                btnGuardar.PerformClick()
            End If

        End If

        If e.KeyCode = Keys.L Then
            If btnLimpiar.Enabled = True Then
                btnLimpiar.PerformClick()
            End If

        End If

        ' Alt+F4 is sent through btnRegresar and marked handled, so the calling form is re-enabled
        ' the same way as with the back button.
        If e.KeyCode = Keys.F4 And e.Modifiers = Keys.Alt Then
            btnRegresar.PerformClick()
            e.Handled = True
        End If


    End Sub
    ''' <summary>
    ''' Enter on an empty amount box finishes the payment: it charges if Cobrar is enabled,
    ''' otherwise saves as pending if Guardar is enabled, and does nothing when the grid has no
    ''' rows. With text in the box Enter does nothing here; the amount is added with the E or T
    ''' keys.
    ''' </summary>
    Private Sub txtEfectivo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEfectivo.KeyPress
        If e.KeyChar = Chr(13) Then
            If Trim(txtEfectivo.Text).Length = 0 Then
                If gridPagos.RowCount > 0 Then
                    If btnCobrar.Enabled = True Then
                        btnCobrar_Click(sender, e)
                    Else

                        If btnGuardar.Enabled = True Then
                            btnGuardar_Click(sender, e)
                        End If

                    End If
                End If
            End If
        End If
        ' The input filters from funciones run after the Enter check, so they still see the key
        ' that started a charge or save.
        funciones.SoloNumeros(e)
        funciones.SoloUnPunto(Trim(txtEfectivo.Text), e, True)
    End Sub
    ''' <summary>
    ''' The totals and change are computed once the form is visible, because totalRestaEfectivo and
    ''' the labels depend on txtTotalVenta, which the caller has filled by then.
    ''' </summary>
    Private Sub FormPagoVenta_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        calcularCambio()
    End Sub
    ''' <summary>
    ''' Closes the payment screen without charging; when tipoFormaPago is False the calling form is
    ''' re-enabled first so the user can keep editing the sale.
    ''' </summary>
    Private Sub btnVolver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegresar.Click
        txtOperacion.Text = ""
        If tipoFormaPago = False Then
            Select Case form.ToUpper
                Case "FORMVENTANEW"
                    FormVentaNew.Enabled = True
                Case "FORMVENTATELEFONONEW"
                    FormVentaTelefonoNew.Enabled = True
            End Select
            Me.Close()

        Else
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Decides whether the charge needs a pinpad environment choice first. The test panel is shown
    ''' only when the USA PINPAD setting is "1", EsPlataforma is False, there is a card row and the
    ''' AMBIENTE PINPAD setting is "0"; in that case nothing is charged until
    ''' btnAceptarSalidaRepartidor is pressed.
    ''' </summary>
    Public Sub btnCobrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCobrar.Click
        Try
            Dim modoAmbiente As String = ""
            Dim usaPinpad As String = ""
            Dim deboMostrarPanelAgoraSelect As Boolean = False
            '20190828 MODO AMBIENTE QUE SE REQUIERE EN ALGÚN MOMENTO
            modoAmbiente = cnx.DevolverCAMPO("ClassPinPadBanorte", "SELECT VALOR FROM CONFIGURACIONESAUDITORIA WHERE CONFIGURACION = 'AMBIENTE PINPAD';")
            '20200310 VERIFICAMOS SI USA PINPAD PARA MOSTRAR LAS OPCIONES DE AMBIENTE DE PRUEBAS
            usaPinpad = cnx.DevolverCAMPO("ClassVenta", "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'USA PINPAD';")
            'verificamos si existe el ID_FORMAPAGO de AGORA PAY
            For Each fila In gridPagos.Rows
                If fila.cells("id_tipopagoventa").value = 2 Then
                    deboMostrarPanelAgoraSelect = True
                    Exit For
                End If
            Next

            'VERIFICAMOS SI USA PINPAD Y YA CUENTA CON EL ID_TIPOPAGO DE AGORA PAY, PARA MOSTRARLE LA OPCION DE COBRAR
            If usaPinpad = "1" And Not EsPlataforma And deboMostrarPanelAgoraSelect = True Then
                ' Any AMBIENTE PINPAD value other than "0" marks the caller's modoAmbiente as
                ' "PRD" and charges at once.
                If modoAmbiente = "0" Then
                    pnlOpcionesPruebas.Visible = True
                Else
                    '20190828 MODO AMBIENTE QUE SE REQUIERE EN ALGÚN MOMENTO
                    Select Case form.ToUpper
                        Case "FORMVENTANEW"
                            FormVentaNew.modoAmbiente = "PRD"
                        Case "FORMVENTATELEFONONEW"
                            FormVentaTelefonoNew.modoAmbiente = "PRD"
                    End Select

                    sbCobrar()
                End If

            Else
                'para la venta que se salga de la pantalla,
                'le volvemos a establecer que va en ambiente de PRODUCCION por defaul
                FormVentaNew.modoAmbiente = ""
                FormVentaTelefonoNew.modoAmbiente = ""
                sbCobrar()
            End If

        Catch ex As Exception
            ' Errors are only logged with the caller's name; no message is shown and the buttons
            ' keep their state.
            cnx.Log(ex.Message, Me.Name, "btnCobrar_Click - " & form.ToUpper)
        End Try
    End Sub
    ''' <summary>
    ''' Adds the typed cash amount to the single cash row (id 1), creating it if needed, so repeated
    ''' cash entries add up in one row. A lone "." is rejected because it would fail CDec; cash has
    ''' no upper limit because any excess becomes change.
    ''' </summary>
    Private Sub btnEfectivo_Click(sender As Object, e As EventArgs) Handles btnEfectivo.Click
        Try

            If Trim(txtEfectivo.Text).Length > 0 Then
                If Trim(txtEfectivo.Text) = "." Then
                    txtEfectivo.Focus()
                    Exit Sub
                End If
                Dim pos As Integer = funciones.regresarPosicion(1, "id_tipopagoventa", gridPagos)

                If pos >= 0 Then
                    gridPagos.Item("IMPORTE", pos).Value += CDec(txtEfectivo.Text)
                Else
                    gridPagos.Rows.Add(1, "PAGO EN EFECTIVO", txtEfectivo.Text, 0)
                End If
                calcularCambio()
            Else
                txtEfectivo.Focus()
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnEfectivo_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Adds a card amount (id 2), merged into one card row. Two limits apply: the typed amount must
    ''' not exceed totalRestaEfectivo, and the card row total must not exceed the sale total. For
    ''' example, with a sale of 500 and no rows, typing 300 adds a card row of 300; typing 250 next
    ''' fails the first limit (only 200 remains) and shows the alert.
    ''' </summary>
    Public Sub btnTarjeta_Click(sender As Object, e As EventArgs) Handles btnTarjeta.Click
        Dim total As Decimal = 0
        Try

            If Trim(txtEfectivo.Text).Length > 0 Then
                If Trim(txtEfectivo.Text) = "." Then
                    txtEfectivo.Focus()
                    Exit Sub
                End If
                If CDec(txtEfectivo.Text) <= totalRestaEfectivo Then

                    Dim pos As Integer = funciones.regresarPosicion(2, "id_tipopagoventa", gridPagos)
                    If pos >= 0 Then
                        total = gridPagos.Item("IMPORTE", pos).Value + CDec(txtEfectivo.Text)
                        'AQUI VALIDAMOS QUE NO HAGA UN COBRO MAYOR A FOR PAY
                        If total > CDec(txtTotalVenta.Text) Then
                            txtEfectivo.Focus()
                            Exit Sub
                        Else
                            gridPagos.Item("IMPORTE", pos).Value = total
                            gridPagos.Item("IMPORTEREAL", pos).Value = total
                        End If

                    Else
                        ' A new card row carries the typed amount twice, while a merged row
                        ' updates IMPORTE and IMPORTEREAL together, so for cards both values stay
                        ' equal.
                        gridPagos.Rows.Add(2, "PAGO CON TARJETA", txtEfectivo.Text, txtEfectivo.Text)
                    End If
                    calcularCambio()
                    lbOperacion.Visible = True
                    txtOperacion.Visible = True
                Else
                    ShowMessage.ShowMsg("EL IMPORTE TOTAL RECIBIDO " & vbNewLine & "NO PUEDE SER MAYOR AL TOTAL DE LA VENTA.", ShowMsgImage.Alert)
                    txtEfectivo.Focus()
                    Exit Sub
                End If
            Else
                txtEfectivo.Focus()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnTarjeta_Click")
        End Try
    End Sub
    ''' <summary>
    ''' Recomputes the received total, the change and totalRestaEfectivo from gridPagos, and writes
    ''' the cash share into the cash row's IMPORTEREAL. Example with commission 0: sale 500, card
    ''' 300, cash 250 gives received 550, totalRestaEfectivo 500 - 300 = 200, change 550 - 500 = 50,
    ''' and IMPORTEREAL 200 on the cash row.
    ''' </summary>
    Public Sub calcularCambio()
        Dim pos As Integer = -1
        Dim total As Decimal = 0
        Dim hayRegistrosTarjeta As Boolean = False
        Try
            ' The remainder always starts again from the sale total, so calling this method
            ' repeatedly does not accumulate earlier results.
            totalRestaEfectivo = txtTotalVenta.Text
            If gridPagos.RowCount > 0 Then

                For Each fila In gridPagos.Rows
                    If fila.Cells("IMPORTE").Value.ToString <> "" Then
                        total += fila.Cells("IMPORTE").Value
                    End If
                    If fila.cells("id_tipopagoventa").value > 1 Then
                        ' The commission is added once for each row whose type id is above 1, and
                        ' that row's amount is taken off what cash still has to cover.
                        totalRestaEfectivo = totalRestaEfectivo + CDec(txt_ComisionTarjeta.Text) - fila.Cells("IMPORTE").Value
                        If fila.cells("id_tipopagoventa").value = 2 Then hayRegistrosTarjeta = True
                    End If
                Next
                '20200528 SACAMOS LA COMISION DE TARJETA
                txtCambio.Text = Format((total) - (CDec(txtTotalVenta.Text) + CDec(txt_ComisionTarjeta.Text)), "##,##0.00")
                txtTotalRecibido.Text = Format((total), "##,##0.00")
            Else
                'para que se pueda cobrar el efectivo quitado de la tarjeta
                If Format((total - CDec(txtTotalVenta.Text)), "##,##0.00") < 0 Then
                    txtCambio.Text = "0.00"
                Else
                    txtCambio.Text = Format((total - CDec(txtTotalVenta.Text)), "##,##0.00")
                End If
                txtTotalRecibido.Text = Format((total), "##,##0.00")
            End If
            ' A negative remainder means non-cash rows exceed the sale plus commissions; every row
            ' is then dropped and the remainder reset to the sale total.
            If totalRestaEfectivo >= 0 Then

                pos = funciones.regresarPosicion(1, "id_tipopagoventa", gridPagos)
                If pos >= 0 Then
                    gridPagos.Item("IMPORTEREAL", pos).Value = totalRestaEfectivo
                End If
            Else
                gridPagos.Rows.Clear()
                totalRestaEfectivo = txtTotalVenta.Text
            End If
            ' The amount box is emptied and focused after every recalculation, ready for the next
            ' entry.
            txtEfectivo.Text = ""
            txtEfectivo.Focus()
            ' The operation-number field is shown only while a card row exists; sbCobrar and
            ' btnGuardar read its visibility.
            If hayRegistrosTarjeta Then
                lbOperacion.Visible = True
                txtOperacion.Visible = True
            Else
                lbOperacion.Visible = False
                txtOperacion.Visible = False
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "calcularCambio()")
        End Try
    End Sub
    ''' <summary>
    ''' In the amount box, T adds the typed value as card and E as cash, each only while its button
    ''' is enabled; Down moves into the payment grid.
    ''' </summary>
    Private Sub txtEfectivo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtEfectivo.KeyDown
        If e.KeyCode = Keys.T Then
            If btnTarjeta.Enabled = True Then
                btnTarjeta_Click(sender, e)
            End If

        End If

        If e.KeyCode = Keys.E Then
            If btnEfectivo.Enabled = True Then
                btnEfectivo_Click(sender, e)
            End If

        End If

        If e.KeyCode = Keys.Down Then
            gridPagos.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Delete removes the selected payment row and recalculates. Up from the first row returns to
    ''' the amount box and Down from the last row moves to Cobrar; with an empty or disabled grid,
    ''' Up and Down only move focus.
    ''' </summary>
    Private Sub gridPagos_KeyDown(sender As Object, e As KeyEventArgs) Handles gridPagos.KeyDown
        If gridPagos.RowCount > 0 And gridPagos.Enabled = True Then
            Dim pos As Integer = gridPagos.CurrentRow.Index
            If e.KeyCode = Keys.Delete And pos >= 0 Then
                e.Handled = True
                gridPagos.Rows.RemoveAt(pos)
                calcularCambio()
            Else
                If pos <= 0 And e.KeyCode = Keys.Up Then
                    txtEfectivo.Focus()
                Else
                    If pos = gridPagos.RowCount - 1 And e.KeyCode = Keys.Down Then
                        btnCobrar.Focus()

                    End If

                End If

            End If
        Else
            If e.KeyCode = Keys.Up Then
                txtEfectivo.Focus()

            Else
                If e.KeyCode = Keys.Down Then
                    btnCobrar.Focus()
                End If


            End If

        End If
    End Sub

    ''' <summary>
    ''' Saves the sale as pending on the calling form instead of charging it. After the cash-cut
    ''' check the three main buttons are disabled so a second click cannot save twice, and every
    ''' validation exit enables Regresar and Guardar again while leaving Cobrar disabled.
    ''' </summary>
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click

        Dim existeFormasPagoTarjeta As Boolean = False
        Dim operacionNueva As String = ""

        Dim total As Decimal = 0
        Dim mensaje As String = ""
        Dim hayRegistrosTarjeta As Boolean = False
        Dim formadepago As String = ""
        Try

            'primer validamos que no le hayan realizado el corte de caja
            'puede ser porque hizo una venta llevándole 12 horas, y en ese tiempo hubo corte de caja
            If ventas.cajaTieneCorte(Me.Name) Then
                ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE, NO PUEDE GENERAR MÁS VENTAS.", ShowMsgImage.Security)
                Exit Sub
            End If
            btnRegresar.Enabled = False
            btnCobrar.Enabled = False
            btnGuardar.Enabled = False

            If gridPagos.Rows.Count <= 0 Then
                txtEfectivo.Focus()
                ShowMessage.ShowMsg("ES NECESARIO CAPTURAR EL IMPORTE RECIBIDO, POR FAVOR", ShowMsgImage.Alert)
                btnRegresar.Enabled = True
                btnGuardar.Enabled = True
                btnCobrar.Enabled = False
                Exit Sub
            End If

            ' When card payment is offered, a pending sale needs a card row and an operation
            ' number before it can be saved.
            If btnTarjeta.Enabled = True Then
                existeFormasPagoTarjeta = funciones.BuscarTextoGrid("2", "id_tipopagoventa", gridPagos)

                If Not existeFormasPagoTarjeta Then
                    ShowMessage.ShowMsg("INGRESA EL MONTO DE PAGO CON TARJETA.", ShowMsgImage.Alert)
                    txtEfectivo.Focus()
                    btnRegresar.Enabled = True
                    btnGuardar.Enabled = True
                    btnCobrar.Enabled = False
                    Exit Sub
                Else
                    If Trim(txtOperacion.Text).Length = 0 Then
                        txtOperacion.Focus()
                        ShowMessage.ShowMsg("INGRESA EL NÚMERO DE OPERACIÓN " & vbNewLine & vbNewLine & "QUE VIENE EN EL TICKET DE LA TERMINAL BANCARIA.", ShowMsgImage.Alert)
                        btnRegresar.Enabled = True
                        btnGuardar.Enabled = True
                        btnCobrar.Enabled = False
                        Exit Sub
                    End If
                End If
            End If

            ' The summary lists each payment row with its amount and is shown for confirmation
            ' only when a card row exists; cash-only sales are saved without asking.
            mensaje = "SE RECIBE DEL CLIENTE LO SIGUIENTE: " & vbNewLine & vbNewLine
            For Each ren As DataGridViewRow In gridPagos.Rows
                If ren.Cells("ID_TIPOPAGOVENTA").Value = 2 Then
                    hayRegistrosTarjeta = True
                End If
                mensaje &= "   * " & ren.Cells("FORMADEPAGO").Value & ": $ " & ren.Cells("IMPORTE").Value & vbNewLine & vbNewLine
            Next
            mensaje = mensaje & "IMPORTE TOTAL RECIBIDO: $ " & Trim(txtTotalRecibido.Text) & " " & vbNewLine & "SU CAMBIO: $ " & Trim(txtCambio.Text) & " " & vbNewLine & vbNewLine & "VERIFIQUE QUE LOS DATOS SEAN CORRECTOS, POR FAVOR." & vbNewLine & "¿DESEA CONTINUAR?"

            ' Unlike sbCobrar, this check does not add the card commission to the sale total.
            If CDec(txtTotalRecibido.Text) < CDec(txtTotalVenta.Text) Then
                txtEfectivo.Focus()
                ShowMessage.ShowMsg("EL IMPORTE TOTAL RECIBIDO $ " & Trim(txtTotalRecibido.Text) & " " & vbNewLine & "NO PUEDE SER MENOR " & vbNewLine & "AL TOTAL DE LA VENTA $ " & Trim(txtTotalVenta.Text) & "", ShowMsgImage.Alert)
                btnRegresar.Enabled = True
                btnGuardar.Enabled = True
                btnCobrar.Enabled = False
                Exit Sub
            ElseIf CDec(txtCambio.Text) < 0 Then
                txtEfectivo.Focus()
                ShowMessage.ShowMsg("EL IMPORTE TOTAL RECIBIDO " & vbNewLine & "NO PUEDE SER MENOR AL " & vbNewLine & "TOTAL DE LA VENTA", ShowMsgImage.Alert)
                btnRegresar.Enabled = True
                btnGuardar.Enabled = True
                btnCobrar.Enabled = False
                Exit Sub
            Else
                If hayRegistrosTarjeta Then
                    If ShowMessage.ShowMsg(mensaje, "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                        btnRegresar.Enabled = True
                        btnGuardar.Enabled = True
                        btnCobrar.Enabled = False
                        Exit Sub
                    End If
                End If
            End If
            ' The operation number is stored with the "APROBACIÓN " prefix only while its field is
            ' visible, meaning a card row is present; otherwise an empty string is passed.
            If Trim(txtOperacion.Text).Length > 0 And txtOperacion.Visible = True Then
                operacionNueva = "APROBACIÓN " & Trim(txtOperacion.Text)
            End If
            Select Case form.ToUpper()
                Case "FORMVENTANEW"
                    FormVentaNew.guardarPendiente(txtTotalRecibido.Text, Trim(operacionNueva))
                Case "FORMVENTATELEFONONEW"
                    FormVentaTelefonoNew.guardarPendienteTelefono(txtTotalRecibido.Text, Trim(operacionNueva))
            End Select
            ' After the caller has saved, this screen is reset, FormSeleccionTipoPago's
            ' DialogResult is set to Cancel and tablaPendientes is emptied before closing.
            limpiarDatosPago()
            FormSeleccionTipoPago.DialogResult = DialogResult.Cancel
            tablaPendientes.Rows.Clear()

            Me.Close()
        Catch ex As Exception
            ' On failure Guardar stays available for another try and Cobrar stays disabled,
            ' matching the validation exits.
            btnRegresar.Enabled = True
            btnCobrar.Enabled = False
            btnGuardar.Enabled = True
            cnx.Log(ex.Message, Me.Name, "btnGuardar_Click - " & form.ToUpper)
            ShowMessage.ShowMsg("NO SE PUDO GUARDAR LA VENTA PENDIENTE." & vbNewLine & "INTENTE NUEVAMENTE, POR FAVOR.", ShowMsgImage.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the payments only after a Yes answer; focus goes back to the amount box either way.
    ''' </summary>
    Private Sub btnLimpiar_Click(sender As Object, e As EventArgs) Handles btnLimpiar.Click
        Try
            If ShowMessage.ShowMsg("SE LIMPIARÁN LOS DATOS DEL COBRO", "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                limpiar()
            End If
            txtEfectivo.Focus()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnLimpiar_Click - " & form.ToUpper)
        End Try
    End Sub
    ''' <summary>
    ''' Emptying the grid and recalculating resets totalRestaEfectivo to the sale total, shows zero
    ''' received and change, and hides the operation-number field.
    ''' </summary>
    Public Sub limpiar()
        gridPagos.Rows.Clear()

        calcularCambio()
    End Sub
    ''' <summary>
    ''' Enter on a filled operation number moves focus to the next step: Cobrar, then Guardar, so
    ''' when both are enabled Guardar ends up focused.
    ''' </summary>
    Private Sub txtOperacion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOperacion.KeyPress
        If e.KeyChar = Chr(13) And Trim(txtOperacion.Text).Length > 0 Then
            If btnCobrar.Enabled Then
                btnCobrar.Focus()
            End If
            If btnGuardar.Enabled Then
                btnGuardar.Focus()
            End If

        End If
        funciones.SoloNumeros(e)
    End Sub
    ''' <summary>
    ''' Charges the sale through the calling form after a chain of checks; each failed check shows a
    ''' message and stops. The till must be open: IDCaja non-zero and a caja row for this branch
    ''' with no cut, status 1 and created today.
    ''' </summary>
    Private Sub sbCobrar()
        Dim existeFormasPagoTarjeta As Boolean = False
        Dim operacionNueva As String = ""

        Dim total As Decimal = 0
        Dim mensaje As String = ""
        Dim hayRegistrosTarjeta As Boolean = False
        Dim formadepago As String = ""
        Dim usaPinpad As String = ""

        Try

            usaPinpad = cnx.DevolverCAMPO("ClassVenta", "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'USA PINPAD';")

            If IDCaja <> 0 Then
                ' Comparing date(fechaalta) with today also stops a sale when the computer's date
                ' has been changed, as the message says.
                If cnx.devolverRegistro(Me.Name, "select id_caja from caja where id_caja='" & IDCaja & "' and id_sucursal='" & IDSucursal & "' and corte=0 and date(fechaalta)=date(now()) and status=1 limit 1") Then
                    'BIEN PUEDE REALIZAR A VENTA
                Else
                    ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE, " & vbNewLine & "O SE HA MODIFICADO LA FECHA DE LA COMPUTADORA." & vbNewLine & "NO PUEDE GENERAR MÁS VENTAS.", ShowMsgImage.Security)
                    Exit Sub
                End If
            Else
                ShowMessage.ShowMsg("NO SE HA INICIADO CAJA CORRECTAMENTE.", ShowMsgImage.Critical)
                Exit Sub
            End If

            ' Buttons are disabled while the charge runs; validation exits enable Regresar and
            ' Cobrar again and keep Guardar disabled, the reverse of btnGuardar.
            btnRegresar.Enabled = False
            btnCobrar.Enabled = False
            btnGuardar.Enabled = False

            If gridPagos.Rows.Count <= 0 Then
                txtEfectivo.Focus()
                ShowMessage.ShowMsg("ES NECESARIO CAPTURAR EL IMPORTE RECIBIDO, POR FAVOR", ShowMsgImage.Alert)
                btnRegresar.Enabled = True
                btnGuardar.Enabled = False
                btnCobrar.Enabled = True
                Exit Sub
            End If

            ' The operation number is required here only when the USA PINPAD setting is "0" and
            ' the field is visible, meaning a card row exists.
            If txtOperacion.Visible And usaPinpad = "0" Then 'AQUI EN ESTE IF VALIDAMOS QUE SI LE TEMRINAL ES BANCA SAT, NO SE LE VALIDA EL NÚMERO DE OPERACIÓN

                If Trim(txtOperacion.Text).Length > 0 Then
                    operacionNueva = "APROBACIÓN " & Trim(txtOperacion.Text)
                Else
                    ShowMessage.ShowMsg("INGRESA EL NÚMERO DE OPERACIÓN " & vbNewLine & vbNewLine & "QUE VIENE EN EL TICKET DE LA TERMINAL BANCARIA.", ShowMsgImage.Alert)
                    txtOperacion.Focus()
                    btnRegresar.Enabled = True
                    btnGuardar.Enabled = False
                    btnCobrar.Enabled = True
                    Exit Sub
                End If
            End If

            If btnTarjeta.Enabled = True Then
                existeFormasPagoTarjeta = funciones.BuscarTextoGrid("2", "id_tipopagoventa", gridPagos)

                If Not existeFormasPagoTarjeta Then
                    ShowMessage.ShowMsg("INGRESA EL MONTO DE PAGO CON TARJETA.", ShowMsgImage.Alert)
                    txtEfectivo.Focus()
                    btnRegresar.Enabled = True
                    btnGuardar.Enabled = False
                    btnCobrar.Enabled = True
                    Exit Sub
                Else
                    If Trim(txtOperacion.Text).Length = 0 Then
                        txtOperacion.Focus()
                        ShowMessage.ShowMsg("INGRESA EL NÚMERO DE OPERACIÓN " & vbNewLine & vbNewLine & "QUE VIENE EN EL TICKET DE LA TERMINAL BANCARIA.", ShowMsgImage.Alert)
                        btnRegresar.Enabled = True
                        btnGuardar.Enabled = False
                        btnCobrar.Enabled = True
                        Exit Sub
                    End If
                End If
            End If

            mensaje = "SE RECIBE DEL CLIENTE LO SIGUIENTE: " & vbNewLine & vbNewLine
            For Each ren As DataGridViewRow In gridPagos.Rows
                If ren.Cells("ID_TIPOPAGOVENTA").Value = 2 Then
                    hayRegistrosTarjeta = True
                End If
                mensaje &= "   * " & ren.Cells("FORMADEPAGO").Value & ": $ " & ren.Cells("IMPORTE").Value & vbNewLine & vbNewLine
            Next
            mensaje = mensaje & "IMPORTE TOTAL RECIBIDO: $ " & Trim(txtTotalRecibido.Text) & " " & vbNewLine & "SU CAMBIO: $ " & Trim(txtCambio.Text) & " " & vbNewLine & vbNewLine & "VERIFIQUE QUE LOS DATOS SEAN CORRECTOS, POR FAVOR." & vbNewLine & "¿DESEA CONTINUAR?"
            ' The received total must cover the sale plus the card commission. For example, with a
            ' sale of 500 and a commission of 10, a received total of 505 is rejected.
            If CDec(txtTotalRecibido.Text) < CDec(txtTotalVenta.Text) + CDec(txt_ComisionTarjeta.Text) Then
                txtEfectivo.Focus()
                ShowMessage.ShowMsg("EL IMPORTE TOTAL RECIBIDO $ " & Trim(txtTotalRecibido.Text) & " " & "NO PUEDE SER MENOR AL " & "TOTAL DE LA VENTA $ " & Trim(txtTotalVenta.Text) & "", ShowMsgImage.Alert)
                btnRegresar.Enabled = True
                btnGuardar.Enabled = False
                btnCobrar.Enabled = True
                Exit Sub
            ElseIf CDec(txtCambio.Text) < 0 Then
                txtEfectivo.Focus()
                ShowMessage.ShowMsg("EL IMPORTE TOTAL RECIBIDO $ " & Trim(txtTotalRecibido.Text) & " " & "NO PUEDE SER MENOR AL " & "TOTAL DE LA VENTA $ " & Trim(txtTotalVenta.Text) & "", ShowMsgImage.Alert)
                btnRegresar.Enabled = True
                btnGuardar.Enabled = False
                btnCobrar.Enabled = True
                Exit Sub
            Else
                If hayRegistrosTarjeta Then
                    If ShowMessage.ShowMsg(mensaje, "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                        btnRegresar.Enabled = True
                        btnGuardar.Enabled = False
                        btnCobrar.Enabled = True
                        Exit Sub
                    End If
                End If
            End If

            ' For the counter-sale caller, the current shift (ID_TURNO) must also still be open
            ' today before CobrarVenta is called; if not, only Regresar is enabled again. The
            ' phone-sale caller is charged without this shift check.
            Select Case form.ToUpper
                Case "FORMVENTANEW"
                    If cnx.devolverRegistro(form, "select ID_CAJATURNO from cajaturno where  id_sucursal='" & IDSucursal & "' and finturno=0  and status=1 and id_cajaturno='" & ID_TURNO & "' and date(fechaalta)=date(now()) limit 1;") Then
                    Else
                        ShowMessage.ShowMsg("YA SE HA REALIZADO EL CORTE DE CAJA, " & vbNewLine & "NO PUEDE REGISTRAR MAS VENTAS.", ShowMsgImage.Critical)
                        btnRegresar.Enabled = True
                        Exit Sub
                    End If
                    FormVentaNew.CobrarVenta(txtTotalRecibido.Text, Trim(operacionNueva), FechaTmp)
                    FechaTmp = ""
                Case "FORMVENTATELEFONONEW"
                    FormVentaTelefonoNew.cobrarVentaTelefono(txtTotalRecibido.Text, Trim(operacionNueva), FechaTmp)

            End Select
            ' Runs only after the caller's charge method returns without an exception; the screen
            ' is reset and closed as in btnGuardar.
            limpiarDatosPago()
            FormSeleccionTipoPago.DialogResult = DialogResult.Cancel
            tablaPendientes.Rows.Clear()
            Me.Close()

        Catch ex As Exception
            ' The error message asks the user to check the sale before charging again, because the
            ' exception may come after the caller's charge method has already started.
            btnRegresar.Enabled = True
            btnCobrar.Enabled = True
            btnGuardar.Enabled = False
            cnx.Log(ex.Message, Me.Name, "sbCobrar - " & form.ToUpper)
            ShowMessage.ShowMsg("OCURRIÓ UN ERROR AL COBRAR LA VENTA." & vbNewLine & "VERIFIQUE EL ESTADO DE LA VENTA ANTES DE COBRAR NUEVAMENTE.", ShowMsgImage.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the pinpad test panel without charging; the buttons were never disabled, so the user
    ''' can choose another action.
    ''' </summary>
    Private Sub btnCancelarSalidaRepartidor_Click(sender As Object, e As EventArgs) Handles btnCancelarSalidaRepartidor.Click
        pnlOpcionesPruebas.Visible = False
    End Sub

    ''' <summary>
    ''' Sets the caller's modoAmbiente to the test option picked in cmbOpcionesPruebas, then runs
    ''' the same charge as the production path.
    ''' </summary>
    Private Sub btnAceptarSalidaRepartidor_Click(sender As Object, e As EventArgs) Handles btnAceptarSalidaRepartidor.Click
        '20190828 MODO AMBIENTE QUE SE REQUIERE EN ALGÚN MOMENTO
        Select Case form.ToUpper
            Case "FORMVENTANEW"
                FormVentaNew.modoAmbiente = cmbOpcionesPruebas.SelectedValue
            Case "FORMVENTATELEFONONEW"
                FormVentaTelefonoNew.modoAmbiente = cmbOpcionesPruebas.SelectedValue
        End Select
        sbCobrar()
    End Sub
End Class
