''' <summary>
''' Cancels a counter sale ticket, and can also cancel a day's closing (corte). Pressing Enter in
''' the folio box asks the shared ClassVenta object to look up the sale. That lookup fills
''' DataGridVenta and supplies the date, total and box ids that the form copies into its fields. The
''' cancel button then needs a reason and those looked-up values before it calls
''' CancelarVentaMostrador with the same grid. The Shown handler also serves as a reset after a
''' successful cancel or a failed lookup.
''' </summary>
Public Class FormCancelarTicket

    Dim cnx As New ClassConexion()
    Dim funciones As New ClassFunciones()
    Dim venta As New ClassVenta()

#Region " - EVENTOS LASTRES - "

    Private Sub TSCancelar_Click(sender As System.Object, e As System.EventArgs) Handles TSCancelar.Click
        Try
            ' The reason is checked first, so a missing reason is reported even when no folio has
            ' been looked up.
            If Trim(txtMotivo.Text) = "" Then
                txtMotivo.Focus()
                ShowMessage.ShowMsg("DEBE ESPECIFICAR EL MOTIVO DE LA CANCELACIÓN, POR FAVOR.", ShowMsgImage.Alert)
                Exit Sub
            End If

            ' Date and total are filled only by a successful lookup in txtFolio_KeyDown, so empty
            ' values here mean no sale is loaded.
            If Trim(txtFolio.Text) <> "" And Trim(txtFecha.Text) <> "" And Trim(txtTotal.Text) <> "" Then

                ' Cancellation goes ahead only when both box ids from the lookup are present and
                ' not "0"; otherwise the handler ends with no message.
                If Trim(lbIdCaja.Text) <> "" And Trim(lbIdCajaSuc.Text <> "") And (Trim(lbIdCaja.Text) <> "0" And Trim(lbIdCajaSuc.Text <> "0")) Then

                    ' If this returns False, the form keeps its data so the user can try again.
                    If Not venta.CancelarVentaMostrador(Trim(txtFolio.Text), DataGridVenta, Trim(txtMotivo.Text)) Then
                        ShowMessage.ShowMsg("NO SE PUDO CANCELAR EL FOLIO, CONTÁCTE A SISTEMAS POR FAVOR.", ShowMsgImage.Critical)
                        Exit Sub
                    End If

                    ' Calls the Shown handler to clear the fields and grid, so the cancelled folio
                    ' can't be submitted a second time.
                    FormCancelarTicket_Shown(sender, e)

                    ShowMessage.ShowMsg("EL FOLIO SE CANCELÓ CON ÉXITO", ShowMsgImage.Info)

                End If
            Else
                ShowMessage.ShowMsg("NO SE PUEDE CANCELAR EL TICKET, HACEN FALTA DATOS.", ShowMsgImage.Alert)
            End If
        Catch ex As Exception
            ' Errors are only logged with the form and handler names; the user sees no message.
            cnx.Log(ex.Message, Me.Name, "TSCancelar_Click")
        End Try

    End Sub

    Private Sub ToolStripSalir_Click(sender As System.Object, e As System.EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

#End Region

    Private Sub FormCancelarTicket_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        Try
            ' Runs on first display and on each reset called from the other handlers.
            venta.CrearDataTableVenta()
            txtFolio.Text = ""
            txtFecha.Text = ""
            txtTotal.Text = ""
            txtMotivo.Text = ""
            lbIdCaja.Text = ""
            lbIdCajaSuc.Text = ""
            txtFolio.Focus()
            DataGridVenta.DataSource = ""
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "FormCancelarTicket_Shown")
        End Try
    End Sub

    Private Sub txtFolio_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFolio.KeyPress
        funciones.SoloNumeros(e)
    End Sub

    Private Sub txtMotivo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtMotivo.KeyPress
        funciones.TAB(e)
    End Sub

    Private Sub txtFecha_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtFecha.KeyPress
        funciones.TAB(e)
    End Sub

    Private Sub txtTotal_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotal.KeyPress
        funciones.TAB(e)
    End Sub

    Private Sub FormCancelarTicket_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyValue = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub TSCancelarCorte_Click(sender As Object, e As EventArgs) Handles TSCancelarCorte.Click
        ' The dialog shows FechaVenta's text, but cancelarCorte receives its Value converted for
        ' MySQL, and only after the user answers Yes.
        If ShowMessage.ShowMsg("SE CANCELARÁ EL CORTE DEL DÍA " & FechaVenta.Text & ", " & vbNewLine &
                               "SE TENDRÁ QUE HACER EL CORTE DE NUEVO. " & vbNewLine &
                               "¿DESEA CONTINUAR?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then
            venta.cancelarCorte(funciones.ConvertirFechaaMysql(FechaVenta.Value))
        End If
    End Sub

    Private Sub txtFolio_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFolio.KeyDown
        If e.KeyCode = Keys.Enter Then
            Try
                If Trim(txtFolio.Text) <> "" Then

                    With venta
                        ' Cleared before each search so a True left over from an earlier folio
                        ' can't make a missing folio look found.
                        .existeVenta = False
                        .BuscarVentaParaCancelar(Trim(txtFolio.Text), IDSucursal, DataGridVenta, False)
                        If .existeVenta = True Then
                            'poner los datos en el textbox
                            txtFecha.Text = funciones.ConvertirFechaaMysql(.fechaVenta)
                            txtTotal.Text = .totalVenta
                            txtMotivo.Text = ""
                            lbIdCaja.Text = .id_caja
                            lbIdCajaSuc.Text = .id_cajasucursal
                        Else
                            ' A missing or already cancelled folio clears every field, including
                            ' the box ids, so the cancel button's checks then stop it.
                            FormCancelarTicket_Shown(sender, e)
                            ShowMessage.ShowMsg("EL FOLIO NO EXISTE O YA HA SIDO CANCELADO", ShowMsgImage.Alert)
                        End If
                    End With
                Else
                    txtFolio.Focus()
                    ShowMessage.ShowMsg("DEBE INTRODUCIR EL FOLIO DE VENTA, POR FAVOR.", ShowMsgImage.Alert)
                End If
            Catch ex As Exception
                cnx.Log(ex.Message, Me.Name, "txtFolio_KeyDown")
            End Try

        End If
    End Sub
   
End Class
