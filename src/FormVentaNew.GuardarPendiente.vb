' Maintains the pending-order part of the sale form. It drops promotion rows whose conditions no
' longer hold against the current total or a list of ids. It toggles the paid or picked-up
' delivery panel and its time fields. It also validates a pending order before handing off to the
' payment-type dialog. The methods share the grid DataGridVenta, whose column 4 holds each row's
' subtotal, and the formatted total in txtTotalVenta, which row removals lower in place.
' btnGuardar_Click opens FormSeleccionTipoPago in GUARDAR mode, and guardarPendiente writes the
' grid through ventas.VentasPendientes and then clears the form with Limpiar.
Imports MySql.Data.MySqlClient
Imports WindowsApplication1.funciones
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors.DateTimeAdv
Imports System.Net.Mail
Imports DevComponents.Editors
Imports System.Web
Imports DevComponents.Schedule.Model
Imports DevComponents.Editors.ComboTree

Partial Public Class FormVentaNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks the grid from the last row up and picks out promotion rows that carry a minimum
    ''' purchase (compraminima). It removes every row of that promotion when the minimum exceeds the
    ''' total. It also removes them when the total exceeds the minimum but no comma-separated aplica
    ''' id appears in arregloIds. A minimum equal to the total matches neither branch, so that
    ''' promotion stays. Errors are logged rather than raised, so a pass that fails midway can leave
    ''' the grid and total already changed.
    ''' </summary>
    Private Sub EliminaPromoVenta(Optional ByVal arregloIds As String = "")

        Dim idPromoRefVenta As String = ""
        Dim aplicaPromo As String = ""
        Dim aplicaProdInst As String = ""
        Dim pasaValdacion As Boolean = False
        Try

            ' Iterating downward lets rows be removed without shifting the indexes still to visit.
            For i As Integer = (DataGridVenta.Rows.Count - 1) To 0 Step -1

                ' Rows removed in an earlier pass may leave i past the last row.
                If i > DataGridVenta.Rows.Count - 1 Then Continue For

                ' And does not short-circuit, so all four cells are read on every row, and a
                ' Nothing in any of them raises and ends the whole pass through the catch.
                If ((DataGridVenta.Rows(i).Cells("id_promocion").Value.ToString <> "") And (DataGridVenta.Rows(i).Cells("promo").Value = 1)) And (DataGridVenta.Rows(i).Cells("cantidad").Value.ToString <> "") And (DataGridVenta.Rows(i).Cells("compraminima").Value.ToString <> "") Then

                    ' Example: a compraminima of 500 against a total of 450 takes this branch and
                    ' removes the promotion.
                    If (DataGridVenta.Rows(i).Cells("compraminima").Value.ToString <> "") And Convert.ToDouble(DataGridVenta.Rows(i).Cells("compraminima").Value.ToString) > Convert.ToDouble(txtTotalVenta.Text) Then

                        'Este es la promo que se va a eliminar
                        idPromoRefVenta = DataGridVenta.Rows(i).Cells("id_promocion").Value

                        ' Removes every promo row sharing idPromoRefVenta, row i included, and
                        ' subtracts each row's subtotal from the displayed total. Example: a total
                        ' of 450.00 and a 30.00 promo row leave 420.00, re-formatted with
                        ' thousands separators.
                        For j As Integer = (DataGridVenta.Rows.Count - 1) To 0 Step -1

                            'Recorre la lista de la venta y comprueba que se encuentre en la tbl los id aplicaPromor debe eliminar id_promocion = idPromoRefVenta

                            If (DataGridVenta.Rows(j).Cells("promo").Value = 1) And (DataGridVenta.Rows(j).Cells("id_promocion").Value.ToString <> "") Then

                                pasaValdacion = (DataGridVenta.Rows(j).Cells("id_promocion").Value = idPromoRefVenta)

                                If pasaValdacion Then

                                    txtTotalVenta.Text = Format(CDec(txtTotalVenta.Text - DataGridVenta.Rows(j).Cells(4).Value), "##,##0.00") '4-- SUBTOTAL

                                    ' The row is removed only after its subtotal cell has been
                                    ' read for the subtraction.
                                    DataGridVenta.Rows.RemoveAt(j)

                                End If

                            End If

                        Next

                    ElseIf (DataGridVenta.Rows(i).Cells("compraminima").Value.ToString <> "") And (Convert.ToDouble(DataGridVenta.Rows(i).Cells("compraminima").Value.ToString) < Convert.ToDouble(txtTotalVenta.Text)) And (DataGridVenta.Rows(i).Cells("aplica").Value.ToString <> "") Then

                        'Este es la promo que se va a eliminar
                        idPromoRefVenta = DataGridVenta.Rows(i).Cells("id_promocion").Value
                        aplicaPromo = DataGridVenta.Rows(i).Cells("aplica").Value

                        ' Quotes are stripped only from the local copy, because arregloIds is
                        ' ByVal. Example: "'5','9'" becomes 5 and 9, which share nothing with an
                        ' aplica of "3,7", so the promotion is removed; "'7'" would keep it.
                        arregloIds = Replace(arregloIds, "'", "")
                        ' With the default empty arregloIds the split gives one empty entry, so
                        ' the promotion is kept only if aplica also contains an empty entry.
                        Dim arregloInst As String() = (arregloIds.Split(","))
                        Dim arregloAplica As String() = aplicaPromo.Split(",")

                        pasaValdacion = False
                        ' One common id is enough; the loops run to the end, but the flag only
                        ' ever moves to True.
                        For Each s1 As String In arregloAplica
                            For Each s2 As String In arregloInst
                                If s1 = s2 Then
                                    pasaValdacion = True
                                End If
                            Next
                        Next

                        If pasaValdacion = False Then

                            ' Same removal as the first branch, reached only when no common id was
                            ' found.
                            For j As Integer = (DataGridVenta.Rows.Count - 1) To 0 Step -1

                                'Recorre la lista de la venta y comprueba que se encuentre en la tbl los id aplicaPromor debe eliminar id_promocion = idPromoRefVenta

                                If (DataGridVenta.Rows(j).Cells("promo").Value = 1) And (DataGridVenta.Rows(j).Cells("id_promocion").Value.ToString <> "") Then

                                    pasaValdacion = (DataGridVenta.Rows(j).Cells("id_promocion").Value = idPromoRefVenta)

                                    If pasaValdacion Then

                                        txtTotalVenta.Text = Format(CDec(txtTotalVenta.Text - DataGridVenta.Rows(j).Cells(4).Value), "##,##0.00") '4-- SUBTOTAL
                                        DataGridVenta.Rows.RemoveAt(j)
                                    End If

                                End If

                            Next


                        End If


                    End If

                End If

            Next

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "EliminaPromoVenta()")
        End Try

    End Sub

    ''' <summary>
    ''' The card number is required; it is handed, together with the return-form marker, to the
    ''' client sign-up dialog, which opens centred and modal.
    ''' </summary>
    Private Sub btnAltaTarjeta_Click(sender As System.Object, e As System.EventArgs) Handles btnAltaTarjeta.Click

        If Trim(txtNumTarjeta.Text) = "" Then
            ShowMessage.ShowMsg("EL CAMPO NUM DE TARJETA ES OBLIGATORIO", ShowMsgImage.Alert)
        Else
            FormAltaClientes.TarjetaPuntos = Trim(txtNumTarjeta.Text)
            FormAltaClientes.formularioRetorna = "FormVenta"
            funciones.Centrar(FormAltaClientes)
            FormAltaClientes.ShowDialog()
        End If


    End Sub

    ''' <summary>
    ''' Each of the five KeyPress handlers here passes the key event to funciones.TAB and declares
    ''' no Handles clause.
    ''' </summary>
    Private Sub txtTipoVenta_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        funciones.TAB(e)
    End Sub

    Private Sub txtClienteVenta_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        funciones.TAB(e)
    End Sub

    Private Sub txtNtarjeta_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        funciones.TAB(e)
    End Sub

    Private Sub txtPGenerados_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        funciones.TAB(e)
    End Sub

    Private Sub txtPGastados_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        funciones.TAB(e)
    End Sub

    ''' <summary>
    ''' Stops when fnValidaVtatmpNoTeBajes returns True. Otherwise it leaves the final-sale panel
    ''' through btnVolver_Click, hides the pending-sales and points panels, and rebuilds the family
    ''' buttons last.
    ''' </summary>
    Private Sub btnInicio_Click(sender As System.Object, e As System.EventArgs) Handles btnInicio.Click
        'Btn Inicio te manda al panel de familias    
        If fnValidaVtatmpNoTeBajes() Then Exit Sub

        If PanelVentaFinal.Visible = True Then
            btnVolver_Click(sender, e)
        End If

        If PanelVentasPendientes.Visible = True Then PanelVentasPendientes.Visible = False

        If panelConsultaPuntos.Visible = True Then panelConsultaPuntos.Visible = False

        CrearBotonesFamilia()
    End Sub

    ''' <summary>
    ''' Clicking the picture behaves exactly like btnVolver.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox1.Click
        btnVolver_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Committing as soon as the cell turns dirty pushes an edit, such as a checkbox toggle, into
    ''' the grid at once instead of waiting for the cell to lose focus.
    ''' </summary>
    Private Sub DataGridVenta_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridVenta.CurrentCellDirtyStateChanged

        Try

            If Me.DataGridVenta.IsCurrentCellDirty Then
                Me.DataGridVenta.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If

        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "DataGridVenta_CurrentCellDirtyStateChanged")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridVenta_CurrentCellDirtyStateChanged")
        End Try

    End Sub

    Private Sub imgCerrarVentasPendientes_Click(sender As System.Object, e As System.EventArgs) Handles imgCerrarVentasPendientes.Click
        ' Controls are released before the collection is cleared, so LiberarControles can still
        ' reach the panel's children.
        funciones.LiberarControles(panelMuestraVentasPendientes)
        panelMuestraVentasPendientes.Controls.Clear()
        PanelVentasPendientes.Visible = False
    End Sub

    ''' <summary>
    ''' Shows or hides the delivery-time panel. A non-empty lblD_Venta stops both checked paths
    ''' before the panel opens, and those early exits also skip the hora() call at the end.
    ''' </summary>
    Private Sub checkTodoPagado_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkTodoPagado.CheckedChanged
        'fecha acordar y hora cuando se vende para llevar, lo que fue a domicilio se compra mas productos, se genera una venta hija
        'y se le da a pasar por el. Al pasar por el, pierde el hora acordada.
        'HORA ACORDADA---------------------------------------------------------------------------------
        Try

            If checkTodoPagado.Checked = True Then
                ' SE IMPRIME PRIMERO LA VENTAAAAA --- NO PUEDE SER ENVIADA A PREPARRAAAARRRR
                If Trim(lblD_Venta.Text).Length > 0 Then
                    Exit Sub
                End If

                panelTodoPagado.Visible = True
                btnGuardar.Enabled = True 'es boton preparar no preparar
                'hora de preparacion del pedido

                txtHora.Focus()
            ElseIf checkPasoporel.Checked = True Then
                '  esto es porque solo para llevar puede ser pagado todo

                ' SE IMPRIME PRIMERO LA VENTAAAAA --- NO PUEDE SER ENVIADA A ELIMINR LOS ARIICULOS DE TRATMIENTO
                If Trim(lblD_Venta.Text).Length > 0 Then
                    Exit Sub
                End If

                panelTodoPagado.Visible = True
                btnGuardar.Enabled = True 'es boton preparar no preparar
                'hora de preparacion del pedido

                'Elimina los articulos de tratamiento si en caso de se ha elgido la opcion TODO PAGADO

                'Elimina los artículos de trratamiento si es que tiene, se elgió la opcion TODO PAGADO y por el
                If DataGridVenta.RowCount > 0 Then
                    ' Scans bottom-up so that rows vanishing inside the loop do not cause one to
                    ' be skipped. Each row with article id 1311 goes to EliminaProductoLista with
                    ' False as the last argument, and CalcularTotalVenta runs after every match.
                    For nRecorrerLista As Integer = DataGridVenta.RowCount - 1 To 0 Step -1

                        If DataGridVenta.Rows(nRecorrerLista).Cells("ID_ARTICULO").Value = 1311 Then

                            EliminaProductoLista(DataGridVenta.Rows(nRecorrerLista).Cells("ID_ARTICULO").Value, DataGridVenta.Rows(nRecorrerLista).Cells("promo").Value, DataGridVenta.Rows(nRecorrerLista).Cells("id_promocion").Value, DataGridVenta.Rows(nRecorrerLista).Cells("id_depende").Value, False)
                            CalcularTotalVenta()
                        End If

                    Next

                End If



                txtHora.Focus()
            Else
                panelTodoPagado.Visible = False
                btnCobrar.Focus()
            End If

            ' Reached only when no early exit happened; it reloads the hour, minutes and AM/PM
            ' fields from fechaHora.
            hora()

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "checkTodoPagado_CheckedChanged")
        End Try

    End Sub
    ''' <summary>
    ''' Loads fechaHora into the 12-hour time fields. The "tt" designator is normalised so that "a.
    ''' m." and "AM" both select AM, and anything else, an empty designator included, selects PM.
    ''' Example: 14:05 gives PM, txtHora "02" and txtMinutos "05". If cmbampm has no matching item,
    ''' FindString returns -1 and the selection is cleared.
    ''' </summary>
    Sub hora()
        Try


            Dim meridiano As String = ""
            Dim Indice As Integer

            meridiano = fechaHora.ToString("tt")

            If meridiano = "a. m." Or meridiano = "AM" Then
                meridiano = "AM"

            Else
                If meridiano = "p. m." Or meridiano = "PM" Then
                    meridiano = "PM"
                Else
                    meridiano = "PM"
                End If
            End If

            Indice = Me.cmbampm.FindString(meridiano)
            Me.cmbampm.SelectedIndex = Indice
            Me.txtHora.Text = fechaHora.ToString("hh")
            Me.txtMinutos.Text = fechaHora.ToString("mm")

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "hora")
        End Try
    End Sub

    ''' <summary>
    ''' Assigns the branch id to cliente before reading HorarioCierreSucursal from it, the same
    ''' sequence btnGuardar_Click uses while horaCierreSucursal is still empty.
    ''' </summary>
    Private Sub cmbSucursales_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSucursales.SelectionChangeCommitted

        With cliente
            .idSucursal = cmbSucursales.SelectedValue
            horaCierreSucursal = .HorarioCierreSucursal
        End With


    End Sub

    ''' <summary>
    ''' Blank minutes default to "00" before the string is built, so a txtHora of "3" with PM
    ''' selected gives horaCierreSucursal2 = "3:00 PM". Nothing is stored while the hour is blank.
    ''' </summary>
    Private Sub txtHora_Leave(sender As Object, e As System.EventArgs) Handles txtHora.Leave
        Try
            If Trim(txtMinutos.Text) = "" Then
                txtMinutos.Text = "00"
            End If

            If Trim(txtHora.Text) <> "" Then
                horaCierreSucursal2 = Trim(txtHora.Text) & ":" & Trim(txtMinutos.Text) & " " & cmbampm.Text
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "txtHora_Leave")
        End Try
    End Sub

    ''' <summary>
    ''' Same rule as txtHora_Leave, so leaving either field keeps horaCierreSucursal2 current.
    ''' </summary>
    Private Sub txtMinutos_Leave(sender As Object, e As System.EventArgs) Handles txtMinutos.Leave

        Try
            If Trim(txtMinutos.Text) = "" Then
                txtMinutos.Text = "00"
            End If

            If Trim(txtHora.Text) <> "" Then
                horaCierreSucursal2 = Trim(txtHora.Text) & ":" & Trim(txtMinutos.Text) & " " & cmbampm.Text
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "txtHora_Leave")
        End Try

    End Sub

    ''' <summary>
    ''' Validates a pending order and opens the payment-type dialog in save mode; no saving happens
    ''' in this method. Checks run in this order, and each failure stops the click: consumption
    ''' ticket, empty grid, the control sweep, cards, client, branch, delivery time, and then the
    ''' confirmations.
    ''' </summary>
    Private Sub btnGuardar_Click(sender As Object, e As System.EventArgs) Handles btnGuardar.Click

        Dim vTotalfinal As String = ""
        Dim horaEntrega As String = ""
        Dim fechaHorario As String = ""
        Dim vParam As Integer = 0

        Try

            If consumo = True Then
                ShowMessage.ShowMsg("LOS TICKETS DE CONSUMO, DEBEN IMPRIMIRSE. " & vbNewLine & "DA CLICK EN EL BOTON COBRAR. POR FAVOR", ShowMsgImage.Alert)
                Exit Sub
            End If

            If DataGridVenta.RowCount > 0 Then

                ' RecorrerControles sweeps the final-sale panel first. If validar is True
                ' afterwards, it is reset so the next click starts clean, and the save stops.
                funciones.RecorrerControles(PanelVentaFinal, True)

                If validar Then
                    validar = False
                    Exit Sub
                End If

                ' Blocks only when both card labels are filled, since the test joins them with
                ' And.
                If Trim(lbIDTarjeta.Text) <> "" And Trim(lbIDTarjetaPuntosSuc.Text) <> "" Then
                    ShowMessage.ShowMsg("NO SE PERMITE EL USO DE TARJETAS EN VENTAS PENDIENTES", ShowMsgImage.Alert)
                    Exit Sub
                End If
                ' A client is required unless checkPasoporel is checked. Both the paid-in-full
                ' case and the plain case need either lbIDCliente or lbIDClienteSuc.
                If checkTodoPagado.Checked = True And checkPasoporel.Checked = False Then
                    'IDCLIENTE obligatorio
                    If Trim(lbIDCliente.Text) = "" And Trim(lbIDClienteSuc.Text) = "" Then
                        btnCliente.Focus()
                        ShowMessage.ShowMsg("TIENES QUE DAR DE ALTA LOS DATOS " & vbNewLine & "DEL CLIENTE SI SE LE ENVIARÁ EL PEDIDO", ShowMsgImage.Alert)
                        Exit Sub
                    End If
                End If
                If checkTodoPagado.Checked = False And checkPasoporel.Checked = False Then
                    'IDCLIENTE obligatorio
                    If Trim(lbIDCliente.Text) = "" And Trim(lbIDClienteSuc.Text) = "" Then
                        btnCliente.Focus()
                        ShowMessage.ShowMsg("TIENES TOMAR LOS DATOS DEL CLIENTE " & vbNewLine & "SI SE LE ENVIARÁ EL PEDIDO", ShowMsgImage.Alert)
                        Exit Sub
                    End If
                End If

                If cmbSucursales.SelectedIndex < 0 Then
                    cmbSucursales.Focus()
                    ShowMessage.ShowMsg("SELECCIONE LA SUCURSAL A LA " & vbNewLine & "QUE SE ENVIARÁ EL PEDIDO, POR FAVOR", ShowMsgImage.Alert)
                    Exit Sub
                End If

                ' With checkHora on, the time shown for confirmation is fechaEntrega's date
                ' followed by the typed time, e.g. "3:30 PM". With it off, the current date and
                ' time are shown and horaEntrega stays empty.
                If checkHora.Checked = True Then
                    If Trim(txtHora.Text) = "" Then
                        ShowMessage.ShowMsg("LA HORA DE ENTREGA DEL PEDIDO NO PUEDE ESTAR VACÍA", ShowMsgImage.Alert)
                        txtHora.Focus()
                        Exit Sub
                    End If

                    If cmbampm.SelectedIndex < 0 Then
                        cmbampm.Focus()
                        ShowMessage.ShowMsg("DEBES SELECCIONAR AM O PM EN LA HORA", ShowMsgImage.Alert)
                        Exit Sub
                    End If
                    horaEntrega = fechaEntrega.Value.Date & " " & txtHora.Text & ":" & Trim(txtMinutos.Text) & " " & cmbampm.Text
                    fechaHorario = horaEntrega
                Else
                    fechaHorario = CStr(Now)
                    horaEntrega = ""
                End If

                'Actualiza el horario de cierre de la sucursal en la que se guardara el ticket pendiente
                If horaCierreSucursal = "" Then
                    ' Fetches the closing time only when no branch selection has already set it.
                    With cliente
                        .idSucursal = cmbSucursales.SelectedValue
                        horaCierreSucursal = .HorarioCierreSucursal
                    End With
                End If

                'VALIDAR SI ES IGUAL A SUCURSAL O ES 
                If cmbSucursales.SelectedValue <> ModuloVariablesGlobales.IDSucursal Then
                    If checkTodoPagado.Checked = True Then
                        If ShowMessage.ShowMsg("EL PEDIDO TODO PAGADO SE ENVIARÁ A LA SUCURSAL " & cmbSucursales.Text & vbNewLine & "NO OLVIDES GUARDAR EL TICKET Y EL DINERO QUE RECIBISTE ", "¿DESEAS CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                            cmbSucursales.Focus()
                            Exit Sub
                        End If
                    Else
                        If ShowMessage.ShowMsg("EL PEDIDO SE ENVIARÁ A LA SUCURSAL " & cmbSucursales.Text, "¿DESEAS CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                            cmbSucursales.Focus()
                            Exit Sub
                        End If
                    End If


                End If

                ' This final confirmation is always shown and repeats the branch and the delivery
                ' date and time.
                If ShowMessage.ShowMsg("EL PEDIDO SE ENVIARÁ A LA SUCURSAL " & cmbSucursales.Text & ", " & vbNewLine & "LA FECHA Y HORA DE ENTREGA ES: " & fechaHorario, "¿DESEAS CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                    fechaEntrega.Focus()
                    Exit Sub
                End If

                ' The form stays disabled while the modal dialog is open. Before it opens, the
                ' default instances of the dialog and FormPagoVenta are primed with the total and
                ' GUARDAR mode, with charging disabled and saving enabled.
                Me.Enabled = False
                FormSeleccionTipoPago.form = Me.Name.ToUpper
                FormPagoVenta.txtTotalVenta.Text = txtTotalVenta.Text
                FormSeleccionTipoPago.txtImporte.Text = "$ " & txtTotalVenta.Text
                FormPagoVenta.btnCobrar.Enabled = False
                FormPagoVenta.btnGuardar.Enabled = True
                FormSeleccionTipoPago.opcionCobro = "GUARDAR"
                FormPagoVenta.tipoFormaPago = True
                FormSeleccionTipoPago.ShowDialog()


                Me.Enabled = True
            End If


        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnPendiente_Click()")
        End Try


    End Sub

    ''' <summary>
    ''' Saves the grid as a pending sale through ventas.VentasPendientes, then clears the form.
    ''' operacion fills two of that call's arguments, and idTipoPago is always passed as 0.
    ''' </summary>
    Sub guardarPendiente(totalEfectivo As Decimal, operacion As String)

        Dim horaEntrega As String = ""
        Dim idTipoPago As Integer = 0

        Try

            ' The delivery time is always built from the date and time fields, whatever checkHora
            ' says; checkHora only sets horaAcodar to 1 or 0.
            horaEntrega = fechaEntrega.Value.Date & " " & txtHora.Text & ":" & Trim(txtMinutos.Text) & " " & cmbampm.Text
            Dim empaquetar As Integer

            If checkTodoPagado.Checked = True Then
                empaquetar = 1
            Else
                empaquetar = 0
            End If

            With ventas
                ' checkPasoporel sets both the ventas flag and lbTipoVenta, which is parsed with
                ' CInt as the sale-type argument: 1 when checked, 2 otherwise.
                If checkPasoporel.Checked = True Then
                    .pasoporel = 1
                    lbTipoVenta.Text = "1"
                Else
                    .pasoporel = 0
                    lbTipoVenta.Text = "2"
                End If
                ' Line breaks in the observation are replaced by spaces before it is stored.
                .observacionVenta = funciones.quitarSaltosLinea(Trim(txtObservacion.Text), " ")

                Dim horaAcodar As Integer
                If checkHora.Checked = True Then
                    horaAcodar = 1
                Else
                    horaAcodar = 0
                End If


                ' A non-empty lblD_Venta skips the save by jumping to imprimeNoVenta, but Limpiar
                ' still runs afterwards, so the form is cleared without writing anything.
                If Trim(lblD_Venta.Text) <> "" Then GoTo imprimeNoVenta
                If consumo = True Then
                    'En caso de consumo es pagado hay que abrir el formulario de pago
                    .VentasPendientes(idTipoPago, lbIDTarjeta.Text, txtTarjetaPuntos.Text, lbIDTarjetaPuntosSuc.Text, lbIDCliente.Text, lbIDClienteSuc.Text, txtCliente.Text, txtTotalVenta.Text, totalEfectivo, txtSaldo.Text, CInt(txtPuntosGenerados.Text), CInt(txtPuntosGastados.Text), CInt(lbTipoVenta.Text), operacion, DataGridVenta, Me.Name, funciones.ConvertirFechaHoraaMysql(horaEntrega), cmbSucursales.SelectedValue, empaquetar, operacion, horaAcodar)
                Else
                    ' CInt on the points fields throws on blank or non-numeric text; the exception
                    ' is logged and rethrown, and Limpiar is then skipped.
                    .VentasPendientes(idTipoPago, lbIDTarjeta.Text, txtTarjetaPuntos.Text, lbIDTarjetaPuntosSuc.Text, lbIDCliente.Text, lbIDClienteSuc.Text, txtCliente.Text, txtTotalVenta.Text, totalEfectivo, txtSaldo.Text, CInt(txtPuntosGenerados.Text), CInt(txtPuntosGastados.Text), CInt(lbTipoVenta.Text), operacion, DataGridVenta, Me.Name, funciones.ConvertirFechaHoraaMysql(horaEntrega), cmbSucursales.SelectedValue, empaquetar, operacion, horaAcodar)
                End If
imprimeNoVenta:
            End With

            ' The form is cleared only after the save branch finishes without an exception.
            Limpiar(False)

        Catch ex As Exception

            cnx.Log(ex.Message, Me.Name, "btnPendiente_Click()")
            ' Rethrowing after logging lets the caller see the failure instead of assuming the
            ' order was stored.
            Throw

        End Try

    End Sub


End Class
