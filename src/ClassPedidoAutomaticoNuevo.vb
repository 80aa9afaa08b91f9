' Builds automatic order quantities per article from the inventory movements of types 12 and 15 on
' the last few dates that share the order date's weekday. It loads them into DatagridPedidos or,
' when dtEspecial already holds rows, into DatagridPedidosEspecial. Each article's daily average
' is raised by 40 percent, plus any active aumentopedido increase, then reduced by stock, rounded
' up to whole multiples of rango and held against its automatic minimum. Calls with especial set
' record a row per article in dtEspecial; the next call reads those rows as projected stock, then
' clears them. ListaIdentificadores turns a configured article list into numbers for one query.
Partial Public Class ClassPedidoAutomaticoNuevo

    ''' <summary>
    ''' FechaPedido is the order date as text and goes into MySQL date comparisons. especial makes
    ''' each calculated article append a row to dtEspecial. Every exception in the body is caught
    ''' and logged at the end, so the caller never sees an error, and the grid keeps whatever rows
    ''' were added before the failure.
    ''' </summary>
    Private Sub CargaPedido(ByVal FechaPedido As String, ByVal especial As Boolean)
        ' Holds the quantity computed for each extra article row, outside the movement query, just
        ' before that row is added to the grid.
        Dim extraer As Double

        Dim idFestivo As String
        Dim ds As MySql.Data.MySqlClient.MySqlDataReader
        ' Cont and Orden name the per-date joins. The first date gets alias can, and each later
        ' date gets can2, can3 and so on, which are the aliases the main select reads. Further
        ' down, Cont is reused as a grid row index.
        Dim Cont As Integer = 1
        Dim Orden As String = "can"
        ' Shortfall against minimo, or against the computed order, worked out inside the minimum
        ' rules before it is written to aumento1.
        Dim faltante As Double
        ' Set when a reader row matches a dtEspecial row. It must go back to False after each
        ' match because the same variable serves every reader row; later it holds the result of
        ' each grid lookup.
        Dim Encontrado As Boolean


        ' Collects one LEFT JOIN subquery per past date. Each subquery sums that date's quantity
        ' per article and is joined on the article of the main query.
        Dim FechaAnterior As String = ""
        ' One row per past date; its row count is also the divisor of promedio in the main select.
        Dim dtfechasp As New DataTable
        Dim cons As String
        ' Comma separated list of the past dates, each in single quotes, for the IN filter of the
        ' main select.
        Dim FechasP As String = ""
        Dim Rs As MySql.Data.MySqlClient.MySqlDataReader = Nothing
        Dim comis As String
        ' The value is read as text and parsed later by ListaIdentificadores into the article id
        ' list queried in the SucursalProveedor 17 branches. It is read on every call, even when
        ' those branches do not run.
        comis = cnx.DevolverCAMPO("ClassPedidoAutomatico", "Select valor From configuracionesauditoria where configuracion like '%ARTICULOS SABORES DE MEXICO%'")
        Dim dt_Comis As DataTable

        ' The date is escaped with MySqlHelper.EscapeString because it is placed between quotes in
        ' several query strings below.
        Dim FechaPedidoSql As String = MySql.Data.MySqlClient.MySqlHelper.EscapeString(FechaPedido)
        ' Empty text means no matching aumentopedido entry; then every article gets only the 40
        ' percent rule. Only entries with status 1, area equal to SucursalProveedor and fecha_fin
        ' on or after the order date are looked up.
        idFestivo = cnx.DevolverCAMPO("", "SELECT id_festivo FROM aumentopedido WHERE fecha_fin >= '" & FechaPedidoSql & "' AND id_area = " & SucursalProveedor & " AND status = 1")
        ' The DIAS_PEDIDO setting is the number of past same-weekday dates to read, and it is used
        ' as the LIMIT of the date query.
        Dim NoDias = cnx.DevolverCAMPO("", "select valor from configuracionesauditoria where configuracion='DIAS_PEDIDO' limit 1;")
        ' dtEspecial is emptied when SucursalProveedor differs from the one seen on the previous
        ' call. This keeps rows recorded for one supplier branch from becoming projected stock for
        ' another; id_sucursaltmp keeps the branch for the next comparison.
        If id_sucursaltmp <> SucursalProveedor Then
            dtEspecial.Rows.Clear()
            id_sucursaltmp = SucursalProveedor
        End If

        ' A missing setting falls back to one date, so the average is that single day's quantity.
        If NoDias.Length = 0 Then
            NoDias = "1"
        End If
       
        ' Branch 17 sets the text COMISARIATO and any other branch sets ALMACEN.
        If SucursalProveedor = 17 Then
            mensajeSucursal = "COMISARIATO"
        Else
            mensajeSucursal = "ALMACEN"
        End If

        Try
            ' The five digit tables t0 to t4 yield every offset from 0 to 99999, added as days to
            ' 1900-01-01. Only dates before the order date with the same weekday are kept, newest
            ' first, up to NoDias of them. For example, a Wednesday order with NoDias 4 gives the
            ' four preceding Wednesdays. A non-numeric setting makes Integer.Parse throw, and the
            ' outer Catch logs it.
            dtfechasp = cnx.DataTable("select fechas from (select adddate('1900-01-01',t4.i*10000 + t3.i*1000 + t2.i*100 + t1.i*10 + t0.i) fechas from (select 0 i union select 1 union select 2 union select 3 union select 4 union select 5 union select 6 union select 7 union select 8 union select 9) t0, (select 0 i union select 1 union select 2 union select 3 union select 4 union select 5 union select 6 union select 7 union select 8 union select 9) t1, (select 0 i union select 1 union select 2 union select 3 union select 4 union select 5 union select 6 union select 7 union select 8 union select 9) t2, (select 0 i union select 1 union select 2 union select 3 union select 4 union select 5 union select 6 union select 7 union select 8 union select 9) t3, (select 0 i union select 1 union select 2 union select 3 union select 4 union select 5 union select 6 union select 7 union select 8 union select 9) t4) v where fechas <  '" & FechaPedidoSql & "' and dayofweek(fechas) = dayofweek('" & FechaPedidoSql & "') order by fechas desc limit " & Integer.Parse(NoDias) & ";")

            ' Each past date adds one quoted entry to the IN list and one joined subquery named
            ' after the current alias.
            For Each RowAux As DataRow In dtfechasp.Rows
                If FechasP.Length > 0 Then
                    FechasP &= ","
                End If

                ' Entries are separated by commas only after the first one, so two dates give the
                ' text 'd1','d2' with no leading comma.
                FechasP &= "'" & RowAux.Item(0) & "'"
                ' The subquery keeps only movements with status 1, types 12 and 15, and the global
                ' IDSucursal on that exact day. Grouping by article gives one quantity per
                ' article, so the LEFT JOIN cannot multiply the main query's rows.
                FechaAnterior &= " LEFT JOIN (SELECT im.id_sucursal, imd.id_articulo, a.nombre, sum(imd.cantidad) AS cantidad FROM " & _
                    "inventariomovimiento im INNER JOIN inventariomovimientodetalle imd ON im.id_inventariomovimiento = imd.id_inventariomovimiento " &
                    "INNER JOIN articulo a ON a.id_articulo = imd.id_articulo " &
                    " WHERE DATE(im.fechaalta) = " & "'" & RowAux.Item("fechas") & "'" & "AND im.status = 1 AND im.id_tipomovimientoinventario in (12,15) " &
                    "AND im.id_sucursal = " & ModuloVariablesGlobales.IDSucursal & " " &
                    "GROUP BY id_articulo ORDER BY imd.ID_ARTICULO) as " & Orden & " ON " & Orden & ".id_articulo = imd.id_articulo"
                ' The counter moves on before the alias is rebuilt, so the second date is joined
                ' as can2, matching the cantidad2 column of the select.
                Cont += 1
                Orden = "can" & Cont
            Next
            ' Pads up to four date aliases with one-row tables of NULLs, because the select names
            ' can through can4. With NoDias 2, the dates build can and can2, Cont reaches 3, and
            ' this loop adds can3 and can4, whose ifnull columns then read 0.
            While Cont <= 4
                FechaAnterior &= " LEFT JOIN (SELECT NULL AS id_articulo, NULL AS cantidad) as " & Orden & " ON " & Orden & ".id_articulo = imd.id_articulo"
                Cont += 1
                Orden = "can" & Cont
            End While

            ' Rows are added to the grids by position, so the column order of this select is the
            ' column order of the grid. The select reads can through can4; any of them not built
            ' from a date is joined above as an empty table, so MySQL accepts fewer than four
            ' dates. Only movement types 12 and 15 count, and articles 19 and 987 are always left
            ' out. promedio divides the total by the number of dates and rounds to four decimals;
            ' for example, 10, 12, 8 and 10 give cantidadtotal 40 and promedio 10. aumento and
            ' aumento1 start as empty text, and Minimo and Maximo are 0 when not set. unidad is
            ' the unit name, or PIEZA, joined to rango; a unit PIEZA with rango 6 gives "PIEZA 6",
            ' and without an articulorango row it is PIEZA followed by a space.
            cons = "SELECT im.id_sucursal, imd.id_articulo, a.nombre, ifnull(can.cantidad, 0) as 'cantidad1', ifnull(can2.cantidad, 0) as 'cantidad2', ifnull(can3.cantidad, 0) as 'cantidad3', ifnull(can4.cantidad, 0) as 'cantidad4', " &
                "sum(imd.cantidad) AS 'cantidadtotal', round((sum(imd.cantidad) / " & dtfechasp.Rows.Count & "), 4) as promedio, '20' as Porcentaje, ifnull(ar.rango, 1) as rango, " &
                "ifnull(i.existencia,0) AS existencia, '' as aumento, concat(ifnull(u.unidad,'PIEZA'),' ',ifnull(ar.rango, '')) as unidad, '' as aumento1, ifnull(i.minimo_automatico, 0) as Minimo, " &
                "ifnull(i.maximo_automatico, 0) as Maximo FROM inventariomovimiento im " &
                            "INNER JOIN inventariomovimientodetalle imd " & _
                                "ON im.id_inventariomovimiento = imd.id_inventariomovimiento " & _
                            "INNER JOIN articulo a ON imd.id_articulo = a.id_articulo " & _
                            "INNER JOIN linea l ON a.id_linea = l.id_linea " & _
                            "INNER JOIN area are ON l.id_area = are.id_area " & _
                            "LEFT JOIN articulorango ar ON a.id_articulo = ar.id_articulo " & _
                            "LEFT JOIN unidad u ON ar.id_unidad = u.id_unidad " & FechaAnterior & " LEFT JOIN inventario i ON i.id_articulo = imd.id_articulo " & _
                                "WHERE DATE(im.fechaalta) in (" & FechasP & ") AND are.id_sucursalproveedor = " & SucursalProveedor & " AND a.status = 1 " & _
                                "AND im.status = 1 AND im.id_sucursal = " & ModuloVariablesGlobales.IDSucursal & " " & "AND imd.id_articulo not in (19,987) " & _
                                "AND im.id_tipomovimientoinventario in (12,15) GROUP BY id_articulo " & _
                                "ORDER BY imd.ID_ARTICULO;"

            ' The reader stays open while rows are copied into a grid and is closed right after;
            ' the Finally block closes it if an exception left it open.
            Rs = cnx.consulta(cons)
            ' In this method dtEspecial gets rows only from the especial recordings below. A
            ' non-empty table therefore means an earlier call has already calculated the regular
            ' order, and this call builds the special grid from it.
            If dtEspecial.Rows.Count > 0 Then
                If Rs.HasRows Then
                    While Rs.Read
                        ' Each result row is checked against every recorded article. A row with a
                        ' null article id in dtEspecial is skipped rather than compared.
                        For Each Rw As DataRow In dtEspecial.Rows
                            If Rw(0) IsNot DBNull.Value Then
                                ' Column 1 of the reader is the article id, and column 0 of
                                ' dtEspecial holds the article id recorded by the regular
                                ' calculation.
                                If Rs.GetValue(1) = Rw(0) Then
                                    ' Same row as the reader except the existencia position, which
                                    ' takes Rw(4), the projected stock recorded earlier as
                                    ' aumento1 plus existencia minus column 8. For example, 12
                                    ' units ordered, 5 in stock and a raised demand of 14 give 3.
                                    DatagridPedidosEspecial.Rows.Add(Rs.GetValue(0), Rs.GetValue(1), Rs.GetValue(2), Rs.GetValue(3), Rs.GetValue(4), Rs.GetValue(5),
                                             Rs.GetValue(6), Rs.GetValue(7), Rs.GetValue(8), Rs.GetValue(9), Rs.GetValue(10), Rw(4), Rs.GetValue(12),
                                             Rs.GetValue(13), Rs.GetValue(14), Rs.GetValue(15), Rs.GetValue(16))
                                    ' The match ends the search, so a duplicated article in
                                    ' dtEspecial only supplies its first recorded row.
                                    Encontrado = True
                                    Exit For
                                End If
                            End If
                        Next
                        ' Resets the flag for the next reader row; without this, every later
                        ' article would be treated as matched and skip the plain add below.
                        If Encontrado Then
                            Encontrado = False
                        Else
                            ' Articles with no recorded row keep the stock read from inventario.
                            DatagridPedidosEspecial.Rows.Add(Rs.GetValue(0), Rs.GetValue(1), Rs.GetValue(2), Rs.GetValue(3), Rs.GetValue(4), Rs.GetValue(5),
                                             Rs.GetValue(6), Rs.GetValue(7), Rs.GetValue(8), Rs.GetValue(9), Rs.GetValue(10), Rs.GetValue(11), Rs.GetValue(12),
                                             Rs.GetValue(13), Rs.GetValue(14), Rs.GetValue(15), Rs.GetValue(16))
                        End If
                    End While
                End If
                ' The connection is closed before the aumentopedido query opens a new reader.
                Rs.Close()
                cnx.Desconecta()
                ' The recorded rows have been consumed; clearing them here lets the special
                ' calculations below refill the table when especial is set.
                dtEspecial.Rows.Clear()
                If idFestivo <> "" Then
                    ' Detail rows of the active entry, ordered by article. Long.Parse makes a
                    ' non-numeric id throw, and the outer Catch logs it.
                    ds = cnx.consulta("SELECT id_festivo,id_articulo,tipoaumento,aumento FROM aumentopedido_detalle WHERE id_festivo = " & Long.Parse(idFestivo) & " AND status = 1 ORDER BY id_articulo")
                    If ds.HasRows Then
                        While ds.Read
                            ' Columns are id_festivo, id_articulo, tipoaumento and aumento.
                            ' tipoaumento picks between a percentage increase and a fixed amount
                            ' added to the raised demand.
                            If ds.GetValue(2) = TipoAumento.Porcentaje Then
                                ' Searches the special grid for the detail's article; the Exit For
                                ' at the end of the match stops at the first row found.
                                For Cont = 0 To DatagridPedidosEspecial.RowCount - 1
                                    If DatagridPedidosEspecial.Rows(Cont).Cells("id_articulo").Value = ds.GetValue(1) Then
                                        If DatagridPedidosEspecial.Rows(Cont).Cells("id_articulo").Value = 255 And ds.GetValue(1) = 255 Then
                                            extraer = DatagridPedidosEspecial.Rows(Cont).Cells("id_articulo").Value
                                        End If
                                        ' First raise of 40 percent of the average, rounded up,
                                        ' added to the unrounded average. For example, promedio 10
                                        ' gives ceil(4) + 10 = 14, and promedio 7.5 gives ceil(3)
                                        ' + 7.5 = 10.5.
                                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Ceiling((DatagridPedidosEspecial.Rows(Cont).Cells("promedio").Value * 40) / 100) + DatagridPedidosEspecial.Rows(Cont).Cells("promedio").Value
                                        ' Applies the entry's percentage on top of the 40 percent
                                        ' raise. With 14 and 25 percent, ceil(3.5) = 4 gives 18; a
                                        ' 0 percent leaves 14, since the ceiling of 0 adds
                                        ' nothing.
                                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Ceiling((DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value * ds.GetValue(3)) / 100) + DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value
                                        ' Number of rango multiples needed for the raised demand,
                                        ' rounded up; 18 with rango 6 gives 3.
                                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)

                                        ' A null or negative stock counts as 0, so the comparisons
                                        ' and subtractions below get a non-negative number.
                                        If (DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value Is DBNull.Value) Or (DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value < 0) Then
                                            DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value = 0
                                        End If

                                        ' In this branch the order is zeroed whenever stock
                                        ' exceeds the raised demand, without also comparing stock
                                        ' with minimo as the other branches do.
                                        If DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value > DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value Then
                                            DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = 0
                                            DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = 0
                                        Else
                                            ' Subtracts stock from the demand, then turns it into
                                            ' whole multiples: aumento1 holds units and aumento
                                            ' the multiples count. With demand 18, stock 5 and
                                            ' rango 6: 13 units, ceil(13/6) = 3, aumento1 18 and
                                            ' aumento 3.
                                            DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value - DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value
                                            DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)
                                            DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value * DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value
                                            DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)


                                            ' When minimo is positive, the multiples count in
                                            ' aumento is pulled to minimo. A value below minimo
                                            ' gets the rounded-up difference added, and a value
                                            ' above it is set down to minimo; for example, 3 with
                                            ' minimo 5 becomes 5, and 7 becomes 5.
                                            If DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value < DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value And DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value > 0 Then
                                                faltante = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value - DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value)
                                                DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value + faltante
                                            Else
                                                ' The check is strictly greater, so an aumento
                                                ' already equal to minimo is left untouched.
                                                If DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value > DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value And DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value > 0 Then
                                                    DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value
                                                End If
                                            End If
                                        End If

                                        'ESTO ES DE LA PARTE DE REFLEJAR DEL MINIMO COMO PIEZAS ENTERAS
                                        If DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value <= DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value And DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value > 0 Then
                                            ' With stock on hand, orders the gap between stock and
                                            ' minimo in whole multiples. Stock 4, minimo 10 and
                                            ' rango 6 give faltante 6, aumento 1 and aumento1 6.
                                            If DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value > 0 Then
                                                faltante = Math.Abs(DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value - DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value)
                                                DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = faltante
                                                DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)
                                                DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value * DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value
                                            Else
                                                ' With no stock, aumento1 becomes minimo itself and
                                                ' aumento the multiples needed for it. Minimo 20
                                                ' with rango 6 gives aumento1 20 and aumento 4, so
                                                ' here aumento1 is not rounded to a multiple of
                                                ' rango.
                                                faltante = CType(DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value - DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value, Double)
                                                DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value + faltante
                                                DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)
                                            End If
                                        Else
                                            ' Only reached when minimo is 0 or less, or when the
                                            ' units ordered are above minimo; the equal case was
                                            ' taken by the test before.
                                            If DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value >= DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value And DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value > 0 Then
                                                ' When stock is between 0 and minimo, the order is
                                                ' replaced by the shortfall to minimo, rounded to
                                                ' four decimals before the multiples are taken.
                                                ' Since stock is below minimo here, the difference
                                                ' is positive and Math.Abs leaves it as it is.
                                                If (DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value > 0) And (DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value < DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value) Then
                                                    faltante = DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value - DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value
                                                    faltante = Math.Round(faltante, 4)
                                                    If faltante < 0 Then
                                                        faltante = Math.Abs(faltante)
                                                    End If
                                                    DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = faltante
                                                    DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)
                                                    DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value * DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value
                                                Else
                                                    ' Stock at or above minimo cancels the order.
                                                    ' Otherwise stock is 0 after the clamp, and the
                                                    ' order becomes minimo units with aumento =
                                                    ' ceil(minimo / rango).
                                                    If DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value >= DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value Then
                                                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = 0
                                                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = 0
                                                    Else
                                                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value
                                                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)


                                                    End If
                                                End If
                                            End If
                                        End If
                                        ' Stops after the first row of this article, so the next
                                        ' detail row starts a fresh search.
                                        Exit For
                                    End If
                                Next
                            Else
                                ' Fixed-amount entries use the same search and the same stock and
                                ' minimo steps as the percentage branch; only the raise is
                                ' different.
                                For Cont = 0 To DatagridPedidosEspecial.RowCount - 1
                                    If DatagridPedidosEspecial.Rows(Cont).Cells("id_articulo").Value = ds.GetValue(1) Then
                                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Ceiling((DatagridPedidosEspecial.Rows(Cont).Cells("promedio").Value * 40) / 100) + DatagridPedidosEspecial.Rows(Cont).Cells("promedio").Value
                                        If ds.GetValue(3) > 0 Then
                                            ' The fixed amount is added to the raised demand and
                                            ' the sum rounded up, so 14 plus 3.5 gives 18. Amounts
                                            ' of 0 or less leave the 40 percent raise alone.
                                            DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value + ds.GetValue(3))
                                        End If

                                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)

                                        If (DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value Is DBNull.Value) Or (DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value < 0) Then
                                            DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value = 0
                                        End If

                                        ' As in the percentage branch, stock above the raised
                                        ' demand zeroes the order without comparing it with
                                        ' minimo.
                                        If DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value > DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value Then
                                            DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = 0
                                            DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = 0
                                        Else
                                            ' Same unit and multiple conversion as the percentage
                                            ' branch: demand 18, stock 5, rango 6 gives aumento1
                                            ' 18 and aumento 3.
                                            DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value - DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value
                                            DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)
                                            DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value * DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value
                                            DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)


                                            ' With a positive minimo, the multiples count again
                                            ' ends at minimo, whether it was below or above it.
                                            If DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value < DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value And DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value > 0 Then
                                                faltante = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value - DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value)
                                                DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value + faltante
                                            Else
                                                If DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value > DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value And DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value > 0 Then
                                                    DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value
                                                End If
                                            End If
                                        End If
                                        'ESTO ES DE LA PARTE DE REFLEJAR DEL MINIMO COMO PIEZAS ENTERAS
                                        If DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value <= DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value And DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value > 0 Then
                                            If DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value > 0 Then
                                                faltante = Math.Abs(DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value - DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value)
                                                DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = faltante
                                                DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)
                                                DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value * DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value
                                            Else
                                                faltante = CType(DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value - DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value, Double)
                                                DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value + faltante
                                                DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)
                                            End If
                                        Else
                                            ' Here the units ordered are above a positive minimo;
                                            ' the stock between 0 and minimo decides whether the
                                            ' shortfall replaces them.
                                            If DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value >= DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value And DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value > 0 Then
                                                If (DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value > 0) And (DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value < DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value) Then
                                                    faltante = DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value - DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value
                                                    faltante = Math.Round(faltante, 4)
                                                    If faltante < 0 Then
                                                        faltante = Math.Abs(faltante)
                                                    End If
                                                    DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = faltante
                                                    DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)
                                                    DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value * DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value
                                                Else
                                                    If DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value >= DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value Then
                                                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = 0
                                                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = 0
                                                    Else
                                                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value
                                                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)


                                                    End If
                                                End If
                                            End If
                                        End If
                                        ' Stops at the first grid row with this article, like the
                                        ' percentage branch.
                                        Exit For
                                    End If
                                Next
                            End If
                        End While
                        ' Reader and connection are released once every detail row has been
                        ' applied.
                        ds.Close()
                        cnx.Desconecta()
                    End If
                    ' Also reached when the detail query returned no rows, so the reader is closed
                    ' on both paths.
                    ds.Close()
                    cnx.Desconecta()
                Else
                    ' With no active entry, every row of the special grid gets the plain 40
                    ' percent rule.
                    For Cont = 0 To DatagridPedidosEspecial.RowCount - 1
                        ' Column 8, which held promedio, is overwritten with the raised demand
                        ' right away, so the dtEspecial rows recorded in either branch below carry
                        ' the raised demand, not the average.
                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Ceiling((DatagridPedidosEspecial.Rows(Cont).Cells("promedio").Value * 40) / 100) + DatagridPedidosEspecial.Rows(Cont).Cells("promedio").Value
                        DatagridPedidosEspecial.Rows(Cont).Cells(8).Value = DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value
                        'Realmente estoy actualiznado las cajas aquí
                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)
                        If (DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value Is DBNull.Value) Or (DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value < 0) Then
                            DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value = 0
                        End If

                        ' The order is zeroed only when stock exceeds both the raised demand and
                        ' minimo. Stock 16 against demand 14 and minimo 20 is not zeroed and goes
                        ' on to the recalculation.
                        If DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value > DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value And DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value > DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value Then
                            DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = 0
                            DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = 0
                            If especial Then
                                ' A dtEspecial row holds the article, column 8, existencia,
                                ' aumento1 and the projected stock aumento1 + existencia minus
                                ' column 8. In this zeroed branch, stock 30 and demand 14 record 0
                                ' + 30 - 14 = 16.
                                dtEspecial.Rows.Add(DatagridPedidosEspecial.Rows(Cont).Cells(1).Value, DatagridPedidosEspecial.Rows(Cont).Cells(8).Value,
                                                    DatagridPedidosEspecial.Rows(Cont).Cells(11).Value, DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value,
                                                    DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value + DatagridPedidosEspecial.Rows(Cont).Cells(11).Value -
                                                    DatagridPedidosEspecial.Rows(Cont).Cells(8).Value)
                            End If
                        Else

                            ' Column 8 keeps the raised demand in units before aumento is turned
                            ' into a shortfall and then a multiples count.
                            DatagridPedidosEspecial.Rows(Cont).Cells(8).Value = DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value
                            ' Math.Abs is needed because stock may exceed the demand here when it
                            ' is not above minimo. With demand 14 and stock 16, the shortfall is
                            ' 2, which becomes one multiple of rango.
                            DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Abs(DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value - DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value)
                            ' aumento1 becomes the units rounded up to a multiple of rango, and
                            ' aumento the count of multiples. With 9 units and rango 6, that gives
                            ' 12 and 2.
                            DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)
                            DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value * DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value
                            DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)

                            ' Minimum rules on the units just computed: a positive minimo not
                            ' exceeded by the order is filled either from the stock gap or, with
                            ' no stock, by ordering minimo itself.
                            If DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value <= DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value And DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value > 0 Then
                                ' With stock 16, minimo 20 and rango 6, faltante is 4, aumento
                                ' becomes 1 and aumento1 6.
                                If DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value > 0 Then
                                    'aqui se esta bajo el mínimo de las cajas
                                    'ahora ver si existe en el inventario

                                    faltante = Math.Abs(CType(DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value - DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value, Double))
                                    DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = faltante
                                    DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)
                                    DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value * DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value
                                Else
                                    ' With no stock, aumento1 ends equal to minimo, so minimo 20
                                    ' with rango 6 gives aumento1 20 and aumento 4.
                                    faltante = CType(DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value - DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value, Double)
                                    DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value + faltante
                                    DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)
                                End If
                            Else
                                ' Orders above a positive minimo are cut back to the shortfall
                                ' when some stock remains below minimo.
                                If DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value >= DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value And DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value > 0 Then
                                    ' For example, minimo 10 and stock 4 give faltante 6 and, with
                                    ' rango 6, one multiple of 6 units.
                                    If (DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value > 0) And (DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value < DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value) Then
                                        faltante = DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value - DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value
                                        faltante = Math.Round(faltante, 4)
                                        If faltante < 0 Then
                                            faltante = Math.Abs(faltante)
                                        End If
                                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = faltante
                                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)
                                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value * DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value
                                    Else
                                        ' When stock already covers minimo, nothing is ordered.
                                        ' Otherwise stock is 0 and the order is minimo units.
                                        If DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value >= DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value Then
                                            DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = 0
                                            DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = 0
                                        Else
                                            DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value
                                            DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)
                                        End If
                                    End If
                                End If
                            End If
                            ' Records the non-zero result with column 8 holding the raised demand.
                            ' For example, aumento1 12, stock 5 and demand 14 give projected stock
                            ' 3.
                            If especial Then
                                dtEspecial.Rows.Add(DatagridPedidosEspecial.Rows(Cont).Cells(1).Value, DatagridPedidosEspecial.Rows(Cont).Cells(8).Value,
                                                    DatagridPedidosEspecial.Rows(Cont).Cells(11).Value, DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value,
                                                    DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value + DatagridPedidosEspecial.Rows(Cont).Cells(11).Value -
                                                    DatagridPedidosEspecial.Rows(Cont).Cells(8).Value)
                            End If

                        End If
                    Next
                    ' Brings stock from the regular grid into the special grid and repeats the
                    ' zero, unit and minimum steps on it. Errors here are logged apart, so a
                    ' failure leaves the rows already reconciled and the rest as calculated above.
                    Try
                        For Cont = 0 To DatagridPedidosEspecial.RowCount - 1
                            For Cont2 = 0 To DatagridPedidos.RowCount - 1
                                ' Every special row is compared with every regular row until the
                                ' first article match, which the Exit For below ends.
                                If DatagridPedidosEspecial.Rows(Cont).Cells("id_articulo").Value = DatagridPedidos.Rows(Cont2).Cells("id_articulo").Value Then
                                    ' A regular row whose calculation never ran still holds the
                                    ' empty aumento text from the select. It is set to "0" so the
                                    ' sum below works on a number.
                                    If CType(DatagridPedidos.Rows(Cont2).Cells("aumento").Value, String) = "" Then
                                        DatagridPedidos.Rows(Cont2).Cells("aumento").Value = "0"
                                    End If
                                    ' The regular row's existencia is replaced by existencia plus
                                    ' aumento minus promedio, and this result stays in the regular
                                    ' grid. For example, 5 + 3 - 10 gives -2.
                                    DatagridPedidos.Rows(Cont2).Cells("existencia").Value = DatagridPedidos.Rows(Cont2).Cells("existencia").Value + DatagridPedidos.Rows(Cont2).Cells("aumento").Value
                                    DatagridPedidos.Rows(Cont2).Cells("existencia").Value = DatagridPedidos.Rows(Cont2).Cells("existencia").Value - DatagridPedidos.Rows(Cont2).Cells("promedio").Value
                                    ' The special row takes that value, and the clamp below turns
                                    ' a negative result such as -2 into 0 in the special grid
                                    ' only.
                                    DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value = DatagridPedidos.Rows(Cont2).Cells("existencia").Value
                                    If (DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value Is DBNull.Value) Or (DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value < 0) Then
                                        DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value = 0
                                    End If

                                    ' This is the same zero rule as before, now judged on the
                                    ' stock carried over from the regular grid, against the
                                    ' raised demand in units that column 8 kept.
                                    DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = DatagridPedidosEspecial.Rows(Cont).Cells(8).Value
                                    ' Zeroing again needs stock above both the raised demand and
                                    ' minimo, now using the carried-over stock.
                                    If DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value > DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value And DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value > DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value Then
                                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = 0
                                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = 0
                                        If especial Then
                                            ' Rows recorded here join those added by the loop
                                            ' above, so dtEspecial can hold two rows for the same
                                            ' article.
                                            dtEspecial.Rows.Add(DatagridPedidosEspecial.Rows(Cont).Cells(1).Value, DatagridPedidosEspecial.Rows(Cont).Cells(8).Value,
                                                                DatagridPedidosEspecial.Rows(Cont).Cells(11).Value, DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value,
                                                                DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value + DatagridPedidosEspecial.Rows(Cont).Cells(11).Value -
                                                                DatagridPedidosEspecial.Rows(Cont).Cells(8).Value)
                                        End If
                                    Else

                                        ' The recalculation starts again from the raised demand
                                        ' in units.
                                        DatagridPedidosEspecial.Rows(Cont).Cells(8).Value = DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value
                                        ' Math.Abs keeps the shortfall positive when carried-over
                                        ' stock exceeds the raised demand but not minimo.
                                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Abs(DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value - DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value)
                                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)
                                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value * DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value
                                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)

                                        ' The minimum rules that follow match the earlier pass,
                                        ' applied to the units computed from the carried-over
                                        ' stock.
                                        If DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value <= DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value And DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value > 0 Then
                                            If DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value > 0 Then
                                                'ver si existe el inventario
                                                faltante = Math.Abs(CType(DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value - DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value, Double))
                                                DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = faltante
                                                DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)
                                                DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value * DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value
                                            Else
                                                faltante = CType(DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value - DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value, Double)
                                                DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value + faltante
                                                DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)
                                            End If
                                        Else
                                            ' Units above a positive minimo are replaced by the
                                            ' shortfall only while carried-over stock lies between
                                            ' 0 and minimo.
                                            If DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value >= DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value And DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value > 0 Then
                                                If (DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value > 0) And (DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value < DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value) Then
                                                    faltante = DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value - DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value
                                                    faltante = Math.Round(faltante, 4)
                                                    If faltante < 0 Then
                                                        faltante = Math.Abs(faltante)
                                                    End If
                                                    DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = faltante
                                                    DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)
                                                    DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value * DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value
                                                Else
                                                    If DatagridPedidosEspecial.Rows(Cont).Cells("existencia").Value >= DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value Then
                                                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = 0
                                                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = 0
                                                    Else
                                                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value = DatagridPedidosEspecial.Rows(Cont).Cells("minimo").Value
                                                        DatagridPedidosEspecial.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value / DatagridPedidosEspecial.Rows(Cont).Cells("rango").Value)
                                                    End If
                                                End If
                                            End If
                                        End If
                                        ' The recorded projected stock uses column 8, the raised
                                        ' demand, together with the newly computed aumento1 and
                                        ' existencia.
                                        If especial Then
                                            dtEspecial.Rows.Add(DatagridPedidosEspecial.Rows(Cont).Cells(1).Value, DatagridPedidosEspecial.Rows(Cont).Cells(8).Value,
                                                                DatagridPedidosEspecial.Rows(Cont).Cells(11).Value, DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value,
                                                                DatagridPedidosEspecial.Rows(Cont).Cells("aumento1").Value + DatagridPedidosEspecial.Rows(Cont).Cells(11).Value -
                                                                DatagridPedidosEspecial.Rows(Cont).Cells(8).Value)
                                        End If

                                    End If
                                    ' Ends the search over the regular grid once the article is
                                    ' found, so only the first regular row of an article is used.
                                    Exit For
                                End If
                            Next
                        Next
                    Catch ex As Exception
                        ' Only the message is logged, under PedidoAutomaticoEspecial; the outer
                        ' handler does not see this error.
                        cnx.Log(ex.Message, "", "PedidoAutomaticoEspecial")
                    End Try

                End If
            Else
                ' The regular path copies every result row as it is; no dtEspecial lookup happens
                ' here.
                If Rs.HasRows Then
                    While Rs.Read
                        DatagridPedidos.Rows.Add(Rs.GetValue(0), Rs.GetValue(1), Rs.GetValue(2), Rs.GetValue(3), Rs.GetValue(4), Rs.GetValue(5),
                                         Rs.GetValue(6), Rs.GetValue(7), Rs.GetValue(8), Rs.GetValue(9), Rs.GetValue(10), Rs.GetValue(11), Rs.GetValue(12),
                                         Rs.GetValue(13), Rs.GetValue(14), Rs.GetValue(15), Rs.GetValue(16))
                    End While
                End If
                ' The reader is closed before the stock overrides and the aumentopedido query,
                ' which opens its own reader.
                Rs.Close()
                cnx.Desconecta()

                ' dt_pedidotmp supplies replacement stock values: column 0 is matched against
                ' id_articulo and column 2 replaces existencia in the first matching grid row.
                If dt_pedidotmp.Rows.Count > 0 Then
                    For Each Rw_tmp As DataRow In dt_pedidotmp.Rows
                        For Cont = 0 To DatagridPedidos.Rows.Count - 1
                            If Rw_tmp(0) = DatagridPedidos.Rows(Cont).Cells("id_articulo").Value Then
                                DatagridPedidos.Rows(Cont).Cells("existencia").Value = Rw_tmp(2)
                                Exit For
                            End If
                        Next
                    Next
                    ' Clearing the table makes these overrides apply to this call only.
                    dt_pedidotmp.Rows.Clear()
                End If
                ' With an active entry, only articles listed in aumentopedido_detalle get an order
                ' calculated; the other rows keep aumento and aumento1 as the empty text from the
                ' select.
                If idFestivo <> "" Then
                    ds = cnx.consulta("SELECT id_festivo,id_articulo,tipoaumento,aumento FROM aumentopedido_detalle WHERE id_festivo = " & Long.Parse(idFestivo) & " AND status = 1 ORDER BY id_articulo")
                    If ds.HasRows Then
                        While ds.Read
                            If ds.GetValue(2) = TipoAumento.Porcentaje Then
                                ' This search has no early exit, so every grid row with the
                                ' detail's article is recalculated.
                                For Cont = 0 To DatagridPedidos.RowCount - 1
                                    If DatagridPedidos.Rows(Cont).Cells("id_articulo").Value = 364 And ds.GetValue(1) = 364 Then
                                        extraer = DatagridPedidos.Rows(Cont).Cells("id_articulo").Value
                                    End If

                                    If DatagridPedidos.Rows(Cont).Cells("id_articulo").Value = ds.GetValue(1) Then
                                        ' Same 40 percent raise as the other paths: promedio 10
                                        ' gives 14.
                                        DatagridPedidos.Rows(Cont).Cells("aumento").Value = Math.Ceiling((DatagridPedidos.Rows(Cont).Cells("promedio").Value * 40) / 100) + DatagridPedidos.Rows(Cont).Cells("promedio").Value

                                        If ds.GetValue(3) > 0 Then
                                            ' A positive percentage is applied on top of the
                                            ' raise; 14 with 50 percent gives ceil(7) + 14 = 21.
                                            DatagridPedidos.Rows(Cont).Cells("aumento").Value = Math.Ceiling((DatagridPedidos.Rows(Cont).Cells("aumento").Value * ds.GetValue(3)) / 100) + DatagridPedidos.Rows(Cont).Cells("aumento").Value
                                        End If


                                        ' Multiples needed before stock is taken into account; 21
                                        ' with rango 6 gives 4.
                                        DatagridPedidos.Rows(Cont).Cells("aumento1").Value = Math.Ceiling(DatagridPedidos.Rows(Cont).Cells("aumento").Value / DatagridPedidos.Rows(Cont).Cells("rango").Value)

                                        If (DatagridPedidos.Rows(Cont).Cells("existencia").Value Is DBNull.Value) Or (DatagridPedidos.Rows(Cont).Cells("existencia").Value < 0) Then
                                            DatagridPedidos.Rows(Cont).Cells("existencia").Value = 0
                                        End If

                                        ' Zeroing needs stock above both the raised demand and
                                        ' minimo, so stock 25 against demand 21 and minimo 30
                                        ' keeps the order.
                                        If (DatagridPedidos.Rows(Cont).Cells("existencia").Value > DatagridPedidos.Rows(Cont).Cells("aumento").Value) And (DatagridPedidos.Rows(Cont).Cells("existencia").Value > DatagridPedidos.Rows(Cont).Cells("minimo").Value) Then
                                            DatagridPedidos.Rows(Cont).Cells("aumento").Value = 0
                                            DatagridPedidos.Rows(Cont).Cells("aumento1").Value = 0
                                            If especial Then
                                                ' Zeroed rows are recorded with column 8 still
                                                ' holding promedio, because it is overwritten only
                                                ' in the branch below.
                                                dtEspecial.Rows.Add(DatagridPedidos.Rows(Cont).Cells(1).Value, DatagridPedidos.Rows(Cont).Cells(8).Value,
                                                                    DatagridPedidos.Rows(Cont).Cells(11).Value, DatagridPedidos.Rows(Cont).Cells("aumento1").Value,
                                                                    DatagridPedidos.Rows(Cont).Cells("aumento1").Value + DatagridPedidos.Rows(Cont).Cells(11).Value -
                                                                    DatagridPedidos.Rows(Cont).Cells(8).Value)
                                            End If
                                        Else

                                            ' Column 8 now holds the raised demand, which later
                                            ' reads of dtEspecial subtract as the expected
                                            ' consumption.
                                            DatagridPedidos.Rows(Cont).Cells(8).Value = DatagridPedidos.Rows(Cont).Cells("aumento").Value
                                            DatagridPedidos.Rows(Cont).Cells("aumento").Value = Math.Abs(DatagridPedidos.Rows(Cont).Cells("aumento").Value - DatagridPedidos.Rows(Cont).Cells("existencia").Value)
                                            DatagridPedidos.Rows(Cont).Cells("aumento1").Value = Math.Ceiling(DatagridPedidos.Rows(Cont).Cells("aumento").Value / DatagridPedidos.Rows(Cont).Cells("rango").Value)
                                            DatagridPedidos.Rows(Cont).Cells("aumento1").Value = DatagridPedidos.Rows(Cont).Cells("aumento1").Value * DatagridPedidos.Rows(Cont).Cells("rango").Value
                                            DatagridPedidos.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidos.Rows(Cont).Cells("aumento").Value / DatagridPedidos.Rows(Cont).Cells("rango").Value)

                                            ' Minimum rules on the units ordered: at or below a
                                            ' positive minimo, the order is rebuilt from the stock
                                            ' gap, or from minimo when stock is 0.
                                            If DatagridPedidos.Rows(Cont).Cells("aumento1").Value <= DatagridPedidos.Rows(Cont).Cells("minimo").Value And DatagridPedidos.Rows(Cont).Cells("minimo").Value > 0 Then
                                                If DatagridPedidos.Rows(Cont).Cells("existencia").Value > 0 Then
                                                    'aqui se esta bajo el mínimo de las cajas
                                                    'ahora ver si existe en el inventario
                                                    faltante = Math.Abs(CType(DatagridPedidos.Rows(Cont).Cells("existencia").Value - DatagridPedidos.Rows(Cont).Cells("minimo").Value, Double))
                                                    DatagridPedidos.Rows(Cont).Cells("aumento1").Value = faltante
                                                    DatagridPedidos.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidos.Rows(Cont).Cells("aumento1").Value / DatagridPedidos.Rows(Cont).Cells("rango").Value)
                                                    DatagridPedidos.Rows(Cont).Cells("aumento1").Value = DatagridPedidos.Rows(Cont).Cells("aumento").Value * DatagridPedidos.Rows(Cont).Cells("rango").Value
                                                Else
                                                    faltante = CType(DatagridPedidos.Rows(Cont).Cells("minimo").Value - DatagridPedidos.Rows(Cont).Cells("aumento1").Value, Double)
                                                    DatagridPedidos.Rows(Cont).Cells("aumento1").Value = DatagridPedidos.Rows(Cont).Cells("aumento1").Value + faltante
                                                    DatagridPedidos.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidos.Rows(Cont).Cells("aumento1").Value / DatagridPedidos.Rows(Cont).Cells("rango").Value)
                                                End If
                                            Else
                                                ' Above a positive minimo, stock between 0 and
                                                ' minimo replaces the order with the shortfall;
                                                ' stock at or above minimo cancels it.
                                                If DatagridPedidos.Rows(Cont).Cells("aumento1").Value >= DatagridPedidos.Rows(Cont).Cells("minimo").Value And DatagridPedidos.Rows(Cont).Cells("minimo").Value > 0 Then
                                                    If (DatagridPedidos.Rows(Cont).Cells("existencia").Value > 0) And (DatagridPedidos.Rows(Cont).Cells("existencia").Value < DatagridPedidos.Rows(Cont).Cells("minimo").Value) Then
                                                        faltante = DatagridPedidos.Rows(Cont).Cells("minimo").Value - DatagridPedidos.Rows(Cont).Cells("existencia").Value
                                                        faltante = Math.Round(faltante, 4)
                                                        If faltante < 0 Then
                                                            faltante = Math.Abs(faltante)
                                                        End If
                                                        DatagridPedidos.Rows(Cont).Cells("aumento1").Value = faltante
                                                        DatagridPedidos.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidos.Rows(Cont).Cells("aumento1").Value / DatagridPedidos.Rows(Cont).Cells("rango").Value)
                                                        DatagridPedidos.Rows(Cont).Cells("aumento1").Value = DatagridPedidos.Rows(Cont).Cells("aumento").Value * DatagridPedidos.Rows(Cont).Cells("rango").Value
                                                    Else
                                                        If DatagridPedidos.Rows(Cont).Cells("existencia").Value >= DatagridPedidos.Rows(Cont).Cells("minimo").Value Then
                                                            DatagridPedidos.Rows(Cont).Cells("aumento1").Value = 0
                                                            DatagridPedidos.Rows(Cont).Cells("aumento").Value = 0
                                                        Else
                                                            DatagridPedidos.Rows(Cont).Cells("aumento1").Value = DatagridPedidos.Rows(Cont).Cells("minimo").Value
                                                            DatagridPedidos.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidos.Rows(Cont).Cells("aumento1").Value / DatagridPedidos.Rows(Cont).Cells("rango").Value)
                                                        End If
                                                    End If
                                                End If
                                            End If
                                            ' On a call with an active entry, dtEspecial only
                                            ' receives rows for the articles listed in the entry's
                                            ' details.
                                            If especial Then
                                                dtEspecial.Rows.Add(DatagridPedidos.Rows(Cont).Cells(1).Value, DatagridPedidos.Rows(Cont).Cells(8).Value,
                                                                    DatagridPedidos.Rows(Cont).Cells(11).Value, DatagridPedidos.Rows(Cont).Cells("aumento1").Value,
                                                                    DatagridPedidos.Rows(Cont).Cells("aumento1").Value + DatagridPedidos.Rows(Cont).Cells(11).Value -
                                                                    DatagridPedidos.Rows(Cont).Cells(8).Value)
                                            End If

                                        End If
                                    End If
                                Next
                            Else
                                ' Fixed-amount details follow the same steps as the percentage
                                ' ones; only the raise differs.
                                For Cont = 0 To DatagridPedidos.RowCount - 1
                                    If DatagridPedidos.Rows(Cont).Cells("id_articulo").Value = ds.GetValue(1) Then
                                        DatagridPedidos.Rows(Cont).Cells("aumento").Value = Math.Ceiling((DatagridPedidos.Rows(Cont).Cells("promedio").Value * 40) / 100) + DatagridPedidos.Rows(Cont).Cells("promedio").Value
                                        If ds.GetValue(3) > 0 Then
                                            ' The amount is added and rounded up, so 14 plus 2.2
                                            ' gives 17.
                                            DatagridPedidos.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidos.Rows(Cont).Cells("aumento").Value + ds.GetValue(3))
                                        End If

                                        DatagridPedidos.Rows(Cont).Cells("aumento1").Value = Math.Ceiling(DatagridPedidos.Rows(Cont).Cells("aumento").Value / DatagridPedidos.Rows(Cont).Cells("rango").Value)

                                        If (DatagridPedidos.Rows(Cont).Cells("existencia").Value Is DBNull.Value) Or (DatagridPedidos.Rows(Cont).Cells("existencia").Value < 0) Then
                                            DatagridPedidos.Rows(Cont).Cells("existencia").Value = 0
                                        End If

                                        ' Same zero test as the percentage branch, on the demand
                                        ' raised by the fixed amount.
                                        If (DatagridPedidos.Rows(Cont).Cells("existencia").Value > DatagridPedidos.Rows(Cont).Cells("aumento").Value) And (DatagridPedidos.Rows(Cont).Cells("existencia").Value > DatagridPedidos.Rows(Cont).Cells("minimo").Value) Then
                                            DatagridPedidos.Rows(Cont).Cells("aumento").Value = 0
                                            DatagridPedidos.Rows(Cont).Cells("aumento1").Value = 0
                                            If especial Then
                                                dtEspecial.Rows.Add(DatagridPedidos.Rows(Cont).Cells(1).Value, DatagridPedidos.Rows(Cont).Cells(8).Value,
                                                                    DatagridPedidos.Rows(Cont).Cells(11).Value, DatagridPedidos.Rows(Cont).Cells("aumento1").Value,
                                                                    DatagridPedidos.Rows(Cont).Cells("aumento1").Value + DatagridPedidos.Rows(Cont).Cells(11).Value -
                                                                    DatagridPedidos.Rows(Cont).Cells(8).Value)
                                            End If
                                        Else

                                            ' Column 8 keeps the raised demand, then aumento goes
                                            ' from the unit shortfall to a multiples count.
                                            DatagridPedidos.Rows(Cont).Cells(8).Value = DatagridPedidos.Rows(Cont).Cells("aumento").Value
                                            DatagridPedidos.Rows(Cont).Cells("aumento").Value = Math.Abs(DatagridPedidos.Rows(Cont).Cells("aumento").Value - DatagridPedidos.Rows(Cont).Cells("existencia").Value)
                                            DatagridPedidos.Rows(Cont).Cells("aumento1").Value = Math.Ceiling(DatagridPedidos.Rows(Cont).Cells("aumento").Value / DatagridPedidos.Rows(Cont).Cells("rango").Value)
                                            DatagridPedidos.Rows(Cont).Cells("aumento1").Value = DatagridPedidos.Rows(Cont).Cells("aumento1").Value * DatagridPedidos.Rows(Cont).Cells("rango").Value
                                            DatagridPedidos.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidos.Rows(Cont).Cells("aumento").Value / DatagridPedidos.Rows(Cont).Cells("rango").Value)


                                            ' Units at or below a positive minimo are rebuilt from
                                            ' the stock gap, or with no stock set to minimo
                                            ' itself.
                                            If DatagridPedidos.Rows(Cont).Cells("aumento1").Value <= DatagridPedidos.Rows(Cont).Cells("minimo").Value And DatagridPedidos.Rows(Cont).Cells("minimo").Value > 0 Then
                                                If DatagridPedidos.Rows(Cont).Cells("existencia").Value > 0 Then
                                                    'aqui se esta bajo el mínimo de las cajas
                                                    'ahora ver si existe en el inventario
                                                    faltante = Math.Abs(CType(DatagridPedidos.Rows(Cont).Cells("existencia").Value - DatagridPedidos.Rows(Cont).Cells("minimo").Value, Double))
                                                    DatagridPedidos.Rows(Cont).Cells("aumento1").Value = faltante
                                                    DatagridPedidos.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidos.Rows(Cont).Cells("aumento1").Value / DatagridPedidos.Rows(Cont).Cells("rango").Value)
                                                    DatagridPedidos.Rows(Cont).Cells("aumento1").Value = DatagridPedidos.Rows(Cont).Cells("aumento").Value * DatagridPedidos.Rows(Cont).Cells("rango").Value
                                                Else
                                                    faltante = CType(DatagridPedidos.Rows(Cont).Cells("minimo").Value - DatagridPedidos.Rows(Cont).Cells("aumento1").Value, Double)
                                                    DatagridPedidos.Rows(Cont).Cells("aumento1").Value = DatagridPedidos.Rows(Cont).Cells("aumento1").Value + faltante
                                                    DatagridPedidos.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidos.Rows(Cont).Cells("aumento1").Value / DatagridPedidos.Rows(Cont).Cells("rango").Value)
                                                End If
                                            Else
                                                ' Orders above a positive minimo are cut back to the
                                                ' shortfall to minimo when some stock remains below
                                                ' it.
                                                If DatagridPedidos.Rows(Cont).Cells("aumento1").Value >= DatagridPedidos.Rows(Cont).Cells("minimo").Value And DatagridPedidos.Rows(Cont).Cells("minimo").Value > 0 Then
                                                    If (DatagridPedidos.Rows(Cont).Cells("existencia").Value > 0) And (DatagridPedidos.Rows(Cont).Cells("existencia").Value < DatagridPedidos.Rows(Cont).Cells("minimo").Value) Then
                                                        faltante = DatagridPedidos.Rows(Cont).Cells("minimo").Value - DatagridPedidos.Rows(Cont).Cells("existencia").Value
                                                        faltante = Math.Round(faltante, 4)
                                                        If faltante < 0 Then
                                                            faltante = Math.Abs(faltante)
                                                        End If
                                                        DatagridPedidos.Rows(Cont).Cells("aumento1").Value = faltante
                                                        DatagridPedidos.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidos.Rows(Cont).Cells("aumento1").Value / DatagridPedidos.Rows(Cont).Cells("rango").Value)
                                                        DatagridPedidos.Rows(Cont).Cells("aumento1").Value = DatagridPedidos.Rows(Cont).Cells("aumento").Value * DatagridPedidos.Rows(Cont).Cells("rango").Value
                                                    Else
                                                        If DatagridPedidos.Rows(Cont).Cells("existencia").Value >= DatagridPedidos.Rows(Cont).Cells("minimo").Value Then
                                                            DatagridPedidos.Rows(Cont).Cells("aumento1").Value = 0
                                                            DatagridPedidos.Rows(Cont).Cells("aumento").Value = 0
                                                        Else
                                                            DatagridPedidos.Rows(Cont).Cells("aumento1").Value = DatagridPedidos.Rows(Cont).Cells("minimo").Value
                                                            DatagridPedidos.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidos.Rows(Cont).Cells("aumento1").Value / DatagridPedidos.Rows(Cont).Cells("rango").Value)
                                                        End If
                                                    End If
                                                End If
                                            End If
                                            ' Rows recorded here also carry the raised demand in
                                            ' column 8.
                                            If especial Then
                                                dtEspecial.Rows.Add(DatagridPedidos.Rows(Cont).Cells(1).Value, DatagridPedidos.Rows(Cont).Cells(8).Value,
                                                                    DatagridPedidos.Rows(Cont).Cells(11).Value, DatagridPedidos.Rows(Cont).Cells("aumento1").Value,
                                                                    DatagridPedidos.Rows(Cont).Cells("aumento1").Value + DatagridPedidos.Rows(Cont).Cells(11).Value -
                                                                    DatagridPedidos.Rows(Cont).Cells(8).Value)
                                            End If

                                        End If
                                    End If
                                Next
                            End If
                        End While
                        ' The detail reader is closed before the extra article queries, which use
                        ' DataTable reads instead.
                        ds.Close()
                        cnx.Desconecta()

                        ' The extra article rows below are inside the check on detail rows, so on
                        ' this path they are added only when the active entry has detail rows.
                        If SucursalProveedor = 17 Then
                            ' Columns by position are 0 id_articulo, 1 nombre, 2 minimo, 3 maximo,
                            ' 4 existencia, 5 rango and 6 unidad; rango falls back to 1 without an
                            ' articulorango row. A malformed configured list makes
                            ' ListaIdentificadores throw, and the outer Catch logs it.
                            dt_Comis = cnx.DataTable("select i.id_articulo, a.nombre, i.minimo_automatico as minimo, i.maximo_automatico as maximo, i.existencia, ifnull(ar.rango, 1) as rango, u.unidad from inventario i inner join articulo a ON i.id_articulo = a.id_articulo left join unidad u ON a.id_unidad = u.id_unidad left join articulorango ar ON a.id_articulo = ar.id_articulo where i.id_articulo in(" & ListaIdentificadores(comis) & ");")
                            If dt_Comis.Rows.Count > 0 Then
                                For Each RowComis As DataRow In dt_Comis.Rows
                                    ' Scans the grid as it stands, so rows added earlier in this
                                    ' loop also count as found.
                                    Encontrado = (From row As DataGridViewRow In DatagridPedidos.Rows Select row).Any(Function(r) r.Cells("id_articulo").Value = RowComis.Item("id_articulo"))
                                    ' An article already in the grid whose inventario stock is 0
                                    ' gets a further row whose aumento is its minimo.
                                    If Encontrado And RowComis(4) = 0 Then
                                        extraer = RowComis(2)
                                        ' Fills the four date columns and the total with 0, puts
                                        ' minimo in the promedio slot, 20, rango, existencia 0,
                                        ' extraer as aumento, unidad, extraer divided by rango as
                                        ' aumento1, then minimo and maximo. For example, extraer
                                        ' 10 with rango 5 gives aumento1 2.
                                        DatagridPedidos.Rows.Add(ModuloVariablesGlobales.IDSucursal, RowComis.Item(0), RowComis.Item(1), 0, 0, 0, 0, 0, RowComis(2), 20, RowComis(5), 0, extraer, RowComis(6), (extraer / (RowComis(5))), RowComis(2), RowComis(3))
                                    End If
                                    ' Articles missing from the grid get a row whose quantity
                                    ' depends on stock against minimo and maximo.
                                    If Encontrado = False Then
                                        ' Stock between 0 and maximo orders the distance to
                                        ' minimo; minimo 10 and stock 4 give 6.
                                        If RowComis.Item("existencia") > 0 And RowComis.Item("existencia") < RowComis.Item("maximo") Then
                                            'ver si existe el inventario
                                            extraer = Math.Abs(CType(RowComis.Item("minimo") - RowComis.Item("existencia"), Double))
                                        Else
                                            ' Stock at or below 0, or at or above maximo, orders
                                            ' minimo minus stock when it is below minimo; stock 0
                                            ' with minimo 10 gives 10.
                                            If RowComis.Item("existencia") < RowComis.Item("minimo") Then
                                                extraer = CType(RowComis.Item("minimo") - RowComis.Item("existencia"), Double)
                                            Else
                                                ' Reached only when stock is not below minimo; stock
                                                ' exactly 0 then takes minimo, and any other value
                                                ' orders nothing.
                                                If RowComis.Item("existencia") = 0 Then
                                                    extraer = CType(RowComis(2), Double)
                                                Else
                                                    extraer = 0
                                                End If
                                            End If
                                        End If
                                        ' Same row layout as the found case, with extraer from the
                                        ' rules above; the real stock is not copied into
                                        ' existencia.
                                        DatagridPedidos.Rows.Add(ModuloVariablesGlobales.IDSucursal, RowComis.Item(0), RowComis.Item(1), 0, 0, 0, 0, 0, RowComis.Item(2), 20, RowComis(5), 0, extraer, RowComis(6), (extraer / (RowComis(5))), RowComis(2), RowComis(3))
                                    End If
                                Next
                            End If
                        End If

                        ' Every active inventario article with a positive automatic maximum whose
                        ' line belongs to an area of this SucursalProveedor is a candidate.
                        dt_Comis = cnx.DataTable("select i.id_articulo, a.nombre, i.minimo_automatico as minimo, i.maximo_automatico as maximo, i.existencia, ifnull(ar.rango, 1) as rango, u.unidad from inventario i inner join articulo a ON i.id_articulo = a.id_articulo inner join linea l ON a.id_linea = l.id_linea inner join area are ON l.id_area = are.id_area left join unidad u ON a.id_unidad = u.id_unidad left join articulorango ar ON a.id_articulo = ar.id_articulo where i.maximo_automatico > 0 and i.maximo_automatico > 0 and i.status = 1 and are.id_sucursalproveedor = " & SucursalProveedor & ";")
                        If dt_Comis.Rows.Count > 0 Then
                            For Each RowComis As DataRow In dt_Comis.Rows
                                ' Articles from the movement query or from the branch 17 block
                                ' above are already in the grid and are skipped.
                                Encontrado = (From row As DataGridViewRow In DatagridPedidos.Rows Select row).Any(Function(r) r.Cells("id_articulo").Value = RowComis.Item("id_articulo"))
                                If Encontrado = False Then
                                    ' Stock between 0 and maximo orders the distance to minimo;
                                    ' otherwise stock below minimo orders the shortfall and
                                    ' anything else orders 0. For example, minimo 8 and stock 3
                                    ' give 5, and stock -2 gives 10.
                                    If RowComis.Item("existencia") > 0 And RowComis.Item("existencia") < RowComis.Item("maximo") Then
                                        'ver si existe el inventario
                                        extraer = Math.Abs(CType(RowComis.Item("minimo") - RowComis.Item("existencia"), Double))
                                    Else
                                        If RowComis.Item("existencia") < RowComis.Item("minimo") Then
                                            extraer = CType(RowComis.Item("minimo") - RowComis.Item("existencia"), Double)
                                        Else
                                            extraer = 0
                                        End If
                                    End If
                                    ' Uses the same positional layout as the branch 17 rows, with
                                    ' existencia 0 and aumento1 as extraer divided by rango.
                                    DatagridPedidos.Rows.Add(ModuloVariablesGlobales.IDSucursal, RowComis.Item(0), RowComis.Item(1), 0, 0, 0, 0, 0, RowComis.Item(2), 20, RowComis(5), 0, extraer, RowComis(6), (extraer / (RowComis(5))), RowComis(2), RowComis(3))
                                End If
                            Next
                        End If
                        ' Manual order rows are added only for SucursalProveedor 16, and only
                        ' while the Detergente flag is set.
                        If Detergente = True And SucursalProveedor = 16 Then
                            ' Inner joins drop manual entries without a unidad or an articulorango
                            ' row. CantidadPedir is cantidad / rango and total is CantidadPedir
                            ' times rango; cantidad 12 with rango 6 gives 2 and 12.
                            dt_Comis = cnx.DataTable("select pm.id_articulo,a.nombre,pm.cantidad,ifnull(ar.rango, 1) as rango, (pm.cantidad/ar.rango) as CantidadPedir, ((pm.cantidad/ar.rango) * ar.rango) as total, u.unidad from pedidoautomatico_manual pm inner join articulo a on pm.id_articulo = a.id_articulo inner join unidad u on a.id_unidad = u.id_unidad inner join articulorango ar on a.id_articulo = ar.id_articulo where pm.status = 1")
                            If dt_Comis.Rows.Count > 0 Then
                                For Each RowComis As DataRow In dt_Comis.Rows
                                    ' Puts cantidad in the four date columns and in minimo and
                                    ' maximo, total in cantidadtotal and promedio, rango,
                                    ' existencia 0, CantidadPedir as aumento, unidad, and total as
                                    ' aumento1.
                                    DatagridPedidos.Rows.Add(ModuloVariablesGlobales.IDSucursal, RowComis.Item(0), RowComis.Item(1), RowComis(2),
                                                             RowComis(2), RowComis(2), RowComis(2), RowComis(5), RowComis(5), 20, RowComis(3), 0,
                                                             RowComis.Item(4), RowComis.Item(6), RowComis.Item(5), RowComis(2), RowComis(2))
                                Next
                            End If
                            ' Resetting the flag adds the manual rows on this call only, until it
                            ' is set again.
                            Detergente = False
                        End If

                        ' The reader is closed here and again after the If, so both outcomes of
                        ' the detail check release it.
                        ds.Close()
                        cnx.Desconecta()
                    End If
                    ds.Close()
                    cnx.Desconecta()
                Else
                    ' With no active entry, every row from the movement query is calculated.
                    For Cont = 0 To DatagridPedidos.RowCount - 1
                        Dim arti = DatagridPedidos.Rows(Cont).Cells(1).Value
                        ' Same 40 percent raise on the unrounded average: promedio 12 gives
                        ' ceil(4.8) + 12 = 17.
                        DatagridPedidos.Rows(Cont).Cells("aumento").Value = Math.Ceiling((DatagridPedidos.Rows(Cont).Cells("promedio").Value * 40) / 100) + DatagridPedidos.Rows(Cont).Cells("promedio").Value
                        DatagridPedidos.Rows(Cont).Cells("aumento1").Value = Math.Ceiling(DatagridPedidos.Rows(Cont).Cells("aumento").Value / DatagridPedidos.Rows(Cont).Cells("rango").Value)
                        If (DatagridPedidos.Rows(Cont).Cells("existencia").Value Is DBNull.Value) Or (DatagridPedidos.Rows(Cont).Cells("existencia").Value < 0) Then
                            DatagridPedidos.Rows(Cont).Cells("existencia").Value = 0
                        End If
                        ' Stock above both the raised demand and minimo zeroes the order; stock 20
                        ' against demand 17 and minimo 0 orders nothing.
                        If DatagridPedidos.Rows(Cont).Cells("existencia").Value > DatagridPedidos.Rows(Cont).Cells("aumento").Value And DatagridPedidos.Rows(Cont).Cells("existencia").Value > DatagridPedidos.Rows(Cont).Cells("minimo").Value Then
                            DatagridPedidos.Rows(Cont).Cells("aumento").Value = 0
                            DatagridPedidos.Rows(Cont).Cells("aumento1").Value = 0
                            If especial Then
                                ' The zeroed row is recorded with column 8 still holding promedio.
                                dtEspecial.Rows.Add(DatagridPedidos.Rows(Cont).Cells(1).Value, DatagridPedidos.Rows(Cont).Cells(8).Value,
                                                    DatagridPedidos.Rows(Cont).Cells(11).Value, DatagridPedidos.Rows(Cont).Cells("aumento1").Value,
                                                    DatagridPedidos.Rows(Cont).Cells("aumento1").Value + DatagridPedidos.Rows(Cont).Cells(11).Value -
                                                    DatagridPedidos.Rows(Cont).Cells(8).Value)
                            End If
                        Else

                            ' Keeps the raised demand in column 8, then converts the unit
                            ' shortfall to multiples. Demand 17, stock 5 and rango 6 give 12
                            ' units, aumento1 12 and aumento 2.
                            DatagridPedidos.Rows(Cont).Cells(8).Value = DatagridPedidos.Rows(Cont).Cells("aumento").Value
                            DatagridPedidos.Rows(Cont).Cells("aumento").Value = Math.Abs(DatagridPedidos.Rows(Cont).Cells("aumento").Value - DatagridPedidos.Rows(Cont).Cells("existencia").Value)
                            DatagridPedidos.Rows(Cont).Cells("aumento1").Value = Math.Ceiling(DatagridPedidos.Rows(Cont).Cells("aumento").Value / DatagridPedidos.Rows(Cont).Cells("rango").Value)
                            DatagridPedidos.Rows(Cont).Cells("aumento1").Value = DatagridPedidos.Rows(Cont).Cells("aumento1").Value * DatagridPedidos.Rows(Cont).Cells("rango").Value
                            DatagridPedidos.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidos.Rows(Cont).Cells("aumento").Value / DatagridPedidos.Rows(Cont).Cells("rango").Value)

                            ' Units at or below a positive minimo: with stock, the gap to minimo
                            ' is ordered in whole multiples; with no stock, minimo itself.
                            If DatagridPedidos.Rows(Cont).Cells("aumento1").Value <= DatagridPedidos.Rows(Cont).Cells("minimo").Value And DatagridPedidos.Rows(Cont).Cells("minimo").Value > 0 Then
                                If DatagridPedidos.Rows(Cont).Cells("existencia").Value > 0 Then
                                    'aqui se esta bajo el mínimo de las cajas
                                    'ahora ver si existe en el inventario
                                    faltante = Math.Abs(CType(DatagridPedidos.Rows(Cont).Cells("existencia").Value - DatagridPedidos.Rows(Cont).Cells("minimo").Value, Double))
                                    DatagridPedidos.Rows(Cont).Cells("aumento1").Value = faltante
                                    DatagridPedidos.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidos.Rows(Cont).Cells("aumento1").Value / DatagridPedidos.Rows(Cont).Cells("rango").Value)
                                    DatagridPedidos.Rows(Cont).Cells("aumento1").Value = DatagridPedidos.Rows(Cont).Cells("aumento").Value * DatagridPedidos.Rows(Cont).Cells("rango").Value
                                Else
                                    faltante = CType(DatagridPedidos.Rows(Cont).Cells("minimo").Value - DatagridPedidos.Rows(Cont).Cells("aumento1").Value, Double)
                                    DatagridPedidos.Rows(Cont).Cells("aumento1").Value = DatagridPedidos.Rows(Cont).Cells("aumento1").Value + faltante
                                    DatagridPedidos.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidos.Rows(Cont).Cells("aumento1").Value / DatagridPedidos.Rows(Cont).Cells("rango").Value)
                                End If
                            Else
                                ' Units above a positive minimo: the shortfall replaces the order
                                ' when stock is between 0 and minimo, and stock at or above minimo
                                ' cancels it.
                                If DatagridPedidos.Rows(Cont).Cells("aumento1").Value >= DatagridPedidos.Rows(Cont).Cells("minimo").Value And DatagridPedidos.Rows(Cont).Cells("minimo").Value > 0 Then
                                    If (DatagridPedidos.Rows(Cont).Cells("existencia").Value > 0) And (DatagridPedidos.Rows(Cont).Cells("existencia").Value < DatagridPedidos.Rows(Cont).Cells("minimo").Value) Then
                                        faltante = DatagridPedidos.Rows(Cont).Cells("minimo").Value - DatagridPedidos.Rows(Cont).Cells("existencia").Value
                                        faltante = Math.Round(faltante, 4)
                                        If faltante < 0 Then
                                            faltante = Math.Abs(faltante)
                                        End If
                                        DatagridPedidos.Rows(Cont).Cells("aumento1").Value = faltante
                                        DatagridPedidos.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidos.Rows(Cont).Cells("aumento1").Value / DatagridPedidos.Rows(Cont).Cells("rango").Value)
                                        DatagridPedidos.Rows(Cont).Cells("aumento1").Value = DatagridPedidos.Rows(Cont).Cells("aumento").Value * DatagridPedidos.Rows(Cont).Cells("rango").Value
                                    Else
                                        If DatagridPedidos.Rows(Cont).Cells("existencia").Value >= DatagridPedidos.Rows(Cont).Cells("minimo").Value Then
                                            DatagridPedidos.Rows(Cont).Cells("aumento1").Value = 0
                                            DatagridPedidos.Rows(Cont).Cells("aumento").Value = 0
                                        Else
                                            DatagridPedidos.Rows(Cont).Cells("aumento1").Value = DatagridPedidos.Rows(Cont).Cells("minimo").Value
                                            DatagridPedidos.Rows(Cont).Cells("aumento").Value = Math.Ceiling(DatagridPedidos.Rows(Cont).Cells("aumento1").Value / DatagridPedidos.Rows(Cont).Cells("rango").Value)
                                        End If
                                    End If
                                End If
                            End If
                            ' Rows recorded here carry the raised demand in column 8 and the final
                            ' aumento1, for the next call's projected stock.
                            If especial Then
                                dtEspecial.Rows.Add(DatagridPedidos.Rows(Cont).Cells(1).Value, DatagridPedidos.Rows(Cont).Cells(8).Value,
                                                    DatagridPedidos.Rows(Cont).Cells(11).Value, DatagridPedidos.Rows(Cont).Cells("aumento1").Value,
                                                    DatagridPedidos.Rows(Cont).Cells("aumento1").Value + DatagridPedidos.Rows(Cont).Cells(11).Value -
                                                    DatagridPedidos.Rows(Cont).Cells(8).Value)
                            End If
                        End If
                    Next
                    ' Without an active entry, the branch 17 list adds only articles missing from
                    ' the grid, with rules based on maximo instead of minimo.
                    If SucursalProveedor = 17 Then
                        dt_Comis = cnx.DataTable("select i.id_articulo, a.nombre, i.minimo_automatico as minimo, i.maximo_automatico as maximo, i.existencia, ifnull(ar.rango, 1) as rango, u.unidad from inventario i inner join articulo a ON i.id_articulo = a.id_articulo left join unidad u ON a.id_unidad = u.id_unidad left join articulorango ar ON a.id_articulo = ar.id_articulo where i.id_articulo in(" & ListaIdentificadores(comis) & ");")
                        If dt_Comis.Rows.Count > 0 Then
                            For Each RowComis As DataRow In dt_Comis.Rows
                                Encontrado = (From row As DataGridViewRow In DatagridPedidos.Rows Select row).Any(Function(r) r.Cells("id_articulo").Value = RowComis.Item("id_articulo"))

                                If Encontrado = False Then
                                    ' Stock between 0 and minimo orders up to maximo: minimo 10,
                                    ' maximo 30 and stock 4 give 26.
                                    If RowComis.Item("existencia") > 0 And RowComis.Item("existencia") < RowComis.Item("minimo") Then
                                        'ver si existe el inventario
                                        extraer = Math.Abs(CType(RowComis.Item("maximo") - RowComis.Item("existencia"), Double))
                                    Else
                                        If RowComis.Item("existencia") < RowComis.Item("minimo") And RowComis.Item("existencia") > 0 And RowComis.Item("existencia") < RowComis.Item("maximo") Then
                                            extraer = CType(RowComis.Item("minimo") - RowComis.Item("existencia"), Double)
                                        Else
                                            ' Stock exactly 0 orders maximo; stock at or above
                                            ' minimo, or negative, orders nothing.
                                            If RowComis.Item("existencia") = 0 Then
                                                extraer = CType(RowComis.Item("maximo"), Double)
                                            Else
                                                extraer = 0
                                            End If
                                        End If
                                    End If
                                    ' Same positional layout as the other extra rows: minimo in
                                    ' the promedio slot, existencia 0, extraer as aumento and
                                    ' extraer divided by rango as aumento1.
                                    DatagridPedidos.Rows.Add(ModuloVariablesGlobales.IDSucursal, RowComis.Item(0), RowComis.Item(1), 0, 0, 0, 0, 0, RowComis.Item(2), 20, RowComis(5), 0, extraer, RowComis(6), (extraer / (RowComis(5))), RowComis(2), RowComis(3))
                                End If
                            Next
                        End If
                    End If
                    ' The same candidate query as the path with an active entry, run here on every
                    ' call without an entry.
                    dt_Comis = cnx.DataTable("select i.id_articulo, a.nombre, i.minimo_automatico as minimo, i.maximo_automatico as maximo, i.existencia, ifnull(ar.rango, 1) as rango, u.unidad from inventario i inner join articulo a ON i.id_articulo = a.id_articulo inner join linea l ON a.id_linea = l.id_linea inner join area are ON l.id_area = are.id_area left join unidad u ON a.id_unidad = u.id_unidad left join articulorango ar ON a.id_articulo = ar.id_articulo where i.maximo_automatico > 0 and i.maximo_automatico > 0 and i.status = 1 and are.id_sucursalproveedor = " & SucursalProveedor & ";")
                    If dt_Comis.Rows.Count > 0 Then
                        For Each RowComis As DataRow In dt_Comis.Rows
                            Encontrado = (From row As DataGridViewRow In DatagridPedidos.Rows Select row).Any(Function(r) r.Cells("id_articulo").Value = RowComis.Item("id_articulo"))

                            If Encontrado = False Then
                                ' Stock between 0 and maximo orders the distance to minimo, so
                                ' minimo 8 and stock 3 give 5.
                                If RowComis.Item("existencia") > 0 And RowComis.Item("existencia") < RowComis.Item("maximo") Then
                                    'ver si existe el inventario
                                    extraer = Math.Abs(CType(RowComis.Item("minimo") - RowComis.Item("existencia"), Double))
                                Else
                                    If RowComis.Item("existencia") < RowComis.Item("minimo") And RowComis.Item("existencia") > 0 And RowComis.Item("existencia") < RowComis.Item("maximo") Then
                                        extraer = CType(RowComis.Item("minimo") - RowComis.Item("existencia"), Double)
                                    Else
                                        ' Stock exactly 0 orders minimo; negative stock or stock
                                        ' at or above maximo orders nothing, unlike the path with
                                        ' an active entry, where stock below minimo orders the
                                        ' shortfall.
                                        If RowComis.Item("existencia") = 0 Then
                                            extraer = CType(RowComis.Item("minimo"), Double)
                                        Else
                                            extraer = 0
                                        End If
                                    End If
                                End If
                                ' Because the check scans the grid as it stands, an article
                                ' returned twice by the query is only added once.
                                DatagridPedidos.Rows.Add(ModuloVariablesGlobales.IDSucursal, RowComis.Item(0), RowComis.Item(1), 0, 0, 0, 0, 0, RowComis.Item(2), 20, RowComis(5), 0, extraer, RowComis(6), (extraer / (RowComis(5))), RowComis(2), RowComis(3))
                            End If
                        Next
                    End If
                    ' Same manual rows as the path with an active entry, for SucursalProveedor 16
                    ' while Detergente is set.
                    If Detergente = True And SucursalProveedor = 16 Then
                        dt_Comis = cnx.DataTable("select pm.id_articulo,a.nombre,pm.cantidad,ifnull(ar.rango, 1) as rango, (pm.cantidad/ar.rango) as CantidadPedir, ((pm.cantidad/ar.rango) * ar.rango) as total, u.unidad from pedidoautomatico_manual pm inner join articulo a on pm.id_articulo = a.id_articulo inner join unidad u on a.id_unidad = u.id_unidad inner join articulorango ar on a.id_articulo = ar.id_articulo where pm.status = 1")
                        If dt_Comis.Rows.Count > 0 Then
                            For Each RowComis As DataRow In dt_Comis.Rows
                                ' Same column placement: cantidad in the date columns and in
                                ' minimo and maximo, total in cantidadtotal and promedio,
                                ' CantidadPedir as aumento and total as aumento1.
                                DatagridPedidos.Rows.Add(ModuloVariablesGlobales.IDSucursal, RowComis.Item(0), RowComis.Item(1), RowComis(2),
                                                         RowComis(2), RowComis(2), RowComis(2), RowComis(5), RowComis(5), 20, RowComis(3), 0,
                                                         RowComis.Item(4), RowComis.Item(6), RowComis.Item(5), RowComis(2), RowComis(2))
                            Next
                        End If
                        ' Cleared so a later call does not add the manual rows again.
                        Detergente = False
                    End If
                End If
            End If
        Catch ex As Exception
            ' Logs only the message, with CargaPedido and PedidoAutomaticoNormal as labels; the
            ' grids keep the rows added before the failure.
            cnx.Log(ex.Message, "CargaPedido", "PedidoAutomaticoNormal")
        Finally
            ' Closes the movement reader only if an exception left it open, then ends the
            ' connection.
            If Rs IsNot Nothing AndAlso Not Rs.IsClosed Then
                Rs.Close()
                cnx.Desconecta()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Splits on commas, trims each entry, parses it as Long and joins the numbers again, so " 12,
    ''' 7 ,30" becomes "12,7,30". A blank or non-numeric entry, as with a trailing comma, makes
    ''' Long.Parse throw.
    ''' </summary>
    Private Function ListaIdentificadores(ByVal valor As String) As String
        Return String.Join(",", valor.Split(","c).Select(Function(v) Long.Parse(v.Trim()).ToString()))
    End Function

End Class
