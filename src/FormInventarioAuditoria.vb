''' <summary>
''' Menu Auditoría > "Inventario": for every day of the period, each article's surplus (SOBRANTE)
''' and shortage (FALTANTE) of the physical count against the stock the system expected.
''' </summary>
Public Class FormInventarioAuditoria
    Dim funciones As New ClassFunciones
    Dim inventario As New ClassInventario

    Private Sub FormInventarioAuditoria_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        DateInicio.Value = Today.AddDays(-7)
        DateFin.Value = Today
        DataGridInventario.DataSource = Nothing
    End Sub

    Private Sub TSBuscar_Click(sender As Object, e As EventArgs) Handles TSBuscar.Click
        inventario.ConsultaInventarioNuevo(DataGridInventario, funciones.ConvertirFechaaMysql(DateInicio.Value), funciones.ConvertirFechaaMysql(DateFin.Value))
    End Sub

    Private Sub TSExcel_Click(sender As Object, e As EventArgs) Handles TSExcel.Click
        If DataGridInventario.RowCount > 0 Then funciones.GuardarExcel(ProgressBarAreas, DataGridInventario, lblPorcentaje)
    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub FormInventarioAuditoria_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
