' Event handlers for the sales form cover flashing the pending-orders button, building the branch
' closing time from the hour fields, and toggling the paid and cortesía panels. They also cancel a
' pending sale, open article or promotion buttons when a grid row is clicked, and clear the
' current list. Most handlers share form-level state such as id_padre, id_producto_cambio,
' IDPromo, promocion and the blink flag with the form's other members. A sale is treated as loaded
' from the pending table when both lblD_Venta and lbIDVentaSuc hold text, and several handlers
' refuse edits or reset the form in that state. Errors are caught and written through cnx.Log
' under the form name.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.IO.Ports
Imports System.Drawing.Color
Imports Gma.QrCodeNet.Encoding
Partial Public Class FormVentaNew
    Inherits System.Windows.Forms.Form

    'Objetos

    Private Sub timerPendientes_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timerPendientes.Tick
        ' Runs on every timer tick and sets btnPendientes to flash while at least one pending
        ' order is close to its time, or to turn white when none is.
        Try
            Dim filaRow As DataRow() = Nothing
            If tablaPendientes.Rows.Count > 0 Then
                ' Only pending orders flagged pasoporel=1 whose diferencia, in seconds, is under
                ' minutosAviso minutes make the button flash.
                filaRow = tablaPendientes.Select("pasoporel=1 and diferencia < " & minutosAviso * 60 & "")
                If filaRow IsNot Nothing Then
                    If filaRow.Count > 0 Then
                        ' blink flips on each tick, so a matching order makes the button alternate
                        ' between AliceBlue and CornflowerBlue once per interval. For example,
                        ' with minutosAviso = 15 the filter keeps rows with diferencia below 900.
                        If blink Then
                            btnPendientes.BackColor = AliceBlue
                            blink = False
                        Else
                            btnPendientes.BackColor = CornflowerBlue
                            blink = True
                        End If
                    Else
                        btnPendientes.BackColor = White
                    End If
                End If
            Else
                btnPendientes.BackColor = White
            End If
        Catch ex As Exception
            ' The connection is closed before logging, so a failed tick does not leave cnx open
            ' for the next one.
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "timerPendientes_Tick()")
        End Try
    End Sub


    '!SECCION FECHA Y HORA
    Private Sub cmbampm_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbampm.SelectionChangeCommitted
        Try
            ' A blank minutes field becomes "00", so hour 7 with PM gives "7:00 PM". If the hour
            ' is blank, horaCierreSucursal2 keeps its previous value.
            If Trim(txtMinutos.Text) = "" Then txtMinutos.Text = "00"
            If Trim(txtHora.Text) <> "" Then horaCierreSucursal2 = Trim(txtHora.Text) & ":" & Trim(txtMinutos.Text) & " " & cmbampm.Text
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "cmbampm_SelectionChangeCommitted")
        End Try
    End Sub

    Private Sub cmbampm_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbampm.Leave
        ' This repeats the SelectionChangeCommitted logic, so the closing time is rebuilt even
        ' when the user tabs out without changing the AM/PM choice.
        Try
            If Trim(txtMinutos.Text) = "" Then txtMinutos.Text = "00"
            If Trim(txtHora.Text) <> "" Then horaCierreSucursal2 = Trim(txtHora.Text) & ":" & Trim(txtMinutos.Text) & " " & cmbampm.Text
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "cmbampm_Leave")
        End Try
    End Sub

    Private Sub checkPasoporel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkPasoporel.CheckedChanged
        Try
            Dim fila As Integer
            Dim i As Integer
            ' When a sale is already loaded (lblD_Venta set), both checked branches exit before
            ' hora() runs, so the payment panel and time stay unchanged.
            If checkPasoporel.Checked Then
                If Trim(lblD_Venta.Text).Length > 0 Then Exit Sub
                panelTodoPagado.Visible = True
                btnGuardar.Enabled = True
                If DataGridVenta.RowCount > 0 Then
                    fila = 0
                    ' fila advances only past rows that don't match, so the same position is
                    ' examined again after EliminaProductoLista. The RowCount check stops the scan
                    ' once the grid has shrunk to fila or fewer rows.
                    For i = 0 To DataGridVenta.RowCount - 1
                        If fila >= DataGridVenta.RowCount Then Exit For
                        ' Any row whose article id is 1311 is dropped, and the total is
                        ' recalculated after each removal.
                        If DataGridVenta.Rows(fila).Cells("ID_ARTICULO").Value = 1311 Then
                            EliminaProductoLista(DataGridVenta.Rows(fila).Cells("ID_ARTICULO").Value, DataGridVenta.Rows(fila).Cells("promo").Value, DataGridVenta.Rows(fila).Cells("id_promocion").Value, DataGridVenta.Rows(fila).Cells("id_depende").Value, False)
                            CalcularTotalVenta()
                        Else
                            fila = fila + 1
                        End If
                    Next
                End If
                txtHora.Focus()
            ElseIf checkTodoPagado.Checked Then
                If Trim(lblD_Venta.Text).Length > 0 Then Exit Sub
                panelTodoPagado.Visible = True
                btnGuardar.Enabled = True
                txtHora.Focus()
            Else
                panelTodoPagado.Visible = False
                btnCobrar.Focus()
            End If
            ' hora() is called after every branch that doesn't exit early, including when the
            ' panel is hidden.
            hora()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "checkPasoporel_CheckedChanged")
        End Try
    End Sub

    Private Sub txtHora_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHora.KeyPress
        funciones.TAB(e)
        funciones.SoloNumeros(e)
    End Sub

    Private Sub txtMinutos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMinutos.KeyPress
        funciones.TAB(e)
        funciones.SoloNumeros(e)
    End Sub

    Private Sub cmbampm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbampm.KeyPress
        funciones.TAB(e)
    End Sub

    Private Sub cmbSucursales_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbSucursales.KeyPress
        funciones.TAB(e)
    End Sub

    '!SECCION BOTON CLIENTE
    Private Sub btnCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCliente.Click
        ' Setting formularioRetorna and clearing TarjetaPuntos before ShowDialog lets
        ' FormAltaClientes know which form opened it and start without a points card.
        FormAltaClientes.formularioRetorna = Me.Name
        FormAltaClientes.TarjetaPuntos = ""
        FormAltaClientes.ShowDialog()
    End Sub

    Private Sub btnCancelarPendiente_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelarPendiente.Click
        Dim textoObservacion As String = ""
        Try
            ' Nothing happens unless a pending sale is loaded, which needs both the sale id and
            ' the branch sale id.
            If Trim(lblD_Venta.Text) <> "" And Trim(lbIDVentaSuc.Text) <> "" Then

                ' A pending sale already marked cobrado=1 is not cancelled. The form and payment
                ' data are just cleared.
                If cnx.devolverRegistro(Me.Name, "select id_venta from ventatmp where id_venta='" & Trim(lblD_Venta.Text) & "' and id_sucursal='" & Trim(lbIDVentaSuc.Text) & "' and cobrado=1;") Then
                    FormPagoVenta.limpiarDatosPago()
                    Limpiar(False)
                Else
                    If ShowMessage.ShowMsg("¿SEGURO DESEA CANCELAR LA VENTA PENDIENTE?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then
                        '?INICIA PARA SABER EL MOTIVO POR EL QUE CANCELA LA VENTA.
                        textoObservacion = InputBox("ESPECIFIQUE EL MOTIVO DE CANCELACIÓN, POR FAVOR.", "MOTIVO DE CANCELACIÓN - CALL CENTER", "")
                        ' An empty or all-space reason aborts the cancellation, and the user must
                        ' start again from the confirmation.
                        If Trim(textoObservacion).Length = 0 Then
                            ShowMessage.ShowMsg("DEBE ESPECIFICAR EL MOTIVO DE CANCELACIÓN, POR FAVOR.", ShowMsgImage.Alert)
                            Exit Sub
                        End If
                        '?TERMINA PARA SABER EL MOTIVO POR EL QUE CANCELA LA VENTA.
                        With ventas
                            .id_venta = Trim(lblD_Venta.Text)
                            .id_ventasucursal = Trim(lbIDVentaSuc.Text)
                            ' The stored note is "VENTA CANCELADA. " followed by the reason in
                            ' upper case.
                            .EliminarVentaPendiente("VENTATMP", Trim(lblD_Venta.Text), Trim(lbIDVentaSuc.Text), "VENTA CANCELADA. " & textoObservacion.ToUpper)
                        End With
                        FormPagoVenta.limpiarDatosPago()
                        Limpiar(False)
                    End If
                End If

            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnCancelarPendiente_Click()")
        End Try
    End Sub

    Private Sub checkCortesia_CheckedChanged(sender As Object, e As EventArgs) Handles checkCortesia.CheckedChanged
        Try
            ' All four cortesía fields are cleared on both checking and unchecking, so toggling
            ' the box always discards typed data.
            txtFolioCortesia.Text = ""
            txtPara.Text = ""
            txtAutoriza.Text = ""
            txtMotivoCortesia.Text = ""
            If checkCortesia.Checked Then
                btnAplicaCortesia.Enabled = True
                txtPara.Focus()
            Else
                btnAplicaCortesia.Enabled = False
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "checkCortesia_CheckedChanged()")
        End Try

    End Sub

    Private Sub DataGridVenta_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridVenta.CellClick
        Dim esCambio As Boolean = False
        Dim cantidad As Decimal = 0
        Dim cantidadExtra As Decimal = 0
        Dim idArticulo As Integer = 0
        Dim idSeleccionado As Integer
        Dim i As Integer
        Try
            ' A click on the column header row (index -1) is ignored.
            If e.RowIndex = -1 Then Exit Sub
            ' A sale loaded from the pending table cannot be edited from the grid.
            If Trim(lblD_Venta.Text).Length > 0 And Trim(lbIDVentaSuc.Text).Length > 0 Then ShowMessage.ShowMsg("NO TIENE PERMISO DE MODIFICAR LA VENTA", ShowMsgImage.Critical) : Exit Sub

            ' Both values are reset on every click, so a click that ends in MostrarBotonesFamilia
            ' leaves no stale parent or change target.
            id_producto_cambio = 0
            id_padre = 0

            ' Rows with an empty "especial" cell go through the positional-column logic below.
            ' Others go to EspecialDataGridVenta_CellClick, which reads columns by name.
            If DataGridVenta.Rows(e.RowIndex).Cells("especial").Value.ToString = "" Then
                ' An empty column 0 marks an ordinary line. A value there is read as a promotion
                ' quantity in the Else branch.
                If DataGridVenta.Rows(e.RowIndex).Cells(0).Value.ToString = "" Then
                    If Not DataGridVenta.Rows(e.RowIndex).Cells(1).Value.ToString = "" Then
                        cantidad = DataGridVenta.Rows(e.RowIndex).Cells(1).Value
                        If cantidad > 0 Then
                            idSeleccionado = DataGridVenta.Rows(e.RowIndex).Cells(2).Value
                            id_padre = DataGridVenta.Rows(e.RowIndex).Cells(7).Value
                            IDPromo = DataGridVenta.Rows(e.RowIndex).Cells(12).Value.ToString
                            ' When column 8 is filled, the row is a change: buttons are built for
                            ' the column 8 article, and the column 2 article is kept as
                            ' id_producto_cambio.
                            If Not DataGridVenta.Rows(e.RowIndex).Cells(8).Value.ToString = "" Then
                                idSeleccionado = DataGridVenta.Rows(e.RowIndex).Cells(8).Value
                                id_producto_cambio = DataGridVenta.Rows(e.RowIndex).Cells(2).Value
                                esCambio = True
                            Else
                                id_producto_cambio = idSeleccionado
                            End If
                            ' A value of 1 in column 11 marks the line as part of a promotion, and
                            ' this flag is passed on to CrearBotonesArticulos.
                            If DataGridVenta.Rows(e.RowIndex).Cells(11).Value = 1 Then promocion = True Else promocion = False
                            CrearBotonesArticulos(idSeleccionado, id_padre, promocion, esCambio)
                        Else
                            MostrarBotonesFamilia(0)
                        End If
                    Else
                        MostrarBotonesFamilia(0)
                    End If
                Else
                    cantidadPromo = CDec(DataGridVenta.Rows(e.RowIndex).Cells(0).Value)
                    idSeleccionado = DataGridVenta.Rows(e.RowIndex).Cells(2).Value
                    Dim especabierto As Integer = 0
                    especabierto = DataGridVenta.Rows(e.RowIndex).Cells(11).Value
                    ' A promotion row whose column 11 is 1 opens nothing.
                    If especabierto = 1 Then Exit Sub
                    ' The loop adds up column 0 for every row whose column 7 points to this
                    ' promotion and whose column 11 is 1, which gives the quantity already chosen.
                    For i = 0 To DataGridVenta.RowCount - 1
                        If idSeleccionado = DataGridVenta.Rows(i).Cells(7).Value And DataGridVenta.Rows(i).Cells(11).Value = 1 Then
                            cantidadExtra = cantidadExtra + DataGridVenta.Rows(i).Cells(0).Value
                        End If
                    Next
                    ' Promotion buttons appear only while picks remain. For example, cantidadPromo
                    ' 3 with cantidadExtra 2 shows them, while 3 and 3 returns to the family
                    ' buttons.
                    If cantidadPromo > cantidadExtra Then
                        CrearBotonesPromocion(DataGridVenta.Rows(e.RowIndex).Cells(2).Value, False, 0, False, 0)
                    Else
                        MostrarBotonesFamilia(0)
                        id_producto_cambio = 0
                        id_padre = 0
                        Exit Sub
                    End If

                    ' id_padre is taken from the clicked row only if CrearBotonesPromocion
                    ' produced buttons in panelArticulos.
                    If panelArticulos.Controls.Count > 0 Then
                        id_padre = DataGridVenta.Rows(e.RowIndex).Cells(7).Value
                    End If
                End If
            Else
                EspecialDataGridVenta_CellClick(sender, e)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridVenta_DobleClick")
        End Try
    End Sub

    Private Sub EspecialDataGridVenta_CellClick(sender As Object, e As DataGridViewCellEventArgs)
        Dim esCambio As Boolean = False
        Dim cantidad As Decimal = 0
        Dim cantidadExtra As Decimal = 0
        Dim idArticulo As Integer = 0
        Dim idSeleccionado As Integer
        Dim i As Integer
        Try
            ' A "padre" row of a composite item opens its promotion buttons with its own promotion
            ' id, provided column 0 is above zero.
            If DataGridVenta.Rows(e.RowIndex).Cells("compuesto").Value.ToString = "padre" Then
                cantidad = DataGridVenta.Rows(e.RowIndex).Cells(0).Value
                If cantidad > 0 Then
                    idSeleccionado = DataGridVenta.Rows(e.RowIndex).Cells(2).Value
                    id_padre = DataGridVenta.Rows(e.RowIndex).Cells(7).Value
                    IDPromo = DataGridVenta.Rows(e.RowIndex).Cells(12).Value.ToString
                    CrearBotonesPromocion(idSeleccionado, True, IDPromo, False, 0)
                End If
            Else
                ' Other special rows respond only if they have id_depende_extra. A blank or zero
                ' cantidad_extra_detalle falls back to the family buttons.
                If Not DataGridVenta.Rows(e.RowIndex).Cells("id_depende_extra").Value.ToString = "" Then
                    If Not DataGridVenta.Rows(e.RowIndex).Cells("cantidad_extra_detalle").Value.ToString = "" Then
                        cantidad = DataGridVenta.Rows(e.RowIndex).Cells("cantidad_extra_detalle").Value
                        If cantidad > 0 Then
                            idSeleccionado = DataGridVenta.Rows(e.RowIndex).Cells("id_articulo").Value
                            id_padre = DataGridVenta.Rows(e.RowIndex).Cells("id_depende_extra").Value
                            IDPromo = DataGridVenta.Rows(e.RowIndex).Cells("id_promocion").Value.ToString
                            ' As in the ordinary grid path, a filled id_cambio makes the
                            ' replacement article the one shown, and the row's own article becomes
                            ' id_producto_cambio.
                            If Not DataGridVenta.Rows(e.RowIndex).Cells("id_cambio").Value.ToString = "" Then
                                idSeleccionado = DataGridVenta.Rows(e.RowIndex).Cells("id_cambio").Value
                                id_producto_cambio = DataGridVenta.Rows(e.RowIndex).Cells("id_articulo").Value
                                esCambio = True
                            Else
                                id_producto_cambio = idSeleccionado
                            End If
                            CrearBotonesPromocion(idSeleccionado, True, IDPromo, esCambio, id_padre)
                        Else
                            MostrarBotonesFamilia(0)
                        End If
                    Else
                        MostrarBotonesFamilia(0)
                    End If
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "EspecialDataGridVenta_CellClick")
        End Try
    End Sub

    Private Sub btnLimpiaLista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpiaLista.Click
        Dim dt As DataTable
        Try
            ' fnValidaVtatmpNoTeBajes returning True cancels the whole clear.
            If fnValidaVtatmpNoTeBajes() Then Exit Sub
            ' The grid is rebound to ventas.VentaTable before clearing, so the rows are removed
            ' from that shared table and not only from the view.
            DataGridVenta.DataSource = ventas.VentaTable
            dt = DataGridVenta.DataSource
            dt.Rows.Clear()
            CalcularTotalVenta()
            ' The total box is forced to "0.00" after CalcularTotalVenta runs on the now empty
            ' table.
            txtTotalVenta.Text = "0.00"

            ' Points are recalculated only when a card and its branch id are both loaded, and the
            ' form is reset only when a pending sale is loaded.
            If Trim(lbIDTarjeta.Text).Length > 0 And Trim(lbIDTarjetaPuntosSuc.Text).Length > 0 Then calcularTarjetadePuntos()
            If Trim(lbIDVentaSuc.Text).Length > 0 And Trim(lblD_Venta.Text).Length > 0 Then Limpiar(False)
            FormPagoVenta.limpiarDatosPago()
            MostrarBotonesFamilia(0)
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnLimpiaLista_Click")
        End Try
    End Sub

    Private Sub txtMotivoCortesia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMotivoCortesia.KeyPress
        ' SinComillas receives the current text along with the key event for both free-text note
        ' fields.
        funciones.SinComillas(txtMotivoCortesia.Text, e)
    End Sub

    Private Sub txtObservacion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtObservacion.KeyPress
        funciones.SinComillas(txtObservacion.Text, e)
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only if it is attached elsewhere.
    ''' </summary>
    Private Sub txtTotalVentaR_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        funciones.TAB(e)
    End Sub

    Private Sub txtPara_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPara.KeyPress
        funciones.TAB(e)
    End Sub

    Private Sub txtAutoriza_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAutoriza.KeyPress
        funciones.TAB(e)
    End Sub

    Private Sub checkHora_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkHora.CheckedChanged
        ' The time inputs can be edited only while checkHora is checked. Unchecking disables them
        ' but keeps their contents.
        If checkHora.Checked Then
            panelhora.Enabled = True
            txtHora.Focus()
        Else
            panelhora.Enabled = False
        End If
    End Sub

    Private Sub txtTarjetaPuntos_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTarjetaPuntos.TextChanged
        ' Any edit to the card number, even a single keystroke, unlinks the loaded card and
        ' removes its points and card promotion from the list.
        lbIDTarjeta.Text = ""
        lbIDTarjetaPuntosSuc.Text = ""
        EliminaPuntosLista(CInt(Trim(num_tarjeta)))
        EliminaPromoTarjeta()
    End Sub

    Private Sub CortesiaPromo()
        ' The cortesía panel is hidden before panelModal(True) is called.
        panelCortesias.Visible = False
        panelModal(True)
    End Sub

    Private Sub verificaVentaNoTeBajes(ByVal id_tabla As Integer)
        Try

        Catch ex As Exception
            ' Errors from this method are logged under "ClassVenta" and not under the form name.
            cnx.Log(ex.Message, "ClassVenta", "verificaVentaNoTeBajes")
        End Try
    End Sub
End Class
