' Builds the printable ticket for one sale by filling the class's shared ticket DataSet with
' tables for the branch, the sale header, the item lines, the customer and loyalty points, all
' filtered by the sale id and by ModuloVariablesGlobales.IDSucursal. llenarDataSetTicket resets
' the DataSet, fills the header tables through cnx.DataAdapter, and hands the item lines to
' detallesSubdetalles. detallesSubdetalles first reads the sale's detail rows into
' VentaTableDetalles, then queues one SELECT per printed line, and finally replays every queued
' SELECT into the ticket's ventadetalle table. The order in which SELECTs are queued is the order
' lines appear on the ticket. Both methods log failures through cnx.Log and do not rethrow, so a
' caller can receive a partly filled DataSet.
Imports MySql.Data.MySqlClient
Partial Public Class ClassVenta
    ''' <summary>
    ''' Rebuilds the ticket's ventadetalle lines for one sale. Each active detail row yields, in
    ''' order: an extra line for a special promotion (at most once per promotion), the detail line
    ''' itself, then its description or sub-detail lines. A sale-level observation line is appended
    ''' last. Fill appends rows, so this relies on the caller having reset ticket first.
    ''' </summary>
    Public Sub detallesSubdetalles(ByVal ventaId As String)
        ' Holds the current detail id inside the loop. After the loop it still holds the last one,
        ' or 0 if there were no rows, and the observation line reuses it.
        Dim id_ventadetalle As Integer
        ' Label plus text of the most recently built statement. It is written to the log on
        ' failure so the log shows which step was reached, and it is never executed itself.
        Dim lastQuery As String = ""
        ' SELECT statements queued for the final fill; their order becomes the order of lines on
        ' the ticket.
        Dim queries As ArrayList = New ArrayList()
        Dim query As String = ""
        Dim idArticuloPromo As String
        ' Local record of (promotion, synthetic article id) pairs already queued, so a special
        ' promotion spread over several detail rows prints its extra line once per call.
        Dim dtPromos As New DataTable
        Dim filaVentaDetalle As DataRow()
        Try
            ' Escaped because the id is concatenated into every SQL string below.
            ventaId = MySqlHelper.EscapeString(ventaId)
            queries.Clear()
            If Not dtPromos.Columns.Contains("id_promocion") Then
                With dtPromos
                    .Columns.Add("id_promocion", Type.GetType("System.Int32"))
                    .Columns.Add("id_articulo", Type.GetType("System.String"))
                End With
            End If
            ' VentaTableDetalles is a class field reused across calls, so its columns are added
            ' only the first time while its rows are cleared on every call. Column order must
            ' match the seven reader ordinals used when rows are added.
            If Not VentaTableDetalles.Columns.Contains("id_ventadetalle") Then
                With VentaTableDetalles
                    .Columns.Add("id_ventadetalle", Type.GetType("System.Int32"))
                    .Columns.Add("cantidad", Type.GetType("System.Decimal"))
                    .Columns.Add("articulo", Type.GetType("System.String"))
                    .Columns.Add("costo", Type.GetType("System.Decimal"))
                    .Columns.Add("id_articulo", Type.GetType("System.Int32"))
                    .Columns.Add("id_promocion", Type.GetType("System.Int32"))
                    .Columns.Add("especial", Type.GetType("System.Int32"))
                End With
            End If
            VentaTableDetalles.Clear()
            lastQuery = "CONSULTA 1" & vbNewLine & " select vd.id_ventadetalle, vd.cantidad, " &
                " case " &
                "  when vd.id_promocion is null or vd.id_promocion = 0 then concat(IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE),' ',if(vd.observacion is null,'',vd.observacion)) " &
                " when p.ESPECIAL = 1 then concat(IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE),' ',if(vd.observacion is null,'',vd.observacion))" &
                " else concat((select nombre from promocion where id_promocion=vd.id_promocion and status=1),' ',if(vd.observacion is null,'',vd.observacion)) " &
                " end as articulo," &
                " (vd.cantidad*vd.costo) as costo, " &
                "  vd.id_articulo, IFNULL(p.id_promocion,0) id_promocion, IFNULL(p.ESPECIAL,0) ESPECIAL " &
                " from ventadetalle vd " &
                "  inner join articulo a on (a.id_articulo = vd.id_articulo) " &
                "  inner join venta v on (v.id_venta = vd.id_venta AND v.ID_SUCURSAL = vd.ID_VENTASUCURSAL) LEFT JOIN promocion p ON p.ID_PROMOCION = vd.id_promocion WHERE vd.id_venta='" & ventaId & "' AND vd.status=1 and vd.id_sucursal='" & ModuloVariablesGlobales.IDSucursal & "' and v.status=1;"
            ' Reads every active detail line of this sale in the current branch. The text is the
            ' article's ticket description (or its name) plus the line's observation, unless the
            ' line belongs to a non-special promotion, in which case the promotion's name is
            ' shown. The derived table allows sorting by ORDEN_TICKET, then by line total, highest
            ' first; e.g. two lines with equal ORDEN_TICKET and totals 90 and 40 print 90 first.
            Dim resultado As MySqlDataReader = cnx.consulta("SELECT * FROM (select vd.id_ventadetalle, vd.cantidad, " &
                " case " &
                "  when vd.id_promocion is null or vd.id_promocion = 0 then concat(IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE),' ',if(vd.observacion is null,'',vd.observacion)) " &
                " when p.ESPECIAL = 1 then concat(IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE),' ',if(vd.observacion is null,'',vd.observacion))" &
                " else concat((select nombre from promocion where id_promocion=vd.id_promocion and status=1),' ',if(vd.observacion is null,'',vd.observacion)) " &
                " end as articulo," &
                " (vd.cantidad*vd.costo) as costo, " &
                "  vd.id_articulo, IFNULL(p.id_promocion,0) id_promocion, IFNULL(p.ESPECIAL,0) ESPECIAL, ORDEN_TICKET " &
                " from ventadetalle vd " &
                "  inner join articulo a on (a.id_articulo = vd.id_articulo) " &
                "  inner join venta v on (v.id_venta = vd.id_venta AND v.ID_SUCURSAL = vd.ID_VENTASUCURSAL) LEFT JOIN promocion p ON p.ID_PROMOCION = vd.id_promocion WHERE vd.id_venta='" & ventaId & "' AND vd.status=1 and vd.id_sucursal='" & ModuloVariablesGlobales.IDSucursal & "' and v.status=1) T ORDER BY ORDEN_TICKET ASC,costo DESC;")
            If resultado.HasRows Then
                While resultado.Read
                    ' Ordinals 0 to 6 map to the seven columns in declaration order; ORDEN_TICKET
                    ' at ordinal 7 only drives the sort and is not stored.
                    VentaTableDetalles.Rows.Add(resultado.GetValue(0), resultado.GetValue(1),
                                    resultado.GetValue(2), resultado.GetValue(3),
                                    resultado.GetValue(4), resultado.GetValue(5), resultado.GetValue(6))
                End While
            End If
            ' The reader is closed and the connection released before the loop reuses cnx for
            ' further readers.
            resultado.Close()
            cnx.Desconecta()

            ' One pass per detail row in ticket order; everything queued here keeps that order.
            For Each row As DataRow In VentaTableDetalles.Rows
                id_ventadetalle = row.Item(0)
                query = ""
                ' Lines of a special promotion get an extra line whose data comes from VentaTable,
                ' an in-memory table, rather than from the database.
                If row.Item("especial").ToString = "1" Then
                    ' The synthetic article id is the promotion id with 999 prefixed as text; e.g.
                    ' promotion 12 gives 99912, the id matched against VentaTable.
                    idArticuloPromo = "999" & row.Item("id_promocion").ToString
                    filaVentaDetalle = VentaTable.Select("especial = '1' AND cantidad not is null AND id_articulo = " & idArticuloPromo)
                    If filaVentaDetalle.Length > 0 Then
                        ' Skips the extra line when this promotion's line was already queued
                        ' earlier in the loop.
                        Dim articuloVendido = dtPromos.Select("id_promocion = " & row.Item("id_promocion") & " AND id_articulo = " & idArticuloPromo)
                        If articuloVendido.Length = 0 Then
                            ' Builds a constant SELECT from VentaTable's quantity, escaped text
                            ' and price, with both ids set to 0. It returns the same five columns
                            ' as the other queued SELECTs so every result fits the one
                            ' ventadetalle table.
                            query = "select '0' as id_ventadetalle, " & filaVentaDetalle(0).Item("cantidad") & " as cantidad, '" & MySqlHelper.EscapeString(filaVentaDetalle(0).Item("articulo").ToString) & "' as articulo, " & filaVentaDetalle(0).Item("precio") & " as costo,'0' AS idventasubdetalle;"
                            lastQuery = "CONSULTA 2" & vbNewLine & query
                            queries.Add(query)
                            'Mandar a una tabla para dejar seleccionado que el articulo en promoción ha sido vendido, no se debe volver a mostrar de esa promoción

                            dtPromos.Rows.Add(row.Item("id_promocion"), idArticuloPromo)
                        End If
                    End If
                End If
                ' Queues the detail line itself, restricted to this id_ventadetalle, with the same
                ' text rules as the first query and a sub-detail id of 0.
                query = " select vd.id_ventadetalle, vd.cantidad, " &
                " case " &
                "  when vd.id_promocion is null or vd.id_promocion = 0 then concat(IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE),' ',if(vd.observacion is null,'',vd.observacion)) " &
                " when p.ESPECIAL = 1 then concat(IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE),' ',if(vd.observacion is null,'',vd.observacion))" &
                " else concat((select nombre from promocion where id_promocion=vd.id_promocion and status=1),' ',if(vd.observacion is null,'',vd.observacion)) " &
                " end as articulo," &
                " (vd.cantidad*vd.costo) as costo,'0' AS idventasubdetalle " &
                "  from ventadetalle vd " &
                "  inner join articulo a on (a.id_articulo=vd.id_articulo) " &
                "  inner join venta v on (v.id_venta = vd.id_venta AND v.ID_SUCURSAL = vd.ID_VENTASUCURSAL) LEFT JOIN promocion p ON p.ID_PROMOCION = vd.id_promocion WHERE vd.id_venta='" & ventaId & "' AND vd.status=1 and vd.id_sucursal='" & ModuloVariablesGlobales.IDSucursal & "' and v.status=1 and vd.id_ventadetalle='" & id_ventadetalle & "';"
                lastQuery = "CONSULTA 3" & vbNewLine & query
                queries.Add(query)
                ''''*******VER DESCRIPCION COMBO
                ''''*******VER DESCRIPCION COMBO

                ''''*******otra consulta en la cual se unen las 2 porque da lo que buscamos
                lastQuery = "CONSULTA 4" & vbNewLine & " SELECT '' as id_ventadetalle, d.cantidad*vd.CANTIDAD cantidad, IF(d.descripcion IS NOT NULL, d.descripcion, '') AS articulo, 0 AS costo,'0' AS idventasubdetalle " &
                            "FROM ventadetalle vd INNER JOIN venta v ON (v.id_venta = vd.id_venta AND v.ID_SUCURSAL = vd.ID_VENTASUCURSAL) " &
                            "INNER JOIN articulo a ON (a.id_articulo = vd.id_articulo) " &
                            "INNER JOIN descripciondetalle d ON (vd.id_articulo = d.id_articulo) WHERE v.id_venta = '" & ventaId & "' AND vd.id_ventadetalle = '" & id_ventadetalle & "' AND vd.status = 1 AND d.status = 1 AND vd.id_sucursal = '" & ModuloVariablesGlobales.IDSucursal & "' " &
                            "UNION ALL " &
                            "SELECT vsd.id_ventadetalle, vsd.cantidad, a.nombre AS articulo, vsd.costo, vsd.idventasubdetalle FROM ventadetallesub vsd " &
                            "INNER JOIN ventadetalle vd ON (vd.id_ventadetalle = vsd.id_ventadetalle AND vd.ID_SUCURSAL = vsd.ID_VENTADETALLESUCURSAL) " &
                            "INNER JOIN venta v ON (v.id_venta = vd.id_venta AND v.ID_SUCURSAL = vd.ID_VENTASUCURSAL) " &
                            "INNER JOIN articulo a ON (a.id_articulo = vsd.id_articulo) WHERE v.id_venta = '" & ventaId & "' And vsd.id_ventadetalle = '" & id_ventadetalle & "' And vsd.status = 1 AND vsd.id_sucursal = '" & ModuloVariablesGlobales.IDSucursal & "';"
                ' Lists what hangs under this detail line: fixed description rows from
                ' descripciondetalle for its article, marked by an empty detail id and a
                ' sub-detail id of 0, followed via UNION ALL by its active ventadetallesub rows
                ' with their own ids. The reader's rows are not printed; they only decide which
                ' follow-up SELECT to queue.
                resultado = cnx.consulta(" SELECT '' as id_ventadetalle, d.cantidad*vd.CANTIDAD cantidad, IF(d.descripcion IS NOT NULL, d.descripcion, '') AS articulo, 0 AS costo,'0' AS idventasubdetalle " &
                            "FROM ventadetalle vd INNER JOIN venta v ON (v.id_venta = vd.id_venta AND v.ID_SUCURSAL = vd.ID_VENTASUCURSAL) " &
                            "INNER JOIN articulo a ON (a.id_articulo = vd.id_articulo) " &
                            "INNER JOIN descripciondetalle d ON (vd.id_articulo = d.id_articulo) WHERE v.id_venta = '" & ventaId & "' AND vd.id_ventadetalle = '" & id_ventadetalle & "' AND vd.status = 1 AND d.status = 1 AND vd.id_sucursal = '" & ModuloVariablesGlobales.IDSucursal & "' " &
                            "UNION ALL " &
                            "SELECT vsd.id_ventadetalle, vsd.cantidad, IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE) AS articulo, vsd.costo, vsd.idventasubdetalle FROM ventadetallesub vsd " &
                            "INNER JOIN ventadetalle vd ON (vd.id_ventadetalle = vsd.id_ventadetalle AND vd.ID_SUCURSAL = vsd.ID_VENTADETALLESUCURSAL) " &
                            "INNER JOIN venta v ON (v.id_venta = vd.id_venta AND v.ID_SUCURSAL = vd.ID_VENTASUCURSAL) " &
                            "INNER JOIN articulo a ON (a.id_articulo = vsd.id_articulo) WHERE v.id_venta = '" & ventaId & "' And vsd.id_ventadetalle = '" & id_ventadetalle & "' And vsd.status = 1 AND vsd.id_sucursal = '" & ModuloVariablesGlobales.IDSucursal & "' ORDER BY ARTICULO;")
                If resultado.HasRows Then
                    While resultado.Read
                        query = ""
                        ' An empty or '0' sub-detail id means a fixed combo description. Any other id
                        ' selects that one sub-detail row.
                        If resultado.GetValue(4) Is Nothing Or resultado.GetValue(4) = "" Or resultado.GetValue(4).ToString = "0" Then
                            ' Description line: the IF yields 0.00 in both branches, so quantity
                            ' is always 0 and the scaled amount goes into the text instead; e.g. a
                            ' description amount of 0.5 on a line of quantity 3 prints 1.5, a dash
                            ' and the description.
                            query = "SELECT '' as id_ventadetalle,    " &
                                    "TRUNCATE(IF(vd.cantidad != 0.00, 0.00, 0.00),0) AS cantidad," &
                                    "IF(d.descripcion IS NOT NULL,CONCAT(ROUND(d.cantidad*vd.cantidad,2), ' - ', d.descripcion,''),0) AS articulo, 0 AS costo,'0' AS idventasubdetalle FROM ventadetalle vd INNER JOIN venta v ON (v.id_venta = vd.id_venta AND v.ID_SUCURSAL = vd.ID_VENTASUCURSAL) " &
                                    "INNER JOIN articulo a ON (a.id_articulo = vd.id_articulo) INNER JOIN descripciondetalle d ON (vd.id_articulo = d.id_articulo) WHERE v.id_venta = '" & ventaId & "' " &
                                    "And vd.id_ventadetalle = " & id_ventadetalle & " " &
                                    "And vd.status = 1 AND d.status = 1 AND vd.id_sucursal = " & ModuloVariablesGlobales.IDSucursal & ";"
                            lastQuery = "CONSULTA 5" & vbNewLine & query
                        Else
                            ' Sub-detail line: the quantity column is 0 and the truncated quantity
                            ' leads the text. For example, 2.7 prints as 2, followed by the ticket
                            ' description, or by the article name when that description is null or
                            ' empty. The SELECT is filtered to the one idventasubdetalle read from
                            ' the reader.
                            query = " select vsd.id_ventadetalle, truncate(if(vsd.cantidad != 0.00,0.00,0.00),0) as cantidad, concat(truncate(vsd.cantidad,0),' - ',if(a.descripcion_ticket is not null AND a.descripcion_ticket <> '',a.descripcion_ticket,a.nombre)) as articulo, vsd.costo, vsd.idventasubdetalle from ventadetallesub vsd " &
                               " inner join ventadetalle vd on (vd.id_ventadetalle = vsd.id_ventadetalle AND vd.ID_SUCURSAL = vsd.ID_VENTADETALLESUCURSAL)  inner join venta v on (v.id_venta = vd.id_venta AND v.ID_SUCURSAL = vd.ID_VENTASUCURSAL) " &
                               " inner join articulo a on (a.id_articulo = vsd.id_articulo) " &
                               " where v.id_venta='" & ventaId & "' and vsd.id_ventadetalle='" & id_ventadetalle & "' and vsd.status=1 and " &
                               " vsd.id_sucursal='" & ModuloVariablesGlobales.IDSucursal & "' and vsd.idventasubdetalle='" & resultado.GetValue(4) & "';"
                            lastQuery = "CONSULTA 6" & vbNewLine & query
                        End If
                        queries.Add(query)
                    End While
                End If
                ' Closed before the next iteration opens another reader on cnx.
                resultado.Close()
                cnx.Desconecta()
            Next
            ' Adds a final line only when the sale has a non-empty observation; that line carries
            ' the observation as its text, with quantity and cost 0.
            If cnx.DevolverCAMPO("ClassVenta", "select observacion from venta where id_venta='" & ventaId & "' and id_sucursal='" & ModuloVariablesGlobales.IDSucursal & "' ;") <> "" Then
                query = ""
                ' Both id columns reuse the last detail id left over from the loop.
                query = " select " & id_ventadetalle & " as id_ventadetalle, 0 as cantidad, v.observacion as articulo,0 as costo, " & id_ventadetalle & " as idventasubdetalle from venta v " &
                    " where v.id_venta='" & ventaId & "' AND v.status=1 and v.id_sucursal='" & ModuloVariablesGlobales.IDSucursal & "';"
                lastQuery = "CONSULTA 7" & vbNewLine & query
                queries.Add(query)
            End If

            ' Replays every queued SELECT in order, skipping empty entries. Fill with the same
            ' table name appends each result to ticket's ventadetalle table, whose columns come
            ' from the first result.
            For Each cadena As Object In queries
                If cadena <> "" Then
                    cnx.DataAdapter(cadena).Fill(ticket, "ventadetalle")
                End If
            Next

        Catch ex As Exception
            ' Any error stops further queuing and filling. It is logged with the last built query
            ' and not rethrown, so the ticket may hold only some of the lines.
            cnx.Log(ex.Message & vbNewLine & ex.ToString & vbNewLine & lastQuery, "ClassVenta", "detallesSubdetalles()")
        End Try
    End Sub

    ''' <summary>
    ''' Resets and fills the shared ticket DataSet for one sale and returns it with the tables
    ''' sucursal, venta, ventadetalle (through detallesSubdetalles), cliente and tarjetapuntos.
    ''' ventaId is passed on to detallesSubdetalles as a string.
    ''' </summary>
    Public Function llenarDataSetTicket(ByVal ventaId As Integer) As DataSet
        Try
            ' Reset removes earlier tables and rows, so a second call starts empty instead of
            ' appending to the previous sale; it must precede every Fill below.
            ticket.Reset()
            ' Branch header: one uppercased address line built from street, number, optional
            ' interior number, neighbourhood, postal code, city, state and phone.
            cnx.DataAdapter(" select s.id_sucursal, s.nombre, UPPER(concat(s.calle,' ',s.numero,' ', if(s.NUMEROINT is null,' ',concat(' INT. ',s.numeroint)),' ',co.NOMBRE,'  CP  ',cod.cp,'  ',c.ciudad, ', ', e.estado, ' TEl. ', s.telefono)) as direccion, s.telefono from venta v " &
                            " inner join sucursal s on (v.id_sucursal = s.id_sucursal) inner join colonia co on (s.id_colonia = co.ID_COLONIA AND s.ID_COLONIASUCURSAL = co.id_sucursal) inner join cp cod on (cod.id_cp = co.id_cp AND co.ID_CPSUCURSAL = cod.id_sucursalalta)" &
                            " inner join ciudad c on (cod.id_ciudad = c.id_ciudad) inner join estado e on(e.id_estado = c.id_estado) where v.id_venta='" & ventaId & "' and v.status=1 and v.id_sucursal='" & ModuloVariablesGlobales.IDSucursal & "'; ").Fill(ticket, "sucursal")

            ' First sets a session variable to the extra amount for special promotions: price ×
            ' (units sold ÷ CANTIDADESPECIAL); e.g. price 100, 6 units, CANTIDADESPECIAL 3 gives
            ' 200. The header adds it to the subtotal, with NULL counting as 0. id_venta is
            ' zero-padded to eight characters (123 becomes 00000123), cambio is cash minus total,
            ' and sale type 6 reports cash 0 and omits the payment types that other types append.
            cnx.DataAdapter(" SET @preciopromocionespecial = (SELECT precio * (cantidadarticulo / CANTIDADESPECIAL) Precio " & vbCrLf &
                            "FROM (" & vbCrLf &
                            "SELECT  DISTINCT p.ID_PROMOCION ,SUM(vd.cantidad) cantidadarticulo" & vbCrLf &
                            "FROM venta v" & vbCrLf &
                            "INNER JOIN ventadetalle vd ON vd.id_venta = v.id_venta AND vd.ID_VENTASUCURSAL = v.id_sucursal AND vd.status = 1" & vbCrLf &
                            "INNER JOIN promocion p on p.ID_PROMOCION = vd.id_promocion" & vbCrLf &
                            "WHERE v.id_venta = '" & ventaId & "' AND v.status = 1 AND v.id_sucursal = '" & ModuloVariablesGlobales.IDSucursal & "' AND p.especial = 1" & vbCrLf &
                            ") T" & vbCrLf &
                            "INNER JOIN promocion p ON p.id_promocion = t.id_promocion);" & vbCrLf &
                            " SELECT id_venta,fechaalta,hora,id_cliente,id_sucursal,totalpago,efectivo,id_tarjetapuntos,cambio,subtotal+IFNULL(@preciopromocionespecial,0) subtotal,tipoventa,PARALLEVAR, plataforma, comisiontarjeta " &
                            " FROM ( " &
                            " select LPAD(v.id_venta,8,'0') as id_venta, DATE_FORMAT(v.FECHAALTA, '%d/%m/%Y') as FECHAALTA, DATE_FORMAT(v.FECHAALTA, '%H:%i') as hora, " &
                            " if(v.id_cliente is null,IF(v.id_clienteremoto is null,0,v.id_clienteremoto),v.id_cliente) as id_cliente, if(v.id_sucursal is null,0,v.id_sucursal) as id_sucursal, " &
                            " v.pagototal as totalpago, " &
                            " if(tv.id_tipoventa=6,0,v.efectivo) as efectivo, if(v.ID_TARJETAPUNTOS is null,0,v.ID_TARJETAPUNTOS) as id_tarjetapuntos, (v.efectivo-v.pagototal) as cambio, " &
                            " (select round(sum(cantidad*costo),2) from ventadetalle where id_venta='" & ventaId & "'  AND id_sucursal='" & ModuloVariablesGlobales.IDSucursal & "' and status=1) as subtotal, " &
                            " if(tv.id_tipoventa = 6,tv.tipo, concat(tv.tipo,' ',group_concat(DISTINCT tp.tipo))) as tipoventa,PARALLEVAR,'' as plataforma, vdp.comisiontarjeta " &
                            " from venta v " &
                            " INNER JOIN tipoventa tv ON (tv.id_tipoventa=v.id_tipoventa) " &
                            " inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) " &
                            " inner join tipopagoventa tp on (tp.id_tipopagoventa=vdp.ID_TIPOPAGOVENTA) " &
                            " where v.id_venta='" & ventaId & "' AND v.status=1 and v.id_sucursal='" & ModuloVariablesGlobales.IDSucursal & "') T;").Fill(ticket, "venta")

            ' Runs after the reset and header fills and adds the ventadetalle table, opening and
            ' closing its own readers on cnx.
            detallesSubdetalles(ventaId)

            ' Customer block: an alias on the sale overrides the name. When ID_VENTAWEB is 0, the
            ' phone falls back from the local to the app phone, with any extension for local
            ' customers. The address is built from the client record, taken from the sale for
            ' app-only customers, or left empty. Otherwise the web customer's principal phone and
            ' address are used. Left joins keep the sale row even when no customer matches.
            cnx.DataAdapter(" SELECT if(v.ALIAS_CLIENTE is null,if(v.ID_VENTAWEB = 0,concat(c.nombre, ' ', c.apellido),concat(c3.nombre, ' ', c3.apellido)),v.ALIAS_CLIENTE) as nombre, " &
                            " if(v.ID_VENTAWEB = 0,if(v.id_cliente is null,if(t.telefono is null,if(t2.telefono is null, '', t2.telefono),t.telefono),concat(if(t.telefono is null, '', t.telefono),'',if(c.extension is null or c.extension = '','',concat(' Ext.', ' ', c.extension)))),t3.TELEFONO) as telefono, " &
                            " if(v.ID_VENTAWEB = 0,if(v.id_cliente is null,if(v.id_clienteremoto is null,'',v.direccion),(SELECT concat(if(c2.calle is null or c2.calle = '','',UPPER(c2.calle))," &
                            "'         ',if(c2.numero is null or c2.numero = '','', concat(' ', c2.numero)), " &
                            "'         ', if(c2.interior is null or c2.interior = '', '', concat(' ', c2.interior)), " &
                            "'         ',if(co2.nombre is null or co2.nombre = '','', concat(' ', UPPER(co2.nombre)))," &
                            "'         ', if(c2.detalles is null or c2.detalles = '', '', concat(' ', UPPER(c2.detalles)))) " &
                            "FROM cliente c2 left join colonia as co2 ON (co2.id_colonia = c2.id_colonia and co2.id_sucursal = c2.id_coloniasucursal) where c2.id_cliente = v.id_cliente and c2.id_sucursal = v.id_clientesucursal)),UPPER(CONCAT(d3.ETIQUETA,' CALLE:',d3.CALLE,' INT:',d3.NUMINTERIOR,' EXT:',d3.NUMEXTERIOR,' COL:',d3.COLFRACC,' CP:',d3.CP,'; REFERENCIAS:',d3.REFERENCIAS))) as direccion " &
                            " FROM venta v " &
                            " left join cliente c on (v.id_cliente=c.id_cliente and v.id_clientesucursal = c.id_sucursal) " &
                            " left join cliente_app c2 ON (v.id_clienteremoto = c2.id_clienteremoto and v.id_clientesucursal = c2.id_sucursal) " &
                            " LEFT JOIN telefono t on (t.id_telefono=c.id_telefono and c.id_telefonosucursal = t.id_sucursal AND t.status = 1) " &
                            " LEFT JOIN telefono_app t2 ON (t2.id_telefonoremoto = c2.id_telefonoremoto and c2.id_telefonosucursal = t2.id_sucursal AND t2.status = 1) " &
                            " left join cliente_web c3 ON (v.id_cliente = c3.id_cliente_web and v.id_clientesucursal = c3.id_sucursal) " &
                            " left join telefono_web t3 ON (t3.id_cliente_web = c3.id_cliente_web AND t3.TELEFONO_PRINCIPAL = 1) " &
                            " left join direccion_web d3 ON (d3.id_cliente_web = c3.id_cliente_web AND d3.DIRECCION_PRINCIPAL = 1) " &
                            " WHERE v.id_venta ='" & ventaId & "' and v.status=1 and v.id_sucursal='" & ModuloVariablesGlobales.IDSucursal & "';").Fill(ticket, "cliente")

            ' Loyalty points: sums of points redeemed and earned, the value of the moved items,
            ' the card number and the balance, which is 0 when the sale has no points card.
            ' Without a GROUP BY the aggregates return one row, and the IF wrappers turn missing
            ' sums into 0.
            cnx.DataAdapter(" select if(tpm.PUNTOSCANJEADOS is null,0,sum(tpm.PUNTOSCANJEADOS)) as puntosgastados, " &
                            " if(tpm.PUNTOSGENERADOS is null,0,sum(tpm.PUNTOSGENERADOS)) as puntosgenerados, " &
                            " if(tp.numero is null,null,tp.numero) as tarjetapuntos, " &
                            " if(sum(tpm.cantidad*tpm.costo) is null,0,sum(tpm.cantidad*tpm.costo)) as ahorropuntos, " &
                            " if(v.id_tarjetapuntos is null,0,v.SALDOPUNTOS)/*if(v.SALDOPUNTOS is null,0,v.SALDOPUNTOS)*/ as saldo " &
                            "from venta v " &
                            " inner join tarjetapuntosmovimiento tpm on (tpm.id_venta = v.id_venta and tpm.id_ventasucursal = v.id_sucursal) " &
                            " inner join tarjetapuntos tp on (tpm.id_tarjetapuntos = tp.id_tarjetapuntos AND tpm.id_tarjetapuntossucursal = tp.id_sucursal) " &
                            " where v.id_venta='" & ventaId & "' AND tpm.id_venta='" & ventaId & "'  AND v.status=1 and v.id_sucursal='" & ModuloVariablesGlobales.IDSucursal & "';").Fill(ticket, "tarjetapuntos")

        Catch ex As Exception
            ' Only the message is logged; the method still returns ticket, possibly with just the
            ' tables filled before the failure.
            cnx.Log(ex.Message, "classVenta", "llenarDataSetTicket()")
        End Try
        Return ticket
    End Function


End Class
