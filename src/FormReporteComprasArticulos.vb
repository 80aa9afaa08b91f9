' Builds a branch purchase report over a date range, either per article or per supplier, into one
' of two grids. The search button runs MostrarReporte, which clears both grids, turns the two
' pickers' text into MySQL dates and runs two queries on the shared connection for the chosen
' view. It adds each result row to the grid without its first column, then has Totales append a
' closing sum row. Each reader is closed and the connection dropped before the next query runs.
' The toolbar exports whichever grid the radio choice selects.
Imports MySql.Data.MySqlClient
Imports MySql.Data

Public Class FormReporteComprasArticulos

    ''' <summary>
    ''' Shared by every query in MostrarReporte. consulta hands back an open reader, and Desconecta
    ''' is called after each reader is closed.
    ''' </summary>
    Dim cnx As New ClassConexion
    ''' <summary>
    ''' Provides the date conversion used before querying and the Excel export.
    ''' </summary>
    Dim funciones As New ClassFunciones


    ''' <summary>
    ''' Only rows are removed by Limpiar, so these alternating colours stay set for every later
    ''' report.
    ''' </summary>
    Private Sub FormReporteComprasArticulos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me.DataGridArt
            .RowsDefaultCellStyle.BackColor = Color.LightBlue
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        End With
        With Me.DataGridProveedor
            .RowsDefaultCellStyle.BackColor = Color.LightBlue
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        End With
    End Sub

    Private Sub FormReporteComprasArticulos_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Limpiar()
    End Sub

    ''' <summary>
    ''' Called on first show and at the start of every report, so each search replaces the previous
    ''' rows and totals row instead of adding to them.
    ''' </summary>
    Private Sub Limpiar()
        DataGridArt.Rows.Clear()
        DataGridProveedor.Rows.Clear()
    End Sub

    Private Sub MostrarReporte()
        Dim FechaI As String = ""
        Dim FechaF As String = ""
        Dim sqlC As String = ""
        Dim dr As MySqlDataReader
        Limpiar()

        ' Every query below compares against these strings, so the pickers' text must be in a form
        ' ConvertirFechaaMysql accepts.
        FechaI = funciones.ConvertirFechaaMysql(DateTimeInicio.Text)
        FechaF = funciones.ConvertirFechaaMysql(DateTimeFin.Text)

        Try
            If RadioArticulo.Checked = True Then
                DataGridArt.Visible = True
                DataGridProveedor.Visible = False
                ' Purchase side: one row per active article that has any purchase detail in the
                ' branch and range. The range runs from the start date up to midnight after the
                ' end date, so the whole end day counts. FRECUENCIA keeps up to four decimals only
                ' when fractional (3.0 shows 3, 1.23456 shows 1.2345). IMPORTE counts only
                ' suppliers with insumo = 1, and MEDIA divides it by FRECUENCIA, e.g. 30 over 4
                ' gives 7.5.
                sqlC = " SELECT " & _
                       "ID_ARTICULO,CLAVE, NOMBRE, " & _
                       " @frecuencia :=  (" & _
                       "SELECT   if(mod(sum(cantidadtotal),1) > 0,truncate(sum(cantidadtotal),4),truncate(sum(cantidadtotal),0))   from compradetalle cd " & _
                       " inner join compra c " & _
                       " on (cd.id_compra = c.id_compra and c.id_sucursal= cd.id_sucursal) " & _
                       " where c.id_sucursal = '" & IDSucursal & "' and c.status=1 and ID_ARTICULO=a.id_articulo  AND c.fechaalta between date('" & FechaI & "') and date_add(date('" & FechaF & "'), interval 1 day) ) as FRECUENCIA, " & _
                       " @importe :=  " & _
                       "(SELECT truncate(sum(importe /*+ cd.iva*/),4) from compradetalle cd " & _
                       " inner join compra c on (cd.id_compra = c.id_compra and c.id_sucursal= cd.id_sucursal) " & _
                       " inner join proveedor p using (id_proveedor)where p.insumo = 1 and c.id_sucursal = '" & IDSucursal & "' and c.status=1 and ID_ARTICULO=a.id_articulo  AND c.fechaalta between date('" & FechaI & "') and date_add(date('" & FechaF & "'), interval 1 day)) as IMPORTE, " & _
                                            " @media := truncate(@importe / @frecuencia,4) as MEDIA " & _
                       " FROM articulo a WHERE a.STATUS=1 " & _
                       " and ((SELECT sum(cantidadtotal) from compradetalle cd  " & _
                       " inner join compra c on (cd.id_compra = c.id_compra and c.id_sucursal=cd.id_sucursal) where  c.id_sucursal = '" & IDSucursal & "' and c.status=1 and ID_ARTICULO=a.id_articulo   AND c.fechaalta between date('" & FechaI & "') and date_add(date('" & FechaF & "'), interval 1 day))) is not null " & _
                       " /*order by a.id_tipoarticulo,a.clave*/ "
                dr = cnx.consulta(sqlC)
                If dr.HasRows Then
                    While dr.Read
                        ' Column 0, the id, is skipped. The five remaining values fill the grid's
                        ' columns in order, so the fourth grid column carries IMPORTE, which
                        ' Totales sums.
                        Me.DataGridArt.Rows.Add(dr.GetValue(1), dr.GetValue(2), dr.GetValue(3), dr.GetValue(4), dr.GetValue(5))
                    End While
                End If
                ' The reader must be closed and the connection released before the next consulta
                ' call reuses cnx.
                dr.Close()
                cnx.Desconecta()

                ' Internal sales with traspaso = 0 of type 1 articles, valued at the latest
                ' compraprecioarticulo price dated up to the end date. Articles with no price
                ' count at 0. For example, 3 units at 10 give importe 30 and MEDIA 10. An article
                ' can show twice, once from purchases and once from here.
                sqlC = " SELECT " & _
              "a.id_Articulo," & _
              "a.clave," & _
              "a.nombre," & _
              "IF(MOD(SUM(cantidadtotal), 1) > 0,TRUNCATE(SUM(cantidadtotal), 4),TRUNCATE(SUM(cantidadtotal), 0)) AS frecuencia," & _
              " TRUNCATE(SUM(vd.cantidadtotal * IFNULL(c.preciounitario, 0)),4) importe," & _
              " TRUNCATE(SUM(vd.cantidadtotal * IFNULL(c.preciounitario, 0)) / SUM(cantidadtotal),4) AS MEDIA" & _
              " FROM ventainterna v" & _
              " INNER Join ventainternadetalle vd ON vd.id_ventainterna = v.id_ventainterna" & _
              " AND vd.id_ventainternasucursal = v.id_sucursal" & _
              " INNER Join articulo a ON a.id_articulo = vd.id_articulo" & _
              " Left Join (SELECT ids.id_articulo, (SELECT p.preciounitario FROM compraprecioarticulo p" & _
              " WHERE p.status = 1 AND p.id_articulo = ids.id_articulo AND DATE(p.fechaalta) <= '" & FechaF & "' ORDER BY p.fechaalta DESC LIMIT 1) AS preciounitario" & _
              " FROM compraprecioarticulo ids" & _
              " WHERE ids.status = 1 AND DATE(ids.fechaalta) <= '" & FechaF & "'" & _
              " GROUP BY ids.id_articulo) AS c ON c.id_articulo = a.id_articulo" & _
              " WHERE DATE(v.fechaalta) BETWEEN '" & FechaI & "'" & _
              " AND '" & FechaF & "' AND v.id_sucursalventa = '" & IDSucursal & "' AND v.traspaso= 0 AND a.ID_TIPOARTICULO = 1 AND v.status = 1 And vd.status = 1" & _
              " group by a.id_Articulo;"
                dr = cnx.consulta(sqlC)
                If dr.HasRows Then
                    While dr.Read
                        Me.DataGridArt.Rows.Add(dr.GetValue(1), dr.GetValue(2), dr.GetValue(3), dr.GetValue(4), dr.GetValue(5))
                    End While
                End If
                dr.Close()
                cnx.Desconecta()
                ' Runs after both queries so the total covers purchase rows and internal-sale rows
                ' alike.
                Totales()

                ' Sorting would move the appended TOTALES row away from the bottom, so column
                ' sorting is turned off.
                For Each col As DataGridViewColumn In DataGridArt.Columns
                    col.SortMode = DataGridViewColumnSortMode.NotSortable
                Next

            Else
                DataGridArt.Visible = False
                DataGridProveedor.Visible = True
                ' Supplier side: one row per supplier with insumo = 1 that has at least one active
                ' purchase in the range. FRECUENCIA counts purchases, TOTAL sums their totals
                ' truncated to four decimals, and MEDIA is TOTAL per purchase, e.g. 3 purchases
                ' totalling 90 give 30.
                dr = cnx.consulta(" SELECT " & _
                                    "p.id_proveedor,p.HOMOCLAVE,p.NOMBRE , " & _
                                    " @FRECUENCIA := (select count(id_compra) from compra where id_proveedor=p.id_proveedor and status=1  AND fechaalta between date('" & FechaI & "') and date_add(date('" & FechaF & "'), interval 1 day)) as FRECUENCIA, " & _
                              " @TOTAL := (select if(mod(SUM(TOTAL),1) > 0,truncate(SUM(TOTAL),4),truncate(SUM(TOTAL),4)) from compra where id_proveedor=p.id_proveedor and status=1  AND fechaalta between date('" & FechaI & "') and date_add(date('" & FechaF & "'), interval 1 day)) as TOTAL, " & _
                              " @MEDIA := if(mod((@TOTAL / @FRECUENCIA),1) > 0,truncate((@TOTAL / @FRECUENCIA),4),truncate((@TOTAL / @FRECUENCIA),4)) AS MEDIA " & _
                              " FROM PROVEEDOR p WHERE p.INSUMO = 1 AND " & _
                              " (select if(mod(SUM(TOTAL),1) > 0,truncate(SUM(TOTAL),2),truncate(SUM(TOTAL),2)) from compra where id_proveedor=p.id_proveedor and status=1  AND fechaalta between date('" & FechaI & "') and date_add(date('" & FechaF & "'), interval 1 day)) " & _
                              " IS NOT NULL " & _
                              " ;")
                If dr.HasRows Then
                    While dr.Read
                        Me.DataGridProveedor.Rows.Add(dr.GetValue(1), dr.GetValue(2), dr.GetValue(3), dr.GetValue(4), dr.GetValue(5))
                    End While
                End If
                dr.Close()
                cnx.Desconecta()

                ' Internal sales are valued as in the article view but grouped by the sale's
                ' id_sucursal. Each such branch appears as one extra row in the supplier grid,
                ' showing its clave and nombre where supplier rows show HOMOCLAVE and NOMBRE.
                sqlC = "SELECT v.id_sucursal,s.clave,s.nombre, " & _
              "IF(MOD(sum(cantidadtotal), 1) > 0,TRUNCATE(SUM(cantidadtotal), 4),TRUNCATE(SUM(cantidadtotal), 0)) AS frecuencia, " & _
              " TRUNCATE(SUM(vd.cantidadtotal * IFNULL(c.preciounitario, 0)),4) importe, " & _
              " TRUNCATE(SUM(vd.cantidadtotal * IFNULL(c.preciounitario, 0)) / SUM(cantidadtotal),4) AS MEDIA " & _
              " FROM ventainterna v " & _
              " INNER JOIN ventainternadetalle vd ON vd.id_ventainterna = v.id_ventainterna AND vd.id_ventainternasucursal = v.id_sucursal " & _
              " INNER JOIN articulo a ON a.id_articulo = vd.id_articulo " & _
              " INNER JOIN sucursal s on s.id_sucursal = v.id_sucursal LEFT JOIN (SELECT ids.id_articulo, (SELECT p.preciounitario " & _
              " FROM compraprecioarticulo p WHERE p.status = 1 AND p.id_articulo = ids.id_articulo AND DATE(p.fechaalta) <= '" & FechaF & "' ORDER BY p.fechaalta DESC LIMIT 1) AS preciounitario FROM compraprecioarticulo ids WHERE ids.status = 1 AND DATE(ids.fechaalta) <= '" & FechaF & "' " & _
              "GROUP BY ids.id_articulo) AS c ON c.id_articulo = a.id_articulo WHERE DATE(v.fechaalta) BETWEEN '" & FechaI & "' AND '" & FechaF & "' AND v.id_sucursalventa = '" & IDSucursal & "' AND v.traspaso= 0 AND a.ID_TIPOARTICULO = 1 AND v.status = 1 AND vd.status = 1 GROUP BY v.id_sucursal;"
                dr = cnx.consulta(sqlC)
                If dr.HasRows Then
                    While dr.Read
                        Me.DataGridProveedor.Rows.Add(dr.GetValue(1), dr.GetValue(2), dr.GetValue(3), dr.GetValue(4), dr.GetValue(5))
                    End While
                End If
                dr.Close()
                cnx.Desconecta()
                Totales(True)
                For Each col As DataGridViewColumn In DataGridProveedor.Columns
                    col.SortMode = DataGridViewColumnSortMode.NotSortable
                Next


            End If


        Catch ex As MySqlException
            ' Only MySQL errors are caught and logged with the form and method name; any other
            ' exception goes up to the button handler.
            cnx.Log(ex.Message, Me.Name, "MostrarReporte")
        End Try
    End Sub

    ''' <summary>
    ''' Appends a TOTALES row whose fourth cell holds the sum of the amount column of the grid
    ''' picked by Proveedor, e.g. amounts 30 and 12.5 give 42.5. It must run once per report, since
    ''' a second call would include the earlier totals row in its sum.
    ''' </summary>
    Private Sub Totales(Optional Proveedor As Boolean = False)

        Dim total As Decimal = 0.00
        Dim row As Object

        If Proveedor = True Then
            ' No DBNull check is made here because supplier rows exist only where SUM(TOTAL) is
            ' not null, and internal-sale importe wraps prices in IFNULL.
            For Each row In DataGridProveedor.Rows
                total += row.Cells("TOTALPROVEEDOR").Value
            Next
            Me.DataGridProveedor.Rows.Add("", "TOTALES:", "", total, "")
        Else
            For Each row In DataGridArt.Rows
                ' IMPORTE is NULL for an article bought only from suppliers with insumo = 0.
                If Not IsDBNull(row.Cells("TOTAL").Value) Then total += row.Cells("TOTAL").Value
            Next
            Me.DataGridArt.Rows.Add("", "TOTALES:", "", total, "")
        End If


    End Sub

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        MostrarReporte()
    End Sub

    Private Sub TSSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub TSExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSExcel.Click
        ' Exports the grid for the current radio choice, which matches the grid MostrarReporte
        ' made visible only if the choice has not changed since the last search.
        If RadioArticulo.Checked Then
            funciones.GuardarExcel(ProgressBarAreas, DataGridArt, lblPorcentaje)
        Else
            funciones.GuardarExcel(ProgressBarAreas, DataGridProveedor, lblPorcentaje)
        End If
    End Sub

    Private Sub FormReporteComprasArticulos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form, the same as the Salir button.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
