' Builds inventory reconciliation data for the current branch (IDSucursal) from MySQL through the
' shared cnx connection helper. One method adds a fixed column set to retornoInventario once. The
' other walks a date range one day at a time. For each day it runs a per-article query that
' balances opening stock and incoming and outgoing movements against the physical count, then
' pivots that day's surplus and shortage into their own pair of columns in a DataTable bound to
' the DataGridView passed in. Each day's reader is closed before cnx.Desconecta is called, and any
' failure disconnects and logs through cnx.Log instead of propagating.
Partial Public Class ClassInventario

    ''' <summary>
    ''' Adds the five reconciliation columns only when ID_ARTICULO is missing, so calling it again
    ''' leaves the table unchanged. A table that already has ID_ARTICULO but lacks the other columns
    ''' is also left as it is.
    ''' </summary>
    Public Sub creatableInventario()
        Try
            If Not retornoInventario.Columns.Contains("ID_ARTICULO") Then
                With retornoInventario
                    ' Numeric columns are Decimal, while FECHA keeps the date as text.
                    .Columns.Add("ID_ARTICULO", Type.GetType("System.Decimal"))
                    .Columns.Add("DIFERENCIA", Type.GetType("System.Decimal"))
                    .Columns.Add("SOBRANTE", Type.GetType("System.Decimal"))
                    .Columns.Add("FALTANTE", Type.GetType("System.Decimal"))
                    .Columns.Add("FECHA", Type.GetType("System.String"))
                End With
            End If
        Catch ex As MySql.Data.MySqlClient.MySqlException
            ' Errors are swallowed: the connection is closed and the message logged. The caller
            ' gets no exception and may continue with a partially built column set if an Add
            ' failed midway.
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "creatableInventario()")
        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "creatableInventario()")
        End Try
    End Sub
    ''' <summary>
    ''' Fills grid with one row per active article in the branch's inventory. For each day from
    ''' fechainicio to fechaFin inclusive, it adds a SOBRANTE and a FALTANTE column suffixed with
    ''' that day's MySQL-formatted date. If the start is after the end, nothing is queried and the
    ''' grid is untouched. Example: a three-day range gives ID_ARTICULO, CLAVE and NOMBRE plus six
    ''' day columns, nine in all.
    ''' </summary>
    Public Sub ConsultaInventarioNuevo(grid As DataGridView, fechainicio As String, fechaFin As String)
        Dim ds As DataTable = New DataTable("Inventarios")
        Dim fechai As DateTime
        Dim fechaf As DateTime
        Dim fechas As String = ""
        Dim campoiniciales As String = ""
        Try
            ' Read once, so every day in the range queries the same branch.
            Dim sucursalActual As Integer = IDSucursal
            ds.Clear()
            ' Both bounds go through Convert.ToDateTime; an unparsable string throws and ends in
            ' the catch.
            If Convert.ToDateTime(fechainicio) <= Convert.ToDateTime(fechaFin) Then
                fechai = Convert.ToDateTime(fechainicio)
                fechaf = Convert.ToDateTime(fechaFin)
                ' The loop is inclusive: fechai advances one day at the end of each pass, so equal
                ' bounds run exactly once.
                While fechai <= fechaf
                    ' fechas is both the column-name suffix and the SQL day. COMPRAS and FISICO
                    ' take fechaalta from that day's midnight up to but excluding the next. The
                    ' other movement sums use BETWEEN, so they also include a movement stamped
                    ' exactly at the next midnight.
                    fechas = funciones.ConvertirFechaaMysql(Convert.ToString(fechai))
                    ' The fixed columns are guarded so only the first pass creates them. The
                    ' per-day pair is new on every pass because its name carries the date.
                    If Not ds.Columns.Contains("ID_ARTICULO") Then
                        ds.Columns.Add("ID_ARTICULO", Type.GetType("System.Int32"))
                    End If
                    If Not ds.Columns.Contains("CLAVE") Then
                        ds.Columns.Add("CLAVE", Type.GetType("System.String"))
                    End If
                    If Not ds.Columns.Contains("NOMBRE") Then
                        ds.Columns.Add("NOMBRE", Type.GetType("System.String"))
                    End If
                    If Not ds.Columns.Contains("SOBRANTE" & fechas) Then
                        ' SOBRANTE day columns are typed String, while FALTANTE day columns are
                        ' Double; both are filled from the same numeric query results.
                        ds.Columns.Add("SOBRANTE" & fechas, Type.GetType("System.String"))
                    End If
                    If Not ds.Columns.Contains("FALTANTE" & fechas) Then
                        ds.Columns.Add("FALTANTE" & fechas, Type.GetType("System.Double"))
                    End If


                    ' Chooses where each article's opening quantity (INICIAL) comes from. First
                    ' test: whether any active physical-count record exists for this branch dated
                    ' the day before. If so, INICIAL is the article's summed count from that day,
                    ' truncated to four decimals.
                    If cnx.devolverRegistro("ClassInventario", "select * from inventariofisico where date(fechaalta) = date(date_add('" & fechas & "', interval -1 day)) and id_sucursal='" & sucursalActual & "' and status=1;") Then

                        ' The inner IF already turns an empty sum into 0. The outer IF repeats the
                        ' whole subquery only to guard against a null result, so an article with
                        ' no count gets 0.
                        campoiniciales = " @INICIAL := if((select if(sum(fisico) is null,0,truncate(sum(fisico),4)) from inventariofisico where id_articulo=a.id_articulo and  date(fechaalta)= date(date_add('" & fechas & "', interval -1 day)) AND STATUS=1 AND ID_SUCURSAL='" & sucursalActual & "' ) is null,0,(select if(sum(fisico) is null,0,truncate(sum(fisico),4)) from inventariofisico where id_articulo=a.id_articulo and  date(fechaalta)= date(date_add('" & fechas & "', interval -1 day)) AND STATUS=1 AND ID_SUCURSAL='" & sucursalActual & "' )) AS INICIAL, "

                    Else
                        ' Second test, reached only when there is no prior-day count: whether an
                        ' active movement exists on this day whose type is the first active one
                        ' flagged inventarioinicial. When present, INICIAL is the article's summed
                        ' detail quantity for those movements. Otherwise the else branch builds
                        ' the same prior-day count expression as the first branch, which yields 0
                        ' for every article since no such count exists.
                        If cnx.devolverRegistro("ClassInventario", "select * from inventariomovimiento where date(fechaalta) = date('" & fechas & "') and  id_sucursal='" & sucursalActual & "' and status=1  and id_tipomovimientoinventario=(select id_tipomovimientoinventario from tipomovimientoinventario where  inventarioinicial=1 and status=1 limit 0,1);") Then
                            'Si se hicieron movimiento de inventario inicial tomaremos esto para sacar las iniciales del dia
                            campoiniciales = " @INICIAL := if((select IF(SUM(imd.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4)) from inventariomovimiento im  inner join inventariomovimientodetalle imd on (im.ID_INVENTARIOMOVIMIENTO = imd.id_inventariomovimiento and im.id_sucursal=imd.id_sucursal)  where date(im.fechaalta) = date('" & fechas & "') and im.id_sucursal='" & sucursalActual & "' and im.status=1 and imd.status=1  and im.id_tipomovimientoinventario=(select id_tipomovimientoinventario from tipomovimientoinventario where inventarioinicial=1 and status=1 limit 0,1)  and id_articulo=a.id_articulo) is null,0,(select IF(SUM(imd.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4)) from inventariomovimiento im  inner join inventariomovimientodetalle imd on (im.ID_INVENTARIOMOVIMIENTO = imd.id_inventariomovimiento and im.id_sucursal=imd.id_sucursal)  where date(im.fechaalta) = date('" & fechas & "') and im.id_sucursal='" & sucursalActual & "' and im.status=1 and imd.status=1  and im.id_tipomovimientoinventario=(select id_tipomovimientoinventario from tipomovimientoinventario where inventarioinicial=1 and status=1 limit 0,1)  and id_articulo=a.id_articulo)) as INICIAL, "

                        Else
                            'Si no hizo movimientos htaremos consulta para sacar iniciales
                            campoiniciales = " @INICIAL := if((select if(sum(fisico) is null,0,truncate(sum(fisico),4)) from inventariofisico where id_articulo=a.id_articulo and  date(fechaalta)= date(date_add('" & fechas & "', interval -1 day)) AND STATUS=1 AND ID_SUCURSAL='" & sucursalActual & "' ) is null,0,(select if(sum(fisico) is null,0,truncate(sum(fisico),4)) from inventariofisico where id_articulo=a.id_articulo and  date(fechaalta)= date(date_add('" & fechas & "', interval -1 day)) AND STATUS=1 AND ID_SUCURSAL='" & sucursalActual & "' )) AS INICIAL, "

                        End If
                    End If
                    ' Computes a per-article balance for the day over active inventory rows of
                    ' active articles in the branch, ordered by CLAVE. TOTALDISPONIBLE is INICIAL
                    ' plus purchases or internal purchases (@ENTRADA) plus incoming transfers.
                    ' FINAL is TOTALDISPONIBLE minus counter and phone sales, consumption,
                    ' courtesy, outgoing transfers and waste, plus production additions, minus
                    ' production removals. DIFERENCIA is the day's physical count minus FINAL.
                    ' Each expression reads user variables set earlier in the same row, so
                    ' reordering the select list changes the results.
                    Dim reader As MySql.Data.MySqlClient.MySqlDataReader = cnx.consulta("SELECT A.ID_ARTICULO, A.CLAVE AS CODIGO, A.NOMBRE, /*@EXISTENCIA := I.EXISTENCIA AS EXISTENCIA,*/ " & campoiniciales & " @ENTRADA := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4))  FROM INVENTARIOMOVIMIENTO IM   INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON (IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL)  WHERE(IM.ID_SUCURSAL = '" & sucursalActual & "' And IM.STATUS = 1 And IMD.STATUS = 1 And IMD.ID_ARTICULO = A.ID_ARTICULO)  AND (IM.ID_TIPOMOVIMIENTOINVENTARIO = (SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS = 1 AND COMPRA = 1)  OR IM.ID_TIPOMOVIMIENTOINVENTARIO = (SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS = 1 AND COMPRAINTERNA = 1))  AND IM.FECHAALTA >= DATE('" & fechas & "') and IM.FECHAALTA < DATE_ADD(DATE('" & fechas & "'), INTERVAL 1 DAY)  GROUP BY IMD.ID_ARTICULO) AS COMPRAS, " &
                                       " @TRASPASOENTRADA := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4))  FROM INVENTARIOMOVIMIENTO IM   INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON (IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL)  WHERE(IM.ID_SUCURSAL = '" & sucursalActual & "' And IM.STATUS = 1 And IMD.STATUS = 1 And IMD.ID_ARTICULO = A.ID_ARTICULO)  AND IM.ID_TIPOMOVIMIENTOINVENTARIO = (SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS = 1 AND TIPOOPERACION=1 AND TRASPASO = 1)  AND IM.FECHAALTA BETWEEN DATE('" & fechas & "') and DATE_ADD(DATE('" & fechas & "'), INTERVAL 1 DAY)  GROUP BY IMD.ID_ARTICULO) AS TRASPASOENTRADA, " &
                                       " @TOTAL := (IF(@INICIAL IS NULL, 0, TRUNCATE(@INICIAL,4)) + IF(@ENTRADA IS NULL, 0, TRUNCATE(@ENTRADA,4)) + IF(@TRASPASOENTRADA IS NULL, 0, TRUNCATE(@TRASPASOENTRADA,4))) AS TOTALDISPONIBLE, " &
                                       " @MOSTRADOR := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4))  " &
                                       " FROM INVENTARIOMOVIMIENTO IM  " &
                                       " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON (IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " &
                                       " INNER JOIN VENTA V ON (V.ID_VENTA = IM.ID_TABLA AND V.ID_SUCURSAL = IM.ID_SUCURSAL) " &
                                       " INNER JOIN tipoventa TV ON (TV.ID_TIPOVENTA = V.ID_TIPOVENTA) " &
                       " WHERE IM.ID_SUCURSAL='" & sucursalActual & "' AND IM.STATUS=1 AND IMD.STATUS=1 AND IM.TABLA='VENTA' AND IMD.ID_ARTICULO = A.ID_ARTICULO " &
                       " AND TV.ID_TIPOVENTA=(SELECT ID_TIPOVENTA FROM TIPOVENTA WHERE STATUS=1 AND MOSTRADOR=1) " &
                                       " AND IM.FECHAALTA BETWEEN DATE('" & fechas & "') and DATE_ADD(DATE('" & fechas & "'), INTERVAL 1 DAY) " &
                       " GROUP BY IMD.ID_ARTICULO) AS MOSTRADOR, " &
                       " @TELEFONO := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4)) " &
                       " FROM INVENTARIOMOVIMIENTO IM " &
                       " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON (IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " &
                       " INNER JOIN VENTA V ON (V.ID_VENTA = IM.ID_TABLA AND V.ID_SUCURSAL=IM.ID_SUCURSAL) " &
                                       " INNER JOIN tipoventa TV ON (TV.ID_TIPOVENTA = V.ID_TIPOVENTA) " &
                       " WHERE IM.ID_SUCURSAL='" & sucursalActual & "' AND IM.STATUS=1 AND IMD.STATUS=1 AND IM.TABLA='VENTA' AND IMD.ID_ARTICULO = A.ID_ARTICULO " &
                       " AND TV.ID_TIPOVENTA=(SELECT ID_TIPOVENTA FROM TIPOVENTA WHERE STATUS=1 AND DOMICILIO=1) " &
                                       " AND IM.FECHAALTA BETWEEN DATE('" & fechas & "') and DATE_ADD(DATE('" & fechas & "'), INTERVAL 1 DAY) " &
                       " GROUP BY IMD.ID_ARTICULO) AS TELEFONO, " &
                       " @TOTALVENTAS := (IF(@MOSTRADOR IS NULL, 0, TRUNCATE(@MOSTRADOR,4)) + IF(@TELEFONO IS NULL, 0, TRUNCATE(@TELEFONO,4))) AS TOTALVENTAS, " &
                       " @CONSUMOS := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4)) " &
                       " FROM INVENTARIOMOVIMIENTO IM  " &
                       " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON (IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " &
                       " INNER JOIN VENTA V ON (V.ID_VENTA = IM.ID_TABLA AND V.ID_SUCURSAL=IM.ID_SUCURSAL) " &
                                       " INNER JOIN tipoventa TV ON (TV.ID_TIPOVENTA = V.ID_TIPOVENTA) " &
                       " WHERE IM.ID_SUCURSAL='" & sucursalActual & "' AND IM.STATUS=1 AND IMD.STATUS=1 AND IM.TABLA='VENTA' AND IMD.ID_ARTICULO = A.ID_ARTICULO  " &
                       " AND TV.ID_TIPOVENTA=(SELECT ID_TIPOVENTA FROM TIPOVENTA WHERE STATUS=1 AND CONSUMO=1) " &
                                       " AND IM.FECHAALTA BETWEEN DATE('" & fechas & "') and DATE_ADD(DATE('" & fechas & "'), INTERVAL 1 DAY)  GROUP BY IMD.ID_ARTICULO) AS CONSUMO, " &
                       " @CORTESIA := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4)) " &
                       " FROM INVENTARIOMOVIMIENTO IM " &
                       " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON (IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " &
                       " INNER JOIN VENTA V ON (V.ID_VENTA = IM.ID_TABLA AND V.ID_SUCURSAL=IM.ID_SUCURSAL) " &
                                       " INNER JOIN tipoventa TV ON (TV.ID_TIPOVENTA = V.ID_TIPOVENTA) " &
                       " WHERE IM.ID_SUCURSAL='" & sucursalActual & "' AND IM.STATUS=1 AND IMD.STATUS=1 AND IM.TABLA='VENTA' AND IMD.ID_ARTICULO = A.ID_ARTICULO " &
                       " AND TV.ID_TIPOVENTA=(SELECT ID_TIPOVENTA FROM TIPOVENTA WHERE STATUS=1 AND CORTESIA=1) " &
                                       " AND IM.FECHAALTA BETWEEN DATE('" & fechas & "') and DATE_ADD(DATE('" & fechas & "'), INTERVAL 1 DAY) " &
                       " GROUP BY IMD.ID_ARTICULO) AS CORTESIA, " &
                                       " @TRASPASOSALIDA := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4)) " &
                       " FROM INVENTARIOMOVIMIENTO IM " &
                       " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON (IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " &
                       " WHERE(IM.ID_SUCURSAL = '" & sucursalActual & "' And IM.STATUS = 1 And IMD.STATUS = 1 And IMD.ID_ARTICULO = A.ID_ARTICULO) " &
                        " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = (SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS = 1 AND TIPOOPERACION=2 AND TRASPASO = 1) " &
                                       " AND IM.FECHAALTA BETWEEN DATE('" & fechas & "') and DATE_ADD(DATE('" & fechas & "'), INTERVAL 1 DAY) " &
                       " GROUP BY IMD.ID_ARTICULO) AS TRASPASOSALIDA, " &
                       " @MERMA := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4))  " &
                       " FROM INVENTARIOMOVIMIENTO IM  " &
                       " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON (IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " &
                                       " WHERE(IM.ID_SUCURSAL = '" & sucursalActual & "' And IM.STATUS = 1 And IMD.STATUS = 1 And IMD.ID_ARTICULO = A.ID_ARTICULO)" &
                                       " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = (SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS = 1 AND TIPOOPERACION=2 AND MERMA = 1) " &
                                        " AND IM.FECHAALTA BETWEEN DATE('" & fechas & "') and DATE_ADD(DATE('" & fechas & "'), INTERVAL 1 DAY) " &
                                        " GROUP BY IMD.ID_ARTICULO) AS MERMA, " &
                        " @PRODUCCIONAUMENTA := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4)) " &
                                       " FROM INVENTARIOMOVIMIENTO IM " &
                                       " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON (IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " &
                       " WHERE(IM.ID_SUCURSAL = '" & sucursalActual & "' And IM.STATUS = 1 And IMD.STATUS = 1 And IMD.PRODUCCION = 1 And IMD.ID_ARTICULO = A.ID_ARTICULO) " &
                                       " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = (SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS = 1 AND PRODUCCION = 1) " &
                                       " AND IM.FECHAALTA BETWEEN DATE('" & fechas & "') and DATE_ADD(DATE('" & fechas & "'), INTERVAL 1 DAY) " &
                       " GROUP BY IMD.ID_ARTICULO) AS PRODUCCIONAUMENTA, " &
                       " @PRODUCCIONDISMINUYE := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4))  " &
                                       " FROM INVENTARIOMOVIMIENTO IM  " &
                       " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON (IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " &
                       " WHERE(IM.ID_SUCURSAL = '" & sucursalActual & "' And IM.STATUS = 1 And IMD.STATUS = 1 And IMD.PRODUCCION = 0 And IMD.ID_ARTICULO = A.ID_ARTICULO) " &
                                       " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = (SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS = 1 AND PRODUCCION = 1) " &
                                       " AND IM.FECHAALTA BETWEEN DATE('" & fechas & "') and DATE_ADD(DATE('" & fechas & "'), INTERVAL 1 DAY) " &
                       " GROUP BY IMD.ID_ARTICULO) AS PRODUCCIONDISMINUYE, " &
                       " @INVENTARIOFINAL := (TRUNCATE(@TOTAL,4) - (TRUNCATE(@TOTALVENTAS,4) + IF(@CONSUMOS IS NULL,0,TRUNCATE(@CONSUMOS,4)) " &
                       " + IF(@CORTESIA IS NULL,0,TRUNCATE(@CORTESIA,4)) + IF(@TRASPASOSALIDA IS NULL,0,TRUNCATE(@TRASPASOSALIDA,4)) " &
                       " + IF(@MERMA IS NULL,0,TRUNCATE(@MERMA,4))) + IF(@PRODUCCIONAUMENTA IS NULL,0,TRUNCATE(@PRODUCCIONAUMENTA,4)) " &
                       " - IF(@PRODUCCIONDISMINUYE IS NULL,0,TRUNCATE(@PRODUCCIONDISMINUYE,4))) AS FINAL, " &
                       " @FISICO := (SELECT IF(SUM(FISICO) IS NULL,0,TRUNCATE(SUM(FISICO),4)) " &
                       " FROM INVENTARIOFISICO FI WHERE FI.ID_SUCURSAL='" & sucursalActual & "' " &
                       " AND FI.STATUS=1 AND FI.ID_ARTICULO = A.ID_ARTICULO " &
                       " AND FI.FECHAALTA >= DATE('" & fechas & "') and FI.FECHAALTA < DATE_ADD(DATE('" & fechas & "'), INTERVAL 1 DAY)) AS FISICO, " &
                       " @DIFERENCIA :=  IF(TRUNCATE((IF(@FISICO IS NULL,0,@FISICO)),4) - TRUNCATE((IF(@INVENTARIOFINAL IS NULL,0,@INVENTARIOFINAL)),4) IS NULL,0," &
                     " TRUNCATE((IF(@FISICO IS NULL,0,@FISICO)),4) - TRUNCATE((IF(@INVENTARIOFINAL IS NULL,0,@INVENTARIOFINAL)),4)) AS DIFERENCIA," &
                       " IF(@DIFERENCIA < 0,0,truncate(@DIFERENCIA,4)) AS SOBRANTE, " &
                       " IF(@DIFERENCIA > 0,0,truncate(@DIFERENCIA,4)) AS FALTANTE " &
                       " FROM INVENTARIO I " &
                       " INNER JOIN ARTICULO A ON (A.ID_ARTICULO = I.ID_ARTICULO)  " &
                       " WHERE I.ID_SUCURSAL = '" & sucursalActual & "' And I.STATUS = 1 And A.STATUS = 1  " &
                       "/*AND A.ID_TIPOINVENTARIO = (SELECT ID_TIPOINVENTARIO FROM TIPOINVENTARIO WHERE DIAS=1 AND STATUS=1 LIMIT 0,1)*/ " &
                                       " ORDER BY A.CLAVE ASC;")
                    ' A day with no rows writes nothing, leaving its two columns empty (DBNull) on
                    ' rows created for earlier days.
                    If reader.HasRows Then
                        Dim i As Integer = 0
                        While reader.Read
                            ' Rows are matched to articles by position, not by ID. The first day
                            ' creates them and later days overwrite row i in place, so every day's
                            ' result must list the same articles in the same CLAVE order for the
                            ' day columns to line up. A longer result on a later day appends rows
                            ' whose earlier-day columns stay empty.
                            If ds.Rows.Count <= i Then
                                ds.Rows.Add()
                            End If
                            ' ID, key and name are rewritten on every day; they keep the same
                            ' values as long as the article order holds.
                            ds.Rows(i)("ID_ARTICULO") = reader.GetValue(0)
                            ds.Rows(i)("CLAVE") = reader.GetValue(1)
                            ds.Rows(i)("NOMBRE") = reader.GetValue(2)
                            ' Ordinals 19 and 20 are SOBRANTE and FALTANTE: ID, code and name come
                            ' first, followed by sixteen computed columns. Adding or removing a
                            ' select column shifts these positions. Example: a physical count of 8
                            ' against a FINAL of 10 gives DIFERENCIA −2, so SOBRANTE 0 and
                            ' FALTANTE −2. A count of 12 gives SOBRANTE 2 and FALTANTE 0.
                            ds.Rows(i)("SOBRANTE" & fechas) = reader.GetValue(19)
                            ds.Rows(i)("FALTANTE" & fechas) = reader.GetValue(20)
                            i = i + 1
                        End While
                    End If
                    ' The reader is closed before Desconecta on each day. An exception earlier in
                    ' the pass skips this Close, and the catch only calls Desconecta.
                    reader.Close()
                    cnx.Desconecta()
                    fechai = fechai.AddDays(1)
                End While
                ' The grid is bound once, after all days are pivoted, so it receives the complete
                ' table.
                grid.DataSource = ds
                With grid
                    If .RowCount > 0 Then
                        ' Given the order in which the loop adds columns, column 0 is ID_ARTICULO
                        ' and column 2 is NOMBRE. This styling applies only when rows exist.
                        .Columns(0).Visible = False
                        .Columns(2).MinimumWidth = 250
                        .RowsDefaultCellStyle.BackColor = Color.LightBlue
                        .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
                    End If

                End With

            End If
        Catch ex As Exception
            ' Any failure, including a bad date or an SQL error, disconnects and logs. Because
            ' binding happens only after the loop finishes, the grid keeps its previous contents.
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "ConsultaInventarioNuevo()")
        End Try
    End Sub

End Class
