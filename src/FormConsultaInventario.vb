''' <summary>
''' Menu "Consulta Inventario Anterior": the branch's stock report of one past day (opening stock,
''' movements, expected closing stock and the physical count), as ClassInventario builds it.
''' </summary>
Public Class FormConsultaInventario
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim inventario As New ClassInventario

    Private Sub FormConsultaInventario_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The first row of each combo (id 0) stands for every type and is passed on as no filter.
        cnx.LlenarCombo("SELECT 0 as id_tipoinventario, 'TODOS' as tipo union select id_tipoinventario, tipo FROM tipoinventario where status=1;", cmbTipoInventario, "tipo", "id_tipoinventario")
        cnx.LlenarCombo("SELECT 0 as id_tipoarticulo, 'TODOS' as tipo union select id_tipoarticulo, tipo FROM tipoarticulo where status=1;", cmbTipoArticulo, "tipo", "id_tipoarticulo")
        cmbTipoInventario.SelectedIndex = 0
        cmbTipoArticulo.SelectedIndex = 0
        DateTimeFecha.Value = Today.AddDays(-1)
        DataGridInventario.DataSource = Nothing
    End Sub

    Private Sub TSBuscar_Click(sender As Object, e As EventArgs) Handles TSBuscar.Click
        Dim tipoInventario As String = If(cmbTipoInventario.SelectedIndex > 0, CStr(cmbTipoInventario.SelectedValue), "")
        Dim tipoArticulo As String = If(cmbTipoArticulo.SelectedIndex > 0, CStr(cmbTipoArticulo.SelectedValue), "")
        inventario.ReporteInventarioAnterior(DataGridInventario, funciones.ConvertirFechaaMysql(DateTimeFecha.Value), IDSucursal, tipoInventario, tipoArticulo)
    End Sub

    Private Sub TSExcel_Click(sender As Object, e As EventArgs) Handles TSExcel.Click
        If DataGridInventario.RowCount > 0 Then funciones.GuardarExcel(ProgressBarAreas, DataGridInventario, lblPorcentaje)
    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub FormConsultaInventario_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
