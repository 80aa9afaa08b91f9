''' <summary>
''' Menu "Inventario Actual": the day's reconciliation of the daily-counted articles (opening stock
''' plus the day's movements against the sent physical count), today unless another day is chosen.
''' </summary>
Public Class FormInventarioActual
    Dim funciones As New ClassFunciones
    Dim inventario As New ClassInventario

    Private Sub FormInventarioActual_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        DateTimeFecha.Value = Today
        TSBuscar_Click(sender, e)
    End Sub

    Private Sub TSBuscar_Click(sender As Object, e As EventArgs) Handles TSBuscar.Click
        inventario.ConsultaInventario(DataGridInventario, funciones.ConvertirFechaaMysql(DateTimeFecha.Value))
    End Sub

    Private Sub TSExcel_Click(sender As Object, e As EventArgs) Handles TSExcel.Click
        If DataGridInventario.RowCount > 0 Then funciones.GuardarExcel(ProgressBarAreas, DataGridInventario, lblPorcentaje)
    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub FormInventarioActual_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
