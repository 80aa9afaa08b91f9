' Builds a day-by-day grid of fryer oil acidity for the current branch, covering the range between
' the two date pickers. Buscar first creates one acidity column and one quantity column for each
' active fryer. For each date it then runs a single query whose subselects fill those columns. On
' days with automatic oil orders it adds a marker row, which is highlighted. The search button
' runs the report and Escape closes the form.
Imports MySql.Data.MySqlClient
Public Class FormReporteAcidez
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Private Sub FormReporteAcidez_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub

    Private Sub Buscar(Optional carga As Boolean = True)
        Dim sql As String = ""
        Dim DTP_INICIO As Date = dtInicial.Value
        Dim DTP_FIN As Date = dtFinal.Value
        Dim rs As MySqlDataReader
        Dim sqlInternoUltima As String = ""
        Dim tabla As New DataTable
        ' The branch's active fryers define the columns. The query is read twice, acidity headers
        ' first and quantity headers second, so the column order matches the per-day SELECT, which
        ' also lists acidity fields before quantity fields.
        sqlInternoUltima = " SELECT id_freidora FROM freidoras WHERE status = 1 AND id_sucursal = '" & IDSucursal & "'"
        rs = cnx.consulta(sqlInternoUltima)
        If Not tabla.Columns.Contains("FECHA") Then tabla.Columns.Add("FECHA", GetType(String))
        While rs.Read()
            If Not tabla.Columns.Contains(rs.GetValue(0)) Then tabla.Columns.Add("FREIDORA #" & rs.GetValue(0), GetType(String))
        End While
        rs.Close()
        rs = cnx.consulta(sqlInternoUltima)
        While rs.Read()
            If Not tabla.Columns.Contains("#" & rs.GetValue(0) & " CANT") Then tabla.Columns.Add("#" & rs.GetValue(0) & " CANT", GetType(String))
        End While
        rs.Close()
        ' The range is inclusive: choosing day 1 to day 3 adds three data rows, plus any marker
        ' rows.
        While DTP_INICIO <= DTP_FIN
            sqlInternoUltima = "SELECT id_freidora FROM freidoras WHERE status = 1 AND id_sucursal = '" & IDSucursal & "'"
            Dim tablaInterno As DataTable = cnx.DataTable(sqlInternoUltima)
            Dim camposSelect As String = ""
            Dim camposSelectPedido As String = ""
            Dim camposFrom As String = "SELECT "
            For Each d As Object In tablaInterno.Rows
                ' Takes the latest acidity reading of that day for each fryer, or '-' when there
                ' is none.
                camposSelect = camposSelect & ", IFNULL((SELECT acidez FROM historial_acidez WHERE id_freidora = '" & d(0) & "' AND DATE(fechaalta) = '" & funciones.ConvertirFechaaMysql(DTP_INICIO) & "' ORDER BY id_historial_acidez DESC LIMIT 1),'-') AS '#" & d(0) & "'"
                ' Sums the oil ordered that day for each fryer, giving 0 when there are no orders.
                camposSelectPedido = camposSelectPedido & ",(SELECT IFNULL(SUM(cantidad),0) from historialpedidosaceite WHERE id_freidora = '" & d(0) & "' AND DATE(fechaalta) = '" & funciones.ConvertirFechaaMysql(DTP_INICIO) & "') AS '#" & d(0) & " cant.'"
            Next
            sql = "SELECT '" & funciones.ConvertirFechaaMysql(DTP_INICIO) & "' AS fecha" & camposSelect & camposSelectPedido
            Dim cantidadAceite As String
            ' Counts automatic oil orders for any of the branch's fryers on that day. A count
            ' above zero adds a row whose only filled cell is FECHA.
            cantidadAceite = cnx.DevolverCAMPO("", "SELECT COUNT(*) FROM historialpedidosaceite WHERE tipopedido LIKE '%automatico%' AND id_freidora IN (SELECT id_freidora FROM freidoras WHERE id_sucursal = '" & IDSucursal & "') AND DATE(fechaalta) = '" & funciones.ConvertirFechaaMysql(DTP_INICIO) & "';")
            rs = cnx.consulta(sql)
            ' Values are placed by position into the columns built above, so the field order of
            ' the query must match the column order.
            Dim arr_data(rs.FieldCount - 1) As String
            rs.Read()
            For n As Integer = 0 To rs.FieldCount - 1
                arr_data(n) = rs.GetValue(n)
            Next
            tabla.Rows.Add(arr_data)
            If cantidadAceite > 0 Then
                tabla.Rows.Add()
                tabla.Rows(tabla.Rows.Count - 1).Item("FECHA") = "CAMBIO DE ACEITE"
            End If
            rs.Close()
            DTP_INICIO = DTP_INICIO.AddDays(1)
        End While
        gridInformacion.DataSource = tabla
        gridInformacion.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        funciones.AlternarColoresGrid(gridInformacion)
        ' Marker rows are found by their FECHA text and painted after the alternating colors are
        ' applied, so this color is the last one set on those rows.
        For i As Integer = 0 To gridInformacion.Rows.Count - 1
            If gridInformacion.Rows(i).Cells("FECHA").Value = "CAMBIO DE ACEITE" Then
                gridInformacion.Rows(i).DefaultCellStyle.BackColor = Color.GreenYellow
            End If
        Next
    End Sub

    Private Sub FormReporteAcidez_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        Buscar(chkTodos.Checked)
    End Sub
End Class
