Imports MySql.Data.MySqlClient

''' <summary>
''' Opened from the sale screens: asks for the cancellation of one of today's sales of this
''' branch. ClassVenta.cancelacionFolioPendiente leaves it with status 3, recording the event with
''' the reason chosen in FormMotivoSucesos, and FormFormatoCancelarFolioVenta then completes the
''' cancellation with a coordinator.
''' </summary>
Public Class FormCancelarFolioVenta
    Dim cnx As New ClassConexion()
    Private funciones As New ClassFunciones()
    Private ventas As New ClassVenta()

    ''' <summary>
    ''' Clearing on every Shown makes a reopened form start empty, with the cancel button disabled.
    ''' </summary>
    Private Sub FormCancelarFolioVenta_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        txtFolio.Text = ""
        limpiarDatosFolio()
        txtFolio.Focus()
    End Sub

    Private Sub limpiarDatosFolio()
        txtTipoVenta.Text = ""
        txtCliente.Text = ""
        txtFechaHora.Text = ""
        txtTotalVenta.Text = ""
        txtSucursal.Text = ""
        ' The cancel button stays disabled until mostrarFolio loads a sale, so the button cannot
        ' cancel a folio that was not found.
        btnCancelarFolio.Enabled = False
    End Sub

    ''' <summary>Loads an active sale of today of this branch. Returns False when there is none.</summary>
    Public Function mostrarFolio(ByVal folio As String) As Boolean
        Dim dt As New DataTable
        ' The fields are cleared before the query, so a failed lookup leaves no data from the
        ' previous folio.
        limpiarDatosFolio()
        Try
            ' The total is the sum of importereal over the sale's active payment lines. For
            ' example, lines of 100 and 50.50 give 150.50. Because of the inner join, a sale with
            ' no active payment line is not found. The sale must also be of this branch, from
            ' today and have status 1.
            Dim cmd As New MySqlCommand("SELECT v.id_venta, t.tipo, ifnull(v.alias_cliente,''), v.fechaalta, sum(vdp.importereal), s.nombre FROM venta v " &
                                        " INNER JOIN ventadetallepago vdp ON (vdp.id_venta = v.id_venta AND vdp.id_ventasucursal = v.id_sucursal) " &
                                        " INNER JOIN tipoventa t ON (t.id_tipoventa = v.id_tipoventa) " &
                                        " INNER JOIN sucursal s ON (s.id_sucursal = v.id_sucursal) " &
                                        " WHERE v.id_venta = @folio AND v.id_sucursal = @sucursal AND date(v.fechaalta) = curdate() AND v.status = 1 AND vdp.status = 1 " &
                                        " GROUP BY v.id_venta;", cnx.conexion)
            cmd.Parameters.AddWithValue("@folio", Trim(folio))
            cmd.Parameters.AddWithValue("@sucursal", IDSucursal)
            Dim da As New MySqlDataAdapter(cmd)
            da.Fill(dt)
            cnx.Desconecta()
        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "mostrarFolio")
        End Try
        If dt.Rows.Count = 0 Then Return False
        ' txtFolio is rewritten with the id stored in the database, and cancelarFolio later
        ' converts that text with CInt.
        txtFolio.Text = CStr(dt.Rows(0)(0))
        txtTipoVenta.Text = CStr(dt.Rows(0)(1))
        txtCliente.Text = CStr(dt.Rows(0)(2))
        txtFechaHora.Text = CStr(dt.Rows(0)(3))
        txtTotalVenta.Text = CStr(dt.Rows(0)(4))
        txtSucursal.Text = CStr(dt.Rows(0)(5))
        btnCancelarFolio.Enabled = True
        Return True
    End Function

    ''' <summary>
    ''' Marks the loaded sale for cancellation with the reason in SucesosID/IDSucesosMotivo.
    ''' </summary>
    Public Function cancelarFolio() As Boolean
        ' The sale's other fields are passed as the text shown in the form, not re-read from the
        ' database.
        Return ventas.cancelacionFolioPendiente(CInt(txtFolio.Text), txtCliente.Text, txtTipoVenta.Text, txtFechaHora.Text, txtSucursal.Text)
    End Function

    Private Sub txtFolio_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFolio.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Trim(txtFolio.Text) = "" Then
                ShowMessage.ShowMsg("DEBE INTRODUCIR EL FOLIO DE VENTA, POR FAVOR.", ShowMsgImage.Alert)
            ElseIf Not mostrarFolio(txtFolio.Text) Then
                ShowMessage.ShowMsg("EL FOLIO NO EXISTE O YA HA SIDO CANCELADO", ShowMsgImage.Alert)
                txtFolio.SelectAll()
            Else
                btnCancelarFolio.Focus()
            End If
        End If
    End Sub

    Private Sub txtFolio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFolio.KeyPress
        ' Only digits are accepted, so the folio text can be converted with CInt.
        funciones.SoloNumeros(e)
    End Sub

    Private Sub btnCancelarFolio_Click(sender As Object, e As EventArgs) Handles btnCancelarFolio.Click
        Try
            ' The default button here is No (Button2), so pressing Enter on the prompt does not
            ' cancel.
            If ShowMessage.ShowMsg("SE CANCELARÁ EL FOLIO " & txtFolio.Text & " (" & txtTipoVenta.Text & ") DE $ " & txtTotalVenta.Text & vbCrLf & "¿DESEA CONTINUAR?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button2) = DialogResult.No Then Exit Sub
            ' Event types are filtered by clave = Me.Name, so renaming this form changes which
            ' tipo_suceso rows are offered.
            FormMotivoSucesos.llenadoCombos("Select id_tiposuceso as ID, descripcion From tipo_suceso Where clave = '" & Me.Name & "' And sistema = 'SISTEMA PUNTO DE VENTA'", "Select id_motivo as ID, motivo as descripcion From sucesos_motivos ")
            FormMotivoSucesos.Titulo = "Motivo de la cancelación del folio " & txtFolio.Text
            FormMotivoSucesos.ShowDialog()
            ' Sucesos is the global flag left by FormMotivoSucesos. When it is False, no reason
            ' was recorded and the sale is left unchanged.
            If Not Sucesos Then Exit Sub
            If cancelarFolio() Then
                ShowMessage.ShowMsg("EL FOLIO " & txtFolio.Text & " QUEDÓ PENDIENTE DE CANCELAR.", ShowMsgImage.Info)
                Me.Close()
            Else
                ' On failure the form stays open with the folio still loaded.
                ShowMessage.ShowMsg("NO SE PUDO CANCELAR EL FOLIO, CONTÁCTE A SISTEMAS POR FAVOR.", ShowMsgImage.Critical)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnCancelarFolio_Click")
        End Try
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub FormCancelarFolioVenta_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form without cancelling the folio.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
