Imports MySql.Data.MySqlClient

''' <summary>
''' Lists the transfers other branches sent to this one (internal sales with TRASPASO = 1 and
''' SURTIDO = 0). Confirming the selected one writes its incoming purchase and movement, adds its
''' lines to this branch's stock and marks the transfer as supplied.
''' </summary>
Public Class FormTraspasoEntradaConfirmar
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    ''' <summary>
    ''' compra only loads the detail of the selected transfer; saving uses its own ClassCompra
    ''' instance.
    ''' </summary>
    Dim compra As New ClassCompra

    ''' <summary>
    ''' Each showing clears the notes and reloads the pending list.
    ''' </summary>
    Private Sub FormTraspasoEntradaConfirmar_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtDetalles.Clear()
        MostrarTraspasos()
    End Sub

    Public Sub MostrarTraspasos()
        Try
            Dim dt As New DataTable
            ' Pending transfers addressed to this branch, where ID_SUCURSALVENTA is the receiving
            ' branch and ID_SUCURSAL the sender, listed oldest first.
            Dim cmd As MySqlCommand = cnx.creadorSentencia("SELECT v.ID_VENTAINTERNA AS FOLIO, v.ID_SUCURSAL, s.NOMBRE AS SUCURSAL, v.FECHAALTA AS FECHA, v.DETALLE " &
                                                          " FROM ventainterna v INNER JOIN sucursal s ON (s.ID_SUCURSAL = v.ID_SUCURSAL) " &
                                                          " WHERE v.SURTIDO = 0 AND v.TRASPASO = 1 AND v.STATUS = 1 AND v.ID_SUCURSALVENTA = @sucursal " &
                                                          " ORDER BY v.FECHAALTA;")
            cmd.Parameters.AddWithValue("@sucursal", IDSucursal)
            Dim da As New MySqlDataAdapter(cmd)
            da.Fill(dt)
            DataGridTraspasos.DataSource = dt
            ' The sender's id is hidden but still read from the row by MostrarDetalle and
            ' ConfirmarTraspaso.
            DataGridTraspasos.Columns("ID_SUCURSAL").Visible = False
            funciones.AlternarColoresGrid(DataGridTraspasos)
            ' Loads the detail for whichever row is current after the reload, or clears it when
            ' the list is empty.
            MostrarDetalle()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "MostrarTraspasos")
        End Try
    End Sub

    Private Sub MostrarDetalle()
        If DataGridTraspasos.CurrentRow Is Nothing Then
            DataGridCompra.DataSource = Nothing
            Exit Sub
        End If
        With compra
            ' The folio and sender identify the transfer whose lines CargarCompraInterna puts into
            ' DataGridCompra, the grid that ConfirmarTraspaso later walks.
            .iID_COMPRAINTERNA = DataGridTraspasos.CurrentRow.Cells("FOLIO").Value
            .iID_SUCURSAL = DataGridTraspasos.CurrentRow.Cells("ID_SUCURSAL").Value
            .CargarCompraInterna(DataGridCompra, True)
        End With
    End Sub

    Private Sub DataGridTraspasos_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridTraspasos.SelectionChanged
        MostrarDetalle()
    End Sub

    ''' <summary>
    ''' Same steps as FormComprasInterna's save, with the transfer movement type of
    ''' ClassCompra.AltaTraspasoEntrada. An article this branch has no inventory row for gets one
    ''' first. Returns False when the header could not be written.
    ''' </summary>
    Public Function ConfirmarTraspaso() As Boolean
        Dim entrada As New ClassCompra
        Dim inventario As New ClassInventario
        ' Assumes a current row; TSGuardar_Click checks for one before calling.
        Dim folio As Integer = DataGridTraspasos.CurrentRow.Cells("FOLIO").Value
        Dim origen As Integer = DataGridTraspasos.CurrentRow.Cells("ID_SUCURSAL").Value

        With entrada
            .iID_VENTAINTERNA = folio
            .iID_VENTAINTERNASUCURSAL = origen
            ' The sender's id fills both the internal-sale branch and the selling branch of the
            ' incoming record.
            .iID_SUCURSALVENTA = origen
            .sDETALLE = txtDetalles.Text
            .iID_COMPRAINTERNA = .AltaTraspasoEntrada()
            ' A header id of 0 or less stops before any line or stock change is written.
            If .iID_COMPRAINTERNA <= 0 Then Return False

            For Each fila As DataGridViewRow In DataGridCompra.Rows
                .iID_ARTICULO = fila.Cells("ID_ARTICULO").Value
                ' A missing stock row for this branch is created first, with reorder, minimum and
                ' maximum all set to 1.
                If Not TieneInventario(.iID_ARTICULO) Then
                    inventario.iID_ARTICULO = .iID_ARTICULO
                    inventario.iID_TIPOSALIDA = 1
                    inventario.dREORDEN = 1
                    inventario.dMINIMO = 1
                    inventario.dMAXIMO = 1
                    inventario.bRECORDAR = True
                    inventario.AltaArticuloInventario()
                End If

                ' Every detail line is recorded under this branch.
                .iID_COMPRAINTERNASUCURSAL = IDSucursal
                .dCANTIDADENTRADA = fila.Cells("CANTIDAD").Value
                .dCANTIDADTOTAL = fila.Cells("CANTIDADTOTAL").Value
                ' A null lot or barcode is stored as an empty string.
                .iID_LOTE = If(IsDBNull(fila.Cells("ID_LOTE").Value), "", fila.Cells("ID_LOTE").Value.ToString)
                .iID_CODIGO = If(IsDBNull(fila.Cells("ID_CODIGOBARRA").Value), "", fila.Cells("ID_CODIGOBARRA").Value.ToString)
                .AltaCompraInternaDetalle()

                ' The one inventario object is reused for every line and only the article and
                ' quantity are set here, so the stock grows by CANTIDADTOTAL, not by CANTIDAD.
                inventario.iID_ARTICULO = .iID_ARTICULO
                inventario.dCANTIDADTOTAL = .dCANTIDADTOTAL
                inventario.AumentaInventarioSucursal()
            Next

            ' After all lines are written, the sender's transfer is updated through
            ' ActualizarVentaSurtido(1) and then printed.
            .iID_SUCURSAL = origen
            .ActualizarVentaSurtido(1)
            .imprimirVentaInterna(folio, origen)
        End With
        ' An exception in any step is not caught here and reaches TSGuardar_Click's handler, which
        ' logs it without showing a message to the user.
        Return True
    End Function

    Private Function TieneInventario(idArticulo As Integer) As Boolean
        Dim cmd As MySqlCommand = cnx.creadorSentencia("SELECT COUNT(*) FROM inventario WHERE ID_SUCURSAL = @sucursal AND ID_ARTICULO = @articulo;")
        cmd.Parameters.AddWithValue("@sucursal", IDSucursal)
        cmd.Parameters.AddWithValue("@articulo", idArticulo)
        ' The count opens and closes its own connection for each article.
        cnx.Conecta()
        Dim n As Long = CLng(cmd.ExecuteScalar())
        cnx.Desconecta()
        Return n > 0
    End Function

    Private Sub TSGuardar_Click(sender As Object, e As EventArgs) Handles TSGuardar.Click
        Try
            ' A selected transfer with at least one detail line is required.
            If DataGridTraspasos.CurrentRow Is Nothing Or DataGridCompra.RowCount = 0 Then
                ShowMessage.ShowMsg("SELECCIONE EL TRASPASO A CONFIRMAR", ShowMsgImage.Alert)
                Exit Sub
            End If
            If ShowMessage.ShowMsg("¿CONFIRMA LA ENTRADA DEL TRASPASO " & DataGridTraspasos.CurrentRow.Cells("FOLIO").Value & vbNewLine &
                                   "DE LA SUCURSAL " & DataGridTraspasos.CurrentRow.Cells("SUCURSAL").Value & "?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = DialogResult.Yes Then
                ' Disabled while saving, to block a second confirmation of the same transfer.
                TSGuardar.Enabled = False
                If ConfirmarTraspaso() Then
                    ShowMessage.ShowMsg("TRASPASO DE ENTRADA GUARDADO CORRECTAMENTE", ShowMsgImage.Info)
                Else
                    ShowMessage.ShowMsg("NO SE GUARDÓ EL TRASPASO, INTENTELO DE NUEVO. POR FAVOR", ShowMsgImage.Critical)
                End If
                TSGuardar.Enabled = True
                txtDetalles.Clear()
                ' The list is reloaded with the same SURTIDO = 0 filter after every confirmation
                ' attempt.
                MostrarTraspasos()
            End If
        Catch ex As Exception
            ' Re-enabled here too, since an exception skips the line that would do it.
            TSGuardar.Enabled = True
            cnx.Log(ex.Message, Me.Name, "TSGuardar_Click")
        End Try
    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub FormTraspasoEntradaConfirmar_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
