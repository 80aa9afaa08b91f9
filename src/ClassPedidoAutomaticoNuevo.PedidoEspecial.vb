' Fills DatagridPedidosEspecial with per-article demand and a suggested order, taken from past
' stock movements of types 12 and 15 and filtered by SucursalProveedor. CargaPedidoEspecial picks
' past dates that share one weekday and sums each article's movements per date and in total. It
' then raises the average by the aumentopedido rules when an active entry exists for tomorrow, or
' by a flat 40 percent otherwise. The raised demand is netted against stock and rounded up to
' whole packages of size rango. A last pass takes stock from DatagridPedidos, so that grid must
' already be loaded, and it rewrites that grid's existencia column in place.
Imports MySql.Data.MySqlClient

Partial Public Class ClassPedidoAutomaticoNuevo

    ''' <summary>
    ''' Errors in the history and increase steps are logged, not raised. The grid keeps whatever
    ''' rows were added before the failure, and the final pass still runs.
    ''' </summary>
    Private Sub CargaPedidoEspecial(FechaPedido As String)
        ' cont and co name the per-date joins: the first is "can", then "can2", "can3" and so on,
        ' which matches the aliases the main SELECT reads.
        Dim cont As Integer = 1
        Dim co As String = "can"

        Dim QUERY As String = ""
        Dim FechasP As String = ""
        Dim agrego As Boolean = False
        Dim dtt As New DataTable


        Dim fechaHoy As String = Date.Now.ToString("yyyy-MM-dd")
        Dim fechaManana As String
        Dim NoDias As String = ""
        Dim query_historial_sql As String


        fechaManana = Date.Now.AddDays(1).ToString("yyyy-MM-dd")
        ' A non-empty idFestivo makes the increase come from aumentopedido_detalle instead of the
        ' flat 40 percent further below. The entry must match tomorrow's date, this
        ' SucursalProveedor as id_area, and status 1.
        Dim idFestivo As String = cnx.DevolverCAMPO("", "SELECT id_festivo FROM aumentopedido WHERE fecha_festivo = '" & fechaManana & "' AND id_area = " & SucursalProveedor & " AND status = 1")


        NoDias = cnx.DevolverCAMPO("", "select valor from configuracionesauditoria where configuracion='DIAS_PEDIDO' limit 1;")
        ' With no DIAS_PEDIDO value only one date is used, so each average equals that single
        ' day's total.
        If NoDias.Length = 0 Then NoDias = "1"
        Try


            ' This builds every date from 1900-01-01 onward by adding 0 to 99999 days. It keeps
            ' dates before tomorrow (so today can be included) whose weekday matches the day after
            ' fechaManana, newest first. NoDias is the number of dates to keep, read from
            ' DIAS_PEDIDO. For example, run on a Monday, it takes the most recent Wednesdays.
            dtt = cnx.DataTable("select fechas from (select adddate('1900-01-01',t4.i*10000 + t3.i*1000 + t2.i*100 + t1.i*10 + t0.i) fechas from (select 0 i union select 1 union select 2 union select 3 union select 4 union select 5 union select 6 union select 7 union select 8 union select 9) t0, (select 0 i union select 1 union select 2 union select 3 union select 4 union select 5 union select 6 union select 7 union select 8 union select 9) t1, (select 0 i union select 1 union select 2 union select 3 union select 4 union select 5 union select 6 union select 7 union select 8 union select 9) t2, (select 0 i union select 1 union select 2 union select 3 union select 4 union select 5 union select 6 union select 7 union select 8 union select 9) t3, (select 0 i union select 1 union select 2 union select 3 union select 4 union select 5 union select 6 union select 7 union select 8 union select 9) t4) v where fechas <  DATE_ADD(date(now()),INTERVAL 1 day) and dayofweek(fechas) = dayofweek(DATE_ADD(date('" & fechaManana & "'),INTERVAL 1 day)) order by fechas desc limit " & NoDias & ";")
            ' Each date returned adds one quoted entry to FechasP and one LEFT JOIN to QUERY. The
            ' Nth date feeds the Nth cantidad column.
            For Each dr As DataRow In dtt.Rows
                If FechasP.Length > 0 Then
                    ' The comma goes in only between entries, so three dates give
                    ' '2020-01-01','2020-01-08','2020-01-15' with no trailing comma, ready for the
                    ' IN list.
                    FechasP += ","
                End If
                FechasP = FechasP & "'" & dr(0) & "'"

                ' Each subquery totals one date's active type 12 and 15 movements per article. It
                ' is joined on id_articulo, so an article with no movement that day gets NULL,
                ' which the outer ifnull turns into 0.
                QUERY = QUERY & " LEFT JOIN " _
                     & "(SELECT " _
                     & "im.id_sucursal, " _
                     & "imd.id_articulo, " _
                     & "a.nombre, " _
                     & "sum(imd.cantidad) AS cantidad " _
                     & "FROM " _
                     & "inventariomovimiento im " _
                     & "INNER JOIN inventariomovimientodetalle imd ON im.id_inventariomovimiento = imd.id_inventariomovimiento " _
                     & "INNER JOIN articulo a ON a.id_articulo = imd.id_articulo " _
                     & " WHERE " _
                     & "DATE(im.fechaalta) = " _
                     & "'" & dr("fechas") & "'" _
                     & "AND im.status = 1 " _
                     & "AND im.id_tipomovimientoinventario in (12,15) " _
                     & "GROUP BY id_articulo " _
                     & "ORDER BY imd.ID_ARTICULO) as " & co & " ON " & co & ".id_articulo = imd.id_articulo"
                cont += 1
                ' After the first date co becomes "can2", so the aliases read can, can2, can3,
                ' can4 rather than can1.
                co = "can" & cont
            Next
            While cont <= 4
                QUERY = QUERY & " LEFT JOIN (SELECT NULL AS id_articulo, NULL AS cantidad) as " & co & " ON " & co & ".id_articulo = imd.id_articulo"
                cont += 1
                co = "can" & cont
            End While
            ' The SELECT reads aliases can through can4; any of them not built from a date is joined
            ' as an empty table so MySQL accepts this query. Any failure lands in the Catch below. Joins
            ' past can4 are built but not read. promedio divides by the number of dates; for
            ' example, a total of 37 over 4 dates gives round(9.25) = 9. The columns feed Rows.Add
            ' by position 0 to 14, so their order must not change.
            query_historial_sql = "SELECT im.id_sucursal, imd.id_articulo, a.nombre, ifnull(can.cantidad, 0) as 'cantidad1', ifnull(can2.cantidad, 0) as 'cantidad2', ifnull(can3.cantidad, 0) as 'cantidad3', ifnull(can4.cantidad, 0) as 'cantidad4', sum(imd.cantidad) AS 'cantidadtotal', round((sum(imd.cantidad) / " & dtt.Rows.Count & "), 0) as promedio, '20' as Porcentaje, ifnull(ar.rango, 1) as rango, ifnull(i.existencia,0) AS existencia,0 as aumento, concat(ifnull(u.unidad,'PIEZA'),' ',ifnull(ar.rango, '')) as unidad,0 as aumento1 FROM inventariomovimiento im INNER JOIN inventariomovimientodetalle imd ON im.id_inventariomovimiento = imd.id_inventariomovimiento INNER JOIN articulo a ON imd.id_articulo = a.id_articulo  INNER JOIN linea l ON a.id_linea = l.id_linea  INNER JOIN area are ON l.id_area = are.id_area LEFT JOIN articulorango ar ON a.id_articulo = ar.id_articulo LEFT JOIN unidad u ON ar.id_unidad = u.id_unidad " & QUERY & " LEFT JOIN  inventario i ON i.id_articulo = imd.id_articulo WHERE DATE(im.fechaalta) in (" + FechasP + ")  AND are.id_sucursalproveedor = " & SucursalProveedor & " AND a.status = 1  AND im.status = 1  AND im.id_tipomovimientoinventario in (12,15) GROUP BY id_articulo ORDER BY imd.ID_ARTICULO;"
            ' Every row of the result is one article. The columns are shop id, article, name, the
            ' four per-date amounts, total, promedio, Porcentaje, rango, existencia, aumento, unit
            ' text and aumento1.
            Dim rs3 As MySqlDataReader = cnx.consulta(query_historial_sql)
            Try
            If rs3.HasRows Then
                While rs3.Read
                    ' dtEspecial is scanned for an entry whose column 0 equals this article. Only
                    ' the first match counts, and rows with a null id are skipped.
                    For Each drr As DataRow In dtEspecial.Rows
                        If drr(0) IsNot DBNull.Value Then
                            If rs3.GetValue(1) = drr(0) Then
                                ' This matches the other Add except at position 11: existencia
                                ' comes from column 4 of the dtEspecial entry instead of the
                                ' inventario stock from the query.
                                DatagridPedidosEspecial.Rows.Add(rs3.GetValue(0), rs3.GetValue(1), rs3.GetValue(2), rs3.GetValue(3), rs3.GetValue(4), rs3.GetValue(5), rs3.GetValue(6), rs3.GetValue(7), rs3.GetValue(8), rs3.GetValue(9), rs3.GetValue(10), drr(4), rs3.GetValue(12), rs3.GetValue(13), rs3.GetValue(14))
                                agrego = True
                                Exit For
                            End If
                        End If
                    Next
                    ' agrego is cleared after each article so the next reader row starts
                    ' unmatched. Without this, one match would stop every later article from being
                    ' added through the default path.
                    If agrego Then
                        agrego = False
                    Else
                        DatagridPedidosEspecial.Rows.Add(rs3.GetValue(0), rs3.GetValue(1), rs3.GetValue(2), rs3.GetValue(3), rs3.GetValue(4), rs3.GetValue(5), rs3.GetValue(6), rs3.GetValue(7), rs3.GetValue(8), rs3.GetValue(9), rs3.GetValue(10), rs3.GetValue(11), rs3.GetValue(12), rs3.GetValue(13), rs3.GetValue(14))

                    End If

                End While
            End If
            Finally
                rs3.Close()
                ' The connection is released here whether or not the history query returned rows.
                cnx.Desconecta()
            End Try

            ' In this branch only articles listed in aumentopedido_detalle get a computed order.
            ' The others keep the 0 that the query gave for aumento and aumento1.
            If idFestivo <> "" Then
                Dim rs2 As MySqlDataReader = cnx.consulta("SELECT id_festivo,id_articulo,tipoaumento,aumento FROM aumentopedido_detalle WHERE id_festivo = " & idFestivo & " AND status = 1 ORDER BY id_articulo")
                If rs2.HasRows Then
                    While rs2.Read

                        ' A percentage rule raises the average by that share. For promedio 9 and
                        ' aumento 40: 9 * 40 / 100 = 3.6, plus 9 = 12.6, ceiling 13.
                        If rs2.GetValue(2) = TipoAumento.Porcentaje Then
                            For i As Integer = 0 To DatagridPedidosEspecial.RowCount - 1
                                ' The search stops at the first grid row with this article, so a
                                ' detail row affects one grid row at most.
                                If DatagridPedidosEspecial.Rows(i).Cells.Item("id_articulo").Value = rs2.GetValue(1) Then
                                    DatagridPedidosEspecial.Rows(i).Cells("aumento").Value = Math.Ceiling(((DatagridPedidosEspecial.Rows(i).Cells("promedio").Value * rs2.GetValue(3)) / 100) + DatagridPedidosEspecial.Rows(i).Cells("promedio").Value)
                                    ' Column 8 keeps this raised demand in units, as in CargaPedido, for the
                                    ' pass below that weighs it against the stock left by the regular order.
                                    DatagridPedidosEspecial.Rows(i).Cells(8).Value = DatagridPedidosEspecial.Rows(i).Cells("aumento").Value
                                    DatagridPedidosEspecial.Rows(i).Cells("aumento1").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(i).Cells("aumento").Value / DatagridPedidosEspecial.Rows(i).Cells("rango").Value)
                                    ' A null or negative stock counts as 0, so it can only lower
                                    ' the order and never raise it.
                                    If DatagridPedidosEspecial.Rows(i).Cells("existencia").Value Is DBNull.Value Or DatagridPedidosEspecial.Rows(i).Cells("existencia").Value < 0 Then DatagridPedidosEspecial.Rows(i).Cells("existencia").Value = 0
                                    ' When stock strictly exceeds the raised demand, nothing is
                                    ' ordered. When they are equal, the Else branch runs and gives
                                    ' 0 packages.
                                    If DatagridPedidosEspecial.Rows(i).Cells("existencia").Value > DatagridPedidosEspecial.Rows(i).Cells("aumento").Value Then
                                        DatagridPedidosEspecial.Rows(i).Cells("aumento").Value = 0
                                        DatagridPedidosEspecial.Rows(i).Cells("aumento1").Value = 0
                                    Else
                                        ' The shortfall is rounded up to whole packages. aumento1
                                        ' ends as units and aumento as package count. For demand
                                        ' 13, stock 4 and rango 6: 13 - 4 = 9, ceiling(9 / 6) = 2,
                                        ' so aumento1 = 12 and aumento = 2.
                                        DatagridPedidosEspecial.Rows(i).Cells("aumento").Value = DatagridPedidosEspecial.Rows(i).Cells("aumento").Value - DatagridPedidosEspecial.Rows(i).Cells("existencia").Value
                                        DatagridPedidosEspecial.Rows(i).Cells("aumento1").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(i).Cells("aumento").Value / DatagridPedidosEspecial.Rows(i).Cells("rango").Value)
                                        DatagridPedidosEspecial.Rows(i).Cells("aumento1").Value = DatagridPedidosEspecial.Rows(i).Cells("aumento1").Value * DatagridPedidosEspecial.Rows(i).Cells("rango").Value
                                        DatagridPedidosEspecial.Rows(i).Cells("aumento").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(i).Cells("aumento").Value / DatagridPedidosEspecial.Rows(i).Cells("rango").Value)
                                    End If

                                    Exit For
                                End If
                            Next
                        Else
                            For i As Integer = 0 To DatagridPedidosEspecial.RowCount - 1
                                If DatagridPedidosEspecial.Rows(i).Cells.Item("id_articulo").Value = rs2.GetValue(1) Then
                                    ' Any other tipoaumento adds a fixed number of units. For
                                    ' promedio 9 and aumento 5 the demand is ceiling(14) = 14,
                                    ' after which the same stock netting and package rounding
                                    ' follow.
                                    DatagridPedidosEspecial.Rows(i).Cells("aumento").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(i).Cells("promedio").Value + rs2.GetValue(3))
                                    DatagridPedidosEspecial.Rows(i).Cells(8).Value = DatagridPedidosEspecial.Rows(i).Cells("aumento").Value
                                    DatagridPedidosEspecial.Rows(i).Cells("aumento1").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(i).Cells("aumento").Value / DatagridPedidosEspecial.Rows(i).Cells("rango").Value)
                                    If DatagridPedidosEspecial.Rows(i).Cells("existencia").Value Is DBNull.Value Or DatagridPedidosEspecial.Rows(i).Cells("existencia").Value < 0 Then DatagridPedidosEspecial.Rows(i).Cells("existencia").Value = 0
                                    If DatagridPedidosEspecial.Rows(i).Cells("existencia").Value > DatagridPedidosEspecial.Rows(i).Cells("aumento").Value Then
                                        DatagridPedidosEspecial.Rows(i).Cells("aumento").Value = 0
                                        DatagridPedidosEspecial.Rows(i).Cells("aumento1").Value = 0
                                    Else
                                        DatagridPedidosEspecial.Rows(i).Cells("aumento").Value = DatagridPedidosEspecial.Rows(i).Cells("aumento").Value - DatagridPedidosEspecial.Rows(i).Cells("existencia").Value
                                        DatagridPedidosEspecial.Rows(i).Cells("aumento1").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(i).Cells("aumento").Value / DatagridPedidosEspecial.Rows(i).Cells("rango").Value)
                                        DatagridPedidosEspecial.Rows(i).Cells("aumento1").Value = DatagridPedidosEspecial.Rows(i).Cells("aumento1").Value * DatagridPedidosEspecial.Rows(i).Cells("rango").Value
                                        DatagridPedidosEspecial.Rows(i).Cells("aumento").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(i).Cells("aumento").Value / DatagridPedidosEspecial.Rows(i).Cells("rango").Value)
                                    End If

                                    Exit For
                                End If
                            Next
                        End If

                    End While
                    rs2.Close()
                    cnx.Desconecta()
                End If
                rs2.Close()
                cnx.Desconecta()
            Else
                ' With no aumentopedido entry for tomorrow, every row gets a 40 percent raise. For
                ' promedio 10: 10 * 40 / 100 = 4, plus 10 = 14.
                For i As Integer = 0 To DatagridPedidosEspecial.RowCount - 1
                    DatagridPedidosEspecial.Rows(i).Cells("aumento").Value = Math.Ceiling(((DatagridPedidosEspecial.Rows(i).Cells("promedio").Value * 40) / 100) + DatagridPedidosEspecial.Rows(i).Cells("promedio").Value)
                    DatagridPedidosEspecial.Rows(i).Cells(8).Value = DatagridPedidosEspecial.Rows(i).Cells("aumento").Value
                    ' With rango 1, the default when articulorango has no row, aumento1 and
                    ' aumento both end as plain units.
                    DatagridPedidosEspecial.Rows(i).Cells("aumento1").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(i).Cells("aumento").Value / DatagridPedidosEspecial.Rows(i).Cells("rango").Value)
                    If DatagridPedidosEspecial.Rows(i).Cells("existencia").Value Is DBNull.Value Or DatagridPedidosEspecial.Rows(i).Cells("existencia").Value < 0 Then DatagridPedidosEspecial.Rows(i).Cells("existencia").Value = 0
                    If DatagridPedidosEspecial.Rows(i).Cells("existencia").Value > DatagridPedidosEspecial.Rows(i).Cells("aumento").Value Then
                        DatagridPedidosEspecial.Rows(i).Cells("aumento").Value = 0
                        DatagridPedidosEspecial.Rows(i).Cells("aumento1").Value = 0
                    Else
                        DatagridPedidosEspecial.Rows(i).Cells("aumento").Value = DatagridPedidosEspecial.Rows(i).Cells("aumento").Value - DatagridPedidosEspecial.Rows(i).Cells("existencia").Value
                        DatagridPedidosEspecial.Rows(i).Cells("aumento1").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(i).Cells("aumento").Value / DatagridPedidosEspecial.Rows(i).Cells("rango").Value)
                        DatagridPedidosEspecial.Rows(i).Cells("aumento1").Value = DatagridPedidosEspecial.Rows(i).Cells("aumento1").Value * DatagridPedidosEspecial.Rows(i).Cells("rango").Value
                        DatagridPedidosEspecial.Rows(i).Cells("aumento").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(i).Cells("aumento").Value / DatagridPedidosEspecial.Rows(i).Cells("rango").Value)
                    End If

                Next
            End If
        Catch ex As Exception
            ' The message is logged under the PedidoAutomaticoEspecial tag and the method goes on
            ' to the final pass.
            cnx.Log(ex.Message, "", "PedidoAutomaticoEspecial")
        End Try

        Try
            ' Each special row is looked up in DatagridPedidos by id_articulo, and only the first
            ' match is used. Special rows with no match there keep the values computed above.
            For i As Integer = 0 To DatagridPedidosEspecial.RowCount - 1
                For c As Integer = 0 To DatagridPedidos.RowCount - 1
                    If DatagridPedidosEspecial.Rows(i).Cells("id_articulo").Value = DatagridPedidos.Rows(c).Cells("id_articulo").Value Then
                        ' An empty aumento is treated as "0" so the addition below is done on a
                        ' number.
                        If CStr(DatagridPedidos.Rows(c).Cells("aumento").Value) = "" Then
                            DatagridPedidos.Rows(c).Cells("aumento").Value = "0"
                        End If
                        ' The regular row's stock becomes existencia + aumento - promedio. For
                        ' existencia 5, aumento 10 and promedio 8 it becomes 7. This value is
                        ' written back into DatagridPedidos, so calling the method again subtracts
                        ' again.
                        DatagridPedidos.Rows(c).Cells("existencia").Value = DatagridPedidos.Rows(c).Cells("existencia").Value + DatagridPedidos.Rows(c).Cells("aumento").Value
                        DatagridPedidos.Rows(c).Cells("existencia").Value = DatagridPedidos.Rows(c).Cells("existencia").Value - DatagridPedidos.Rows(c).Cells("promedio").Value
                        ' The special order now works from the stock left after the regular order
                        ' instead of the stock set above, and negative results are clamped to 0 on
                        ' the next line.
                        DatagridPedidosEspecial.Rows(i).Cells("existencia").Value = DatagridPedidos.Rows(c).Cells("existencia").Value
                        If DatagridPedidosEspecial.Rows(i).Cells("existencia").Value Is DBNull.Value Or DatagridPedidosEspecial.Rows(i).Cells("existencia").Value < 0 Then DatagridPedidosEspecial.Rows(i).Cells("existencia").Value = 0
                        ' aumento is set back to the raised demand in units kept in column 8, and
                        ' the stock comparison and package rounding are repeated on the new stock.
                        DatagridPedidosEspecial.Rows(i).Cells("aumento").Value = DatagridPedidosEspecial.Rows(i).Cells(8).Value
                        ' Worked through with the stock of 7 above, a column 8 demand of 13 and
                        ' rango 6: 13 - 7 = 6, so aumento1 = 6 and aumento = 1.
                        If DatagridPedidosEspecial.Rows(i).Cells("existencia").Value > DatagridPedidosEspecial.Rows(i).Cells("aumento").Value Then
                            DatagridPedidosEspecial.Rows(i).Cells("aumento").Value = 0
                            DatagridPedidosEspecial.Rows(i).Cells("aumento1").Value = 0
                        Else
                            DatagridPedidosEspecial.Rows(i).Cells("aumento").Value = DatagridPedidosEspecial.Rows(i).Cells("aumento").Value - DatagridPedidosEspecial.Rows(i).Cells("existencia").Value
                            DatagridPedidosEspecial.Rows(i).Cells("aumento1").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(i).Cells("aumento").Value / DatagridPedidosEspecial.Rows(i).Cells("rango").Value)
                            DatagridPedidosEspecial.Rows(i).Cells("aumento1").Value = DatagridPedidosEspecial.Rows(i).Cells("aumento1").Value * DatagridPedidosEspecial.Rows(i).Cells("rango").Value
                            DatagridPedidosEspecial.Rows(i).Cells("aumento").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(i).Cells("aumento").Value / DatagridPedidosEspecial.Rows(i).Cells("rango").Value)
                        End If


                        Exit For
                    End If
                Next
            Next
        Catch ex As Exception
            ' Failures in this pass are logged under the same tag. Rows already updated keep their
            ' new values.
            cnx.Log(ex.Message, "", "PedidoAutomaticoEspecial")
        End Try
    End Sub

End Class
