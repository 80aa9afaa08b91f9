Imports MySql.Data.MySqlClient

''' <summary>
''' Lists the warehouse/commissary folios sent to this branch that are not loaded yet (internal
''' sales that are not transfers, SURTIDO = 0). The chosen folio opens in FormComprasInterna, which
''' receives it into stock and calls MostrarVentas again.
''' </summary>
Public Class FormConfirmarCompra
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones

    Private Sub FormConfirmarCompra_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        lbRepartidor.Text = "REPARTE: " & nombre_usuario
        MostrarVentas()
    End Sub

    Public Sub MostrarVentas()
        Try
            Dim dt As New DataTable
            Dim cmd As MySqlCommand = cnx.creadorSentencia("SELECT v.ID_VENTAINTERNA AS FOLIO, v.ID_SUCURSAL, s.NOMBRE AS SURTE, v.FECHAALTA AS FECHA, v.DETALLE " &
                                                          " FROM ventainterna v INNER JOIN sucursal s ON (s.ID_SUCURSAL = v.ID_SUCURSAL) " &
                                                          " WHERE v.SURTIDO = 0 AND v.TRASPASO = 0 AND v.STATUS = 1 AND v.ID_SUCURSALVENTA = @sucursal " &
                                                          " ORDER BY v.FECHAALTA;")
            cmd.Parameters.AddWithValue("@sucursal", IDSucursal)
            Dim da As New MySqlDataAdapter(cmd)
            da.Fill(dt)
            DataGridVentas.DataSource = dt
            DataGridVentas.Columns("ID_SUCURSAL").Visible = False
            funciones.AlternarColoresGrid(DataGridVentas)
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "MostrarVentas")
        End Try
    End Sub

    ''' <summary>
    ''' The supplying branch is the sale's own ID_SUCURSAL; FormComprasInterna reads the lines and
    ''' marks the sale with it.
    ''' </summary>
    Private Sub CargarFolio()
        If DataGridVentas.CurrentRow Is Nothing Then
            ShowMessage.ShowMsg("SELECCIONE EL FOLIO A CARGAR", ShowMsgImage.Alert)
            Exit Sub
        End If
        With FormComprasInterna
            .pedidoespecial = False
            .ID_SUCURSAL = DataGridVentas.CurrentRow.Cells("ID_SUCURSAL").Value
            .ID_SUCURSALSurte = .ID_SUCURSAL
            .txtIDVenta.Text = DataGridVentas.CurrentRow.Cells("FOLIO").Value.ToString
            .txtFecha.Text = Format(DataGridVentas.CurrentRow.Cells("FECHA").Value, "dd/MM/yyyy")
            .txtDetalles.Text = ""
            .ShowDialog()
        End With
        MostrarVentas()
    End Sub

    Private Sub TSCargar_Click(sender As Object, e As EventArgs) Handles TSCargar.Click
        CargarFolio()
    End Sub

    Private Sub DataGridVentas_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridVentas.CellDoubleClick
        If e.RowIndex >= 0 Then CargarFolio()
    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub FormConfirmarCompra_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
