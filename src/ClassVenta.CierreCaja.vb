Partial Public Class ClassVenta
    ''' <summary>
    ''' Closes one register for the given day. It sums that day's cash payments per sale type,
    ''' stores the totals on the caja row with CORTE = 1, and prints the closing ticket. If no open
    ''' register matches, nothing is written or printed.
    ''' </summary>
    Public Sub ImprimirTicketCorteNuevo(ByVal IDCaja As Integer, ByVal IDCajaSucursal As Integer, ByVal fechaNueva As String)
        ' Every step, from the totals query to printing the ticket, sits inside one Try, so a
        ' failure at any point skips the remaining steps and goes to the Catch below.
        Try
            ' The reader carries the single caja row. Its columns are read by ordinal position, so
            ' inserting or reordering expressions in the select list shifts which total lands in
            ' which variable.
            Dim dataread As MySql.Data.MySqlClient.MySqlDataReader
            ' The five Decimals below hold the cash totals that the update stores. They start at 0
            ' and are only assigned inside the read loop, which runs only when a row was found.
            Dim mostrador As Decimal
            ' telefono takes the column aliased telefono, whose sale type is chosen by the
            ' domicilio flag of tipoventa.
            Dim telefono As Decimal
            ' cortesias is part of @totalVentas in the query, but there is no card counterpart for
            ' it in @totalVentasTC.
            Dim cortesias As Decimal
            Dim consumos As Decimal
            ' @totalVentas in the query adds the five cash variables set earlier in the same
            ' select list, e.g. 100 + 50 + 0 + 20 + 30 = 200. This method stores the five parts
            ' separately rather than that sum.
            Dim todopagado As Decimal
            ' encontrado keeps the result of the row check once the reader is gone, so the update
            ' and the print can be decided after the reader is released.
            Dim encontrado As Boolean = False
            ' The date is escaped because it is concatenated into SQL text below. A Nothing date
            ' is passed on as Nothing, not escaped.
            Dim fechaSegura As String = If(fechaNueva Is Nothing, Nothing, MySql.Data.MySqlClient.MySqlHelper.EscapeString(fechaNueva))
            ' Each column is a scalar subquery against the caja row c, which must be active
            ' (status=1) and not yet closed (corte=0). Sale subqueries match the given date, c's
            ' caja and branch, active sales and active payment lines, and a sale type picked as
            ' the first active tipoventa with a given flag (mostrador, domicilio, cortesia or
            ' consumo). Payment type 1 feeds the plain columns and type 2 the columns ending in
            ' TC. ifnull turns an empty sum into 0.00, so none of the five cash totals read below
            ' is NULL.
            dataread = cnx.consulta("select @Mostrador := (SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaSegura & "'" & " AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.mostrador=1 and tv.status=1 limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL= c.id_sucursal AND v.todopagado=0 AND v.ARMADO=1 and vdp.id_tipopagoventa=1) as mostrador, " & _
                          "@ticketM := (SELECT count(v.id_venta) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaSegura & "'" & " AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.mostrador=1 and tv.status=1 limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal AND v.todopagado=0 AND v.ARMADO=1 and vdp.id_tipopagoventa=1) as ticketM, " & _
                          "@Telefono := (SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaSegura & "'" & " AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.domicilio=1 and tv.status='1' limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal AND v.todopagado=0 AND v.ARMADO=1 and vdp.id_tipopagoventa=1) as telefono, " & _
                          "@ticketT := (SELECT count(v.id_venta) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaSegura & "'" & " AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.domicilio=1 and tv.status=1 limit 0,1) AND v.ID_CAJA= c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal AND ARMADO=1 and vdp.id_tipopagoventa=1) as ticketT, " & _
                          "@Cortesias := (SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaSegura & "'" & " AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.cortesia=1 and tv.status='1' limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal AND v.ARMADO=1 and vdp.id_tipopagoventa=1) as cortesias, " & _
                          "@ticketCortesias := (SELECT count(v.id_venta) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaSegura & "'" & " AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.cortesia=1 and tv.status='1' limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal AND ARMADO=1 and vdp.id_tipopagoventa=1) as ticketCortesias, " & _
                          "@Consumos := (SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaSegura & "'" & " AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.consumo=1 and tv.status=1 limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal AND v.ARMADO=1 and vdp.id_tipopagoventa=1) as consumos, " & _
                          "@ticketConsumos := (SELECT count(v.id_venta) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaSegura & "'" & " AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.consumo=1 and tv.status=1 limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal AND v.ARMADO=1 and vdp.id_tipopagoventa=1) as ticketConsumos, " & _
                          "@Todopagado := (SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaSegura & "'" & " AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND ID_CAJA=c.id_caja AND ID_CAJASUCURSAL=c.id_sucursal AND v.todopagado = 1 and vdp.id_tipopagoventa=1) as todopagado, " & _
                          "@ticketTP := (SELECT count(v.id_venta) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaSegura & "'" & " AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.ID_CAJA = c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal AND v.todopagado = 1 and vdp.id_tipopagoventa=1) as ticketTP, " & _
                          "@totalVentas := (@Mostrador+@Telefono+@Cortesias+@Consumos+@Todopagado) as totalVentas, " & _
                          "@retiroM := (select if(sum(cm.cantidad) is null,0,sum(cm.cantidad)) from cajamovimiento cm where cm.id_caja = c.id_caja and cm.id_cajasucursal = c.id_sucursal and status=1 and cm.id_sucursal = c.id_sucursal and cm.id_tipoventa =(select id_tipoventa from tipoventa where status =1 and mostrador=1 limit 0,1)) as retiroM, " & _
                          "@retiroR := (select if(sum(cm.cantidad) is null,0,sum(cm.cantidad)) from cajamovimiento cm where cm.id_caja = c.id_caja and cm.id_cajasucursal = c.id_sucursal and status=1 and cm.id_sucursal = c.id_sucursal and cm.id_tipoventa =(select id_tipoventa from tipoventa where status =1 and domicilio=1 limit 0,1)) as retiroR, " & _
                          "@ticketR := ((select count(*) from cajamovimiento cm where cm.id_caja = c.id_caja and cm.id_cajasucursal = c.id_sucursal and status=1 and cm.id_sucursal = c.id_sucursal and cm.id_tipoventa =(select id_tipoventa from tipoventa where status =1 and mostrador=1 limit 0,1))) as ticketR, " & _
                          "@ticketRR := (select count(*) from cajamovimiento cm where cm.id_caja = c.id_caja and cm.id_cajasucursal = c.id_sucursal and status=1 and cm.id_sucursal = c.id_sucursal and cm.id_tipoventa =(select id_tipoventa from tipoventa where status =1 and domicilio=1 limit 0,1)) as ticketRR, " & _
                          "@totalretiros := (if(@retiroM is null,0,@retiroM) + if(@retiroR is null,0,@retiroR)) as totalRetiros, " & _
                          "@MostradorTC := (SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaSegura & "'" & " AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.mostrador=1 and tv.status=1 limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL= c.id_sucursal AND v.todopagado=0 AND v.ARMADO=1 and vdp.id_tipopagoventa=2) as mostradortc, " & _
                          "@ticketMTC := (SELECT count(v.id_venta) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaSegura & "'" & " AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.mostrador=1 and tv.status=1 limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal AND v.todopagado=0 AND v.ARMADO=1 and vdp.id_tipopagoventa=2) as ticketMTC, " & _
                          "@TelefonoTC := (SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaSegura & "'" & " AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.domicilio=1 and tv.status='1' limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal AND v.todopagado=0 AND v.ARMADO=1 and vdp.id_tipopagoventa=2) as telefonotc, " & _
                          "@ticketTTC := (SELECT count(v.id_venta) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaSegura & "'" & " AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.domicilio=1 and tv.status=1 limit 0,1) AND v.ID_CAJA= c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal AND ARMADO=1 and vdp.id_tipopagoventa=2) as ticketT, " & _
                          "@ConsumosTC := (SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaSegura & "'" & " AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.consumo=1 and tv.status=1 limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal AND v.ARMADO=1 and vdp.id_tipopagoventa=2) as consumos, " & _
                          "@ticketConsumosTC := (SELECT count(v.id_venta) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaSegura & "'" & " AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.id_tipoventa=(select tv.id_tipoventa from tipoventa tv where tv.consumo=1 and tv.status=1 limit 0,1) AND v.ID_CAJA=c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal AND v.ARMADO=1 and vdp.id_tipopagoventa=2) as ticketConsumos, " & _
                          "@TodopagadoTC := (SELECT ifnull(sum(vdp.importereal),0.00) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaSegura & "'" & " AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND ID_CAJA=c.id_caja AND ID_CAJASUCURSAL=c.id_sucursal AND v.todopagado = 1 and vdp.id_tipopagoventa=2) as todopagado, " & _
                          "@ticketTPTC := (SELECT count(v.id_venta) FROM venta v inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) where date(v.fechaalta)='" & fechaSegura & "'" & " AND v.id_sucursal=c.id_sucursal AND v.status=1 and vdp.status=1 AND v.ID_CAJA = c.id_caja AND v.ID_CAJASUCURSAL=c.id_sucursal AND v.todopagado = 1 and vdp.id_tipopagoventa=2) as ticketTP, " & _
                          "@totalVentasTC := (@MostradorTC+@TelefonoTC+@ConsumosTC+@TodopagadoTC) as totalVentasTC  from caja c where id_caja ='" & IDCaja & "' and id_sucursal='" & IDCajaSucursal & "' and c.status=1 and c.corte=0 limit 0,1;")
            ' No row means the register is missing, inactive or already closed, so a second call
            ' for the same register does nothing.
            If dataread.HasRows = True Then
                ' The count columns use count(v.id_venta) over the payment join, so they count
                ' payment lines: a sale paid with two cash lines adds 2 to its ticket count. The
                ' retiro columns sum cajamovimiento for the register with no date filter.
                encontrado = True
                ' The query returns at most one row because of limit 0,1.
                While dataread.Read
                    ' Column positions alternate sum and count: 0 mostrador, 1 ticketM, 2
                    ' telefono, 3 ticketT, 4 cortesias, and so on, so the cash sums sit at even
                    ' ordinals. GetValue returns Object, which the assignment converts to Decimal.
                    mostrador = dataread.GetValue(0)
                    ' Index 2 is the domicilio-type cash sum. Index 1, the ticketM count, is
                    ' passed over.
                    telefono = dataread.GetValue(2)
                    ' Index 4 is the cortesia-type cash sum, which takes ARMADO=1 sales whether or
                    ' not they are fully paid.
                    cortesias = dataread.GetValue(4)
                    todopagado = dataread.GetValue(8)
                    ' Index 6 is the consumo-type cash sum. For example, two consumo sales with
                    ' cash lines of 120.00 and 80.50 give 200.50 here.
                    consumos = dataread.GetValue(6)
                End While
            Else
                ' This resets a flag that already starts False, so a missing row leaves encontrado
                ' False either way.
                encontrado = False
            End If
            ' The reader is closed before the update and the amount lookup, which both go through
            ' the same cnx.
            dataread.Close()
            ' The connection is released right after the reader, before encontrado is tested, so
            ' the update and the amount lookup below make their own cnx calls.
            cnx.Desconecta()
            ' The order is fixed: the totals are stored first, then the movement amount is
            ' fetched, then the ticket is printed.
            If encontrado = True Then
                ' "###0.00" writes two decimals with no grouping, e.g. 1234.5 becomes "1234.50".
                ' FECHACORTE takes the server's now(), not fechaNueva. The WHERE matches the
                ' register by id and branch without checking corte.
                cnx.manipuladorDatos(" UPDATE caja SET FECHACORTE=now(), " _
                                      & " TOTALMOSTRADOR='" & Format(CDec(Trim(mostrador)), "###0.00") & "', " _
                                      & " TOTALTELEFONO='" & Format(CDec(Trim(telefono)), "###0.00") & "', " _
                                      & " TOTALCONSUMOS='" & Format(CDec(Trim(consumos)), "###0.00") & "', " _
                                      & " TOTALTODOPAGADO='" & Format(CDec(Trim(todopagado)), "###0.00") & "', " _
                                      & " TOTALCORTESIAS='" & Format(CDec(Trim(cortesias)), "###0.00") & "', " _
                                      & " ACTUALIZACION=now(), CORTE = 1 " _
                                      & " WHERE ID_SUCURSAL='" & IDCajaSucursal & "' AND STATUS=1 AND ID_CAJA='" & IDCaja & "';", False)

                ' This is the amount of the most recent movement (highest id_movimientocaja) with
                ' id_tipoventa=1 and id_tipomovimientocaja=1 on that date for this register.
                Dim efectivo As String = cnx.DevolverCAMPO("ClassVenta", "select cantidad from cajamovimiento where id_tipoventa=1 and id_tipomovimientocaja=1 and date(fechaalta)='" & fechaSegura & "' and id_sucursal='" & IDCajaSucursal & "' and id_caja='" & IDCaja & "' order by id_movimientocaja desc limit 0,1;")
                ' If that day has no such movement, the ticket is printed with 0.
                If Trim(efectivo).Length = 0 Then
                    ' The ticket gets the unescaped fechaNueva, not fechaSegura.
                    Me.ImprimirTicketCorte(0, fechaNueva, IDCaja, IDCajaSucursal)
                Else
                    ' efectivo comes back as text. CDec parses it with the current culture, so
                    ' "350.00" becomes 350, which is handed to ImprimirTicketCorte together with
                    ' the date and both register ids.
                    Me.ImprimirTicketCorte(CDec(efectivo), fechaNueva, IDCaja, IDCajaSucursal)
                End If
            End If
        Catch ex As Exception
            ' Every exception is logged and then rethrown, so the caller can tell whether the close
            ' succeeded. A failure after the update leaves the register with CORTE = 1 and no
            ' ticket printed.
            cnx.Log(ex.Message, "ClassVenta", "ImprimirTicketCorte")
            ' Throw with no argument rethrows the same exception with its original stack trace, so
            ' callers see where the failure began rather than this line.
            Throw
        End Try
    End Sub

End Class
