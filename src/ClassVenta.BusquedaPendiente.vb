' Loads one sale, finished or pending, into the class's VentaTable and header fields, then shows
' it in a grid. Detail lines are read first into VentaTableSub as "padre" rows. Each line is then
' copied into VentaTable, followed at once by its component rows, tagged "hijo" or "hijoCambio".
' Remote orders can also get a configured gift row. A second query reads the sale header into
' class fields such as totals, client data, points and platform, and adds "puntos" discount rows.
' Only then is VentaTable bound to the grid; any error along the way is logged through cnx.Log and
' not rethrown.
Imports MySql.Data.MySqlClient
Imports System.Math
Partial Public Class ClassVenta

    ''' <summary>
    ''' The method returns nothing, so callers read the outcome from the class fields it sets and
    ''' from VentaTable. A non-empty IDRemoto other than "0" changes the detail filter and the
    ''' component branch. The header query always filters by folio, so a remote lookup still needs
    ''' the folio to get header data. ventaPendiente chooses between the tmp tables and the final
    ''' ones.
    ''' </summary>
    Public Sub BuscarVentaPendiente(ByVal folio As String, ByVal Sucursal As String, ByRef grid As DataGridView,
                                     ByVal ventaPendiente As Boolean, Optional IDRemoto As String = "")
        Dim articuloDescuento As String = ""
        ' These totals add up over every header row, because the points-movement join can return
        ' one row per movement. They are copied to pGenerados and pGastados only when a header row
        ' exists.
        Dim idsVentaDetalle As New ArrayList, pGeneradosTotal, pGastadosTotal As Decimal
        pGeneradosTotal = 0 : pGastadosTotal = 0
        Try
            Dim columnaFechaEntrega As String = ""
            Dim Compuesto As Boolean = False
            Dim primeraConsulta As Boolean = False
            Dim cantidadLinea As Integer

            cantidadLinea = 1
            ' id_platform is reset before any query, so a lookup that finds no header, or fails,
            ' does not keep the platform from an earlier call on this instance.
            id_plataforma = 0
            Dim condicion As String
            Dim idArticuloRegalo As String
            Dim dat As MySqlDataReader
            Dim tablaDetalle, tablaVenta, tablaDetalleSub As String

            ' Both tables are cleared before the folio check. A blank folio therefore leaves them
            ' empty without rebinding the grid, and a repeated call never adds to an earlier
            ' sale's rows.
            VentaTable.Clear()
            VentaTableSub.Clear()

            ' VB treats a Nothing string as equal to "", so an omitted or Nothing IDRemoto falls
            ' through to the folio filter, the same as "0". Both values are escaped with
            ' MySqlHelper before they go into the SQL text.
            If IDRemoto <> "" And IDRemoto <> "0" Then
                condicion = "vd.id_remoto = '" & MySqlHelper.EscapeString(If(IDRemoto, "")) & "' "
            Else
                condicion = "vd.ID_VENTA ='" & MySqlHelper.EscapeString(If(folio, "")) & "' "
            End If

            ' The three table names and columnaFechaEntrega must switch together. It adds
            ' fechaentrega as header column 32. The ordinals read from 32 onward below assume that layout, where
            ' ID_CLIENTEREMOTO is 33 and COMISIONTARJETA is 38.
            If ventaPendiente = False Then
                tablaVenta = "venta"
                tablaDetalle = "ventadetalle"
                tablaDetalleSub = "ventadetallesub"
                columnaFechaEntrega = ""
            Else
                tablaVenta = "ventatmp"
                tablaDetalle = "ventatmpdetalle"
                tablaDetalleSub = "ventatmpdetallesub"
                columnaFechaEntrega = ", fechaentrega"
            End If

            ' The detail query returns one row per active line, joined to active articles, so a
            ' line whose article status is not 1 is dropped. The quantity expression keeps
            ' fractions and truncates whole amounts: 1.5 stays fractional and 2.0 comes back as 2.
            ' For promotion lines the name comes from the promotion and is null when no status-1
            ' promotion row exists. The last column gives id_articulopromo when it is set,
            ' otherwise the line's own article.
            If Trim(folio) <> "" Then
                'DATOS VENTA
                dat = cnx.consulta(" SELECT vd.ID_VENTADETALLE, " & _
                                                "vd.id_articulo, " & _
                                                "if(mod(vd.cantidad,1) > 0,concat(vd.cantidad,''),truncate(vd.cantidad,0)) as cantidad, " & _
                                                " case " & _
                                                " when vd.id_promocion is null or vd.id_promocion = 0 then " & _
                                                    "IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE) " & _
                                                " else " & _
                                                    "(select nombre from promocion where id_promocion=vd.id_promocion and status=1) " & _
                                                " end as articulo," & _
                                                " format(vd.costo,2), " & _
                                                "a.puntos, " & _
                                                "if(vd.id_promocion is null,0,1) as promocion, " & _
                                                " if(vd.id_promocion is null,0,vd.id_promocion) as id_promocion, " & _
                                                "vd.observacion, " & _
                                                " if(vd.id_promocion is not null, (SELECT compraminima FROM promocion where id_promocion=vd.id_promocion), 0) as compraminima, " & _
                                                " if(vd.id_promocion is not null, (SELECT GROUP_CONCAT(id_articulo) FROM promocionaplica where id_promocion=vd.id_promocion), 0) " & _
                                                " as aplica, if(vd.id_articulopromo is null,vd.id_articulo,vd.id_articulopromo) " & _
                                                " FROM " & tablaDetalle & " vd " & _
                                                " inner join articulo a on (vd.id_articulo = a.ID_ARTICULO) " & _
                                                " where " & condicion & " AND " & _
                                                "vd.STATUS = 1 AND a.STATUS=1 " & _
                                                " AND vd.id_sucursal='" & MySqlHelper.EscapeString(If(Sucursal, "")) & "';")

                ' A sale with no matching lines goes straight to closing the reader, and the
                ' component loop below then runs zero times.
                If dat.HasRows Then
                    Do While dat.Read

                        idsVentaDetalle.Add(dat.GetValue(0))

                        ' VentaTableSub row layout is 0 quantity, 1 detail id, 2 article, 3 name,
                        ' 4 amount, 5 unit cost, 6 tag, 7 the article from column 11, 8 nothing, 9
                        ' literal 1, 10 points, then promo flag, promo id, note, minimum purchase
                        ' and article list. The amount is a late-bound product of quantity and
                        ' formatted cost. For example, quantity 2 and cost 35.50 give 71.
                        VentaTableSub.Rows.Add(dat.GetValue(2), dat.GetValue(0), dat.GetValue(1),
                                             dat.GetValue(3), dat.GetValue(2) * dat.GetValue(4),
                                             dat.GetValue(4), "padre", dat.GetValue(11), Nothing, 1,
                                             dat.GetValue(5), dat.GetValue(6),
                                             dat.GetValue(7), dat.GetValue(8), dat.GetValue(9), dat.GetValue(10))
                    Loop
                End If
                ' The reader is closed before the loop below starts its own queries, which reuse
                ' the same dat variable.
                dat.Close()
                cnx.Desconecta()

                'LLENAMOS DADO EL CASO LOS PRODUCTOS COMPUESTOS
                For Each rc As DataRow In VentaTableSub.Rows
                    ' rc(1) is the ID_VENTADETALLE, the value the component queries filter on.
                    Dim id_ventadetalle As Integer = rc(1)
                    cantidadLinea = rc(0)
                    ' Each parent is copied just before its component query runs, so each line is
                    ' followed directly by its own child rows. Column 1 gets Nothing because in
                    ' VentaTable a parent keeps its quantity in column 0, while child rows keep
                    ' theirs in column 1.
                    VentaTable.Rows.Add(rc(0), Nothing, rc(2), rc(3), rc(4),
                                        rc(5), rc(6), rc(7), rc(8), rc(9),
                                        rc(10), rc(11), rc(12), rc(13), rc(14),
                                        rc(15))
                    ' In the remote branch the component query filters by the class's IDSucursal.
                    ' The other branch filters by the Sucursal argument.
                    If IDRemoto <> "" And IDRemoto <> "0" Then
                        Dim idArticuloCompuesto = rc(2)

                        Compuesto = cnx.devolverRegistro("ClassVenta", "Select Compuesto From articulo Where id_articulo = " & idArticuloCompuesto)

                        'DATOS DETALLE VENTA PRODUCTO COMPUESTO
                        dat = cnx.consulta(" SELECT vsd.ID_articulo, " & _
                                            "if(mod(vsd.cantidad,1) > 0,concat(vsd.cantidad,''),truncate(vsd.cantidad,0)) as cantidad, " &
                                            " IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE), vd.id_articulo, " &
                                            "0 /*if(mod(cd.cantidad,1) > 0,concat(cd.cantidad,''),truncate(cd.cantidad,0))*/ as cantidad, " &
                                            "if(vsd.cambio=0,null,vsd.cambio) as cambio, " &
                                            " if(vd.id_promocion is null,0,1) as promocion, vd.id_promocion, " &
                                            "vsd.observacion, " &
                                            " if(vd.id_promocion is not null,  " &
                                                "(SELECT compraminima FROM promocion where id_promocion=vd.id_promocion), vd.id_promocion) as compraminima, " &
                                            " if(vd.id_promocion is not null, " &
                                                "(SELECT GROUP_CONCAT(id_articulo) FROM promocionaplica where id_promocion=vd.id_promocion), vd.id_promocion) as aplica, " &
                                            " if(vsd.cambio=0,'hijo','hijoCambio') as compuesto, 0 as id_articulocompuesto/*cd.id_articulocompuesto*/,0 as id_compuestodetalle/* cd.id_compuestodetalle*/ " &
                                            " FROM " & tablaDetalleSub & " vsd " &
                                            " inner join articulo a on (vsd.id_articulo = a.ID_ARTICULO) " &
                                            " inner join " & tablaDetalle & " vd on (vd.id_ventadetalle = vsd.ID_VENTADETALLE AND vd.ID_VENTASUCURSAL = vsd.id_ventadetallesucursal) " &
                                            " /*inner join compuestodetalle cd on (cd.ID_ARTICULOCOMPUESTO = vd.id_articulo and cd.ID_ARTICULO= if(vsd.cambio = 0, vsd.ID_ARTICULO,vsd.CAMBIO))*/ " &
                                            " where vsd.ID_VENTAdetalle ='" & id_ventadetalle & "' AND " & _
                                            "vsd.STATUS = 1 AND a.STATUS=1 " & _
                                            " AND vsd.id_sucursal='" & IDSucursal & "' " & _
                                            " /*AND CD.status=1*/" & _
                                            ";")

                        ' A line without components gives an empty reader and leaves
                        ' primeraConsulta unchanged.
                        If dat.HasRows Then
                            Do While dat.Read
                                ' Component row layout is 0 nothing, 1 quantity, 2 component
                                ' article, 3 name, 4 and 5 zero, 6 'hijo' or 'hijoCambio' (the
                                ' latter when vsd.cambio is non-zero), 7 parent article, 8
                                ' replacement article or null, 9 and 10 zero. Columns 11, 12, 14
                                ' and 15 hold the parent line's promotion data, and column 13
                                ' holds the component's own note.
                                VentaTable.Rows.Add(Nothing, dat.GetValue(1), dat.GetValue(0),
                                                dat.GetValue(2), 0, 0,
                                                dat.GetValue(11), dat.GetValue(3),
                                                dat.GetValue(5), dat.GetValue(4), 0,
                                                dat.GetValue(6), dat.GetValue(7),
                                                dat.GetValue(8), dat.GetValue(9),
                                                dat.GetValue(10))
                            Loop
                            ' primeraConsulta is declared before the loop and is only ever set to
                            ' True, so its value carries over from one parent line to the next.
                            primeraConsulta = True
                        End If
                        dat.Close()

                        ' When the first component query returned no rows, the same query runs
                        ' once more, and any rows it finds are added after the parent.
                        If primeraConsulta = False Then
                            dat = cnx.consulta(" SELECT vsd.ID_articulo, " & _
                                                  "if(mod(vsd.cantidad,1) > 0,concat(vsd.cantidad,''),truncate(vsd.cantidad,0)) as cantidad, " &
                                                  " IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE), vd.id_articulo, " &
                                                  "0 /*if(mod(cd.cantidad,1) > 0,concat(cd.cantidad,''),truncate(cd.cantidad,0))*/ as cantidad, " &
                                                  "if(vsd.cambio=0,null,vsd.cambio) as cambio, " &
                                                  " if(vd.id_promocion is null,0,1) as promocion, vd.id_promocion, " &
                                                  "vsd.observacion, " &
                                                  " if(vd.id_promocion is not null,  " &
                                                      "(SELECT compraminima FROM promocion where id_promocion=vd.id_promocion), vd.id_promocion) as compraminima, " &
                                                  " if(vd.id_promocion is not null, " &
                                                      "(SELECT GROUP_CONCAT(id_articulo) FROM promocionaplica where id_promocion=vd.id_promocion), vd.id_promocion) as aplica, " &
                                                  " if(vsd.cambio=0,'hijo','hijoCambio') as compuesto, 0 as id_articulocompuesto/*cd.id_articulocompuesto*/,0 as id_compuestodetalle/* cd.id_compuestodetalle*/ " &
                                                  " FROM " & tablaDetalleSub & " vsd " &
                                                  " inner join articulo a on (vsd.id_articulo = a.ID_ARTICULO) " &
                                                  " inner join " & tablaDetalle & " vd on (vd.id_ventadetalle = vsd.ID_VENTADETALLE AND vd.ID_VENTASUCURSAL = vsd.id_ventadetallesucursal) " &
                                                  " /*inner join compuestodetalle cd on (cd.ID_ARTICULOCOMPUESTO = vd.id_articulo and cd.ID_ARTICULO= if(vsd.cambio = 0, vsd.ID_ARTICULO,vsd.CAMBIO))*/ " &
                                                  " where vsd.ID_VENTAdetalle ='" & id_ventadetalle & "' AND " &
                                                  "vsd.STATUS = 1 AND a.STATUS=1 " &
                                                  " AND vsd.id_sucursal='" & IDSucursal & "' " &
                                                  " /*AND CD.status=1*/" &
                                                  ";")
                            If dat.HasRows Then
                                Do While dat.Read
                                    ' These rows use the same component layout as the first remote
                                    ' query.
                                    VentaTable.Rows.Add(Nothing, dat.GetValue(1), dat.GetValue(0),
                                                    dat.GetValue(2), 0, 0,
                                                    dat.GetValue(11), dat.GetValue(3),
                                                    dat.GetValue(5), dat.GetValue(4), 0,
                                                    dat.GetValue(6), dat.GetValue(7),
                                                    dat.GetValue(8), dat.GetValue(9),
                                                    dat.GetValue(10))
                                Loop
                            End If
                        End If
                        dat.Close()
                        cnx.Desconecta()
                    Else

                        'DATOS DETALLE VENTA PRODUCTO COMPUESTO

                        dat = cnx.consulta(" SELECT vsd.ID_articulo, " & _
                                                "if(mod(vsd.cantidad,1) > 0,concat(vsd.cantidad,''),truncate(vsd.cantidad,0)) as cantidad, " &
                                                " IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE), vd.id_articulo, " &
                                                "0 /*if(mod(cd.cantidad,1) > 0,concat(cd.cantidad,''),truncate(cd.cantidad,0))*/ as cantidad, " &
                                                "if(vsd.cambio=0,null,vsd.cambio) as cambio, " &
                                                " if(vd.id_promocion is null,0,1) as promocion, vd.id_promocion, " &
                                                "vsd.observacion, " &
                                                " if(vd.id_promocion is not null,  " &
                                                    "(SELECT compraminima FROM promocion where id_promocion=vd.id_promocion), vd.id_promocion) as compraminima, " &
                                                " if(vd.id_promocion is not null, " &
                                                    "(SELECT GROUP_CONCAT(id_articulo) FROM promocionaplica where id_promocion=vd.id_promocion), vd.id_promocion) as aplica, " &
                                                " if(vsd.cambio=0,'hijo','hijoCambio') as compuesto, 0 as id_articulocompuesto/*cd.id_articulocompuesto*/,0 as id_compuestodetalle/* cd.id_compuestodetalle*/ " &
                                                " FROM " & tablaDetalleSub & " vsd " &
                                                " inner join articulo a on (vsd.id_articulo = a.ID_ARTICULO) " &
                                                " inner join " & tablaDetalle & " vd on (vd.id_ventadetalle = vsd.ID_VENTADETALLE AND vd.ID_VENTASUCURSAL = vsd.id_ventadetallesucursal) " &
                                                " /*inner join compuestodetalle cd on (cd.ID_ARTICULOCOMPUESTO = vd.id_articulo and cd.ID_ARTICULO= if(vsd.cambio = 0, vsd.ID_ARTICULO,vsd.CAMBIO))*/ " &
                                                " where vsd.ID_VENTAdetalle ='" & id_ventadetalle & "' AND " & _
                                                "vsd.STATUS = 1 AND a.STATUS=1 " & _
                                                " AND vsd.id_sucursal='" & MySqlHelper.EscapeString(If(Sucursal, "")) & "' " & _
                                                " /*AND CD.status=1*/" & _
                                                ";")

                        ' The non-remote path adds components in the same layout and in the same
                        ' place, directly after the parent row.
                        If dat.HasRows Then
                            Do While dat.Read
                                VentaTable.Rows.Add(Nothing, dat.GetValue(1), dat.GetValue(0),
                                                dat.GetValue(2), 0, 0,
                                                dat.GetValue(11), dat.GetValue(3),
                                                dat.GetValue(5), dat.GetValue(4), 0,
                                                dat.GetValue(6), dat.GetValue(7),
                                                dat.GetValue(8), dat.GetValue(9),
                                                dat.GetValue(10))
                            Loop
                        End If
                        dat.Close()
                        cnx.Desconecta()
                    End If
                Next

                ' The gift row is added only for remote orders and only after every line and its
                ' components. It therefore comes after all item rows and before any points rows.
                If IDRemoto <> "0" And IDRemoto <> "" Then
                    idArticuloRegalo = cnx.DevolverCAMPO("ClassVenta", "Select valor from configuracionesauditoria where configuracion like '%REGALO PEDIDO APP%'")

                    ' An empty configuration value means no gift row is added.
                    If idArticuloRegalo <> "" Then
                        'DATOS DETALLE VENTA PRODUCTO COMPUESTO

                        dat = cnx.consulta("select id_articulo, 1, IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE), '" & MySqlHelper.EscapeString(Convert.ToString(grid.Rows(0).Cells(2).Value)) & "', 0 as cantidad,null as cambio,0 as promocion,null as id_promocion, '' as observacion, null as compraminima, " &
                                                      "null as aplica, 'hijo' as compuesto, 0 as id_articulocompuesto,0 as id_articulocompuestodetalle from articulo a where id_articulo = '" & MySqlHelper.EscapeString(idArticuloRegalo) & "'")

                        ' The gift query reuses the component column layout with a fixed quantity
                        ' of 1, tag 'hijo' and no promotion. Its parent article comes from cell 2
                        ' of the grid's first row, which is read before the grid is rebound at the
                        ' end. A grid with no rows makes Rows(0) throw, and the Catch then ends
                        ' the load.
                        If dat.HasRows Then
                            Do While dat.Read
                                VentaTable.Rows.Add(Nothing, dat.GetValue(1), dat.GetValue(0),
                                                dat.GetValue(2), 0, 0,
                                                dat.GetValue(11), dat.GetValue(3),
                                                dat.GetValue(5), dat.GetValue(4), 0,
                                                dat.GetValue(6), dat.GetValue(7),
                                                dat.GetValue(8), dat.GetValue(9),
                                                dat.GetValue(10))
                            Loop
                        End If
                        dat.Close()
                    End If
                End If


                'DATOS VENTA
                dat = cnx.consulta("SELECT " & vbCrLf &
                                                "v.id_venta, " & vbCrLf &
                                                "v.fechaalta, " & vbCrLf &
                                                "v.id_tipoventa, " & vbCrLf &
                                                "v.pagototal, " & vbCrLf &
                                                "v.efectivo, " & vbCrLf &
                                                "IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE), " & vbCrLf &
                                                "if (ID_VentaWeb = 0,concat(if(c.nombre is null,c2.nombre,c.nombre),' ',if(c.apellido is null, '', c.apellido)),CONCAT(c3.nombre,' ',c3.apellido)) as nombreCliente, " & vbCrLf &
                                                "tp.numero, " & vbCrLf &
                                                "tpm.cantidad, " & vbCrLf &
                                                "tpm.PUNTOSGENERADOS, " & vbCrLf &
                                                "tpm.PUNTOSCANJEADOS, " & vbCrLf &
                                                "tv.tipo, " & vbCrLf &
                                                "s.nombre, " & vbCrLf &
                                                "v.ALIAS_CLIENTE, " & vbCrLf &
                                                "tpm.costo, " & vbCrLf &
                                                "tpm.id_articulo, " & vbCrLf &
                                                "v.todopagado, " & vbCrLf &
                                                "if (ID_VentaWeb = 0,c.id_cliente,c3.id_cliente_web) id_cliente, " & vbCrLf &
                                                "if (ID_VentaWeb = 0,c.id_telefono,(SELECT ID_TELEFONO_WEB FROM telefono_web WHERE ID_Cliente_Web = c3.ID_CLIENTE_WEB AND telefono_principal = 1)) id_telefono, " & vbCrLf &
                                                "if (ID_VentaWeb = 0,c.extension,'') extension, " & vbCrLf &
                                                "if (ID_VentaWeb = 0,if(c.nombre is null,c2.nombre,c.nombre),c3.nombre) as nombre, " & vbCrLf &
                                                "if (ID_VentaWeb = 0,c.apellido,c3.apellido) apellido, " & vbCrLf &
                                                "if (ID_VentaWeb = 0,if(c.calle is null, c2.calle, c.calle), (SELECT calle FROM direccion_web WHERE ID_Cliente_Web = c3.ID_CLIENTE_WEB AND direccion_principal = 1)) as calle, " & vbCrLf &
                                                "if (ID_VentaWeb = 0,if(c.numero is null, '', c.numero), (SELECT numexterior FROM direccion_web WHERE ID_Cliente_Web = c3.ID_CLIENTE_WEB AND direccion_principal = 1)) as numero, " & vbCrLf &
                                                "if (ID_VentaWeb = 0,if(c.interior is null, '', c.interior), (SELECT numinterior FROM direccion_web WHERE ID_Cliente_Web = c3.ID_CLIENTE_WEB AND direccion_principal = 1)) as interior, " & vbCrLf &
                                                "if (ID_VentaWeb = 0,if(c.id_colonia is null, '0', c.id_colonia),d.id_sis_colonia) as id_colonia, " & vbCrLf &
                                                "if (ID_VentaWeb = 0,if(c.detalles is null, '', c.detalles), (SELECT etiqueta FROM direccion_web WHERE ID_Cliente_Web = c3.ID_CLIENTE_WEB AND direccion_principal = 1)) as detalles, " & vbCrLf &
                                                "v.id_tipoventa, " & vbCrLf &
                                                "if (ID_VentaWeb = 0,if(c.id_sucursal is null,c2.id_sucursal,c.id_sucursal),c3.id_sucursal) as id_sucursal, " & vbCrLf &
                                                "v.observacion, " & vbCrLf &
                                                "v.pasoporel, " & vbCrLf &
                                                "v.id_tipopagoventa " & columnaFechaEntrega &
                                                ",c2.ID_CLIENTEREMOTO, v.PEDIDO_MAS_TARDE, v.id_plataforma, v.ID_VENTAWEB, ESVENTAAPP, " & vbCrLf &
                                                "(SELECT COMISIONTARJETA FROM ventatmpdetallepago WHERE ID_VENTATMP = v.id_venta LIMIT 1) AS COMISIONTARJETA" & vbCrLf &
                                                " FROM " & tablaVenta & " v " & vbCrLf &
                                                " left join cliente c on (c.ID_CLIENTE = v.ID_CLIENTE and c.id_sucursal = v.id_clientesucursal) " & vbCrLf &
                                                " left join cliente_app c2 on (c2.ID_CLIENTEREMOTO = v.ID_CLIENTEREMOTO and c2.id_sucursal = v.id_clientesucursal) " & vbCrLf &
                                                " LEFT JOIN cliente_web c3 ON c3.id_cliente_web = v.id_cliente and c3.id_sucursal = v.ID_CLIENTESUCURSAL " & vbCrLf &
                                                " left join direccion_web d on (d.id_cliente_web = c3.id_cliente_web and direccion_principal = 1) " & vbCrLf &
                                                " left join tarjetapuntos tp on (tp.id_tarjetapuntos = v.id_tarjetapuntos and tp.id_sucursal = v.id_tarjetapuntossucursal) " & vbCrLf &
                                                " left join tarjetapuntosmovimiento tpm on (tpm.ID_TARJETAPUNTOS = tp.ID_TARJETAPUNTOS and tpm.id_tarjetapuntossucursal = tp.id_sucursal) " & vbCrLf &
                                                " left join articulo a on (a.id_articulo = tpm.ID_ARTICULO) " & vbCrLf &
                                                " inner join tipoventa tv on (tv.id_tipoventa=v.id_tipoventa) " & vbCrLf &
                                                " inner join sucursal s on (v.id_sucursal = s.ID_SUCURSAL) " & vbCrLf &
                                                " where v.id_venta='" & MySqlHelper.EscapeString(If(folio, "")) & "' and if(tpm.id_venta is null,v.id_venta,tpm.id_venta) = v.id_venta and v.status=1 " & vbCrLf &
                                                " and v.id_sucursal = '" & MySqlHelper.EscapeString(If(Sucursal, "")) & "' and v.id_sucursalenvia='" & IDSucursal & "' " & _
                                                "/*AND date(v.fechaalta) = curdate()*/" & _
                                                ";")
                ' The header query filters by folio, by branch and by the class's IDSucursal as
                ' the sending branch. The where clause keeps movement rows that belong to this
                ' sale, or rows with no movement at all. tipoventa and sucursal are inner joins,
                ' so a sale with no matching type or branch returns no rows.
                If dat.HasRows Then
                    Do While dat.Read
                        ' Scalar fields are overwritten on every reader row, so when there are
                        ' several movement rows the last row's values stand. Only the point totals
                        ' and the discount rows add up.
                        If Not (dat.GetValue(0) Is DBNull.Value) Then
                            id_venta = dat.GetValue(0)
                        Else
                            id_venta = ""
                        End If
                        ' The pending layout takes the date from fechaentrega at column 32 and
                        ' leaves fechaVenta unchanged when that value is null. The finished layout
                        ' uses fechaalta.
                        If columnaFechaEntrega <> "" Then
                            If Not (dat.GetValue(32) Is DBNull.Value) Then
                                fechaVenta = dat.GetValue(32) 'venta tmp
                            End If
                        Else
                            If Not (dat.GetValue(1) Is DBNull.Value) Then
                                fechaVenta = dat.GetValue(1)
                            End If
                        End If

                        totalVenta = dat.GetValue(3)
                        efectivo = dat.GetValue(4)
                        ' A points discount row needs both a redeemed article name and a redeemed
                        ' amount, and one row is added per qualifying movement. Its amount is the
                        ' negated product of movement quantity and cost. For example, quantity 2
                        ' and cost 15 give -30. Column 2 holds the card number, column 9 the
                        ' quantity and column 10 the redeemed points.
                        If Not (dat.GetValue(5) Is DBNull.Value) And Not (dat.GetValue(10) Is DBNull.Value) Then
                            articuloDescuento = "DESCUENTO DE PUNTOS " & dat.GetValue(5)
                            VentaTable.Rows.Add(Nothing, Nothing, dat.GetValue(7), articuloDescuento,
                                                -(dat.GetValue(8) * dat.GetValue(14)),
                                                dat.GetValue(14), "puntos",
                                                dat.GetValue(15), Nothing,
                                                dat.GetValue(8), dat.GetValue(10), 0, Nothing, Nothing, Nothing, Nothing)
                        End If
                        ' The combined name column is null when its parts are missing. For a
                        ' non-web sale that happens when neither cliente nor cliente_app has a
                        ' name; for a web sale, when the web client's name or surname is null. In
                        ' that case the sale alias is used.
                        If Not (dat.GetValue(6) Is DBNull.Value) Then
                            If Not (dat.GetValue(20) Is DBNull.Value) Then
                                nombreCliente = dat.GetValue(20)
                            Else
                                nombreCliente = ""
                            End If
                            If Not (dat.GetValue(21) Is DBNull.Value) Then
                                apellido = dat.GetValue(21)
                            Else
                                apellido = ""
                            End If
                            ' A client with a name but no surname gets a trailing space, for
                            ' example "Ana ".
                            nombreCompleto = nombreCliente & " " & apellido
                        Else
                            If Not (dat.GetValue(13) Is DBNull.Value) Then
                                nombreCompleto = dat.GetValue(13)
                            Else
                                nombreCompleto = ""
                            End If
                        End If
                        ' The card number falls back to an empty string when the sale has no
                        ' points card.
                        If Not (dat.GetValue(7) Is DBNull.Value) Then
                            sNUMTARJETA = dat.GetValue(7)
                        Else
                            sNUMTARJETA = ""
                        End If
                        ' Points are summed over the movement rows. For example, rows generating
                        ' 10 and 5 points give 15.
                        If Not (dat.GetValue(9) Is DBNull.Value) Then
                            pGeneradosTotal += dat.GetValue(9)
                        End If
                        If Not (dat.GetValue(10) Is DBNull.Value) Then
                            pGastadosTotal += dat.GetValue(10)
                        End If
                        ' id_tipoVenta reads column 27, the second copy of v.id_tipoventa;
                        ' tipoVenta holds the type's text.
                        tipoVenta = dat.GetValue(11)
                        id_tipoVenta = dat.GetValue(27)
                        todopagado = dat.GetValue(16)
                        pasoporel = dat.GetValue(30)
                        id_tipopagoventa = dat.GetValue(31)
                        iPedido_Mas_Tarde = dat.GetValue(34)
                        ' The client id and client branch fall back to empty strings when the left
                        ' joins find no client.
                        If Not (dat.GetValue(17) Is DBNull.Value) Then
                            id_cliente = dat.GetValue(17)
                        Else
                            id_cliente = ""
                        End If
                        If Not (dat.GetValue(33) Is DBNull.Value) Then
                            id_clienteremoto = dat.GetValue(33)
                        Else
                            id_clienteremoto = ""
                        End If
                        If Not (dat.GetValue(28) Is DBNull.Value) Then
                            id_clientesucursal = dat.GetValue(28)
                        Else
                            id_clientesucursal = ""
                        End If
                        If Not (dat.GetValue(29) Is DBNull.Value) Then
                            observacionVenta = dat.GetValue(29)
                        Else
                            observacionVenta = ""
                        End If
                        ' A sale with pasoporel equal to 1 and platform 2 gets platform 0. Every
                        ' other combination keeps the stored column value.
                        If pasoporel = 1 And dat.GetValue(35) = 2 Then
                            id_plataforma = 0
                        Else
                            id_plataforma = dat.GetValue(35)
                        End If
                        ID_VentaWeb = dat.GetValue(36)
                        ESVENTAAPP = dat.GetValue(37)
                        ComisionTarjeta = dat.GetValue(38)
                    Loop
                    ' After the loop, id_venta is set to the folio argument, which replaces the
                    ' value from column 0, including the empty string used when that value was
                    ' null.
                    id_venta = folio

                    ' The totals and existeVenta are set only inside this HasRows branch. This
                    ' method never sets existeVenta to False, so a lookup that finds nothing
                    ' leaves its earlier value.
                    pGenerados = pGeneradosTotal
                    pGastados = pGastadosTotal
                    existeVenta = True
                End If
                dat.Close()
                cnx.Desconecta()
                ' The grid is rebound only after the header rows are read, so the points rows are
                ' already in the table. A blank folio skips this step.
                grid.DataSource = VentaTable
                colorearGrid("cantidad", grid)

            End If
        Catch ex As Exception
            ' The error is logged and swallowed, so the caller gets no exception. The tables may
            ' then hold only the rows added before the failure, and the grid is not rebound.
            cnx.Log(ex.Message, Me.formulario, "ClassVenta - BuscarVentaPendiente()")
        End Try
    End Sub

End Class
