Imports MySql.Data.MySqlClient
Partial Public Class FormVentaNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Leaves the form ready for a new sale. vieneRetiro is True when the call comes from the
    ''' pending-sales list (btnPendientes_Click, or a "NO TE BAJES" pending button); only a False
    ''' call checks for a pending "no te bajes" sale, which would otherwise send the list back.
    ''' </summary>
    Public Sub Limpiar(ByVal vieneRetiro As Boolean)
        ' Any exception stops the remaining resets at that point, so the form can be left half
        ' cleared. The catch closes the shared connection and logs the error.
        Try
            ' num_tarjeta is set before the card box is emptied: its TextChanged runs CInt on it.
            num_tarjeta = "0"
            txtTarjetaPuntos.Text = ""
            lblD_Venta.Text = ""
            lbIDVentaSuc.Text = ""
            lbIDCliente.Text = ""
            lbIDClienteSuc.Text = ""
            lbIDTarjeta.Text = ""
            lbIDTarjetaPuntosSuc.Text = ""
            lbIDSuc.Text = ""
            lbIDCortesia.Text = ""
            lbl_IDClienteRemoto.Text = ""
            ' CobrarVenta runs CInt on this label and also compares it to "0", so "0" is the value
            ' for no web sale. An empty string would fail the CInt.
            lbl_ID_VentaWeb.Text = "0"
            lbl_ESVENTAAPP.Text = "0"
            ' CobrarVenta passes this text through CDec, so it must stay a parseable number.
            txt_ComisionTarjeta.Text = "0.0"
            ' Type 1 is the default sale type. btnCortesias_Click sets it to 6, and CobrarVenta
            ' runs CInt on it.
            lbTipoVenta.Text = "1"
            txtCliente.Text = ""
            ' The balance and both points boxes are reset to "0" rather than "" because
            ' CobrarVenta passes the points boxes through CInt.
            txtSaldo.Text = "0"
            txtPuntosGenerados.Text = "0"
            txtPuntosGastados.Text = "0"
            txtObservacion.Text = ""

            ' The rows are cleared in the shared ventas.VentaTable and the grid is bound to it
            ' again. The grid and the sale object therefore hold the same lines.
            ventas.VentaTable.Rows.Clear()
            DataGridVenta.DataSource = ventas.VentaTable
            DataGridVenta.Enabled = True
            txtTotalVenta.Text = "0.00"

            id_producto_cambio = 0
            id_padre = 0
            Digito = ""
            palabra = ""
            IDPromo = ""
            promocion = False
            consumo = False
            ArregloIdArticulo = "'0'"
            cantidadPromo = 0
            codigoCortesia = ""
            CortesiaVenta = ""
            horaCierreSucursal = ""
            horaCierreSucursal2 = ""

            PanelVentaFinal.Visible = False
            panelConsultaPuntos.Visible = False
            panelCortesias.Visible = False
            PanelVentasPendientes.Visible = False
            panelTodoPagado.Visible = False
            funciones.RecorrerControles(panelCortesias, False)
            checkCortesia.Checked = False
            chkRegalo.Checked = False
            btnAplicaCortesia.Enabled = False
            checkTodoPagado.Checked = False
            checkTodoPagado.Enabled = True
            checkPasoporel.Checked = False
            checkPasoporel.Enabled = True
            chkParaLlevar.Checked = False
            checkHora.Checked = False
            btnCobrar.Enabled = True
            btnGuardar.Enabled = True
            btnCancelarPendiente.Enabled = False
            PanelBotonesArribaAbajo.Enabled = True
            PanelArticulosGral.Enabled = True
            ' With mostrar False this resets the staff-meal panel and calls panelModal(True). That
            ' re-enables the panels that btnCortesias_Click disables.
            mostrarOcultarPanelConsumo(0, 0, Nothing, False)

            cnx.LlenarCombo("select * from sucursal where status=1 and venta=1;", cmbSucursales, "nombre", "id_sucursal")
            cmbSucursales.SelectedValue = IDSucursal

            CrearBotonesFamilia()
            timerPendientes.Start()

            ' This runs last, after timerPendientes has started and the form is fully reset.
            If Not vieneRetiro Then fnValidaVtatmpNoTeBajes()
        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "Limpiar")
        End Try
    End Sub

    ''' <summary>
    ''' Removes a line and the rows that depend on it. With idDepende the whole group of that
    ''' promotion goes; with especial (a line of a special promotion) only the chosen article and
    ''' its components (id_depende_extra) go, unless it is the promotion's own row.
    ''' </summary>
    Private Sub EliminaProductoLista(ByVal id As Integer, ByVal promo As Integer, Optional ByVal promoID As String = "", Optional ByVal idDepende As String = "", Optional ByVal especial As Boolean = False)
        Try
            ' The loop walks backwards so that RemoveAt does not shift the rows still to be
            ' visited.
            For i = DataGridVenta.Rows.Count - 1 To 0 Step -1
                Dim fila As DataGridViewRow = DataGridVenta.Rows(i)
                ' Column 7 is compared with the ids, column 11 with promo and column 12 with
                ' promoID. When idDepende equals id, the row is the promotion's own row, so
                ' control falls to the next branch and the whole group is removed.
                If especial And Trim(idDepende) <> CStr(id) Then
                    If fila.Cells(7).Value.ToString = idDepende And fila.Cells(12).Value.ToString = promoID And fila.Cells("id_depende_extra").Value.ToString = CStr(id) Then
                        DataGridVenta.Rows.RemoveAt(i)
                    End If
                ElseIf Trim(idDepende) <> "" Then
                    If fila.Cells(7).Value.ToString = idDepende And fila.Cells(11).Value = promo And fila.Cells(12).Value.ToString = promoID Then
                        DataGridVenta.Rows.RemoveAt(i)
                    End If
                ElseIf fila.Cells(7).Value.ToString = CStr(id) And fila.Cells(11).Value = promo And fila.Cells(12).Value.ToString = promoID Then
                    DataGridVenta.Rows.RemoveAt(i)
                ElseIf fila.Cells(7).Value.ToString = CStr(id) And fila.Cells(11).Value = 1 Then
                    DataGridVenta.Rows.RemoveAt(i)
                End If
            Next
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "EliminaProductoLista()")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the payment type selector for the sale shown. A pending sale already charged or
    ''' cancelled is refused; its production date goes on to the charge.
    ''' </summary>
    Private Sub btnCobrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCobrar.Click
        Dim fechatmp As String = ""
        Try
            ' An empty sale does nothing and shows no message.
            If DataGridVenta.RowCount = 0 Then Exit Sub
            If ventas.InventarioFisicoCapturado() Then
                ShowMessage.ShowMsg("YA SE HA CAPTURADO EL INVENTARIO FISICO, FAVOR DE VERIFICAR...", ShowMsgImage.Alert)
                Exit Sub
            End If
            If checkTodoPagado.Checked And cmbSucursales.SelectedIndex < 0 Then
                cmbSucursales.Focus()
                ShowMessage.ShowMsg("DEBES SELECCIONAR LA SUCURSAL DONDE SE COBRÓ EL TODO PAGADO", ShowMsgImage.Alert)
                Exit Sub
            End If
            ' Only a sale loaded from the pending list has a folio here. That sale is read again
            ' from ventatmp at click time.
            If Trim(lblD_Venta.Text) <> "" Then
                Dim cmd As MySqlCommand = cnx.creadorSentencia("SELECT cobrado, status, fechaproduccion FROM ventatmp WHERE id_venta = @venta AND id_sucursal = @sucursal;")
                cmd.Parameters.AddWithValue("@venta", Trim(lblD_Venta.Text))
                cmd.Parameters.AddWithValue("@sucursal", Trim(lbIDVentaSuc.Text))
                cnx.Conecta()
                Dim rdr As MySqlDataReader = cmd.ExecuteReader()
                Dim cobrado As String = "", status As String = ""
                ' If no row comes back, cobrado, status and fechatmp all stay "". Neither refusal
                ' fires, and an empty date is passed on.
                If rdr.Read() Then
                    cobrado = rdr.GetValue(0).ToString
                    status = rdr.GetValue(1).ToString
                    fechatmp = rdr.GetValue(2).ToString
                End If
                rdr.Close()
                cnx.Desconecta()
                ' Cobrado is tested first, so a sale that is both charged and cancelled reports as
                ' charged.
                If cobrado = "1" Then
                    ShowMessage.ShowMsg("LA VENTA PENDIENTE CON FOLIO " & Trim(lblD_Venta.Text) & " YA SE HA COBRADO.", ShowMsgImage.Alert)
                    Exit Sub
                ElseIf status = "0" Then
                    ShowMessage.ShowMsg("LA VENTA PENDIENTE CON FOLIO " & Trim(lblD_Venta.Text) & " YA HA SIDO CANCELADA.", ShowMsgImage.Critical)
                    Exit Sub
                End If
            End If

            ' The form stays disabled while the modal selector is open. The catch enables it again
            ' if anything throws.
            Me.Enabled = False
            FormPagoVenta.FechaTmp = fechatmp
            FormPagoVenta.txtTotalVenta.Text = txtTotalVenta.Text
            ' The sale counts as a platform sale only when the web id is neither empty nor "0".
            FormSeleccionTipoPago.EsPlataforma = lbl_ID_VentaWeb.Text <> "" And lbl_ID_VentaWeb.Text <> "0"
            FormSeleccionTipoPago.txtImporte.Text = "$ " & txtTotalVenta.Text
            FormSeleccionTipoPago.form = Me.Name.ToUpper
            FormSeleccionTipoPago.opcionCobro = "COBRAR"
            FormPagoVenta.tipoFormaPago = True
            FormSeleccionTipoPago.ShowDialog()
            Me.Enabled = True
        Catch ex As Exception
            Me.Enabled = True
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "btnCobrar_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Called by FormPagoVenta once the payments are taken: saves the sale through
    ''' ClassVenta.CobrarVenta, closes a pending sale it came from and clears the form.
    ''' </summary>
    Public Sub CobrarVenta(ByVal totalEfectivo As String, ByVal operacion As String, ByVal fechatmp As String)
        Try
            With ventas
                .modoAmbiente = modoAmbiente
                .consumo = Convert.ToInt32(consumo)
                .pasoporel = Convert.ToInt32(checkPasoporel.Checked)
                .observacionVenta = funciones.quitarSaltosLinea(Trim(txtObservacion.Text), " ")
                .id_venta = Trim(lblD_Venta.Text)
                .id_ventasucursal = Trim(lbIDVentaSuc.Text)
                If checkTodoPagado.Checked Then
                    .todopagado = 1
                    .SucursalTodoPagado = cmbSucursales.Text
                    .id_sucursalTodopagado = cmbSucursales.SelectedValue
                Else
                    .todopagado = 0
                    .SucursalTodoPagado = Nothing
                    .id_sucursalTodopagado = 0
                End If
                ' The points, sale type, web-sale and commission boxes go through CInt and CDec
                ' here. A non-numeric value throws, and the catch below shows the failure message.
                If .CobrarVenta(Convert.ToInt32(consumo), lbIDTarjeta.Text, txtTarjetaPuntos.Text, lbIDTarjetaPuntosSuc.Text, lbIDCliente.Text, lbIDClienteSuc.Text, Trim(txtCliente.Text),
                                txtTotalVenta.Text, totalEfectivo, txtSaldo.Text, CInt(txtPuntosGenerados.Text), CInt(txtPuntosGastados.Text), CInt(lbTipoVenta.Text), operacion, DataGridVenta, Me.Name,
                                esVentaNoTeBajes, Not consumo, False, "", Convert.ToInt32(chkParaLlevar.Checked).ToString, fechatmp, "", "", Convert.ToInt32(checkHora.Checked), False, 0,
                                CInt(lbl_ID_VentaWeb.Text), CInt(lbl_ESVENTAAPP.Text), lbl_ID_VentaWeb.Text <> "0", CDec(txt_ComisionTarjeta.Text)) Then
                    ' A pending sale is closed only after a successful charge. It uses the
                    ' FolioConfirmacion that ventas holds after CobrarVenta returns.
                    If .id_venta <> "" Then .ActualizarVentaPendiente("VENTA", .FolioConfirmacion, IDSucursal, "VENTA PENDIENTE COBRADA.")
                    ' When CobrarVenta returns False, the form is left as it is so the user can
                    ' retry.
                    Limpiar(False)
                End If
            End With
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "CobrarVenta()")
            ShowMessage.ShowMsg("NO SE PUDO COBRAR LA VENTA. VERIFIQUE E INTENTE DE NUEVO.", ShowMsgImage.Critical)
        End Try
    End Sub

    Private Sub btnPrimero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrimero.Click
        MoverRegistro(1)
    End Sub

    Private Sub btnUltimo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUltimo.Click
        MoverRegistro(2)
    End Sub

    Private Sub btnArriba_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArriba.Click
        MoverRegistro(3)
    End Sub

    Private Sub btnAbajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbajo.Click
        MoverRegistro(4)
    End Sub

    Private Sub btnAgrega_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgrega.Click
        ' The quantity change is skipped on an empty grid, and so is the removal below.
        If DataGridVenta.RowCount > 0 Then AumentaDisminuyeCantidad(1, True)
    End Sub

    Private Sub btnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnElimina.Click
        If DataGridVenta.RowCount > 0 Then AumentaDisminuyeCantidad(1, False)
    End Sub

    ''' <summary>
    ''' Mover: 1 first row, 2 last row, 3 up, 4 down. Hidden rows are stepped over.
    ''' </summary>
    Private Sub MoverRegistro(ByVal Mover As Integer)
        Try
            Dim total As Integer = DataGridVenta.RowCount
            If total = 0 Then Exit Sub
            ' All four moves start from the current row. Cases 1 and 2 then jump to an end.
            Dim pos As Integer = DataGridVenta.CurrentRow.Index
            ' paso is the direction used to step over hidden rows. Moving up or to the last row
            ' searches upward, and the others search downward.
            Dim paso As Integer = 1
            Select Case Mover
                Case 1 : pos = 0
                Case 2 : pos = total - 1 : paso = -1
                Case 3 : pos -= 1 : paso = -1
                Case 4 : pos += 1
            End Select
            ' For example, with rows 0 to 4, current row 2 and row 1 hidden, Mover 3 tries row 1
            ' and then settles on row 0.
            While pos >= 0 And pos < total AndAlso Not DataGridVenta.Rows(pos).Visible
                pos += paso
            End While
            ' If every row in that direction is hidden, pos runs past the end and the current
            ' selection is kept.
            If pos < 0 Or pos >= total Then Exit Sub
            DataGridVenta.Rows(pos).Selected = True
            ' CurrentCell is set as well as Selected, so CurrentRow follows the move for the next
            ' call.
            DataGridVenta.CurrentCell = DataGridVenta(0, pos)
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "MoverRegistro")
        End Try
    End Sub

    Private Sub btnPuntos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPuntos.Click
        funciones.RecorrerControles(panelConsultaPuntos, False)
        ' The points panel is brought to the front over the sale and its card box is focused.
        panelConsultaPuntos.Visible = True
        panelConsultaPuntos.BringToFront()
        txtNumTarjeta.Focus()
    End Sub

    Private Sub txtTarjetaPuntos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTarjetaPuntos.KeyPress
        ' These filters run on KeyPress, before the TextChanged handler of the card box sees the
        ' new text.
        funciones.TAB(e)
        funciones.SoloNumeros(e)
    End Sub

End Class
