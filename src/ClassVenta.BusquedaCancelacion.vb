' Loads a completed or pending sale by folio and branch so it can be shown for cancellation. It
' rebuilds the sale's lines, component sub-lines and points discount into the class's tables, and
' loads header values into its fields. BuscarVentaParaCancelar first fills VentaTableSub with the
' top-level lines. It then walks that table to build VentaTable, placing each line's components
' straight after it. Finally it reads the header to set totals, customer, card, points and till
' fields, then binds the grid. verificaHojaCorteVirtual reports whether the branch has a virtual
' cut sheet dated today, and CobrarVentaCortesia records and prints a courtesy sale from a grid,
' closing each reader and calling Desconecta before the next query.
Imports WindowsApplication1.ModuloVariablesGlobales
Imports WindowsApplication1.ModuloGlobales
Imports WindowsApplication1.ModuloTickets
Imports DPFP
Imports DPFP.Capture
Imports DPFP.Verification
Imports MySql.Data.MySqlClient
Imports System

Partial Public Class ClassVenta

#Region "VENTA"

    ''' <summary>
    ''' A blank folio leaves both tables empty and does nothing else: the grid is not rebound and no
    ''' field changes. ventaPendiente switches to the ventatmp tables and shows the delivery date
    ''' instead of the creation date.
    ''' </summary>
    Public Sub BuscarVentaParaCancelar(ByVal folio As String, ByVal Sucursal As String, ByRef grid As DataGridView, ByVal ventaPendiente As Boolean)
        Dim dr As MySqlDataReader
        Dim vDET As New ArrayList
        Dim puntosGenerados As Decimal = 0
        Dim puntosGastados As Decimal = 0
        Try
            Dim columnaFecha As String = ""
            ' Both tables are cleared before the folio test, so earlier results never survive a
            ' new search, even a blank one.
            VentaTable.Clear()
            VentaTableSub.Clear()
            Dim tabla As String
            Dim tabladetalle As String
            Dim tabladetallesub As String
            If Not ventaPendiente Then
                tabla = "venta"
                tabladetalle = "ventadetalle"
                tabladetallesub = "ventadetallesub"
                columnaFecha = ""
            Else
                tabla = "ventatmp"
                tabladetalle = "ventatmpdetalle"
                tabladetallesub = "ventatmpdetallesub"
                ' The leading comma lets it be appended after the last fixed header column, where
                ' it becomes column 31.
                columnaFecha = ", fechaentrega"
            End If
            If Not Trim(folio) = "" Then
                ' Folio and branch are escaped before being placed inside quotes in the SQL, and a
                ' Nothing branch is treated as an empty string.
                Dim folioSql As String = MySqlHelper.EscapeString(folio)
                Dim sucursalSql As String = MySqlHelper.EscapeString(If(Sucursal, ""))
                ' Only active detail lines with active articles are read. A line with a promotion
                ' shows the promotion's name; otherwise it shows the ticket description, falling
                ' back to the article name. compraminima and aplica stay null for lines without a
                ' promotion, and aplica is a comma-separated list of article ids.
                dr = cnx.consulta(" SELECT vd.ID_VENTADETALLE, vd.id_articulo, vd.cantidad, " & _
                                  " case " & _
                                  " when vd.id_promocion is null or vd.id_promocion = 0 then IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE) " & _
                                  " else (select nombre from promocion where id_promocion=vd.id_promocion and status=1) " & _
                                  " end as articulo, vd.COSTO, a.puntos, if(vd.id_promocion is null,0,1) as promocion, " & _
                                  " vd.id_promocion as id_promocion, vd.observacion, " & _
                                  " if(vd.id_promocion is not null, (SELECT compraminima FROM promocion where id_promocion=vd.id_promocion), vd.id_promocion) as compraminima, " & _
                                  " if(vd.id_promocion is not null, (SELECT GROUP_CONCAT(id_articulo) FROM promocionaplica where id_promocion=vd.id_promocion), vd.id_promocion) as aplica " & _
                                  " FROM " & tabladetalle & " vd " & _
                                  " inner join articulo a on (vd.id_articulo = a.ID_ARTICULO) " & _
                                  " where vd.ID_VENTA ='" & folioSql & "' AND vd.STATUS = 1 AND a.STATUS=1 " & _
                                  " AND vd.id_sucursal='" & sucursalSql & "';")
                If dr.HasRows Then
                    Do While dr.Read
                        vDET.Add(dr.GetValue(0))
                        ' Row layout: quantity, detail id, article id, name, amount as cantidad
                        ' times costo (3 at 25.00 gives 75.00), unit cost, "padre", article id
                        ' again, no exchange, 1, points, promotion flag, promotion id,
                        ' observation, minimum purchase and aplica.
                        VentaTableSub.Rows.Add(dr.GetValue(2), dr.GetValue(0), dr.GetValue(1), dr.GetValue(3), dr.GetValue(2) * dr.GetValue(4), dr.GetValue(4), "padre", dr.GetValue(1), Nothing, 1, dr.GetValue(5), dr.GetValue(6), dr.GetValue(7), dr.GetValue(8), dr.GetValue(9), dr.GetValue(10))
                    Loop
                End If
                dr.Close()
                cnx.Desconecta()

                ' Parents are walked in query order, and each one is added to VentaTable just
                ' before its own sub-items. This keeps every component directly under its line in
                ' the grid.
                For Each itm As DataRow In VentaTableSub.Rows
                    Dim iIDVENTADETALLE As Integer = itm(1)
                    ' Same values as the parent row, except that the second column is left empty.
                    ' The detail id stays only in VentaTableSub, where it drives the sub-item
                    ' query below.
                    VentaTable.Rows.Add(itm(0), Nothing, itm(2), itm(3), itm(4), itm(5), itm(6), itm(7), itm(8), itm(9), itm(10), itm(11), itm(12), itm(13), itm(14), itm(15))
                    ' Reads the sub-items of one detail line. compuestodetalle is matched on the
                    ' parent article and on the exchange article when cambio is non-zero,
                    ' otherwise on the original article. A zero cambio is returned as null and
                    ' marks the row 'hijo'; a non-zero cambio marks it 'hijoCambio'.
                    dr = cnx.consulta(" SELECT vsd.ID_articulo, vsd.cantidad, IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE), vd.id_articulo, cd.cantidad," &
                                          " if(vsd.cambio=0,null,vsd.cambio) as cambio,  if(vd.id_promocion is null,0,1) as promocion, vd.id_promocion, vsd.observacion, " &
                                          " if(vd.id_promocion is not null,  (SELECT compraminima FROM promocion where id_promocion=vd.id_promocion), vd.id_promocion) as compraminima, " &
                                          " if(vd.id_promocion is not null, (SELECT GROUP_CONCAT(id_articulo) FROM promocionaplica where id_promocion=vd.id_promocion), vd.id_promocion) as aplica, " &
                                          " if(vsd.cambio=0,'hijo','hijoCambio') as compuesto,cd.id_articulocompuesto, cd.id_compuestodetalle " &
                                          " FROM " & tabladetallesub & " vsd " &
                                          " inner join articulo a on (vsd.id_articulo = a.ID_ARTICULO) " &
                                          " inner join " & tabladetalle & " vd on (vd.id_ventadetalle = vsd.ID_VENTADETALLE AND vd.id_sucursal = vsd.id_ventadetallesucursal) " &
                                          " inner join compuestodetalle cd on (cd.ID_ARTICULOCOMPUESTO = vd.id_articulo and cd.ID_ARTICULO= if(vsd.cambio = 0, vsd.ID_ARTICULO,vsd.CAMBIO)) " &
                                          " where vsd.ID_VENTAdetalle ='" & iIDVENTADETALLE & "' AND vsd.STATUS = 1 AND a.STATUS=1  AND vsd.id_sucursal='" & sucursalSql & "'  AND CD.status=1;")
                    If dr.HasRows Then
                        Do While dr.Read
                            ' Child rows have no first column and zero amount and cost. The second
                            ' column holds the sub-item quantity, and the parent's article id goes
                            ' where parents repeat their own. The composition quantity takes the
                            ' place of the parent's 1.
                            VentaTable.Rows.Add(Nothing, dr.GetValue(1), dr.GetValue(0), dr.GetValue(2), 0, 0, dr.GetValue(11), dr.GetValue(3), dr.GetValue(5), dr.GetValue(4), 0, dr.GetValue(6), dr.GetValue(7), dr.GetValue(8), dr.GetValue(9), dr.GetValue(10))
                        Loop
                    End If
                    dr.Close()
                    cnx.Desconecta()

                Next

                ' This header query can return several rows per sale, one per points-card
                ' movement, because of the left joins. The movement join keeps only movements of
                ' this sale, so a sale with none still returns one row. Points are summed across
                ' rows, and every other field ends with the last row's value.
                dr = cnx.consulta("SELECT v.id_venta, v.fechaalta, v.id_tipoventa, v.pagototal, v.efectivo, " & _
                                  " IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE), concat(c.nombre, ' ', c.apellido) as nombreCliente, tp.numero, tpm.cantidad, " & _
                                  " tpm.PUNTOSGENERADOS, tpm.PUNTOSCANJEADOS, tv.tipo, s.nombre, v.ALIAS_CLIENTE, tpm.costo, tpm.id_articulo, v.todopagado, " & _
                                  " c.id_cliente, c.id_telefono, c.extension, c.nombre, c.apellido, c.calle, c.numero, c.interior, c.id_colonia, c.detalles, v.id_tipoventa, " & _
                                  " c.id_sucursal, v.id_caja, v.id_cajasucursal " & columnaFecha & _
                                  " FROM " & tabla & " v " & _
                                  " left join cliente c on (c.ID_CLIENTE = v.ID_CLIENTE and c.id_sucursal = v.id_clientesucursal) " & _
                                  " left join tarjetapuntos tp on (tp.id_tarjetapuntos = v.id_tarjetapuntos and tp.id_sucursal = v.id_tarjetapuntossucursal) " & _
                                  " left join tarjetapuntosmovimiento tpm on (tpm.ID_TARJETAPUNTOS = tp.ID_TARJETAPUNTOS and tpm.id_tarjetapuntossucursal = tp.id_sucursal and tpm.id_venta = v.id_venta) " & _
                                  " left join articulo a on (a.id_articulo = tpm.ID_ARTICULO) " & _
                                  " inner join tipoventa tv on (tv.id_tipoventa=v.id_tipoventa) " & _
                                  " inner join sucursal s on (v.id_sucursal = s.ID_SUCURSAL) " & _
                                  " where v.id_venta='" & folioSql & "' and v.status=1 " & _
                                  " and v.id_sucursal = '" & sucursalSql & "';")
                If dr.HasRows Then
                    Do While dr.Read
                        ' Set on every row, but replaced by the folio argument once the loop ends.
                        If Not dr.GetValue(0) Is DBNull.Value Then
                            Me.id_venta = dr.GetValue(0)
                        Else
                            Me.id_venta = ""
                        End If

                        ' columnaFecha is non-empty only for pending sales, so index 31 exists only
                        ' in that case.
                        If columnaFecha <> "" Then
                            If Not dr.GetValue(31) Is DBNull.Value Then
                                fechaVenta = dr.GetValue(31)
                            Else
                                fechaVenta = ""
                            End If
                        Else
                            If Not dr.GetValue(1) Is DBNull.Value Then
                                fechaVenta = dr.GetValue(1)
                            Else
                                fechaVenta = ""
                            End If
                        End If

                        totalVenta = dr.GetValue(3)
                        efectivo = dr.GetValue(4)
                        ' The article is joined through the movement's article, so a name and
                        ' redeemed points appear together only on a redemption movement. The row's
                        ' amount is negative: quantity 2 at cost 15 gives -30. The card number
                        ' goes in the article-id column.
                        If Not dr.GetValue(5) Is DBNull.Value And Not dr.GetValue(10) Is DBNull.Value Then
                            Dim info As String = "DESCUENTO DE PUNTOS " & dr.GetValue(5)
                            VentaTable.Rows.Add(Nothing, Nothing, dr.GetValue(7), info, -(dr.GetValue(8) * dr.GetValue(14)), dr.GetValue(14), "puntos", dr.GetValue(15), Nothing, dr.GetValue(8), dr.GetValue(10), 0, Nothing, Nothing, Nothing, Nothing)
                        End If


                        ' MySQL CONCAT returns null when any part is null. So the registered
                        ' customer's name is used only when a customer is joined with both name
                        ' and surname; otherwise the alias stored on the sale is shown.
                        If Not dr.GetValue(6) Is DBNull.Value Then
                            If Not dr.GetValue(20) Is DBNull.Value Then
                                nombreCliente = dr.GetValue(20)
                            Else
                                nombreCliente = ""
                            End If
                            If Not dr.GetValue(21) Is DBNull.Value Then
                                apellido = dr.GetValue(21)
                            Else
                                apellido = ""
                            End If
                            nombreCompleto = nombreCliente & " " & apellido
                        Else
                            nombreCompleto = dr.GetValue(13)
                        End If
                        If Not dr.GetValue(7) Is DBNull.Value Then
                            sNUMTARJETA = dr.GetValue(7)
                        Else
                            sNUMTARJETA = ""
                        End If
                        ' Added up across every joined row, unlike the other fields, which keep
                        ' the last row's value.
                        If Not dr.GetValue(9) Is DBNull.Value Then
                            puntosGenerados += dr.GetValue(9)
                        End If

                        If Not dr.GetValue(10) Is DBNull.Value Then
                            puntosGastados += dr.GetValue(10)
                        End If
                        tipoVenta = dr.GetValue(11)
                        id_tipoVenta = dr.GetValue(27)
                        todopagado = dr.GetValue(16)

                        If Not dr.GetValue(17) Is DBNull.Value Then
                            id_cliente = dr.GetValue(17)
                        Else
                            id_cliente = ""
                        End If

                        If Not dr.GetValue(28) Is DBNull.Value Then
                            id_clientesucursal = dr.GetValue(28)
                        Else
                            id_clientesucursal = ""
                        End If

                        id_caja = dr.GetValue(29)
                        id_cajasucursal = dr.GetValue(30)
                    Loop
                    id_venta = folio
                    ' CInt rounds halves to the even integer, so 12.5 becomes 12 and 13.5 becomes
                    ' 14.
                    pGenerados = CInt(puntosGenerados)
                    pGastados = CInt(puntosGastados)
                    ' Set only when the header query finds the sale; when no rows are found it
                    ' keeps whatever value it already had.
                    existeVenta = True
                End If
                dr.Close()
                cnx.Desconecta()
                ' The grid shows VentaTable, parents plus children plus points rows, not
                ' VentaTableSub.
                grid.DataSource = VentaTable
                colorearGrid("cantidad", grid)
            End If

        Catch ex As Exception
            ' Failures are logged under the form's name and the method returns normally, leaving
            ' whatever had been loaded so far.
            cnx.Log(ex.Message, formulario, "ClassVenta - BuscarVentaParaCancelar()")
        End Try

    End Sub

    ''' <summary>
    ''' True when a virtual cut sheet exists for IDSucursal with today's database-server date. False
    ''' when there is none or the query throws, since the result starts as False.
    ''' </summary>
    Function verificaHojaCorteVirtual() As Boolean
        verificaHojaCorteVirtual = False
        Try

            Dim dr As MySqlDataReader = cnx.consulta("SELECT id_hojacortevirtual FROM hojacortevirtual WHERE id_sucursal = " & IDSucursal & " AND DATE(fechaalta) = curdate() limit 1;")
            If dr.HasRows() = True Then
                verificaHojaCorteVirtual = True
            End If
            dr.Close()
            cnx.Desconecta()

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassVenta", "verificaHojaCorteVirtual")
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassVenta", "verificaHojaCorteVirtual")
        End Try
    End Function

    ''' <summary>
    ''' Returns True even when the grid has no rows; then nothing is inserted or printed and
    ''' FolioConfirmacion becomes empty. Returns False after logging any exception.
    ''' </summary>
    Public Function CobrarVentaCortesia(ByVal grid As DataGridView) As Boolean

        Try
            Dim tipoUser As Integer
            ' tieneArmado is spliced in just before noTeBajes, so it must be blank or end with a
            ' comma.
            Dim tieneArmado As String = ""
            ' armado = 1 is written unless this setting is "0" and tipoUser is 2, in which case
            ' the blank is spliced in.
            Dim operativoRepartidor As String = cnx.DevolverCAMPO("ClassVenta", "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';")
            If operativoRepartidor = "0" Then
                If tipoUser = 2 Then
                    tieneArmado = " "
                Else
                    tieneArmado = " armado = 1, "
                End If
            Else
                tieneArmado = " armado = 1, "
            End If

            Dim iFolio As Integer
            Dim sFolioConfirmacion As String = ""

            Dim idTipoPago As Integer = 0
            ' Every courtesy sale is stored with sale type 6 and payment type 0, whatever the grid
            ' holds.
            Dim idTipoVenta As Integer = 6
            Dim sObservacion As String
            If observacionVenta <> "" Then
                ' Like tieneArmado, this fragment ends with a comma or is empty, so the SET list
                ' stays valid either way.
                sObservacion = "OBSERVACION = '" & MySqlHelper.EscapeString(observacionVenta) & "', "
            Else
                sObservacion = ""
            End If

            If grid.RowCount > 0 Then
                ' The value returned by manipuladorDatos with True is used as the folio for every
                ' row written afterwards. Amounts use "###0.00", so 1234.5 is written as
                ' "1234.50".
                iFolio = cnx.manipuladorDatos("INSERT into VENTA SET " & _
                                " FECHAALTA = now(), " & _
                                " ID_TIPOVENTA = '" & idTipoVenta & "', " & _
                                " ID_TIPOPAGOVENTA = '" & idTipoPago & "', " & _
                                " ID_SUCURSAL = '" & IDSucursal & "' , " & _
                                " PAGOTOTAL = '" & Format(totalVenta, "###0.00") & "', " & _
                                " STATUS = 1, " & _
                                " EFECTIVO = '" & Format(efectivo, "###0.00") & "', " & _
                                " DESCUENTOPUNTOS = '0', " & _
                                " ID_USUARIO = '" & IDUsuario & "', " & _
                                " ID_USUARIOSUCURSAL = '" & IDUsuarioSuc & "'," & _
                                " SALDOPUNTOS = '0', " & _
                                " ALIAS_CLIENTE='" & MySqlHelper.EscapeString(Trim(nombreCliente)) & "'," & _
                                " " & sObservacion & _
                                " ID_CAJA='" & IDCaja & "', " & _
                                " ID_CAJASUCURSAL='" & IDCajaSuc & "'," & _
                                " " & tieneArmado & _
                                " noTeBajes= 0; ", True)
                sFolioConfirmacion = iFolio

                ' The first active movement type flagged as venta must be set before
                ' AltaMovimientoInventario records the sale's inventory movement.
                Inventario.iID_TIPOMOVIMIENTOINVENTARIO = cnx.DevolverCAMPO("ClassInventario", "SELECT id_tipomovimientoinventario FROM tipomovimientoinventario where venta=1 and status=1 limit 0,1;")
                Inventario.AltaMovimientoInventario(Nothing, "VENTA", iFolio, 0)

                For p As Integer = 0 To grid.Rows.Count - 1
                    ' Rows with an empty first cell, or with a value in especial, get no
                    ' VENTADETALLE row and no inventory call. FormVentasCortesias' grid has no
                    ' especial column.
                    If Not grid.Rows(p).Cells(0).Value.ToString = "" Then
                        If Not grid.Columns.Contains("especial") OrElse grid.Rows(p).Cells("especial").Value.ToString = "" Then

                            ' Cells 0, 1 and 3 give article, quantity and unit cost. The returned
                            ' id is passed to InventarioPromocion so that inventory is tied to
                            ' this detail line.
                            Dim idtemporal As Integer = cnx.manipuladorDatos(" INSERT into VENTADETALLE SET " & _
                                                            " ID_VENTA = '" & iFolio & "', " & _
                                                            " ID_VENTASUCURSAL= '" & IDSucursal & "', " & _
                                                            " ID_ARTICULO = '" & grid.Rows(p).Cells(0).Value.ToString() & "', " & _
                                                            " CANTIDAD = '" & grid.Rows(p).Cells(1).Value & "', " & _
                                                            " COSTO = '" & grid.Rows(p).Cells(3).Value & "'," & _
                                                            " ID_SUCURSAL = '" & IDSucursal & "' , " & _
                                                            " STATUS = 1, " & _
                                                            " FECHAALTA = now(); ", True)
                            Inventario.InventarioPromocion(grid.Rows(p).Cells(0).Value, grid.Rows(p).Cells(1).Value, "VENTADETALLE", idtemporal, False, False, "")
                        End If
                    End If
                Next
                ' The sale's time row uses the same folio and branch as the header.
                cnx.manipuladorDatos("INSERT into TIEMPO SET " & _
                             " ID_VENTA = '" & iFolio & "', " & _
                             " ID_VENTASUCURSAL = '" & IDSucursal & "', " & _
                             " HORAVENTA = now(), " & _
                             " ID_SUCURSAL = '" & IDSucursal & "', " & _
                             " FECHAALTA = NOW(); ", False)

                ' A single cash payment, type 1, covers the whole total, with importe and
                ' importereal equal.
                cnx.manipuladorDatos("insert into ventadetallepago set id_venta='" & iFolio & "',id_sucursal='" & IDSucursal & "', id_ventasucursal='" & IDSucursal & "', id_tipopagoventa='1', detalle='PAGO EN EFECTIVO', importe='" & Format(totalVenta, "###0.00") & "', importereal='" & Format(totalVenta, "###0.00") & "', status=1, fechaalta=now();", False)

                ' The ticket is printed only after header, lines, time and payment have all been
                ' written.
                ImprimirTicketConsumo(iFolio, False)
            End If
            ' Assigned even when the grid was empty, so an earlier folio is replaced by the empty
            ' string.
            FolioConfirmacion = sFolioConfirmacion

            Return True

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassVenta", "CobrarVentaCortesia()")
            Return False
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassVenta", "CobrarVentaCortesia()")
            Return False
        End Try
    End Function

#End Region

End Class
