Imports System.Data


Partial Public Class ClassInventario


    ''' <summary>
    ''' Fills the grid with one reconciliation row per daily-counted article of the current branch
    ''' for one day. fechaInventario must be a year-month-day date string that MySQL can compare
    ''' with DATE() values; Nothing is turned into an empty string. The grid is cleared when the day
    ''' has no sent count or the branch has no initial inventory. Errors are logged, not thrown.
    ''' </summary>
    Public Sub ConsultaInventario(grid As DataGridView, fechaInventario As String)
        ' Receives cnx.devolverRegistro's result, which is used as a yes/no answer to whether the
        ' initial-inventory lookup found a row. It is declared before the Try with a False
        ' default, although only code inside the Try reads it.
        Dim iniciar As Boolean = False
        ' Follows the same pattern as iniciar and becomes True only when the sent-count lookup for
        ' the requested day returns a row. It is tested before iniciar even though it is queried
        ' after it, so both lookups run before either decision is made.
        Dim inventarioTomado As Boolean = False
        ' Covers every database call and all grid formatting, so a failed query or a missing
        ' column index ends in the single Catch below and never reaches the caller. Each
        ' movement-type lookup in the SQL compares with = against a subquery, so each must return
        ' at most one active row. A second active type with the same flag makes MySQL reject the
        ' statement, and that error also lands in the Catch. The two short lookups limit their
        ' subquery to one row, but those inside the large query do not.
        Try
            ' Held as an Integer, so the branch id spliced into the large query below is always
            ' plain digits.
            Dim idSucursalActual As Integer = IDSucursal
            ' Backslashes are doubled before quotes are doubled. Without that, a trailing
            ' backslash in the input would escape the closing quote of the SQL literal.
            fechaInventario = If(fechaInventario, "").Replace("\", "\\").Replace("'", "''")
            ' True when the branch has an active movement of the initial-inventory type. The type
            ' is the first active one flagged inventarioinicial. If there is no such type, the
            ' comparison with NULL matches nothing and the grid is cleared below.
            iniciar = cnx.devolverRegistro("ClassInventario", "SELECT id_inventariomovimiento FROM inventariomovimiento WHERE status=1  AND id_sucursal='" & IDSucursal & "' AND  id_tipomovimientoinventario=(select id_tipomovimientoinventario from tipomovimientoinventario  where inventarioinicial=1 and status=1 limit 0,1);")


            ' Only a count marked as sent (ENVIADO=1) and dated on exactly that calendar day opens
            ' the report. FISICO below sums every active count row of the day, sent or not.
            inventarioTomado = cnx.devolverRegistro("ClassInventario", "SELECT id_inventariofisico FROM inventariofisico WHERE status=1  AND id_sucursal='" & IDSucursal & "'  AND date(fechaalta) ='" & fechaInventario & "' AND ENVIADO=1; ")


            ' Checked before the initial inventory, so a day without a sent count never runs the
            ' large query. DataSource is set to Nothing so rows from a previously shown day do not
            ' stay on screen.
            If inventarioTomado = False Then

                ' The iniciar result fetched above is not consulted on this path. The missing sent
                ' count alone decides that the grid is emptied.
                grid.DataSource = Nothing
                ' Leaves the method from inside the Try without touching the connection, because
                ' cnx.Desconecta is called only from the Catch. The caller sees an empty grid and
                ' gets no error.
                Exit Sub
            End If


            ' In this branch the query rebuilds each article's opening balance. INVENTARIOINICIAL
            ' starts from the initial-inventory quantity dated on or before the day. It then uses
            ' the window from the initial day, inclusive, to the requested day, exclusive. Over
            ' that window it subtracts sales and merma, adds purchases and internal purchases, and
            ' adds incoming transfers (TIPOOPERACION=1) while subtracting outgoing ones
            ' (TIPOOPERACION=2). It also adds production details with PRODUCCION=1, subtracts
            ' those with PRODUCCION=0, and in a further term subtracts merma details flagged
            ' PRODUCCION=1. Each sum is wrapped in IF(... IS NULL, 0, ...), so an article with no
            ' such movement adds 0 instead of making the whole expression NULL.
            If iniciar = True Then

                ' Start of the accumulation window. It is formatted as year-month-day text so the
                ' DATE() comparisons below compare whole days, not datetimes.
                Dim fechaInventarioInicial As String = cnx.DevolverCAMPO("ClassInventario", "SELECT DATE_FORMAT(DATE(FECHAALTA),'%Y-%m-%d') FROM inventariomovimiento WHERE status=1  AND id_sucursal='" & IDSucursal & "' AND  id_tipomovimientoinventario=(select id_tipomovimientoinventario from tipomovimientoinventario  where inventarioinicial=1 and status=1 limit 0,1);")

                ' The select-list order is a contract. Later columns read the @ variables assigned
                ' by earlier columns of the same row, and the grid code below hides columns by
                ' position. Inserting or moving a column breaks both.
                grid.DataSource = cnx.DataTable("SELECT /*A.ID_ARTICULO,*/ A.CLAVE AS CODIGO, A.NOMBRE, " & _
                     "/*@EXISTENCIA := I.EXISTENCIA AS EXISTENCIA,*/ " & _
                     " @INVENTARIOINICIAL := if((SELECT SUM(IMD.CANTIDAD) FROM INVENTARIOMOVIMIENTO IM " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     " WHERE(IM.ID_SUCURSAL = '" & idSucursalActual & "' AND IM.STATUS = 1 AND IMD.STATUS=1 AND " & _
                     "DATE(IM.FECHAALTA) <= '" & fechaInventario & "' AND IMD.ID_ARTICULO = A.ID_ARTICULO) " & _
                     " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = " & _
                     "(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS=1 AND INVENTARIOINICIAL=1) " & _
                     " GROUP BY IMD.ID_ARTICULO) is null, 0, " & _
                     "(SELECT SUM(IMD.CANTIDAD) FROM INVENTARIOMOVIMIENTO IM  " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     " WHERE(IM.ID_SUCURSAL = '" & idSucursalActual & "' And IM.STATUS = 1 AND IMD.STATUS=1 AND " & _
                     "DATE(IM.FECHAALTA) <= '" & fechaInventario & "' And IMD.ID_ARTICULO = A.ID_ARTICULO) " & _
                     " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = " & _
                     "(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS=1 AND INVENTARIOINICIAL=1) " & _
                     " GROUP BY IMD.ID_ARTICULO)) - " & _
                     " IF((SELECT SUM(IMD.CANTIDAD) FROM INVENTARIOMOVIMIENTO IM  " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     " WHERE(IM.ID_SUCURSAL = '" & idSucursalActual & "' And IM.STATUS = 1 AND IMD.STATUS=1 And IMD.ID_ARTICULO = A.ID_ARTICULO) " & _
                     " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = " & _
                     "(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS=1 AND VENTA=1) " & _
                     " AND (DATE(IM.FECHAALTA) >= '" & fechaInventarioInicial & "' AND DATE(IM.FECHAALTA) < '" & fechaInventario & "') " & _
                     " GROUP BY IMD.ID_ARTICULO) IS NULL, 0, " & _
                     "(SELECT SUM(IMD.CANTIDAD) FROM INVENTARIOMOVIMIENTO IM  " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     " WHERE(IM.ID_SUCURSAL = '" & idSucursalActual & "' And IM.STATUS = 1 AND IMD.STATUS=1 And IMD.ID_ARTICULO = A.ID_ARTICULO) " & _
                     " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = " & _
                     "(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS=1 AND VENTA=1) " & _
                     " AND (DATE(IM.FECHAALTA) >= '" & fechaInventarioInicial & "' AND DATE(IM.FECHAALTA) < '" & fechaInventario & "') " & _
                     " GROUP BY IMD.ID_ARTICULO)) - " & _
                     " IF((SELECT SUM(IMD.CANTIDAD) FROM INVENTARIOMOVIMIENTO IM  " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     " WHERE(IM.ID_SUCURSAL = '" & idSucursalActual & "' And IM.STATUS = 1 AND IMD.STATUS=1 And IMD.ID_ARTICULO = A.ID_ARTICULO) " & _
                     " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = " & _
                     "(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS=1 AND MERMA=1) " & _
                     " AND (DATE(IM.FECHAALTA) >= '" & fechaInventarioInicial & "' AND DATE(IM.FECHAALTA) < '" & fechaInventario & "') " & _
                     " GROUP BY IMD.ID_ARTICULO) IS NULL, 0, " & _
                     "(SELECT SUM(IMD.CANTIDAD) FROM INVENTARIOMOVIMIENTO IM  " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     " WHERE(IM.ID_SUCURSAL = '" & idSucursalActual & "' And IM.STATUS = 1 AND IMD.STATUS=1 And IMD.ID_ARTICULO = A.ID_ARTICULO) " & _
                     " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = " & _
                     "(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS=1 AND MERMA=1) " & _
                     " AND (DATE(IM.FECHAALTA) >= '" & fechaInventarioInicial & "' AND DATE(IM.FECHAALTA) < '" & fechaInventario & "') " & _
                     " GROUP BY IMD.ID_ARTICULO)) + " & _
                     "  IF((SELECT SUM(IMD.CANTIDAD) FROM INVENTARIOMOVIMIENTO IM  " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     " WHERE(IM.ID_SUCURSAL = '" & idSucursalActual & "' And IM.STATUS = 1 AND IMD.STATUS=1 And IMD.ID_ARTICULO = A.ID_ARTICULO) " & _
                     " AND (IM.ID_TIPOMOVIMIENTOINVENTARIO = " & _
                     "(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS=1 AND COMPRA=1)  " & _
                     " OR IM.ID_TIPOMOVIMIENTOINVENTARIO = " & _
                     "(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS=1 AND COMPRAINTERNA=1)) " & _
                     " AND (DATE(IM.FECHAALTA) >= '" & fechaInventarioInicial & "' AND DATE(IM.FECHAALTA) < '" & fechaInventario & "') " & _
                     " GROUP BY IMD.ID_ARTICULO) IS NULL, 0,(SELECT SUM(IMD.CANTIDAD) FROM INVENTARIOMOVIMIENTO IM  " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     " WHERE(IM.ID_SUCURSAL = '" & idSucursalActual & "' And IM.STATUS = 1 AND IMD.STATUS=1 And IMD.ID_ARTICULO = A.ID_ARTICULO) " & _
                     " AND (IM.ID_TIPOMOVIMIENTOINVENTARIO = " & _
                     "(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS=1 AND COMPRA=1)  " & _
                     " OR IM.ID_TIPOMOVIMIENTOINVENTARIO = " & _
                     "(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS=1 AND COMPRAINTERNA=1)) " & _
                     " AND (DATE(IM.FECHAALTA) >= '" & fechaInventarioInicial & "' AND DATE(IM.FECHAALTA) < '" & fechaInventario & "') " & _
                     " GROUP BY IMD.ID_ARTICULO)) + " & _
                     " IF((SELECT SUM(IMD.CANTIDAD) FROM INVENTARIOMOVIMIENTO IM  " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     " WHERE(IM.ID_SUCURSAL = '" & idSucursalActual & "' And IM.STATUS = 1 AND IMD.STATUS=1 And IMD.ID_ARTICULO = A.ID_ARTICULO) " & _
                     " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = " & _
                     "(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS=1 AND TRASPASO=1 AND TIPOOPERACION=1) " & _
                     " AND (DATE(IM.FECHAALTA) >= '" & fechaInventarioInicial & "' AND DATE(IM.FECHAALTA) < '" & fechaInventario & "') " & _
                     " GROUP BY IMD.ID_ARTICULO) IS NULL, 0, (SELECT SUM(IMD.CANTIDAD) FROM INVENTARIOMOVIMIENTO IM  " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     " WHERE(IM.ID_SUCURSAL = '" & idSucursalActual & "' And IM.STATUS = 1 AND IMD.STATUS=1 And IMD.ID_ARTICULO = A.ID_ARTICULO) " & _
                     " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = " & _
                     "(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS=1 AND TRASPASO=1 AND TIPOOPERACION=1) " & _
                     " AND (DATE(IM.FECHAALTA) >= '" & fechaInventarioInicial & "' AND DATE(IM.FECHAALTA) < '" & fechaInventario & "') " & _
                     " GROUP BY IMD.ID_ARTICULO)) - " & _
                     " IF((SELECT SUM(IMD.CANTIDAD) FROM INVENTARIOMOVIMIENTO IM  " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     " WHERE(IM.ID_SUCURSAL = '" & idSucursalActual & "' And IM.STATUS = 1 AND IMD.STATUS=1) " & _
                     " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = " & _
                     "(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS=1 AND TRASPASO=1 AND TIPOOPERACION=2) " & _
                     " AND (DATE(IM.FECHAALTA) >= '" & fechaInventarioInicial & "' AND DATE(IM.FECHAALTA) < '" & fechaInventario & "') AND IMD.ID_ARTICULO = A.ID_ARTICULO " & _
                     " GROUP BY IMD.ID_ARTICULO) IS NULL, 0, (SELECT SUM(IMD.CANTIDAD) FROM INVENTARIOMOVIMIENTO IM  " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     " WHERE(IM.ID_SUCURSAL = '" & idSucursalActual & "' And IM.STATUS = 1 AND IMD.STATUS=1) " & _
                     " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = " & _
                     "(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS=1 AND TRASPASO=1 AND TIPOOPERACION=2) " & _
                     " AND (DATE(IM.FECHAALTA) >= '" & fechaInventarioInicial & "' AND DATE(IM.FECHAALTA) < '" & fechaInventario & "') AND IMD.ID_ARTICULO = A.ID_ARTICULO " & _
                     " GROUP BY IMD.ID_ARTICULO)) + " & _
                     " IF((SELECT SUM(IMD.CANTIDAD) FROM INVENTARIOMOVIMIENTO IM  " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     " WHERE(IM.ID_SUCURSAL = '" & idSucursalActual & "' And IM.STATUS = 1 AND IMD.STATUS=1) " & _
                     " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = " & _
                     "(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS=1 AND PRODUCCION=1) " & _
                     " AND IMD.PRODUCCION = 1 AND IMD.ID_ARTICULO = A.ID_ARTICULO " & _
                     " AND (DATE(IM.FECHAALTA) >= '" & fechaInventarioInicial & "' AND DATE(IM.FECHAALTA) < '" & fechaInventario & "') " & _
                     " GROUP BY IMD.ID_ARTICULO) IS NULL, 0, (SELECT SUM(IMD.CANTIDAD) FROM INVENTARIOMOVIMIENTO IM  " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     " WHERE(IM.ID_SUCURSAL = '" & idSucursalActual & "' And IM.STATUS = 1 AND IMD.STATUS=1) " & _
                     " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = " & _
                     "(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS=1 AND PRODUCCION=1) " & _
                     " AND IMD.PRODUCCION = 1 AND IMD.ID_ARTICULO = A.ID_ARTICULO " & _
                     " AND (DATE(IM.FECHAALTA) >= '" & fechaInventarioInicial & "' AND DATE(IM.FECHAALTA) < '" & fechaInventario & "') " & _
                     " GROUP BY IMD.ID_ARTICULO)) - " & _
                     " IF((SELECT SUM(IMD.CANTIDAD) FROM INVENTARIOMOVIMIENTO IM  " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     " WHERE(IM.ID_SUCURSAL = '" & idSucursalActual & "' And IM.STATUS = 1 AND IMD.STATUS=1) " & _
                     " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = " & _
                     "(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS=1 AND PRODUCCION=1) " & _
                     " AND IMD.PRODUCCION = 0 AND IMD.ID_ARTICULO = A.ID_ARTICULO " & _
                     " AND (DATE(IM.FECHAALTA) >= '" & fechaInventarioInicial & "' AND DATE(IM.FECHAALTA) < '" & fechaInventario & "') " & _
                     " GROUP BY IMD.ID_ARTICULO) IS NULL, 0,(SELECT SUM(IMD.CANTIDAD) FROM INVENTARIOMOVIMIENTO IM  " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     " WHERE(IM.ID_SUCURSAL = '" & idSucursalActual & "' And IM.STATUS = 1 AND IMD.STATUS=1) " & _
                     " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = " & _
                     "(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS=1 AND PRODUCCION=1) " & _
                     " AND IMD.PRODUCCION = 0 AND IMD.ID_ARTICULO = A.ID_ARTICULO " & _
                     " AND (DATE(IM.FECHAALTA) >= '" & fechaInventarioInicial & "' AND DATE(IM.FECHAALTA) < '" & fechaInventario & "') " & _
                     " GROUP BY IMD.ID_ARTICULO)) - " & _
                     "IF((SELECT SUM(IMD.CANTIDAD) FROM INVENTARIOMOVIMIENTO IM  " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON  " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL)  " & _
                     " WHERE(IM.ID_SUCURSAL = '" & idSucursalActual & "' And IM.STATUS = 1 AND IMD.STATUS=1) " & _
                     " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = " & _
                     "(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO " & _
                     " WHERE STATUS=1 AND MERMA=1) " & _
                     " AND IMD.PRODUCCION = 1 AND IMD.ID_ARTICULO = A.ID_ARTICULO " & _
                     " AND (DATE(IM.FECHAALTA) >= '" & fechaInventarioInicial & "' " & _
                     " AND DATE(IM.FECHAALTA) < '" & fechaInventario & "') " & _
                     " GROUP BY IMD.ID_ARTICULO) IS NULL, 0, " & _
                     "(SELECT SUM(IMD.CANTIDAD) FROM INVENTARIOMOVIMIENTO IM  " & _
                     "  INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     "WHERE(IM.ID_SUCURSAL = '" & idSucursalActual & "' And IM.STATUS = 1 AND IMD.STATUS=1) " & _
                     " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = " & _
                     "(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM " & _
                     " TIPOMOVIMIENTOINVENTARIO WHERE STATUS=1 AND MERMA=1) " & _
                     " AND IMD.PRODUCCION = 1 AND IMD.ID_ARTICULO = A.ID_ARTICULO  " & _
                     " AND (DATE(IM.FECHAALTA) >= '" & fechaInventarioInicial & "' AND DATE(IM.FECHAALTA) < '" & fechaInventario & "') " & _
                     " GROUP BY IMD.ID_ARTICULO)) AS INVENTARIOINICIAL, " & _
                     " @AUMENTA := IF( " & _
                     "(SELECT SUM(CANTIDAD) FROM INVENTARIOCOMPENSACION WHERE ID_SUCURSAL='" & idSucursalActual & "' " & _
                     "AND DATE(FECHACOMPENSA)  " & _
                     " > '" & fechaInventarioInicial & "' and date(fechacompensa) < '" & fechaInventario & "' " & _
                     "/*BETWEEN DATE('" & fechaInventarioInicial & "') and DATE_ADD(DATE('" & fechaInventario & "'), INTERVAL 1 DAY)*/ " & _
                     " AND ID_TIPOMOVIMIENTOINVENTARIO=(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE AJUSTE=1 AND STATUS=1 AND TIPOOPERACION = 1) " & _
                     " AND ID_ARTICULO = I.ID_ARTICULO) IS NULL,0,(SELECT SUM(CANTIDAD) FROM INVENTARIOCOMPENSACION WHERE ID_SUCURSAL='" & idSucursalActual & "' " & _
                     "AND  DATE(FECHACOMPENSA) > '" & fechaInventarioInicial & "' and date(fechacompensa) < '" & fechaInventario & "' " & _
                     "/*BETWEEN DATE('" & fechaInventarioInicial & "') and DATE_ADD(DATE('" & fechaInventario & "'), INTERVAL 1 DAY)*/ " & _
                     "AND  ID_TIPOMOVIMIENTOINVENTARIO=(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE AJUSTE=1  AND STATUS=1 AND TIPOOPERACION = 1) " & _
                     "AND ID_ARTICULO = I.ID_ARTICULO)) as AUMENTA, " & _
                     " @DISMINUYE := IF( " & _
                     "(SELECT SUM(CANTIDAD) FROM INVENTARIOCOMPENSACION WHERE ID_SUCURSAL='" & idSucursalActual & "' " & _
                     "AND DATE(FECHACOMPENSA)  > '" & fechaInventarioInicial & "' and date(fechacompensa) < '" & fechaInventario & "' " & _
                     "/*BETWEEN DATE('" & fechaInventarioInicial & "') and DATE_ADD(DATE('" & fechaInventario & "'), INTERVAL 1 DAY) */" & _
                     " AND  ID_TIPOMOVIMIENTOINVENTARIO=(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE AJUSTE=1 AND STATUS=1 AND TIPOOPERACION = 2) " & _
                     " AND ID_ARTICULO = I.ID_ARTICULO) IS NULL, 0, (SELECT SUM(CANTIDAD) FROM INVENTARIOCOMPENSACION WHERE ID_SUCURSAL='" & idSucursalActual & "' " & _
                     "AND  DATE(FECHACOMPENSA) > '" & fechaInventarioInicial & "' and date(fechacompensa) < '" & fechaInventario & "' " & _
                     "/*BETWEEN DATE('" & fechaInventarioInicial & "') and DATE_ADD(DATE('" & fechaInventario & "'), INTERVAL 1 DAY)*/ " & _
                     "AND  ID_TIPOMOVIMIENTOINVENTARIO=(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE AJUSTE=1  AND STATUS=1 AND TIPOOPERACION = 2) " & _
                     "AND ID_ARTICULO = I.ID_ARTICULO)) as DISMINUYE, " & _
                     " @INVENTARIOREAL := TRUNCATE((@INVENTARIOINICIAL + @AUMENTA) - @DISMINUYE,4) AS INICIAL, " & _
                     "@ENTRADA := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4)) " & _
                     " FROM INVENTARIOMOVIMIENTO IM  " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     " WHERE(IM.ID_SUCURSAL = '" & idSucursalActual & "' And IM.STATUS = 1 AND IMD.STATUS=1 AND IMD.ID_ARTICULO = A.ID_ARTICULO) " & _
                     " AND (IM.ID_TIPOMOVIMIENTOINVENTARIO = " & _
                     "(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS = 1 AND COMPRA = 1) " & _
                     " OR IM.ID_TIPOMOVIMIENTOINVENTARIO = (SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS = 1 AND COMPRAINTERNA = 1)) " & _
                     " AND IM.FECHAALTA >= DATE('" & fechaInventario & "') and IM.FECHAALTA < DATE_ADD(DATE('" & fechaInventario & "'), INTERVAL 1 DAY) " & _
                     " GROUP BY IMD.ID_ARTICULO) AS COMPRAS, " & _
                     " @TRASPASOENTRADA := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4)) " & _
                     " FROM INVENTARIOMOVIMIENTO IM  " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     " WHERE(IM.ID_SUCURSAL = '" & idSucursalActual & "' And IM.STATUS = 1 AND IMD.STATUS=1 AND IMD.ID_ARTICULO = A.ID_ARTICULO) " & _
                     " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = " & _
                     "(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS = 1 AND TIPOOPERACION=1 AND TRASPASO = 1) " & _
                     " AND IM.FECHAALTA BETWEEN DATE('" & fechaInventario & "') and DATE_ADD(DATE('" & fechaInventario & "'), INTERVAL 1 DAY) " & _
                     " GROUP BY IMD.ID_ARTICULO) AS TRASPASOENTRADA, " & _
                     " @TOTAL := (IF(@INVENTARIOREAL IS NULL, 0, TRUNCATE(@INVENTARIOREAL,4)) + IF(@ENTRADA IS NULL, 0, TRUNCATE(@ENTRADA,4)) + IF(@TRASPASOENTRADA IS NULL, 0, TRUNCATE(@TRASPASOENTRADA,4))) AS TOTALDISPONIBLE, " & _
                     " @MOSTRADOR := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4))  " & _
                     " FROM INVENTARIOMOVIMIENTO IM  " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     " INNER JOIN VENTA V ON (V.ID_VENTA = IM.ID_TABLA AND V.ID_SUCURSAL = IM.ID_SUCURSAL) " & _
                     " INNER JOIN tipoventa TV ON (TV.ID_TIPOVENTA = V.ID_TIPOVENTA) " & _
                     " WHERE IM.ID_SUCURSAL='" & idSucursalActual & "' AND IM.STATUS=1 AND IMD.STATUS=1 AND IM.TABLA='VENTA' " & _
                     "AND IMD.ID_ARTICULO = A.ID_ARTICULO  " & _
                     " AND TV.ID_TIPOVENTA=(SELECT ID_TIPOVENTA FROM TIPOVENTA WHERE STATUS=1 AND MOSTRADOR=1) " & _
                     " AND IM.FECHAALTA BETWEEN DATE('" & fechaInventario & "') and DATE_ADD(DATE('" & fechaInventario & "'), INTERVAL 1 DAY)  " & _
                     " GROUP BY IMD.ID_ARTICULO) AS MOSTRADOR, " & _
                     " @TELEFONO := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4)) " & _
                     " FROM INVENTARIOMOVIMIENTO IM  " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     " INNER JOIN VENTA V ON (V.ID_VENTA = IM.ID_TABLA AND V.ID_SUCURSAL=IM.ID_SUCURSAL) " & _
                     " INNER JOIN tipoventa TV ON (TV.ID_TIPOVENTA = V.ID_TIPOVENTA) " & _
                     " WHERE IM.ID_SUCURSAL='" & idSucursalActual & "' AND IM.STATUS=1 AND IMD.STATUS=1 AND IM.TABLA='VENTA' " & _
                     "AND IMD.ID_ARTICULO = A.ID_ARTICULO  " & _
                     " AND TV.ID_TIPOVENTA=(SELECT ID_TIPOVENTA FROM TIPOVENTA WHERE STATUS=1 AND DOMICILIO=1)  " & _
                     " AND IM.FECHAALTA BETWEEN DATE('" & fechaInventario & "') and DATE_ADD(DATE('" & fechaInventario & "'), INTERVAL 1 DAY) " & _
                     " GROUP BY IMD.ID_ARTICULO) AS TELEFONO, " & _
                     " @TOTALVENTAS := (IF(@MOSTRADOR IS NULL, 0, TRUNCATE(@MOSTRADOR,4)) + IF(@TELEFONO IS NULL, 0, TRUNCATE(@TELEFONO,4))) AS TOTALVENTAS, " & _
                     " @CONSUMOS := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4)) " & _
                     " FROM INVENTARIOMOVIMIENTO IM  " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     " INNER JOIN VENTA V ON (V.ID_VENTA = IM.ID_TABLA AND V.ID_SUCURSAL=IM.ID_SUCURSAL) " & _
                     " INNER JOIN tipoventa TV ON (TV.ID_TIPOVENTA = V.ID_TIPOVENTA) " & _
                     " WHERE IM.ID_SUCURSAL='" & idSucursalActual & "' AND IM.STATUS=1 AND IMD.STATUS=1 AND IM.TABLA='VENTA' " & _
                     "AND IMD.ID_ARTICULO = A.ID_ARTICULO  " & _
                     " AND TV.ID_TIPOVENTA=(SELECT ID_TIPOVENTA FROM TIPOVENTA WHERE STATUS=1 AND CONSUMO=1)  " & _
                     " AND IM.FECHAALTA BETWEEN DATE('" & fechaInventario & "') and DATE_ADD(DATE('" & fechaInventario & "'), INTERVAL 1 DAY) " & _
                     " GROUP BY IMD.ID_ARTICULO) AS CONSUMO, " & _
                     " @CORTESIA := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4))  " & _
                     " FROM INVENTARIOMOVIMIENTO IM  " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     " INNER JOIN VENTA V ON (V.ID_VENTA = IM.ID_TABLA AND V.ID_SUCURSAL=IM.ID_SUCURSAL) " & _
                     " INNER JOIN tipoventa TV ON (TV.ID_TIPOVENTA = V.ID_TIPOVENTA) " & _
                     " WHERE IM.ID_SUCURSAL='" & idSucursalActual & "' AND IM.STATUS=1 AND IMD.STATUS=1 AND IM.TABLA='VENTA' " & _
                     "AND IMD.ID_ARTICULO = A.ID_ARTICULO  " & _
                     " AND TV.ID_TIPOVENTA=(SELECT ID_TIPOVENTA FROM TIPOVENTA WHERE STATUS=1 AND CORTESIA=1)  " & _
                     " AND IM.FECHAALTA BETWEEN DATE('" & fechaInventario & "') and DATE_ADD(DATE('" & fechaInventario & "'), INTERVAL 1 DAY) " & _
                     " GROUP BY IMD.ID_ARTICULO) AS CORTESIA, " & _
                     " @TRASPASOSALIDA := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4))  " & _
                     " FROM INVENTARIOMOVIMIENTO IM  " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     " WHERE(IM.ID_SUCURSAL = '" & idSucursalActual & "' And IM.STATUS = 1 AND IMD.STATUS=1 And IMD.ID_ARTICULO = A.ID_ARTICULO) " & _
                     " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = " & _
                     "(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS = 1 AND TIPOOPERACION=2 AND TRASPASO = 1) " & _
                     " AND IM.FECHAALTA BETWEEN DATE('" & fechaInventario & "') and DATE_ADD(DATE('" & fechaInventario & "'), INTERVAL 1 DAY) " & _
                     " GROUP BY IMD.ID_ARTICULO) AS TRASPASOSALIDA, " & _
                     " @MERMA := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4))  " & _
                     " FROM INVENTARIOMOVIMIENTO IM  " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     " WHERE(IM.ID_SUCURSAL ='" & idSucursalActual & "' And IM.STATUS = 1 AND IMD.STATUS=1 And IMD.ID_ARTICULO = A.ID_ARTICULO) " & _
                     " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = " & _
                     "(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS = 1 AND TIPOOPERACION=2 AND MERMA = 1) " & _
                     " AND IM.FECHAALTA BETWEEN DATE('" & fechaInventario & "') and DATE_ADD(DATE('" & fechaInventario & "'), INTERVAL 1 DAY) " & _
                     " GROUP BY IMD.ID_ARTICULO) AS MERMA, " & _
                     " @PRODUCCIONAUMENTA := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4))  " & _
                     " FROM INVENTARIOMOVIMIENTO IM  " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     " WHERE(IM.ID_SUCURSAL = '" & idSucursalActual & "' And IM.STATUS = 1 AND IMD.STATUS=1 And IMD.PRODUCCION = 1 And IMD.ID_ARTICULO = A.ID_ARTICULO) " & _
                     " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = " & _
                     "(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS = 1 AND PRODUCCION = 1) " & _
                     " AND IM.FECHAALTA BETWEEN DATE('" & fechaInventario & "') and DATE_ADD(DATE('" & fechaInventario & "'), INTERVAL 1 DAY) " & _
                     " GROUP BY IMD.ID_ARTICULO) AS PRODUCCIONAUMENTA, " & _
                     " @PRODUCCIONDISMINUYE := (SELECT IF(SUM(IMD.CANTIDAD) IS NULL,0,TRUNCATE(SUM(IMD.CANTIDAD),4))  " & _
                     " FROM INVENTARIOMOVIMIENTO IM  " & _
                     " INNER JOIN INVENTARIOMOVIMIENTODETALLE IMD ON " & _
                     "(IMD.ID_INVENTARIOMOVIMIENTO = IM.ID_INVENTARIOMOVIMIENTO AND IMD.ID_INVENTARIOMOVIMIENTOSUCURSAL = IM.ID_SUCURSAL) " & _
                     " WHERE(IM.ID_SUCURSAL = '" & idSucursalActual & "' And IM.STATUS = 1 AND IMD.STATUS=1 And IMD.PRODUCCION = 0 And IMD.ID_ARTICULO = A.ID_ARTICULO) " & _
                     " AND IM.ID_TIPOMOVIMIENTOINVENTARIO = " & _
                     "(SELECT ID_TIPOMOVIMIENTOINVENTARIO FROM TIPOMOVIMIENTOINVENTARIO WHERE STATUS = 1 AND PRODUCCION = 1) " & _
                     " AND IM.FECHAALTA BETWEEN DATE('" & fechaInventario & "') and DATE_ADD(DATE('" & fechaInventario & "'), INTERVAL 1 DAY) " & _
                     " GROUP BY IMD.ID_ARTICULO) AS PRODUCCIONDISMINUYE, " & _
        " @INVENTARIOFINAL := (TRUNCATE(@TOTAL,4) - (TRUNCATE(@TOTALVENTAS,4) + IF(@CONSUMOS IS NULL,0,TRUNCATE(@CONSUMOS,4)) " & _
        " + IF(@CORTESIA IS NULL,0,TRUNCATE(@CORTESIA,4)) + IF(@TRASPASOSALIDA IS NULL,0,TRUNCATE(@TRASPASOSALIDA,4)) " & _
        " + IF(@MERMA IS NULL,0,TRUNCATE(@MERMA,4))) + IF(@PRODUCCIONAUMENTA IS NULL,0,TRUNCATE(@PRODUCCIONAUMENTA,4)) " & _
        " - IF(@PRODUCCIONDISMINUYE IS NULL,0,TRUNCATE(@PRODUCCIONDISMINUYE,4))) AS FINAL, " & _
        " @FISICO := (SELECT IF(SUM(FISICO) IS NULL,0,TRUNCATE(SUM(FISICO),4)) " & _
        " FROM INVENTARIOFISICO FI WHERE FI.ID_SUCURSAL='" & idSucursalActual & "'  AND FI.STATUS=1 AND FI.ID_ARTICULO = A.ID_ARTICULO " & _
                     " AND FI.FECHAALTA >= DATE('" & fechaInventario & "') and FI.FECHAALTA < DATE_ADD(DATE('" & fechaInventario & "'), INTERVAL 1 DAY)) AS FISICO, " & _
        " @DIFERENCIA :=  IF(TRUNCATE((IF(@FISICO IS NULL,0,@FISICO)),4) - TRUNCATE((IF(@INVENTARIOFINAL IS NULL,0,@INVENTARIOFINAL)),4) IS NULL,0, " & _
        "TRUNCATE((IF(@FISICO IS NULL,0,@FISICO)),4) - TRUNCATE((IF(@INVENTARIOFINAL IS NULL,0,@INVENTARIOFINAL)),4)) AS DIFERENCIA, " & _
        "IF(@DIFERENCIA < 0,NULL,@DIFERENCIA) AS SOBRANTE, " & _
        "IF(@DIFERENCIA > 0,NULL,@DIFERENCIA) AS FALTANTE " & _
        "FROM INVENTARIO I " & _
                     " INNER JOIN ARTICULO A ON (A.ID_ARTICULO = I.ID_ARTICULO)  " & _
                     " WHERE I.ID_SUCURSAL = '" & idSucursalActual & "' AND I.STATUS = 1 AND A.STATUS=1 " & _
                     " AND A.ID_TIPOINVENTARIO = (SELECT ID_TIPOINVENTARIO FROM TIPOINVENTARIO WHERE DIAS=1 AND STATUS=1 LIMIT 0,1) " & _
                     " ORDER BY A.CLAVE ASC;")


                ' Layout is applied only when rows came back. Every index below refers to the
                ' column order of the query above.
                With grid
                    ' There is one result row per active INVENTARIO entry of the branch whose
                    ' active article belongs to the first active inventory type flagged DIAS=1,
                    ' sorted by CLAVE. When no entry matches, RowCount is 0 and the grid is bound
                    ' but left unformatted. The movement columns for the day cover the requested
                    ' day only. COMPRAS and FISICO use a half-open range from midnight to the next
                    ' midnight. The transfer, sales, consumption, courtesy, merma and production
                    ' columns use BETWEEN, which also includes a movement stamped exactly at the
                    ' next midnight.
                    If .RowCount > 0 Then

                        'se congelan las 2 primeras columnas
                        .Columns(0).Frozen = True
                        ' Keeps code and name visible while scrolling across the numeric columns.
                        ' DataGridView also freezes every column to the left of a frozen one.
                        .Columns(1).Frozen = True
                        ' Wide enough for article names, so a frozen name column is not shown cut
                        ' short.
                        .Columns(1).MinimumWidth = 250

                        'se ocultan las columnas
                        .Columns(2).Visible = False
                        ' Columns 2 to 4 are INVENTARIOINICIAL, AUMENTA and DISMINUYE, which are
                        ' already combined into INICIAL in column 5.
                        .Columns(3).Visible = False
                        ' AUMENTA and DISMINUYE sum INVENTARIOCOMPENSACION rows of the active
                        ' adjustment types with TIPOOPERACION 1 and 2. Their dates must be
                        ' strictly after the initial day and strictly before the requested day, so
                        ' an adjustment made on either of those two days is left out. The movement
                        ' window, by contrast, includes the initial day. INICIAL is
                        ' INVENTARIOINICIAL + AUMENTA - DISMINUYE, truncated to four decimals, so
                        ' 12 + 3 - 1 gives 14.
                        .Columns(4).Visible = False

                        ' Columns 21 and 22 are SOBRANTE and FALTANTE. DIFERENCIA, column 20,
                        ' stays visible and carries the sign.
                        .Columns(21).Visible = False
                        ' FINAL is TOTALDISPONIBLE (INICIAL + COMPRAS + TRASPASOENTRADA) minus
                        ' TOTALVENTAS (MOSTRADOR + TELEFONO), CONSUMO, CORTESIA, TRASPASOSALIDA
                        ' and MERMA, plus PRODUCCIONAUMENTA, minus PRODUCCIONDISMINUYE. DIFERENCIA
                        ' is FISICO - FINAL, and every term is truncated, not rounded, to four
                        ' decimals. For example, INICIAL 10 plus COMPRAS 5 gives 15, sales of 4 +
                        ' 2 and merma of 1 bring FINAL to 8, and a count of 7 gives DIFERENCIA -1.
                        ' In that case SOBRANTE is NULL and FALTANTE is -1, while a difference of
                        ' 0 fills both hidden columns with 0.
                        .Columns(22).Visible = False

                        ' Row banding is set only together with the rest of the layout. An empty
                        ' result therefore keeps whatever row styles the grid already had from an
                        ' earlier call.
                        .RowsDefaultCellStyle.BackColor = Color.LightBlue
                        ' Alternate rows get the second colour, which helps keep a wide row
                        ' readable while scrolling past the frozen columns.
                        .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
                    End If
                End With
            Else
                ' Without an initial inventory there is no start date for the window, so the large
                ' query is not run and the grid is cleared.
                grid.DataSource = Nothing


            End If


        Catch ex As Exception
            ' Every failure lands here, including a column index the result lacks. The connection
            ' is closed first, then the message is logged, and nothing is rethrown. The grid keeps
            ' whatever DataSource it had when the error occurred.
            cnx.Desconecta()

            ' The log entry uses the same class name that tags every cnx query call above, plus
            ' this method's name. Only ex.Message is recorded, so the stack trace is not kept.
            cnx.Log(ex.Message, "ClassInventario", "ConsultaInventario")
        End Try
    End Sub


End Class
