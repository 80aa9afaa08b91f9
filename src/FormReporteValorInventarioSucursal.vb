Imports MySql.Data.MySqlClient
''' <summary>
''' Menu Costo > "Reporte de valor de inventario": the branch's physical count of one day valued at
''' each article's latest purchase price (compraprecioarticulo) up to that day, with its total.
''' </summary>
Public Class FormReporteValorInventarioSucursal
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones

    ''' <summary>
    ''' Each time the form is shown the date returns to today and the grid and total are emptied, so
    ''' old results never stay next to a new date.
    ''' </summary>
    Private Sub FormReporteValorInventarioSucursal_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        DateTimeFecha.Value = Today
        DataGridValor.DataSource = Nothing
        lblTotal.Text = ""
    End Sub

    Private Sub TSBuscar_Click(sender As Object, e As EventArgs) Handles TSBuscar.Click
        Dim tabla As New DataTable
        Dim total As Decimal = 0
        Try
            ' An article never bought up to that day has price 0, so it adds nothing to the total.
            Dim comando As MySqlCommand = cnx.creadorSentencia("select CLAVE, NOMBRE, FISICO, PRECIO, FISICO * PRECIO as VALOR from (" &
                " select a.clave as CLAVE, a.nombre as NOMBRE, sum(fi.fisico) as FISICO, " &
                " ifnull((select c.preciounitario from compraprecioarticulo c where c.id_articulo=a.id_articulo and c.status=1 " &
                " and date(c.fechaalta) <= @fecha order by c.fechaalta desc, c.id_compraprecioarticulo desc limit 1),0) as PRECIO " &
                " from inventariofisico fi inner join articulo a on (a.id_articulo=fi.id_articulo) " &
                " where fi.id_sucursal=@sucursal and fi.status=1 and date(fi.fechaalta)=@fecha " &
                " group by a.id_articulo, a.clave, a.nombre) as v order by CLAVE;")
            ' The count is filtered to the current branch, but the price subquery has no branch
            ' filter, so it takes purchases from any branch.
            comando.Parameters.AddWithValue("@sucursal", IDSucursal)
            ' Only the date part is passed, matching date(...) in the query. The count is of
            ' exactly that day, and each article is priced by its latest active purchase on or
            ' before it, with a tie on fechaalta going to the higher id.
            comando.Parameters.AddWithValue("@fecha", DateTimeFecha.Value.Date)
            Call New MySqlDataAdapter(comando).Fill(tabla)
            DataGridValor.DataSource = tabla
            For Each fila As DataRow In tabla.Rows
                ' VALOR is FISICO * PRECIO for each article, so 4 units at 12.50 add 50.00 to the
                ' total.
                total += fila("VALOR")
            Next
            ' With this format a total of 1234.5 shows as "TOTAL: $1,234.50".
            lblTotal.Text = "TOTAL: " & Format(total, "$#,#0.00")
            ' Column width and row colours are set only when the search returned rows.
            If DataGridValor.RowCount > 0 Then
                DataGridValor.Columns("NOMBRE").MinimumWidth = 250
                DataGridValor.RowsDefaultCellStyle.BackColor = Color.LightBlue
                DataGridValor.AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End If
        Catch ex As Exception
            ' A failure is logged and not shown to the user; if it happens before binding, the
            ' grid and total keep their previous contents.
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "TSBuscar_Click")
        End Try
    End Sub

    Private Sub TSExcel_Click(sender As Object, e As EventArgs) Handles TSExcel.Click
        If DataGridValor.RowCount > 0 Then funciones.GuardarExcel(ProgressBarAreas, DataGridValor, lblPorcentaje)
    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub FormReporteValorInventarioSucursal_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
