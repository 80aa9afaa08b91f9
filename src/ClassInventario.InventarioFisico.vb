Imports MySql.Data.MySqlClient
Partial Public Class ClassInventario

#Region "INVENTARIO FISICO"
    ''' <summary>
    ''' Returns the distinct product lines (linea) that have at least one article whose physical
    ''' count is below the computed closing stock for the given day and branch.
    ''' </summary>
    Public Function inventarioFisico(ByVal fechaInventario As String, ByVal sucursal As Integer) As ArrayList
        ' Holds the select-list fragment that sets @INICIAL. It is placed first in the main
        ' query's select list, so every later column of the same row can read @INICIAL. Each
        ' branch of the If below assigns a non-empty fragment.
        Dim InventarioInicial As String = ""
        ' Because this is an Integer, it goes into the quoted SQL literals as plain digits, with a
        ' leading minus sign only for negative values.
        Dim id_sucursal As Integer
        Dim reader As MySqlDataReader
        ' This list is returned on every path, including after a caught exception. An empty result
        ' can therefore mean either that no line has a shortage or that a query failed before any
        ' row was read.
        Dim lista As New ArrayList
        Dim linea As String = ""
        ' Both handlers below do the same work: they release the connection, log under this
        ' method's name and then fall through to the Return. Any lines already added before the
        ' failure stay in the returned list.
        Try
            ' The escaped date is spliced into every query below.
            If fechaInventario IsNot Nothing Then fechaInventario = MySqlHelper.EscapeString(fechaInventario)
            id_sucursal = sucursal
            lista.Clear()

            ' Opening stock comes from yesterday's physical count when one exists for this branch.
            ' Failing that, it comes from today's opening-inventory movement.
            If cnx.devolverRegistro("ClassInventario", "select * from inventariofisico where date(fechaalta) = date(date_add('" & fechaInventario & "', interval -1 day)) and id_sucursal='" & id_sucursal & "' and status=1;") = True Then
                ' Each value is truncated, not rounded, to 4 decimals, and the same truncation is
                ' applied throughout the query so the totals compare on equal terms.
                InventarioInicial = " @INICIAL := if((select if(sum(fisico) is null,0,truncate(sum(fisico),4)) from inventariofisico where id_articulo=a.id_articulo and  date(fechaalta)= date(date_add('" & fechaInventario & "', interval -1 day)) AND STATUS=1 AND ID_SUCURSAL='" & id_sucursal & "' ) is null,0,(select if(sum(fisico) is null,0,truncate(sum(fisico),4)) from inventariofisico where id_articulo=a.id_articulo and  date(fechaalta)= date(date_add('" & fechaInventario & "', interval -1 day)) AND STATUS=1 AND ID_SUCURSAL='" & id_sucursal & "' )) AS INICIAL, "
            Else
                ' devolverRegistro serves only as an existence test here. The type lookup takes
                ' the first active type flagged inventarioinicial through LIMIT 0,1, so several
                ' flagged types do not make this check fail. That differs from the unlimited type
                ' lookups in the main query. The day test is date(fechaalta) equal to the given
                ' date, which matches exactly one calendar day.
                If cnx.devolverRegistro("ClassInventario", "select * from inventariomovimiento where date(fechaalta) = date('" & fechaInventario & "') and  id_sucursal='" & id_sucursal & "' and status=1  and id_tipomovimientoinventario=(select id_tipomovimientoinventario from tipomovimientoinventario where  inventarioinicial=1 and status=1 limit 0,1);") = True Then
                    ' An article's detail lines in the day's opening movements are summed.
                    InventarioInicial = " @INICIAL := if((select IF(SUM(imd.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4)) from inventariomovimiento im  inner join inventariomovimientodetalle imd on (im.ID_INVENTARIOMOVIMIENTO = imd.id_inventariomovimiento and im.id_sucursal=imd.id_sucursal)  where date(im.fechaalta) = date('" & fechaInventario & "') and im.id_sucursal='" & id_sucursal & "' and im.status=1 and imd.status=1  and im.id_tipomovimientoinventario=(select id_tipomovimientoinventario from tipomovimientoinventario where inventarioinicial=1 and status=1 limit 0,1)  and id_articulo=a.id_articulo) is null,0,(select IF(SUM(imd.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4)) from inventariomovimiento im  inner join inventariomovimientodetalle imd on (im.ID_INVENTARIOMOVIMIENTO = imd.id_inventariomovimiento and im.id_sucursal=imd.id_sucursal)  where date(im.fechaalta) = date('" & fechaInventario & "') and im.id_sucursal='" & id_sucursal & "' and im.status=1 and imd.status=1  and im.id_tipomovimientoinventario=(select id_tipomovimientoinventario from tipomovimientoinventario where inventarioinicial=1 and status=1 limit 0,1)  and id_articulo=a.id_articulo)) as INICIAL, "
                Else
                    ' This branch is reached only when yesterday has no active physical count for
                    ' the branch, so every article's INICIAL comes out as 0 here.
                    InventarioInicial = " @INICIAL := if((select if(sum(fisico) is null,0,truncate(sum(fisico),4)) from inventariofisico where id_articulo=a.id_articulo and  date(fechaalta)= date(date_add('" & fechaInventario & "', interval -1 day)) AND STATUS=1 AND ID_SUCURSAL='" & id_sucursal & "' ) is null,0,(select if(sum(fisico) is null,0,truncate(sum(fisico),4)) from inventariofisico where id_articulo=a.id_articulo and  date(fechaalta)= date(date_add('" & fechaInventario & "', interval -1 day)) AND STATUS=1 AND ID_SUCURSAL='" & id_sucursal & "' )) AS INICIAL, "
                End If
            End If


            ' In the query below, each movement subquery groups by the one article it filters on,
            ' so it returns no row at all when nothing matches. That is why every variable is
            ' wrapped in IF(... IS NULL, 0, ...) before it is added. The day window uses BETWEEN,
            ' which includes the next day's 00:00:00. Each "= (SELECT ... WHERE ... = 1)" type
            ' lookup must find exactly one active row, or the whole query fails.
            If Trim(InventarioInicial) <> "" Then
                ' The query relies on MySQL evaluating the select list left to right. Each @
                ' variable is set in its own column and read by later columns of the same row, so
                ' TOTALDISPONIBLE, TOTALVENTAS, FINAL and DIFERENCIA must stay after the values
                ' they combine. Positions matter as well: DIFERENCIA is column 15 and l.linea is
                ' column 16, and both are read by index below. The SOBRANTE and FALTANTE text sits
                ' inside a SQL comment and adds no columns.
                reader = cnx.consulta("SELECT " & InventarioInicial & " @ENTRADA := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4)) " _
                                 & " FROM INVENTARIOMOVIMIENTO IM  " _
                                 & " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON (IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " _
                                 & " WHERE(IM.ID_SUCURSAL = '" & id_sucursal & "' And IM.STATUS = 1 And IMD.STATUS = 1 And IMD.ID_ARTICULO = A.ID_ARTICULO) " _
                                 & " AND (IM.ID_TIPOMOVIMIENTOINVENTARIO = (SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS = 1 AND COMPRA = 1) " _
                                 & " OR IM.ID_TIPOMOVIMIENTOINVENTARIO = (SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS = 1 AND COMPRAINTERNA = 1)) " _
                                 & " AND IM.FECHAALTA BETWEEN DATE('" & fechaInventario & "') and DATE_ADD(DATE('" & fechaInventario & "'), INTERVAL 1 DAY) " _
                                 & " GROUP BY IMD.ID_ARTICULO) AS COMPRAS, " _
                                 & " @TRASPASOENTRADA := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4)) " _
                                 & " FROM INVENTARIOMOVIMIENTO IM  " _
                                 & " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON (IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " _
                                 & " WHERE(IM.ID_SUCURSAL = '" & id_sucursal & "' And IM.STATUS = 1 And IMD.STATUS = 1 And IMD.ID_ARTICULO = A.ID_ARTICULO) " _
                                 & " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = (SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS = 1 AND TIPOOPERACION=1 AND TRASPASO = 1) " _
                                 & " AND IM.FECHAALTA BETWEEN DATE('" & fechaInventario & "') and DATE_ADD(DATE('" & fechaInventario & "'), INTERVAL 1 DAY) " _
                                 & " GROUP BY IMD.ID_ARTICULO) AS TRASPASOENTRADA, " _
                                 & " @TOTAL := (IF(@INICIAL IS NULL, 0, TRUNCATE(@INICIAL,4)) + IF(@ENTRADA IS NULL, 0, TRUNCATE(@ENTRADA,4)) + IF(@TRASPASOENTRADA IS NULL, 0, TRUNCATE(@TRASPASOENTRADA,4))) AS TOTALDISPONIBLE, " _
                                 & " @MOSTRADOR := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4))  " _
                                 & " FROM INVENTARIOMOVIMIENTO IM  " _
                                 & " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON (IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " _
                                 & " INNER JOIN VENTA V ON (V.ID_VENTA = IM.ID_TABLA AND V.ID_SUCURSAL = IM.ID_SUCURSAL) " _
                                 & " INNER JOIN tipoventa TV ON (TV.ID_TIPOVENTA = V.ID_TIPOVENTA) " _
                                 & " WHERE IM.ID_SUCURSAL='" & id_sucursal & "' AND IM.STATUS=1 AND IMD.STATUS=1 AND IM.TABLA='VENTA' AND IMD.ID_ARTICULO = A.ID_ARTICULO " _
                                 & " AND TV.ID_TIPOVENTA=(SELECT ID_TIPOVENTA FROM TIPOVENTA WHERE STATUS=1 AND MOSTRADOR=1) " _
                                 & " AND IM.FECHAALTA BETWEEN DATE('" & fechaInventario & "') and DATE_ADD(DATE('" & fechaInventario & "'), INTERVAL 1 DAY) " _
                                 & " GROUP BY IMD.ID_ARTICULO) AS MOSTRADOR, " _
                                 & " @TELEFONO := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4)) " _
                                 & " FROM INVENTARIOMOVIMIENTO IM " _
                                 & " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON (IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " _
                                 & " INNER JOIN VENTA V ON (V.ID_VENTA = IM.ID_TABLA AND V.ID_SUCURSAL=IM.ID_SUCURSAL) " _
                                 & " INNER JOIN tipoventa TV ON (TV.ID_TIPOVENTA = V.ID_TIPOVENTA) " _
                                 & " WHERE IM.ID_SUCURSAL='" & id_sucursal & "' AND IM.STATUS=1 AND IMD.STATUS=1 AND IM.TABLA='VENTA' AND IMD.ID_ARTICULO = A.ID_ARTICULO " _
                                 & " AND TV.ID_TIPOVENTA=(SELECT ID_TIPOVENTA FROM TIPOVENTA WHERE STATUS=1 AND DOMICILIO=1) " _
                                 & " AND IM.FECHAALTA BETWEEN DATE('" & fechaInventario & "') and DATE_ADD(DATE('" & fechaInventario & "'), INTERVAL 1 DAY) " _
                                 & " GROUP BY IMD.ID_ARTICULO) AS TELEFONO, " _
                                 & " @TOTALVENTAS := (IF(@MOSTRADOR IS NULL, 0, TRUNCATE(@MOSTRADOR,4)) + IF(@TELEFONO IS NULL, 0, TRUNCATE(@TELEFONO,4))) AS TOTALVENTAS, " _
                                 & " @CONSUMOS := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4)) " _
                                 & " FROM INVENTARIOMOVIMIENTO IM  " _
                                 & " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON (IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " _
                                 & " INNER JOIN VENTA V ON (V.ID_VENTA = IM.ID_TABLA AND V.ID_SUCURSAL=IM.ID_SUCURSAL) " _
                                 & " INNER JOIN tipoventa TV ON (TV.ID_TIPOVENTA = V.ID_TIPOVENTA) " _
                                 & " WHERE IM.ID_SUCURSAL='" & id_sucursal & "' AND IM.STATUS=1 AND IMD.STATUS=1 AND IM.TABLA='VENTA' AND IMD.ID_ARTICULO = A.ID_ARTICULO  " _
                                 & " AND TV.ID_TIPOVENTA=(SELECT ID_TIPOVENTA FROM TIPOVENTA WHERE STATUS=1 AND CONSUMO=1) " _
                                 & " AND IM.FECHAALTA BETWEEN DATE('" & fechaInventario & "') and DATE_ADD(DATE('" & fechaInventario & "'), INTERVAL 1 DAY) " _
                                 & " GROUP BY IMD.ID_ARTICULO) AS CONSUMO, " _
                                 & " @CORTESIA := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4)) " _
                                 & " FROM INVENTARIOMOVIMIENTO IM " _
                                 & " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON (IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " _
                                 & " INNER JOIN VENTA V ON (V.ID_VENTA = IM.ID_TABLA AND V.ID_SUCURSAL=IM.ID_SUCURSAL) " _
                                 & " INNER JOIN tipoventa TV ON (TV.ID_TIPOVENTA = V.ID_TIPOVENTA) " _
                                 & " WHERE IM.ID_SUCURSAL='" & id_sucursal & "' AND IM.STATUS=1 AND IMD.STATUS=1 AND IM.TABLA='VENTA' AND IMD.ID_ARTICULO = A.ID_ARTICULO " _
                                 & " AND TV.ID_TIPOVENTA=(SELECT ID_TIPOVENTA FROM TIPOVENTA WHERE STATUS=1 AND CORTESIA=1) " _
                                 & " AND IM.FECHAALTA BETWEEN DATE('" & fechaInventario & "') and DATE_ADD(DATE('" & fechaInventario & "'), INTERVAL 1 DAY) " _
                                 & " GROUP BY IMD.ID_ARTICULO) AS CORTESIA, " _
                                 & " @TRASPASOSALIDA := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4)) " _
                                 & " FROM INVENTARIOMOVIMIENTO IM " _
                                 & " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON (IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " _
                                 & " WHERE(IM.ID_SUCURSAL = '" & id_sucursal & "' And IM.STATUS = 1 And IMD.STATUS = 1 And IMD.ID_ARTICULO = A.ID_ARTICULO) " _
                                 & " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = (SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS = 1 AND TIPOOPERACION=2 AND TRASPASO = 1) " _
                                 & " AND IM.FECHAALTA BETWEEN DATE('" & fechaInventario & "') and DATE_ADD(DATE('" & fechaInventario & "'), INTERVAL 1 DAY) " _
                                 & " GROUP BY IMD.ID_ARTICULO) AS TRASPASOSALIDA, " _
                                 & " @MERMA := (SELECT IF(SUM(MERMA) IS NULL,0,TRUNCATE(SUM(MERMA),4)) " _
                                 & " FROM INVENTARIOFISICO FI WHERE FI.ID_SUCURSAL='" & id_sucursal & "' " _
                                 & " AND FI.STATUS=1 AND FI.ID_ARTICULO = A.ID_ARTICULO " _
                                 & " AND FI.FECHAALTA BETWEEN DATE('" & fechaInventario & "') and DATE_ADD(DATE('" & fechaInventario & "'), INTERVAL 1 DAY)) AS MERMA, " _
                                 & " @PRODUCCIONAUMENTA := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4)) " _
                                 & " FROM INVENTARIOMOVIMIENTO IM " _
                                 & " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON (IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " _
                                 & " WHERE(IM.ID_SUCURSAL = '" & id_sucursal & "' And IM.STATUS = 1 And IMD.STATUS = 1 And IMD.PRODUCCION = 1 And IMD.ID_ARTICULO = A.ID_ARTICULO) " _
                                 & " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = (SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS = 1 AND PRODUCCION = 1) " _
                                 & " AND IM.FECHAALTA BETWEEN DATE('" & fechaInventario & "') and DATE_ADD(DATE('" & fechaInventario & "'), INTERVAL 1 DAY) " _
                                 & " GROUP BY IMD.ID_ARTICULO) AS PRODUCCIONAUMENTA, " _
                                 & " @PRODUCCIONDISMINUYE := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4))  " _
                                 & " FROM INVENTARIOMOVIMIENTO IM  " _
                                 & " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON (IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " _
                                 & " WHERE(IM.ID_SUCURSAL = '" & id_sucursal & "' And IM.STATUS = 1 And IMD.STATUS = 1 And IMD.PRODUCCION = 0 And IMD.ID_ARTICULO = A.ID_ARTICULO) " _
                                 & " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = (SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS = 1 AND PRODUCCION = 1) " _
                                 & " AND IM.FECHAALTA BETWEEN DATE('" & fechaInventario & "') and DATE_ADD(DATE('" & fechaInventario & "'), INTERVAL 1 DAY) " _
                                 & " GROUP BY IMD.ID_ARTICULO) AS PRODUCCIONDISMINUYE, " _
                                 & " @INVENTARIOFINAL := (TRUNCATE(@TOTAL,4) - (TRUNCATE(@TOTALVENTAS,4) + IF(@CONSUMOS IS NULL,0,TRUNCATE(@CONSUMOS,4)) " _
                                 & " + IF(@CORTESIA IS NULL,0,TRUNCATE(@CORTESIA,4)) + IF(@TRASPASOSALIDA IS NULL,0,TRUNCATE(@TRASPASOSALIDA,4)) " _
                                 & " + IF(@MERMA IS NULL,0,TRUNCATE(@MERMA,4))) + IF(@PRODUCCIONAUMENTA IS NULL,0,TRUNCATE(@PRODUCCIONAUMENTA,4)) " _
                                 & " - IF(@PRODUCCIONDISMINUYE IS NULL,0,TRUNCATE(@PRODUCCIONDISMINUYE,4))) AS FINAL, " _
                                 & " @FISICO := (SELECT IF(SUM(FISICO) IS NULL,0,TRUNCATE(SUM(FISICO),4)) " _
                                 & " FROM INVENTARIOFISICO FI WHERE FI.ID_SUCURSAL='" & id_sucursal & "' " _
                                 & " AND FI.STATUS=1 AND FI.ID_ARTICULO = A.ID_ARTICULO " _
                                 & " AND FI.FECHAALTA BETWEEN DATE('" & fechaInventario & "') and DATE_ADD(DATE('" & fechaInventario & "'), INTERVAL 1 DAY)) AS FISICO, " _
                                 & " @DIFERENCIA :=  IF(TRUNCATE((IF(@FISICO IS NULL,0,@FISICO)),4) - TRUNCATE((IF(@INVENTARIOFINAL IS NULL,0,@INVENTARIOFINAL)),4) IS NULL,0, TRUNCATE((IF(@FISICO IS NULL,0,@FISICO)),4) - TRUNCATE((IF(@INVENTARIOFINAL IS NULL,0,@INVENTARIOFINAL)),4)) AS DIFERENCIA" _
                                 & "/*, IF(@DIFERENCIA < 0,0,truncate(@DIFERENCIA,4)) AS SOBRANTE, " _
                                 & " IF(@DIFERENCIA > 0,0,truncate(@DIFERENCIA,4)) AS FALTANTE */, l.linea " _
                                 & " FROM INVENTARIO I " _
                                 & " INNER JOIN ARTICULO A ON (A.ID_ARTICULO = I.ID_ARTICULO)  " _
                                 & " LEFT JOIN FAMILIA F ON (F.ID_FAMILIA = A.ID_FAMILIA) " _
                                 & " inner join linea l on (if(a.id_linea is null,f.id_linea,a.id_linea) = l.id_linea) " _
                                 & " WHERE I.ID_SUCURSAL = '" & id_sucursal & "' And I.STATUS = 1 And A.STATUS = 1 " _
                                 & " /*AND A.ID_TIPOINVENTARIO = (SELECT ID_TIPOINVENTARIO FROM TIPOINVENTARIO WHERE DIAS=1 AND STATUS=1 LIMIT 0,1)*/ " _
                                 & " ORDER BY /*IF(A.ID_FAMILIA IS NULL, A.ID_LINEA, F.ID_LINEA),*/ A.CLAVE ASC;")

                ' When the branch has no qualifying inventory rows, the loop is skipped and the
                ' list stays empty.
                If reader.HasRows Then
                    ' The query yields one row per active INVENTARIO entry of the branch whose
                    ' article is active and resolves to a line. It uses the article's own
                    ' id_linea, or its family's when that is null; articles that resolve to
                    ' neither are dropped by the inner join to linea. Only a strictly negative
                    ' DIFERENCIA counts, so an exact match or a surplus adds nothing.
                    While reader.Read
                        ' DIFERENCIA is FISICO minus FINAL, and FINAL is TOTALDISPONIBLE minus
                        ' (sales + consumption + courtesy + transfers out + waste), plus
                        ' production gained, minus production used. Example: opening 10, purchases
                        ' 5 and transfers in 2 give 17. Counter sales 6 and phone sales 3 give 9,
                        ' then consumption 1, transfers out 2 and waste 1, so 17 - 13 = 4.
                        ' Production adds 4 and uses 1, so FINAL is 7. A physical count of 5 gives
                        ' DIFERENCIA -2, a shortage.
                        If reader.GetValue(15) < 0 Then
                            ' GetValue returns an Object, and it is converted implicitly to String
                            ' here. Duplicates are then found with ArrayList.IndexOf, which uses
                            ' String equality. That comparison is ordinal and case-sensitive, so
                            ' names that differ only in case or trailing spaces become separate
                            ' entries.
                            linea = reader.GetValue(16)
                            ' IndexOf keeps each line only once. Lines appear in the order of the
                            ' first shortage found, which follows A.CLAVE.
                            If lista.IndexOf(linea) = -1 Then
                                ' Example: three shortage rows whose lines read X, Y and X, in
                                ' A.CLAVE order, leave a list of two entries, X then Y.
                                lista.Add(linea)
                            End If
                        End If
                    End While
                End If
                ' This is reached only when reading finishes without an exception. On the error
                ' paths the catch blocks release the connection instead, and the reader is not
                ' closed here.
                reader.Close()
                ' Releases the connection used by cnx.consulta once every row has been read and
                ' the reader is closed.
                cnx.Desconecta()
            End If
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Desconecta()
            ' A database error is only logged, and no message is shown to the user. The caller
            ' cannot tell it apart from a day with no shortages except through the log.
            cnx.Log(ex.Message, "ClassInventario", "inventarioFisico()")
        Catch ex As Exception
            cnx.Desconecta()
            ' Any other exception is handled the same way as a MySqlException, for example a
            ' failed conversion when comparing column 15 or reading column 16.
            cnx.Log(ex.Message, "ClassInventario", "inventarioFisico()")
        End Try

        ' The result is an ArrayList of line names as Strings, in the order described above. It is
        ' never Nothing.
        Return lista
    End Function
    ''' <summary>
    ''' True when an active production movement exists for IDSucursal dated today. "Today" is the
    ''' database server's date from now(), not the client's clock.
    ''' </summary>
    Public Function dioProduccion() As Boolean
        ' Starts as False so that both the error path and a missing row report no production.
        Dim produccion As Boolean = False
        Try
            ' IDSucursal is the class member, not a parameter, so it must be set before this call.
            ' The production type is the first active row flagged PRODUCCION, taken through LIMIT
            ' 0,1. The day match uses date(fechaalta) = date(now()), which covers exactly the
            ' current server day. It does not include the next midnight that the BETWEEN windows
            ' in inventarioFisico take in.
            produccion = cnx.devolverRegistro("ClassInventario", "SELECT ID_INVENTARIOMOVIMIENTO " _
                                   & " FROM INVENTARIOMOVIMIENTO " _
                                   & " WHERE STATUS = 1 And ID_SUCURSAL = '" & IDSucursal & "' " _
                                   & " AND ID_TIPOMOVIMIENTOINVENTARIO=(SELECT ID_TIPOMOVIMIENTOINVENTARIO " _
                                   & " FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS=1 AND PRODUCCION=1 LIMIT 0,1)" _
                                   & " AND date(fechaalta)=date(now());")
        Catch ex As Exception
            ' A failure is reported as "no production recorded", the same as a real absence.
            produccion = False
            ' The connection is released here only on failure. On success, any connection handling
            ' is left to devolverRegistro.
            cnx.Desconecta()
            ' Logged under this method's name, with no message to the user, so callers see only
            ' the False result.
            cnx.Log(ex.Message, "ClassInventario", "dioProduccion()")
        End Try
        ' True only when devolverRegistro reported a matching row and no exception occurred.
        Return produccion
    End Function
#End Region

End Class
