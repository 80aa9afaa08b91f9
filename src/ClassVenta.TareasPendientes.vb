' Answers, for the current branch held in IDSucursal, whether daily operational work is still
' outstanding, and fills a grid with each delivery user's takings, withdrawals, shortfall and open
' loans. Every query goes through the shared cnx connection object, with IDSucursal and any
' parameters concatenated straight into the SQL text. Most Boolean checks run one existence query
' through cnx.devolverRegistro, usually limited to today's date, and turn any exception into
' False, so a database failure reads the same as nothing pending. The balance grid is cleared and
' then filled from two queries in turn, and each reader is closed and cnx disconnected before the
' next query opens.
Imports MySql.Data.MySqlClient
Imports WindowsApplication1.ClassConexion
Imports System.Drawing.Printing
Partial Public Class ClassVenta


    ''' <summary>
    ''' Builds the delivery balance grid in two passes: first home-delivery sales, then advance
    ''' payments on special orders, appended below. Both queries group by delivery user, user branch
    ''' and payment type, so one delivery user can appear on several rows. Each row starts with
    ''' False and then nine values, so the grid must have ten columns in the SELECT order.
    ''' </summary>
    Public Sub consultaSaldosRepartidores(grid As DataGridView)

        Dim reader As MySqlDataReader
        Try
            ' When this setting is "0", usuario is matched on both id and branch. Any other value
            ' runs the second query, which matches usuario on id alone, so a user with the same id
            ' at another branch also joins.
            Dim todoslosrepartidores As String = cnx.DevolverCAMPO("ClassVenta", "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';")
            ' The grid is cleared before either query runs, so an exception in the first query
            ' leaves it empty rather than holding stale rows.
            grid.Rows.Clear()
            If todoslosrepartidores = "0" Then
                ' totalVentas sums vdp.importereal per group. totalretiros, numRetiros and
                ' faltanteTotal are filled only for payment type 1 rows and are 0 for every other
                ' type. They are taken from today's active type-1 cash movements of that user for
                ' the sale's tipoventa. Example: 500 in sales and withdrawals of 200 and 100 give
                ' totalretiros 300, numRetiros 2 and faltanteTotal 200. prestamo adds today's
                ' active, uncollected loans of the user, or 0 if there are none.
                reader = cnx.consulta("SELECT t.id_usuariorepartidor, " &
                                                       "t.id_usuariorepartidorsucursal, " &
                                                       "concat(if(u.nombre is null,'',u.nombre),' ',if(u.apellido is null,'',u.apellido))as nombreRepartidor, " &
                                                       "@total := ifnull(sum(vdp.importereal),0.00) as totalVentas, " &
                                                       "@totalRetiro := if(vdp.id_tipopagoventa =1,(select if(sum(cantidad) is null,0.00,sum(cantidad)) from cajamovimiento cm where cm.id_usuario = t.id_usuariorepartidor And cm.id_usuariosucursal = t.ID_USUARIOREPARTIDORSUCURSAL AND cm.status=1 and cm.id_tipoventa = v.id_tipoventa and cm.id_tipomovimientocaja = 1 and date(fechaalta)=curdate()),0) as totalretiros, " &
                                                       "@numRetiros :=  if(vdp.id_tipopagoventa =1,(select if(count(cm.id_movimientocaja) is null,0,count(cm.id_movimientocaja)) from cajamovimiento cm where(cm.id_usuario = t.id_usuariorepartidor And cm.id_usuariosucursal = t.ID_USUARIOREPARTIDORSUCURSAL) AND cm.status=1 and cm.id_tipoventa = v.id_tipoventa and cm.id_tipomovimientocaja = 1 and date(fechaalta)=curdate()),0) as numRetiros, " &
                                                       "@faltante :=  if(vdp.id_tipopagoventa =1, ifnull(sum(vdp.importereal),0.00) - (select if(sum(cantidad) is null,0.00,sum(cantidad)) from cajamovimiento cm where cm.id_usuario = t.id_usuariorepartidor And cm.id_usuariosucursal = t.ID_USUARIOREPARTIDORSUCURSAL AND cm.status=1 and cm.id_tipoventa = v.id_tipoventa and cm.id_tipomovimientocaja = 1 and date(fechaalta)=curdate()),0) as faltanteTotal, " &
                                                       "vdp.detalle, " &
                                                       "ifnull((select sum(montoprestamo) as prestamo from prestamo where status=1 and date(fechaalta)=date(now()) and cobrado=0 and id_usuarioprestamo=u.id_usuario and id_usuarioprestamosucursal=u.id_sucursal),0) AS prestamo " &
                                                       "FROM tiempo t " &
                                                       "inner join venta v on (v.id_venta = t.id_venta and v.id_sucursal = t.id_ventasucursal) " &
                                                       " inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) " &
                                                       "inner join usuario u on (u.id_usuario=t.ID_USUARIOREPARTIDOR and u.id_sucursal = t.ID_USUARIOREPARTIDORSUCURSAL) " &
                                                       "where t.status = 1 and t.bolsa > 0  and date(t.fechaalta) = curdate() " &
                                                       "AND v.id_tipoventa = (select id_tipoventa from tipoventa where domicilio=1 and status=1 limit 0,1) " &
                                                       "AND t.id_sucursal = '" & IDSucursal & "' and v.todopagado=0 and v.status=1 and vdp.status=1 " &
                                                       "group by t.ID_USUARIOrepartidor,t.ID_USUARIOrepartidorsucursal, vdp.ID_TIPOPAGOVENTA;")
            Else
                ' Identical to the query above except that usuario is joined on id_usuario only.
                reader = cnx.consulta("SELECT t.id_usuariorepartidor, " &
                                                       "t.id_usuariorepartidorsucursal, " &
                                                       "concat(if(u.nombre is null,'',u.nombre),' ',if(u.apellido is null,'',u.apellido))as nombreRepartidor, " &
                                                       "@total := ifnull(sum(vdp.importereal),0.00) as totalVentas, " &
                                                       "@totalRetiro := if(vdp.id_tipopagoventa =1,(select if(sum(cantidad) is null,0.00,sum(cantidad)) from cajamovimiento cm where cm.id_usuario = t.id_usuariorepartidor And cm.id_usuariosucursal = t.ID_USUARIOREPARTIDORSUCURSAL AND cm.status=1 and cm.id_tipoventa = v.id_tipoventa and cm.id_tipomovimientocaja = 1 and date(fechaalta)=curdate()),0) as totalretiros, " &
                                                       "@numRetiros :=  if(vdp.id_tipopagoventa =1,(select if(count(cm.id_movimientocaja) is null,0,count(cm.id_movimientocaja)) from cajamovimiento cm where(cm.id_usuario = t.id_usuariorepartidor And cm.id_usuariosucursal = t.ID_USUARIOREPARTIDORSUCURSAL) AND cm.status=1 and cm.id_tipoventa = v.id_tipoventa and cm.id_tipomovimientocaja = 1 and date(fechaalta)=curdate()),0) as numRetiros, " &
                                                       "@faltante :=  if(vdp.id_tipopagoventa =1, ifnull(sum(vdp.importereal),0.00) - (select if(sum(cantidad) is null,0.00,sum(cantidad)) from cajamovimiento cm where cm.id_usuario = t.id_usuariorepartidor And cm.id_usuariosucursal = t.ID_USUARIOREPARTIDORSUCURSAL AND cm.status=1 and cm.id_tipoventa = v.id_tipoventa and cm.id_tipomovimientocaja = 1 and date(fechaalta)=curdate()),0) as faltanteTotal, " &
                                                       "vdp.detalle, " &
                                                       "ifnull((select sum(montoprestamo) as prestamo from prestamo where status=1 and date(fechaalta)=date(now()) and cobrado=0 and id_usuarioprestamo=u.id_usuario and id_usuarioprestamosucursal=u.id_sucursal),0) AS prestamo " &
                                                       "FROM tiempo t " &
                                                       "inner join venta v on (v.id_venta = t.id_venta and v.id_sucursal = t.id_ventasucursal) " &
                                                       " inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) " &
                                                       "inner join usuario u on (u.id_usuario=t.ID_USUARIOREPARTIDOR) " &
                                                       "where t.status = 1 and t.bolsa > 0  and date(t.fechaalta) = curdate() " &
                                                       "AND v.id_tipoventa = (select id_tipoventa from tipoventa where domicilio=1 and status=1 limit 0,1) " &
                                                       "AND t.id_sucursal = '" & IDSucursal & "' and v.todopagado=0 and v.status=1 and vdp.status=1 " &
                                                       "group by t.ID_USUARIOrepartidor,t.ID_USUARIOrepartidorsucursal, vdp.ID_TIPOPAGOVENTA;")
            End If

            ' Reader columns 0 to 8 are, in order, the delivery user id, the user branch, the
            ' name, totalVentas, totalretiros, numRetiros, faltanteTotal, the payment detail and
            ' prestamo.
            If reader.HasRows Then
                Do While reader.Read
                    grid.Rows.Add(False, reader.GetValue(0), reader.GetValue(1), reader.GetValue(2), reader.GetValue(3), reader.GetValue(4), reader.GetValue(5), reader.GetValue(6), reader.GetValue(7), reader.GetValue(8))
                Loop
            End If
            ' The first reader is closed and the connection released here, before sql3 opens a new
            ' reader through cnx.consulta.
            reader.Close()
            cnx.Desconecta()


            Dim sql3 As String
            ' Same column shape as the sale queries, but amounts come from anticipos on today's
            ' special orders. tiempo is linked through id_venta = id_pedidoespecial and the branch
            ' id_sucursalenviar. Withdrawals are fixed to tipoventa 9, and the detail column is
            ' the literal 'PAGO ANTICIPO'. Example: payment type 1 advances of 150 and 100 with
            ' 200 withdrawn give TOTALVENTAS 250, totalretiros 200 and faltanteTotal 50.
            sql3 = " SELECT t.id_usuariorepartidor," & _
                 "t.id_usuariorepartidorsucursal," & _
                 "CONCAT(u.nombre,' ' ,u.apellido) AS REPARTIDOR," & _
                 "  IFNULL(SUM(a.anticipo),0) TOTALVENTAS," & _
                 "IF(" & _
                 "  a.id_tipopagoventa = 1," & _
                 "  (" & _
                 "    SELECT" & _
                 "      IF(SUM(cantidad) IS NULL," & _
                 "      0.00," & _
                 "      SUM(cantidad))" & _
                 "    FROM" & _
                 "      cajamovimiento cm" & _
                 "    WHERE" & _
                 "      cm.id_usuario = t.id_usuariorepartidor" & _
                 "      AND cm.id_usuariosucursal = t.ID_USUARIOREPARTIDORSUCURSAL" & _
                 "      AND cm.status = 1" & _
                 "      AND cm.id_tipoventa = 9" & _
                 "      AND cm.id_tipomovimientocaja = 1" & _
                 "      AND DATE(fechaalta) = CURDATE()" & _
                 "  )," & _
                 "  0" & _
                 ") AS totalretiros ," & _
                 "IF(" & _
                 "  a.id_tipopagoventa = 1," & _
                 "  (" & _
                 "    SELECT" & _
                 "      IF(COUNT(cm.id_movimientocaja) IS NULL, 0," & _
                 "      COUNT(cm.id_movimientocaja))" & _
                 "    FROM" & _
                 "      cajamovimiento cm" & _
                 "    WHERE" & _
                 "      (cm.id_usuario = t.id_usuariorepartidor" & _
                 "       AND cm.id_usuariosucursal = t.ID_USUARIOREPARTIDORSUCURSAL)" & _
                 "      AND cm.status = 1" & _
                 "      AND cm.id_tipoventa = 9" & _
                 "      AND cm.id_tipomovimientocaja = 1" & _
                 "      AND DATE(fechaalta) = CURDATE()" & _
                 "  )," & _
                 " 0" & _
                 ") AS numRetiros ," & _
                 "IF(" & _
                 "  a.id_tipopagoventa = 1," & _
                 "  IFNULL(SUM(a.anticipo), 0.00) - (" & _
                 "    SELECT" & _
                 "      IF(SUM(cantidad) IS NULL," & _
                 "      0.00," & _
                 "      SUM(cantidad))" & _
                 "    FROM" & _
                 "      cajamovimiento cm" & _
                 "    WHERE" & _
                 "      cm.id_usuario = t.id_usuariorepartidor" & _
                 "      AND cm.id_usuariosucursal = t.ID_USUARIOREPARTIDORSUCURSAL" & _
                 "      AND cm.status = 1" & _
                 "      AND cm.id_tipoventa = 9" & _
                 "      AND cm.id_tipomovimientocaja = 1" & _
                 "      AND DATE(fechaalta) = CURDATE()" & _
                 "  )," & _
                 "  0" & _
                 ") AS faltanteTotal ," & _
                 "'PAGO ANTICIPO' AS EFECTIVO ," & _
                 "IFNULL(" & _
                 "  (" & _
                 "    SELECT" & _
                 "      SUM(montoprestamo) AS prestamo" & _
                 "    FROM" & _
                 "      prestamo" & _
                 "    WHERE" & _
                 "      status = 1" & _
                 "      AND DATE(fechaalta) = DATE(NOW())" & _
                 "      AND cobrado = 0" & _
                 "      AND id_usuarioprestamo = u.id_usuario" & _
                 "      AND id_usuarioprestamosucursal = u.id_sucursal" & _
                 "  )," & _
                 "  0" & _
                 ") AS prestamo" & _
                 " FROM" & _
                 "  pedidoespecial p" & _
                 "  INNER JOIN anticipos a" & _
                 "    ON a.id_pedidoespecial = p.id_pedidoespecial" & _
                 "    AND a.id_pedidoespecialsucursal = p.id_sucursal" & _
                 "  INNER JOIN tiempo t" & _
                 "    ON t.id_venta = p.id_pedidoespecial" & _
                 "    AND t.id_ventasucursal = p.id_sucursalenviar" & _
                 "  INNER JOIN usuario u" & _
                 "    ON u.id_usuario = t.id_usuariorepartidor" & _
                 "    AND u.id_sucursal = t.id_usuariorepartidorsucursal" & _
                 " WHERE DATE(p.fechaalta) = DATE(NOW())" & _
                 "  AND DATE(t.fechaalta) = DATE(NOW())" & _
                 "  AND t.id_sucursal = '" & IDSucursal & "'" & _
                 "  AND t.status = 1" & _
                 "  AND p.status = 1" & _
                 " GROUP BY t.id_usuariorepartidor, t.id_usuariorepartidorsucursal, a.id_tipopagoventa;"
            ' The grid is not cleared again, so these rows are added after the home-delivery rows.
            reader = cnx.consulta(sql3)
            If reader.HasRows Then
                Do While reader.Read
                    grid.Rows.Add(False, reader.GetValue(0), reader.GetValue(1), reader.GetValue(2), reader.GetValue(3), reader.GetValue(4), reader.GetValue(5), reader.GetValue(6), reader.GetValue(7), reader.GetValue(8))
                Loop
            End If
            reader.Close()
            cnx.Desconecta()
            ' funciones.GridRojo receives the TIPO_PAGO column name, the text "PAGO EN EFECTIVO"
            ' and a colour, and it is called only when at least one row was added.
            With grid
                If grid.RowCount > 0 Then
                    funciones.GridRojo(grid, "TIPO_PAGO", "PAGO EN EFECTIVO", Color.LightGreen)
                End If
            End With

        Catch ex As MySqlException
            ' Exceptions are logged and not rethrown. If the second query fails, the rows from the
            ' first query stay in the grid.
            cnx.Log(ex.Message, "ClassVenta", "consultaSaldosRepartidores()")
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassVenta", "consultaSaldosRepartidores()")
        End Try
    End Sub


    ''metodo que verifica si existen pendientes de salida
    Public Function pendientesSalida() As Boolean
        ' Stays False unless the query finds a row, and it is also returned on any exception.
        Dim resultado As Boolean = False
        Try
            ' A match is any active tiempo row from today for this branch whose sale is an active
            ' sale of the first active domicilio=1 sale type, whose bolsa is non-zero and whose
            ' horasalida is still null.
            If cnx.devolverRegistro("ClassVenta", "select t.*, v.id_tipoventa  " &
                                    "from tiempo t  " &
                                    "inner join venta v on (v.id_venta = t.id_venta and v.id_sucursal=t.id_ventasucursal)  " &
                                    "where v.id_tipoventa = (select id_tipoventa from tipoventa where domicilio=1 and status=1 limit 0,1)  " &
                                    "and v.status=1 and t.status=1 and t.bolsa<>0 " &
                                    " and horasalida is null and date(t.fechaalta)=curdate() " &
                                    " and t.id_sucursal='" & IDSucursal & "';") Then resultado = True


            Return resultado
        Catch ex As Exception
            Return resultado
        End Try
    End Function

    'METODO PARA CONFIRMAR SI TIENE ENTREGAS PENDIENTES
    Public Function pendientesRegreso(Optional id_repa As Integer = 0, Optional id_repasuc As Integer = 0) As Boolean
        ' Defaults to False, and that value is returned on any exception as well.
        Dim resultado As Boolean = False
        Try
            ' The branch-wide check runs only when both arguments are 0. If just one is 0, the
            ' filtered query runs with that zero. Example: id_repa=5 and id_repasuc=0 look for
            ' id_usuariorepartidor '5' at user branch '0'.
            If id_repa = 0 And id_repasuc = 0 Then
                ' Pending means today's active delivery rows that have a horasalida but no
                ' HORAVUELTA yet.
                If cnx.devolverRegistro("ClassVenta", "select t.*, v.id_tipoventa  from tiempo t " _
                             & " inner join venta v on (v.id_venta = t.id_venta and v.id_sucursal=t.id_ventasucursal) " _
                             & " where v.id_tipoventa = (select id_tipoventa from tipoventa where domicilio=1 and status=1 limit 0,1) " _
                             & " and v.status=1 and t.status=1 and t.bolsa<>0 " _
                             & " and horasalida is not null and HORAVUELTA is null and date(t.fechaalta)=curdate()" _
                             & " and t.id_sucursal='" & IDSucursal & "';") Then resultado = True Else resultado = False
            Else
                ' Same conditions as the branch-wide query, narrowed to the given delivery user
                ' and that user's branch.
                If cnx.devolverRegistro("ClassVenta", "select t.*, v.id_tipoventa  from tiempo t " _
                             & " inner join venta v on (v.id_venta = t.id_venta and v.id_sucursal=t.id_ventasucursal) " _
                             & " where v.id_tipoventa = (select id_tipoventa from tipoventa where domicilio=1 and status=1 limit 0,1) " _
                             & " and v.status=1 and t.status=1 and t.bolsa<>0 " _
                             & " and horasalida is not null and HORAVUELTA is null and date(t.fechaalta)=curdate()" _
                             & " and t.id_sucursal='" & IDSucursal & "' " _
                             & " and id_usuariorepartidor='" & id_repa & "' and ID_USUARIOREPARTIDORSUCURSAL='" & id_repasuc & "';") Then resultado = True Else resultado = False
            End If
            Return resultado
        Catch ex As Exception
            Return resultado
        End Try

    End Function

    ''' <summary>
    ''' True when the given user, at the given user branch, has an active loan created today at this
    ''' branch that is not yet collected. LIMIT 1 is used because only existence matters. Errors are
    ''' logged and return False.
    ''' </summary>
    Public Function prestamoPendiente(idUs As Integer, idUssuc As Integer) As Boolean
        Try
            If cnx.devolverRegistro("ClassVenta", "select id_prestamo from prestamo where cobrado=0 " _
                    & " and id_sucursal='" & IDSucursal & "' and date(fechaalta)=date(now()) and status=1" _
                    & " and id_usuarioprestamo='" & idUs & "' and id_usuarioprestamosucursal='" & idUssuc & "' limit 1; ") Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassVenta", "prestamoPendiente()")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same test as prestamoPendiente but for any user of the branch, so it answers whether any of
    ''' today's loans at this branch are still uncollected.
    ''' </summary>
    Public Function prestamoGralPendiente() As Boolean
        Try
            If cnx.devolverRegistro("ClassVenta", "select id_prestamo from prestamo where cobrado=0 " _
                    & " and id_sucursal='" & IDSucursal & "' and date(fechaalta)=date(now()) and status=1 limit 1; ") Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassVenta", "prestamoPendiente()")
            Return False
        End Try
    End Function

    ''metodo que verifica si existen ventas internas pendientes de cargar
    Public Function pendientesCargarVentaInterna() As Boolean
        ' No date filter is applied, so an active unfilled internal sale from any earlier day also
        ' counts as pending. Exceptions return False without logging.
        Dim resultado As Boolean = False
        Try
            If cnx.devolverRegistro("ClassVenta", "SELECT id_ventainterna FROM ventainterna where surtido=0 and traspaso=0 and id_sucursalventa='" & IDSucursal & "' and status=1;") Then resultado = True
            Return resultado
        Catch ex As Exception
            Return resultado
        End Try
    End Function
    ''metodo que verifica si existen traspasos pendientes de cargar
    Public Function pendientesCargarTraspaso() As Boolean
        ' Every row the inner query finds also matches the outer one, so the result equals the
        ' inner query alone. The outer query only skips the second round trip when the branch has
        ' no active transfers at all.
        Dim resultado As Boolean = False
        Try
            If cnx.devolverRegistro("ClassVenta", "SELECT id_ventainterna FROM ventainterna where traspaso=1 and id_sucursalventa='" & IDSucursal & "' and status=1;") Then
                If cnx.devolverRegistro("ClassVenta", "SELECT id_ventainterna FROM ventainterna where surtido=0 and traspaso=1 and id_sucursalventa='" & IDSucursal & "' and status=1;") Then resultado = True
            End If

            Return resultado
        Catch ex As Exception
            Return resultado
        End Try
    End Function

    ''' <summary>
    ''' Returns True as soon as any active internal purchase dated today exists for the branch.
    ''' Exceptions return False.
    ''' </summary>
    Public Function pendientesComprasInternas() As Boolean
        Dim resultado As Boolean = False
        Try
            If cnx.devolverRegistro("ClassVenta", "select id_comprainterna from comprainterna where status=1 and id_sucursal='" & IDSucursal & "' and date(fechaalta)=date(now());") Then resultado = True
            Return resultado
        Catch ex As Exception
            Return resultado
        End Try
    End Function

    ''' <summary>
    ''' True when any active compra row dated today exists for the branch. Exceptions return False.
    ''' </summary>
    Public Function pendientesCargarPanRefrescoTortilla() As Boolean
        Dim resultado As Boolean = False
        Try
            If cnx.devolverRegistro("ClassVenta", "SELECT id_compra FROM compra where id_sucursal='" & IDSucursal & "' and date(fechaalta)=date(now()) and status=1;") Then resultado = True
            Return resultado
        Catch ex As Exception
            Return resultado
        End Try
    End Function

    ''' <summary>
    ''' Only orders with extra=0 count, so an extra order registered today does not make this True.
    ''' </summary>
    Public Function pendienteGuardarPedido() As Boolean
        Dim resultado As Boolean = False
        Try
            If cnx.devolverRegistro("classVenta", "select id_pedidosucursal from pedidosucursal where date(fechaalta)=date(now()) and status=1 and id_sucursal='" & IDSucursal & "' and extra=0;") Then
                resultado = True
            End If
            Return resultado
        Catch ex As Exception
            Return resultado
        End Try
    End Function

    ''metodo que verifica si existen folios pendientes de cancelar
    Public Function pendientesFoliosCancelar() As Boolean
        ' True when any sale at this branch dated today has status 3. Other statuses and earlier
        ' days are ignored.
        Dim resultado As Boolean = False
        Try
            If cnx.devolverRegistro("ClassVenta", "select id_venta " _
                                                 & " from venta " _
                                                 & " where status=3 " _
                                                 & " and id_sucursal='" & IDSucursal & "' " _
                                                 & " and date(fechaalta)=date(now()); ") Then resultado = True
            Return resultado
        Catch ex As Exception
            Return resultado
        End Try
    End Function

    ''' <summary>
    ''' Returns one row per active platform with ID_PLATAFORMA of 3 or more, giving the count of
    ''' today's active sales in the columns ID_PLATAFORMA, PLATAFORMA and VENTAS. The query has no
    ''' IDSucursal filter, so it counts sales from all branches in the database.
    ''' </summary>
    Public Function ventasplataformas() As DataTable
        Dim repaPedidoXPlataforma As Boolean = False
        Dim resultado As New DataTable
        Try
            resultado = cnx.DataTable("SELECT P.ID_PLATAFORMA, P.NOMBRE PLATAFORMA, COUNT(V.ID_VENTA) VENTAS
FROM VENTA V
INNER JOIN PLATAFORMA P ON P.ID_PLATAFORMA = V.ID_PLATAFORMA
WHERE V.STATUS = 1 AND V.ID_PLATAFORMA >= 3 AND DATE(V.FECHAALTA) = CURDATE() AND P.STATUS = 1
GROUP BY P.ID_PLATAFORMA;")
            Return resultado
        Catch ex As Exception
            ' On failure this returns Nothing rather than an empty table, so callers must check
            ' for Nothing before reading rows.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns True when today's unpaid tipoventa 2 sales at this branch still hold more money than
    ''' has been withdrawn. Errors are logged and return False.
    ''' </summary>
    Public Function pendienteRetirarRepartidores() As Boolean
        Dim saldoactualcin As Decimal = 0
        Dim saldoactual As String = ""
        Try
            ' saldoReal is the sum of importereal from today's payment type 1 details of active,
            ' not fully paid tipoventa 2 sales. From that it subtracts the type-1 cash movements
            ' for tipoventa 2 from today's active cash boxes of the branch. Example: 800 collected
            ' minus 500 withdrawn gives 300.
            saldoactual = cnx.DevolverCAMPO("ClassVenta - pendienteRetirarRepartidores", "select " &
                                         " (ifnull(sum(vdp.importereal),0) - " &
                                         "(SELECT " &
                                         "if(sum(cm.cantidad) is null,0,sum(cm.cantidad)) as saldoretiros " &
                                         "FROM caja c " &
                                         " inner join cajamovimiento cm on (c.id_caja = cm.id_caja AND c.id_sucursal = cm.id_cajasucursal) " &
                                         " WHERE " &
                                         " c.id_sucursal='" & IDSucursal & "' " &
                                         " AND c.status=1 " &
                                         " AND date(c.fechaalta)=curdate() " &
                                         " AND  cm.id_tipoventa=2 and cm.id_tipomovimientocaja = 1  and cm.status=1)) as saldoReal " &
                                         " from venta v, tiempo t, ventadetallepago vdp " &
                                         " where v.id_sucursal='" & IDSucursal & "' " &
                                         " and (t.id_venta = v.id_venta AND t.id_ventasucursal = v.id_sucursal) " &
                                         " and (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) " &
                                         " and v.status=1 and date(v.fechaalta)=curdate() " &
                                         "  and date(vdp.fechaalta)=curdate() and date(t.fechaalta)=curdate() " &
                                         " and v.id_tipoventa=2 and v.todopagado=0 AND  vdp.id_tipopagoventa=1 and vdp.status=1 and t.status=1;")
            ' A blank or whitespace result counts as a zero balance. A non-numeric value makes
            ' Convert.ToDecimal throw, and the catch below then returns False.
            If Trim(saldoactual).Length = 0 Then
                saldoactualcin = 0
            Else
                saldoactualcin = Convert.ToDecimal(saldoactual)
            End If

            ' Only a strictly positive balance raises the alert. Example: 300 gives True, while 0
            ' or a negative balance from over-withdrawal gives False.
            If saldoactualcin > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassVenta", "AlertaRetiroRepartidor()")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True when the branch has an active inventory movement of type 8 dated today. LIMIT 1 is used
    ''' because only existence is tested, and exceptions return False.
    ''' </summary>
    Public Function InventarioFisicoCapturado() As Boolean
        Dim resultado As Boolean = False
        Try
            If cnx.devolverRegistro("ClassVenta", "SELECT ID_INVENTARIOMOVIMIENTO FROM INVENTARIOMOVIMIENTO WHERE ID_TIPOMOVIMIENTOINVENTARIO = 8 AND DATE(FECHAALTA) = CURDATE() AND ID_SUCURSAL='" & IDSucursal & "' and STATUS=1 LIMIT 1;") Then resultado = True
            Return resultado
        Catch ex As Exception
            Return resultado
        End Try
    End Function

End Class
