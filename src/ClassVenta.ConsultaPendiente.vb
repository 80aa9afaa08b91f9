Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.Windows.Forms

Partial Public Class ClassVenta


    ''' <summary>
    ''' Loads one sale from today into VentaTable and binds it to grid. It reads the finalized
    ''' tables, or the ventatmp tables when ventaPendiente is True. The product lines are staged in
    ''' VentaTableSub. Each is then copied into VentaTable, followed at once by its component rows,
    ''' so every parent is directly followed by its children. The header query then adds a
    ''' points-discount row when one applies and fills the class fields that describe the sale
    ''' (customer, card, totals, payment type, points). Every query filters by Sucursal and by
    ''' CURDATE(), so a folio from an earlier day yields no rows.
    ''' </summary>
    Public Sub BuscarVentaPendienteConsulta(folio As String, Sucursal As String, ByRef grid As DataGridView, ventaPendiente As Boolean)
        Dim CantidadMostrar As Integer = 0
        Dim descuentoPunto As String = ""
        Dim execute As String = ""
        Dim reader As MySqlDataReader
        Dim sql As String
        Dim existe As Boolean
        Dim fila As DataRow
        Dim idVentaDetalle As Integer
        ' Running totals over every header row, because that query returns one row per points-card
        ' movement (for example 10 + 5 generated points gives 15).
        Dim puntosGen, puntosGas As Decimal
        puntosGen = 0
        puntosGas = 0
        existe = False
        Dim idsVentaDetalle As ArrayList = New ArrayList()
        Dim cadenaColumn As String = ""
        Try
            ' Both tables are emptied first so a new search never appends to the rows of the
            ' previous one. This happens even when folio is blank and nothing is loaded.
            VentaTable.Clear()
            VentaTableSub.Clear()
            Dim tablaorigen As String
            Dim tablaorigendetalle As String
            Dim tablaorigendetallesub As String
            ' The two table sets share the same query shape. Only the pending set adds
            ' fechaentrega to the header select, where it becomes column 32.
            If ventaPendiente = False Then
                tablaorigen = "venta"
                tablaorigendetalle = "ventadetalle"
                tablaorigendetallesub = "ventadetallesub"
                cadenaColumn = ""
            Else
                tablaorigen = "ventatmp"
                tablaorigendetalle = "ventatmpdetalle"
                tablaorigendetallesub = "ventatmpdetallesub"
                cadenaColumn = ", fechaentrega"
            End If
            ' A blank or whitespace-only folio skips every query and leaves the grid binding
            ' untouched.
            If Trim(folio) <> "" Then
                ' Columns, by index: 0 detail id, 1 article, 2 quantity, 3 display name, 4 cost
                ' formatted to two decimals, 5 article points, 6 promotion flag, 7 promotion id, 8
                ' observation, 9 minimum purchase, 10 comma list of articles the promotion applies
                ' to, 11 promo article or else the article. A quantity with a fraction stays as
                ' its decimal text; a whole value is truncated, so 3.0 shows as 3. A promotion id
                ' of NULL or 0 shows the article's ticket description or name; any other id shows
                ' the promotion name.
                reader = cnx.consulta(" SELECT vd.ID_VENTADETALLE, vd.id_articulo, if(mod(vd.cantidad,1) > 0,concat(vd.cantidad,''),truncate(vd.cantidad,0)) as cantidad, " & _
                                        " case  when vd.id_promocion is null or vd.id_promocion = 0 then IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE) " & _
                                        " else (select nombre from promocion where id_promocion=vd.id_promocion and status=1) " & _
                                        " end as articulo, format(vd.costo,2), a.puntos, if(vd.id_promocion is null,0,1) as promocion, " & _
                                        " vd.id_promocion as id_promocion, vd.observacion, " & _
                                        " if(vd.id_promocion is not null, (SELECT compraminima FROM promocion where id_promocion=vd.id_promocion), vd.id_promocion) as compraminima, " & _
                                        " if(vd.id_promocion is not null, (SELECT GROUP_CONCAT(id_articulo) FROM promocionaplica where id_promocion=vd.id_promocion), vd.id_promocion) " & _
                                        " as aplica, if(vd.id_articulopromo is null,vd.id_articulo,vd.id_articulopromo) " & _
                                        " FROM " & tablaorigendetalle & " vd " & _
                                        " inner join articulo a on (vd.id_articulo = a.ID_ARTICULO) " & _
                                        " where vd.ID_VENTA ='" & MySqlHelper.EscapeString(folio) & "' /*AND vd.STATUS = 1*/ AND a.STATUS=1 " & _
                                        " AND vd.id_sucursal='" & MySqlHelper.EscapeString(Sucursal) & "' " & _
                                        " AND date(vd.fechaalta) = curdate();")
                If (reader.HasRows) Then
                    While reader.Read()
                        idsVentaDetalle.Add(reader.GetValue(0))
                        ' The importe column is quantity times cost, for example 2 × 15.00 = 30.
                        ' The literal "padre" marks a parent row, and the literal 1 fills the slot
                        ' that child rows fill with their composite quantity.
                        Me.VentaTableSub.Rows.Add(reader.GetValue(2), _
                                                 reader.GetValue(0), _
                                                 reader.GetValue(1), _
                                                 reader.GetValue(3), _
                                                 reader.GetValue(2) * reader.GetValue(4), _
                                                 reader.GetValue(4), _
                                                 "padre", _
                                                 reader.GetValue(11), _
                                                 Nothing, 1, _
                                                 reader.GetValue(5), _
                                                 reader.GetValue(6), _
                                                 reader.GetValue(7), reader.GetValue(8), reader.GetValue(9), reader.GetValue(10))
                    End While
                End If
                ' The reader is closed before Desconecta. The same close-then-disconnect pair
                ' follows every query in this method.
                reader.Close()
                cnx.Desconecta()
                ' Each staged parent is copied into VentaTable with its detail id replaced by
                ' Nothing in column 1. Column 1 holds the quantity only on child rows, while
                ' parents keep their quantity in column 0. The children are queried and appended
                ' immediately after, which keeps each component grouped under its product.
                For Each fila In VentaTableSub.Rows
                    ' The detail id taken from the staged row is the only link used to find this
                    ' parent's components.
                    idVentaDetalle = CInt(fila(1))
                    Me.VentaTable.Rows.Add(fila(0), Nothing, fila(2), fila(3), fila(4), fila(5), fila(6), fila(7), fila(8), _
                                           fila(9), fila(10), fila(11), fila(12), fila(13), fila(14), fila(15))


                    ' The compuestodetalle join matches the exchanged article when cambio is
                    ' nonzero and the original article otherwise. The compuesto column is then
                    ' 'hijoCambio' or 'hijo'. Columns: 0 article, 1 quantity, 2 name, 3 parent
                    ' article, 4 composite quantity, 5 cambio (NULL when 0), 6–10 the parent's
                    ' promotion fields, 11 the label.
                    reader = cnx.consulta(" SELECT vsd.ID_articulo, if(mod(vsd.cantidad,1) > 0,concat(vsd.cantidad,''),truncate(vsd.cantidad,0)) as cantidad, IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE), vd.id_articulo, " & _
                        "if(mod(cd.cantidad,1) > 0,concat(cd.cantidad,''),truncate(cd.cantidad,0)) as cantidad, if(vsd.cambio=0,null,vsd.cambio) as cambio, " & _
                        " if(vd.id_promocion is null,0,1) as promocion, vd.id_promocion, vsd.observacion, " & _
                        " if(vd.id_promocion is not null,  (SELECT compraminima FROM promocion where id_promocion=vd.id_promocion), vd.id_promocion) as compraminima, " & _
                        " if(vd.id_promocion is not null, (SELECT GROUP_CONCAT(id_articulo) FROM promocionaplica where id_promocion=vd.id_promocion), vd.id_promocion) as aplica, " & _
                        " if(vsd.cambio=0,'hijo','hijoCambio') as compuesto,cd.id_articulocompuesto, cd.id_compuestodetalle " & _
                        " FROM " & tablaorigendetallesub & " vsd " & _
                        " inner join articulo a on (vsd.id_articulo = a.ID_ARTICULO) " & _
                        " inner join " & tablaorigendetalle & " vd on (vd.id_ventadetalle = vsd.ID_VENTADETALLE AND vd.id_sucursal = vsd.id_ventadetallesucursal) " & _
                        " inner join compuestodetalle cd on (cd.ID_ARTICULOCOMPUESTO = vd.id_articulo and cd.ID_ARTICULO= if(vsd.cambio = 0, vsd.ID_ARTICULO,vsd.CAMBIO)) " & _
                        " where vsd.ID_VENTAdetalle ='" & idVentaDetalle & "' /*AND vsd.STATUS = 1*/ AND a.STATUS=1 " & _
                        " AND vsd.id_sucursal='" & MySqlHelper.EscapeString(Sucursal) & "' AND date(vsd.fechaalta) = curdate() " & _
                        " AND CD.status=1;")

                    If (reader.HasRows) Then
                        While reader.Read()
                            ' Component rows have Nothing in column 0, and zero importe, cost and
                            ' points, so they do not add to the sale amount. The cambio value goes
                            ' in the slot that parent rows leave as Nothing.
                            Me.VentaTable.Rows.Add(Nothing, reader.GetValue(1), reader.GetValue(0), reader.GetValue(2), 0, 0, reader.GetValue(11), reader.GetValue(3), reader.GetValue(5), reader.GetValue(4), 0, _
                                               reader.GetValue(6), reader.GetValue(7), reader.GetValue(8), reader.GetValue(9), reader.GetValue(10))
                        End While
                    End If
                    reader.Close()
                    cnx.Desconecta()
                Next


                ' The left joins to the card and its movements can produce several rows per sale.
                ' The IF in the WHERE clause keeps only movements tied to this sale, or rows with
                ' no movement at all. The sale must also have been sent by the global IDSucursal.
                reader = cnx.consulta("SELECT v.id_venta, v.fechaalta, v.id_tipoventa, v.pagototal, v.efectivo, " & _
                                          " IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE), concat(c.nombre, ' ', c.apellido) as nombreCliente, tp.numero, tpm.cantidad, " & _
                                          " tpm.PUNTOSGENERADOS, tpm.PUNTOSCANJEADOS, tv.tipo, s.nombre, v.ALIAS_CLIENTE, tpm.costo, tpm.id_articulo, v.todopagado, " & _
                                          " c.id_cliente, c.id_telefono, c.extension, c.nombre, c.apellido, c.calle, c.numero, c.interior, c.id_colonia, c.detalles, v.id_tipoventa, " & _
                                          " c.id_sucursal, v.observacion, v.pasoporel, v.id_tipopagoventa " & cadenaColumn & _
                                        " FROM " & tablaorigen & " v " & _
                                        " left join cliente c on (c.ID_CLIENTE = v.ID_CLIENTE and c.id_sucursal = v.id_clientesucursal) " & _
                                        " left join tarjetapuntos tp on (tp.id_tarjetapuntos = v.id_tarjetapuntos and tp.id_sucursal = v.id_tarjetapuntossucursal) " & _
                                        " left join tarjetapuntosmovimiento tpm on (tpm.ID_TARJETAPUNTOS = tp.ID_TARJETAPUNTOS and tpm.id_tarjetapuntossucursal = tp.id_sucursal) " & _
                                        " left join articulo a on (a.id_articulo = tpm.ID_ARTICULO) " & _
                                        " inner join tipoventa tv on (tv.id_tipoventa=v.id_tipoventa) " & _
                                        " inner join sucursal s on (v.id_sucursal = s.ID_SUCURSAL) " & _
                                        " where v.id_venta='" & MySqlHelper.EscapeString(folio) & "' and if(tpm.id_venta is null,v.id_venta,tpm.id_venta) = v.id_venta /*and v.status=1*/ " & _
                                        " and v.id_sucursal = '" & MySqlHelper.EscapeString(Sucursal) & "' and v.id_sucursalenvia='" & IDSucursal & "' AND date(v.fechaalta) = curdate();")
                If reader.HasRows Then
                    While reader.Read
                        ' Scalar fields are overwritten on every row, so the last row's values are
                        ' the ones kept.
                        If Not reader.GetValue(0) Is DBNull.Value Then
                            id_venta = reader.GetValue(0)
                        Else
                            id_venta = ""
                        End If

                        ' A non-empty cadenaColumn means pending tables were read, so the date
                        ' comes from fechaentrega at index 32. Otherwise it comes from fechaalta.
                        If Not cadenaColumn = "" Then
                            If Not reader.GetValue(32) Is DBNull.Value Then
                                fechaVenta = reader.GetValue(32)
                            End If
                        Else
                            If Not reader.GetValue(1) Is DBNull.Value Then
                                fechaVenta = reader.GetValue(1)
                            End If
                        End If
                        totalVenta = reader.GetValue(3)
                        efectivo = reader.GetValue(4)
                        ' A discount row is added only when the movement has an article and a
                        ' redeemed-points value. Its importe is negative: quantity 1 at cost 50
                        ' gives -50. It is labelled "puntos" and carries the card number in column
                        ' 2.
                        If Not reader.GetValue(5) Is DBNull.Value And Not reader.GetValue(10) Is DBNull.Value Then
                            descuentoPunto = "DESCUENTO DE PUNTOS " & reader.GetValue(5)
                            Me.VentaTable.Rows.Add(Nothing, Nothing, reader.GetValue(7), descuentoPunto, -(reader.GetValue(8) * reader.GetValue(14)), reader.GetValue(14), "puntos", reader.GetValue(15), Nothing, reader.GetValue(8), reader.GetValue(10), _
                                                       0, Nothing, Nothing, Nothing, Nothing)
                        End If
                        ' Column 6 is a MySQL CONCAT, which yields NULL when any part is NULL. A
                        ' customer whose name or surname is missing, or a sale with no customer,
                        ' therefore falls back to the stored alias in column 13.
                        If Not reader.GetValue(6) Is DBNull.Value Then
                            If Not reader.GetValue(20) Is DBNull.Value Then
                                nombreCliente = reader.GetValue(20)
                            Else
                                nombreCliente = ""
                            End If
                            If Not reader.GetValue(21) Is DBNull.Value Then
                                apellido = reader.GetValue(21)
                            Else
                                apellido = ""
                            End If
                            nombreCompleto = nombreCliente + " " + apellido
                        Else
                            If Not reader.GetValue(13) Is DBNull.Value Then
                                nombreCompleto = reader.GetValue(13)
                            Else
                                nombreCompleto = ""
                            End If
                        End If

                        If Not reader.GetValue(7) Is DBNull.Value Then
                            sNUMTARJETA = reader.GetValue(7)
                        Else
                            sNUMTARJETA = ""
                        End If
                        If Not reader.GetValue(9) Is DBNull.Value Then
                            puntosGen = puntosGen + reader.GetValue(9)
                        End If
                        If Not reader.GetValue(10) Is DBNull.Value Then
                            puntosGas = puntosGas + reader.GetValue(10)
                        End If
                        ' These columns are read without DBNull checks. tipoventa comes from an
                        ' inner join, and the other values are taken as stored on the sale row.
                        tipoVenta = reader.GetValue(11)
                        id_tipoVenta = reader.GetValue(27)
                        todopagado = reader.GetValue(16)
                        pasoporel = reader.GetValue(30)
                        id_tipopagoventa = reader.GetValue(31)
                        If Not reader.GetValue(17) Is DBNull.Value Then
                            id_cliente = reader.GetValue(17)
                        Else
                            id_cliente = ""
                        End If
                        If Not reader.GetValue(28) Is DBNull.Value Then
                            id_clientesucursal = reader.GetValue(28)
                        Else
                            id_clientesucursal = ""
                        End If
                        If Not reader.GetValue(29) Is DBNull.Value Then
                            observacionVenta = reader.GetValue(29)
                        Else
                            observacionVenta = ""
                        End If
                    End While
                    ' After the loop, id_venta is set to the requested folio regardless of what
                    ' the rows held.
                    id_venta = folio
                    ' Convert.ToInt32 on a Decimal rounds to the nearest integer, with halves
                    ' going to the even value, so 12.5 becomes 12.
                    pGenerados = Convert.ToInt32(puntosGen)
                    pGastados = Convert.ToInt32(puntosGas)
                    ' This is set only when the header query returns rows. The method does not
                    ' assign it otherwise.
                    existeVenta = True
                End If
                reader.Close()
                cnx.Desconecta()
                ' The grid is bound only after all parent, child and discount rows are in the
                ' table.
                grid.DataSource = Me.VentaTable
                colorearGrid("cantidad", grid)
            End If
        Catch ex As Exception
            ' Any failure is logged and swallowed. The tables may be left partly filled, and the
            ' caller gets no signal.
            cnx.Log(ex.Message, formulario, "ClassVenta - BuscarVentaPendienteConsulta()")
        End Try

    End Sub
    ''' <summary>
    ''' Returns True when today's branch has an active cash box that has no cut (corte=0). In that
    ''' case its id and branch are stored in the globals IDCaja and IDCajaSuc. If the first
    ''' existence check fails, the globals are not touched. Any error logs and returns False.
    ''' </summary>
    Public Function inicioCaja(ByVal form As String) As Boolean
        Dim caja As Boolean = False
        Dim reader As MySqlDataReader
        Try
            If Not cnx.devolverRegistro(form, "SELECT id_caja FROM caja WHERE id_sucursal='" & ModuloVariablesGlobales.IDSucursal & "' AND status=1 AND date(fechaalta)=curdate() AND corte=0 limit 1;") Then
                caja = False
            Else
                ' Same filters as the check above. LIMIT 1 means the loop assigns at most once.
                reader = cnx.consulta("select id_caja, id_sucursal from caja where date(fechaalta)=curdate() and id_sucursal='" & IDSucursal & "' and status=1 AND corte=0 limit 1;")
                If reader.HasRows Then
                    While reader.Read
                        ModuloVariablesGlobales.IDCaja = reader.GetValue(0)
                        ModuloVariablesGlobales.IDCajaSuc = reader.GetValue(1)
                        caja = True
                    End While
                Else
                    ' Globals are reset to 0 when the box disappears between the check and this
                    ' read.
                    ModuloVariablesGlobales.IDCaja = 0
                    ModuloVariablesGlobales.IDCajaSuc = 0
                    caja = False
                End If
                reader.Close()
                cnx.Desconecta()
            End If
            Return caja
        Catch myerror As MySqlException
            cnx.Log(myerror.Message, form, "inicioCaja")
            Return False
        Catch exp As Exception
            cnx.Log(exp.Message, form, "inicioCaja")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True when today's active cash box for the branch is already cut (corte=1), and False
    ''' on no match or any error. No return type is declared, so the Boolean is returned as Object.
    ''' </summary>
    Public Function cajaTieneCorte(form As String)
        Dim caja As Boolean = False
        Dim myerror As MySqlException
        Dim exp As Exception
        Try

            If Not cnx.devolverRegistro(form, "SELECT id_caja FROM caja WHERE id_sucursal='" & ModuloVariablesGlobales.IDSucursal & "' AND status=1 AND date(fechaalta)=date(now()) AND corte=1 LIMIT 1;") Then
                caja = False
            Else
                caja = True
            End If
        Catch ex As MySqlException
            caja = False
            cnx.Log(ex.Message, form, "cajaTieneCorte")
        Catch ex As Exception
            caja = False
            cnx.Log(ex.Message, form, "cajaTieneCorte")
        End Try
        Return caja
    End Function

    'FUncion bandera
    Function fnRepartidoresSinSalida(ByVal form As String, ByVal id_repartidor As Integer, ByVal id_repartidorsucursal As Integer) As Boolean
        ' Returns True when the given courier, identified by user and user branch, has an active
        ' attendance record today with no departure time. Unlike the functions above, any error
        ' also returns True.
        Dim caja As Boolean = False
        Dim myerror As MySqlException
        Dim exp As Exception
        Try
            If Not cnx.devolverRegistro(form, "SELECT id_asistencias_repartidores FROM asistencias_repartidores WHERE ID_SUCURSAL = " & IDSucursal & " AND DATE(FECHAALTA) = CURDATE() AND STATUS = 1 AND ID_USUARIO = " & id_repartidor & " AND ID_USUARIOSUCURSAL = " & id_repartidorsucursal & " AND hora_salida IS NULL;") Then
                caja = False
            Else
                caja = True
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, form, "cajaTieneCorte")
            caja = True
        Catch ex As Exception
            cnx.Log(ex.Message, form, "cajaTieneCorte")
            caja = True
        End Try
        Return caja
    End Function

    ''' <summary>
    ''' Compares an amount against two balances for today's current turn: cash payments on
    ''' not-fully-paid sales of tipoVenta, minus withdrawals. It returns False when either balance
    ''' is greater than cantidad, and True otherwise. Any error returns False.
    ''' </summary>
    Public Function VerificarRetirosPendientes(form As String, cantidad As Decimal, tipoVenta As String) As Boolean
        Dim bndRetiros As Boolean = False
        Dim saldoPesos As Decimal = 0
        Dim saldoVales As Decimal = 0
        Try
            ' The cash balance counts only cash payments (id_tipopagoventa=1) on sales with
            ' NOTEBAJES=0. It subtracts cash movements of types 1 and 5 for the same sale type and
            ' turn. The outer IFNULL and the inner IF turn an empty sum into 0, so payments 1200
            ' with withdrawals 700 give 500.
            saldoPesos = Convert.ToDecimal(cnx.DevolverCAMPO("FormVentaNew", "select  (ifnull(sum(vdp.importereal),0) - " & _
                                                             "(SELECT if(sum(cm.cantidad) is null,0,sum(cm.cantidad)) as saldoretiros " & _
                                                             "FROM caja c " & _
                                                             " inner join cajamovimiento cm on (c.id_caja = cm.id_caja AND c.id_sucursal = cm.id_cajasucursal ) " & _
                                                             " WHERE c.id_sucursal='" & IDSucursal & "' AND c.status=1 AND date(c.fechaalta)=curdate() AND " & _
                                                             " cm.id_tipoventa='" & tipoVenta & "' and cm.id_tipomovimientocaja in (1,5) and cm.status=1 and cm.id_cajaturno='" & ID_TURNO & "' and cm.id_cajaturnosucursal='" & ID_TURNOSUCURSAL & "')) as saldoReal " & _
                                                            " from venta v " & _
                                                            " inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) " & _
                                                            " where v.id_sucursal='" & IDSucursal & "' " & _
                                                            " and v.status=1 and date(v.fechaalta)=curdate() " & _
                                                            "  and v.id_tipoventa='" & tipoVenta & "' and v.todopagado=0 AND " & _
                                                            " vdp.id_tipopagoventa=1 and vdp.status=1 AND v.NOTEBAJES = 0 and v.id_cajaturno='" & ID_TURNO & "' and v.id_cajaturnosucursal='" & ID_TURNOSUCURSAL & "';"))
            ' This balance differs in two ways. It takes sales with NOTEBAJES=1, and it subtracts
            ' movements recorded under id_tipoventa '8' instead of tipoVenta.
            saldoVales = Convert.ToDecimal(cnx.DevolverCAMPO("FormVentaNew", "select  (ifnull(sum(vdp.importereal),0) - " & _
                                                             "(SELECT if(sum(cm.cantidad) is null,0,sum(cm.cantidad)) as saldoretiros " & _
                                                             "FROM caja c " & _
                                                             " inner join cajamovimiento cm on (c.id_caja = cm.id_caja AND c.id_sucursal = cm.id_cajasucursal ) " & _
                                                             " WHERE c.id_sucursal='" & IDSucursal & "' AND c.status=1 AND date(c.fechaalta)=curdate() AND " & _
                                                             " cm.id_tipoventa='8' and cm.id_tipomovimientocaja in (1,5) and cm.status=1 and cm.id_cajaturno='" & ID_TURNO & "' and cm.id_cajaturnosucursal='" & ID_TURNOSUCURSAL & "')) as saldoReal " & _
                                                            " from venta v " & _
                                                            " inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) " & _
                                                            " where v.id_sucursal='" & IDSucursal & "' " & _
                                                            " and v.status=1 and date(v.fechaalta)=curdate() " & _
                                                            "  and v.id_tipoventa='" & tipoVenta & "' and v.todopagado=0 AND " & _
                                                            " vdp.id_tipopagoventa=1 and vdp.status=1 AND v.NOTEBAJES = 1 and v.id_cajaturno='" & ID_TURNO & "' and v.id_cajaturnosucursal='" & ID_TURNOSUCURSAL & "';"))
            ' The comparison is strict, so a balance equal to cantidad still yields True. For
            ' example, with cantidad 500, a cash balance of 800 gives False, while balances of 300
            ' and 500 give True.
            If saldoPesos > cantidad Or saldoVales > cantidad Then
                bndRetiros = False
            Else
                bndRetiros = True
            End If
        Catch ex As MySqlException
            bndRetiros = False
            cnx.Log(ex.Message, form, "VerificarRetiroDePuntero")
        Catch ex As Exception
            bndRetiros = False
            cnx.Log(ex.Message, form, "VerificarRetiroDePuntero")
        End Try
        Return bndRetiros
    End Function

End Class
