' Loads one sale, found by folio and branch, into the class's VentaTable and binds it to a grid.
' Detail lines are read first into VentaTableSub; each is then copied into VentaTable as a "padre"
' row, followed by its component rows. A last query reads the sale header with customer and
' loyalty-card data, adds any points-discount rows and sets the class fields for totals, customer,
' card and points. With ventaPendiente set, every query reads the ventatmp tables and the date
' comes from fechaentrega. Only records created today with status 1 are read, and any exception is
' logged and swallowed.
Imports WindowsApplication1.ClassConexion
Imports System.Data.DataTable
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports WindowsApplication1.ClassSesion
Imports WindowsApplication1.UtilClass
Partial Public Class ClassVenta
    Public Sub BuscarVenta(ByVal folio As String, ByVal Sucursal As String, ByRef grid As DataGridView, ventaPendiente As Boolean)
        Dim i As Integer = 0
        Dim sComprobante As String = ""
        Dim rMostrar As MySqlDataReader
        Dim articuloDescuento As String = ""
        Dim puntosGenerados As Decimal
        Dim puntosGastados As Decimal
        Dim al As Boolean
        Dim idsVentaDetalle As ArrayList
        puntosGenerados = 0
        puntosGastados = 0
        al = False
        idsVentaDetalle = New ArrayList()
        Dim soloFecha As String = ""
        Try
            ' Both tables are emptied first so that a new search never adds to the rows of an
            ' earlier one, even when the folio turns out to be blank.
            VentaTable.Clear()
            VentaTableSub.Clear()
            Dim ventaTab As String
            Dim ventadetalleTab As String
            Dim ventadetallesubTab As String
            If Not ventaPendiente Then
                ventaTab = "venta"
                ventadetalleTab = "ventadetalle"
                ventadetallesubTab = "ventadetallesub"
                soloFecha = ""
            Else
                ventaTab = "ventatmp"
                ventadetalleTab = "ventatmpdetalle"
                ventadetallesubTab = "ventatmpdetallesub"
                ' The extra column is appended after c.id_sucursal, so in the header query
                ' fechaentrega arrives at index 29.
                soloFecha = ", fechaentrega"
            End If
            ' A blank folio leaves the tables empty and the grid and fields untouched.
            If Trim(folio) <> "" Then
                ' Folio and branch are escaped because they are concatenated into quoted SQL
                ' literals in all three queries.
                Dim folioSeguro As String = MySqlHelper.EscapeString(folio)
                Dim sucursalSegura As String = MySqlHelper.EscapeString(If(Sucursal, ""))
                ' For promotion lines the name shown is the promotion's name; compraminima and
                ' aplica come back null when the line has no promotion.
                rMostrar = cnx.consulta(" SELECT vd.ID_VENTADETALLE, vd.id_articulo, vd.cantidad, " & _
" case " & _
" when vd.id_promocion is null or vd.id_promocion = 0 then IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE) " & _
" else (select nombre from promocion where id_promocion=vd.id_promocion and status=1) " & _
" end as articulo, vd.COSTO, a.puntos, if(vd.id_promocion is null,0,1) as promocion, " & _
" vd.id_promocion as id_promocion, vd.observacion, " & _
" if(vd.id_promocion is not null, (SELECT compraminima FROM promocion where id_promocion=vd.id_promocion), vd.id_promocion) as compraminima, " & _
" if(vd.id_promocion is not null, (SELECT GROUP_CONCAT(id_articulo) FROM promocionaplica where id_promocion=vd.id_promocion), vd.id_promocion) as aplica " & _
" FROM " & ventadetalleTab & " vd " & _
" inner join articulo a on (vd.id_articulo = a.ID_ARTICULO) " & _
" where vd.ID_VENTA ='" & folioSeguro & "' AND vd.STATUS = 1 AND a.STATUS=1 " & _
" AND vd.id_sucursal='" & sucursalSegura & "' " & _
" AND date(vd.fechaalta) = curdate();")
                If rMostrar.HasRows() Then
                    Do While rMostrar.Read()
                        idsVentaDetalle.Add(rMostrar.GetValue(0))
                        ' Row layout: 0 quantity, 1 detail id, 2 article, 3 name, 4 amount (e.g. 3
                        ' × 25.50 = 76.50), 5 unit cost, 6 "padre", 7 parent article, 8 empty, 9
                        ' the value 1, 10 points, then promotion flag, promotion id, observation,
                        ' compraminima and aplica.
                        VentaTableSub.Rows.Add({rMostrar.GetValue(2), rMostrar.GetValue(0), rMostrar.GetValue(1), rMostrar.GetValue(3), rMostrar.GetValue(2) * rMostrar.GetValue(4), rMostrar.GetValue(4), _
                                                "padre", rMostrar.GetValue(1), Nothing, 1, rMostrar.GetValue(5), rMostrar.GetValue(6), rMostrar.GetValue(7), rMostrar.GetValue(8), rMostrar.GetValue(9), rMostrar.GetValue(10)})
                    Loop
                End If
                ' The reader is closed and the connection released here because the loop below
                ' opens a new query for every detail line.
                rMostrar.Close()
                cnx.Desconecta()
                Dim dr2 As DataRow
                For Each dr2 In VentaTableSub.Rows
                    Dim idVentaDetalle As Integer = dr2(1)
                    ' The detail id in column 1 is dropped, so in VentaTable column 1 is empty for
                    ' parent rows. Column 7 keeps the parent article, which links the component
                    ' rows added next to this row.
                    VentaTable.Rows.Add({dr2(0), Nothing, dr2(2), dr2(3), dr2(4), dr2(5), dr2(6), dr2(7), dr2(8), dr2(9), dr2(10), dr2(11), dr2(12), dr2(13), dr2(14), dr2(15)})
                    ' A component is matched to the parent's composition by its own article when
                    ' cambio is 0, or else by the cambio article. Rows are tagged "hijo" or
                    ' "hijoCambio" to match.
                    rMostrar = cnx.consulta(" SELECT vsd.ID_articulo, vsd.cantidad, IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE), vd.id_articulo, cd.cantidad, if(vsd.cambio=0,null,vsd.cambio) as cambio, " & _
" if(vd.id_promocion is null,0,1) as promocion, vd.id_promocion, vsd.observacion, " & _
" if(vd.id_promocion is not null, " & _
" (SELECT compraminima FROM promocion where id_promocion=vd.id_promocion), vd.id_promocion) as compraminima, " & _
" if(vd.id_promocion is not null, (SELECT GROUP_CONCAT(id_articulo) FROM promocionaplica where id_promocion=vd.id_promocion), vd.id_promocion) as aplica, " & _
" if(vsd.cambio=0,'hijo','hijoCambio') as compuesto,cd.id_articulocompuesto, cd.id_compuestodetalle " & _
" FROM " & ventadetallesubTab & " vsd " & _
" inner join articulo a on (vsd.id_articulo = a.ID_ARTICULO) " & _
" inner join " & ventadetalleTab & " vd on (vd.id_ventadetalle = vsd.ID_VENTADETALLE AND vd.id_sucursal = vsd.id_ventadetallesucursal) " & _
" inner join compuestodetalle cd on (cd.ID_ARTICULOCOMPUESTO = vd.id_articulo and cd.ID_ARTICULO= if(vsd.cambio = 0, vsd.ID_ARTICULO,vsd.CAMBIO)) " & _
" where vsd.ID_VENTAdetalle ='" & idVentaDetalle & "' AND vsd.STATUS = 1 AND a.STATUS=1 " & _
" AND vsd.id_sucursal='" & sucursalSegura & "'" & _
" AND date(vsd.fechaalta) = curdate() " & _
" AND CD.status=1;")

                    If rMostrar.HasRows() Then
                        Do While rMostrar.Read()
                            ' Component rows carry quantity in column 1, cost and amount 0, the
                            ' substitute article in column 8 and the composition quantity in
                            ' column 9, so only the parent row is priced.
                            VentaTable.Rows.Add({Nothing, rMostrar.GetValue(1), rMostrar.GetValue(0), rMostrar.GetValue(2), 0, 0, rMostrar.GetValue(11), rMostrar.GetValue(3), rMostrar.GetValue(5), rMostrar.GetValue(4), 0, rMostrar.GetValue(6),
                                     rMostrar.GetValue(7), rMostrar.GetValue(8), rMostrar.GetValue(9), rMostrar.GetValue(10)})
                        Loop
                    End If
                    rMostrar.Close()
                    cnx.Desconecta()
                Next
                ' The loyalty joins can return several rows for one sale, one per card movement.
                ' The movement join keeps only movements of this sale, so a sale with none still
                ' returns one row.
                rMostrar = cnx.consulta("SELECT v.id_venta, v.fechaalta, v.id_tipoventa, v.pagototal, v.efectivo, " & _
" IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE), concat(c.nombre, ' ', c.apellido) as nombreCliente, tp.numero, tpm.cantidad, " & _
" tpm.PUNTOSGENERADOS, tpm.PUNTOSCANJEADOS, tv.tipo, s.nombre, v.ALIAS_CLIENTE, tpm.costo, tpm.id_articulo, v.todopagado, " & _
" c.id_cliente, c.id_telefono, c.extension, c.nombre, c.apellido, c.calle, c.numero, c.interior, c.id_colonia, c.detalles, v.id_tipoventa, " & _
" c.id_sucursal " & soloFecha & " FROM " & ventaTab & " v " & _
" left join cliente c on (c.ID_CLIENTE = v.ID_CLIENTE and c.id_sucursal = v.id_clientesucursal) " & _
" left join tarjetapuntos tp on (tp.id_tarjetapuntos = v.id_tarjetapuntos and tp.id_sucursal = v.id_tarjetapuntossucursal) " & _
" left join tarjetapuntosmovimiento tpm on (tpm.ID_TARJETAPUNTOS = tp.ID_TARJETAPUNTOS and tpm.id_tarjetapuntossucursal = tp.id_sucursal and tpm.id_venta = v.id_venta) " & _
" left join articulo a on (a.id_articulo = tpm.ID_ARTICULO) " & _
" inner join tipoventa tv on (tv.id_tipoventa=v.id_tipoventa) " & _
" inner join sucursal s on (v.id_sucursal = s.ID_SUCURSAL) " & _
" where v.id_venta='" & folioSeguro & "' and v.status=1 " & _
" and v.id_sucursal = '" & sucursalSegura & "'" & _
" AND date(v.fechaalta) = curdate();")

                ' Field values from several rows overwrite one another, so the last row wins.
                ' Points are added up across all rows.
                If rMostrar.HasRows() Then
                    Do While rMostrar.Read()
                        If rMostrar.GetValue(0) IsNot DBNull.Value Then id_venta = rMostrar.GetValue(0) Else id_venta = ""
                        ' A non-empty soloFecha means the pending tables were queried, so the
                        ' delivery date at index 29 is used in place of the creation date.
                        If soloFecha <> "" Then
                            If rMostrar.GetValue(29) IsNot DBNull.Value Then fechaVenta = rMostrar.GetValue(29)
                        Else
                            If rMostrar.GetValue(1) IsNot DBNull.Value Then fechaVenta = rMostrar.GetValue(1)
                        End If

                        totalVenta = rMostrar.GetValue(3)
                        efectivo = rMostrar.GetValue(4)
                        ' One discount row is added per movement that has both an article and
                        ' redeemed points. Its amount is negative: 2 units at a cost of 30 give
                        ' -60. Column 6 is "puntos" and column 10 holds the points used.
                        If rMostrar.GetValue(5) IsNot DBNull.Value And rMostrar.GetValue(10) IsNot DBNull.Value Then
                            articuloDescuento = "DESCUENTO DE PUNTOS " & rMostrar.GetValue(5)
                            VentaTable.Rows.Add({Nothing, Nothing, rMostrar.GetValue(7), articuloDescuento, -(rMostrar.GetValue(8) * rMostrar.GetValue(14)),
                                                rMostrar.GetValue(14), "puntos", rMostrar.GetValue(15), Nothing, rMostrar.GetValue(8), rMostrar.GetValue(10), 0, Nothing,
                                                Nothing, Nothing, Nothing})
                        End If
                        ' CONCAT yields null if either name part is null. Then the alias typed on
                        ' the sale is shown instead of the registered name.
                        If rMostrar.GetValue(6) IsNot DBNull.Value Then
                            If rMostrar.GetValue(20) IsNot DBNull.Value Then nombreCliente = rMostrar.GetValue(20) Else nombreCliente = ""
                            If rMostrar.GetValue(21) IsNot DBNull.Value Then apellido = rMostrar.GetValue(21) Else apellido = ""
                            nombreCompleto = nombreCliente & " " & apellido
                        Else
                            If rMostrar.GetValue(13) IsNot DBNull.Value Then nombreCompleto = rMostrar.GetValue(13) Else nombreCompleto = ""
                        End If
                        If rMostrar.GetValue(7) IsNot DBNull.Value Then
                            sNUMTARJETA = rMostrar.GetValue(7)
                        Else
                            sNUMTARJETA = ""
                        End If
                        ' Generated and redeemed points are added up over every movement row, e.g.
                        ' movements of 10 and 5 give 15.
                        If rMostrar.GetValue(9) IsNot DBNull.Value Then puntosGenerados += rMostrar.GetValue(9)
                        If rMostrar.GetValue(10) IsNot DBNull.Value Then puntosGastados += rMostrar.GetValue(10)
                        tipoVenta = rMostrar.GetValue(11)
                        id_tipoVenta = rMostrar.GetValue(27)
                        todopagado = rMostrar.GetValue(16)
                        If rMostrar.GetValue(17) IsNot DBNull.Value Then
                            id_cliente = rMostrar.GetValue(17)
                        Else
                            id_cliente = ""
                        End If
                        If rMostrar.GetValue(28) IsNot DBNull.Value Then
                            id_clientesucursal = rMostrar.GetValue(28)
                        Else
                            id_clientesucursal = ""
                        End If
                    Loop

                    ' The fields are set only when the header query returned rows. id_venta is
                    ' then taken from the folio argument rather than the database value.
                    id_venta = folio
                    ' Convert.ToInt32 rounds half to even, so 12.5 points becomes 12 and 13.5
                    ' becomes 14.
                    pGenerados = Convert.ToInt32(puntosGenerados)
                    pGastados = Convert.ToInt32(puntosGastados)
                    ' Nothing in this method sets existeVenta to False, so it keeps its earlier
                    ' value when no header rows come back.
                    existeVenta = True
                End If
                rMostrar.Close()
                cnx.Desconecta()
                ' The grid is bound even when nothing was found, which shows the empty table.
                grid.DataSource = VentaTable
                colorearGrid("cantidad", grid)
            End If
        Catch ex As Exception
            ' Only the message is logged. Rows already added stay in VentaTable, and a reader
            ' opened before the failure is not closed here.
            cnx.Log(ex.Message, formulario, "ClassVenta - BuscarVenta()")
        End Try
    End Sub

End Class
