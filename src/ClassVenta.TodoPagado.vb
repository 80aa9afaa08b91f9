Imports System.Data.SqlTypes
Imports MySql.Data.MySqlClient
Imports System.Data
Partial Public Class ClassVenta
    '***************************************************************************************************************'

    '''''''''' ELIMINAR VENTA PENDIENTE '''''''''''''
    Public Sub ActualizarVentaPendiente(Optional ByVal tabla As String = "", Optional ByVal id_tabla As String = "", Optional ByVal id_tablasuc As String = "", Optional ByVal detalle As String = "")
        ' Holds an optional extra SET fragment; it stays empty unless table data is supplied, so
        ' the UPDATE then only touches status, timestamps and user fields.
        Dim comparar As String = ""
        Try
            ' The sale id comes from the class's id_venta member, not from a parameter; when it is
            ' blank, nothing is sent to the database.
            If Trim(id_venta) <> "" Then
                ' If either tabla or id_tabla is non-blank, all four table columns are
                ' overwritten, so id_tablasuc and detalle become '' when omitted.
                If Trim(tabla) <> "" Or Trim(id_tabla) <> "" Then
                    ' Worked example: tabla "mesa", id_tabla "3", others omitted gives ",
                    ' vt.tabla='mesa', vt.id_tabla='3', vt.id_tablasucursal='', vt.detalle='' ".
                    ' If(x, "") turns Nothing into an empty string before escaping.
                    comparar = ", vt.tabla='" & MySqlHelper.EscapeString(If(tabla, "")) & "', vt.id_tabla='" & MySqlHelper.EscapeString(If(id_tabla, "")) & "', vt.id_tablasucursal='" & MySqlHelper.EscapeString(If(id_tablasuc, "")) & "', vt.detalle='" & MySqlHelper.EscapeString(If(detalle, "")) & "' "
                End If
                If todopagado = 0 Then
                    ' The WHERE clause matches the sale id, its branch in id_ventasucursal and
                    ' id_sucursalenvia equal to the current branch, so only rows sent from this
                    ' branch are changed.
                    cnx.manipuladorDatos(" UPDATE ventatmp vt " & _
                                                      " SET vt.status=0, vt.actualizacion=now(), vt.recibido=1, vt.cobrado=1, " & _
                                                      " vt.ID_SUCURSALACTUALIZA='" & IDSucursal & "', " & _
                                                      " VT.ID_USUARIO='" & IDUsuario & "', " & _
                                                      " VT.ID_USUARIOSUCURSAL='" & IDUsuarioSuc & "' " & _
                                                      comparar & _
                                                      " WHERE vt.id_venta='" & MySqlHelper.EscapeString(id_venta) & "' AND vt.id_sucursal='" & MySqlHelper.EscapeString(If(id_ventasucursal, "")) & "' " & _
                                                      " and vt.id_sucursalenvia='" & IDSucursal & "';")
                Else
                    cnx.manipuladorDatos(" UPDATE ventatmp vt " & _
                                      " SET vt.status=0, vt.actualizacion=now(), vt.recibido=1, vt.cobrado=1, " & _
                                      " vt.ID_SUCURSALACTUALIZA='" & IDSucursal & "', " & _
                                      " VT.ID_USUARIO='" & IDUsuario & "', " & _
                                      " VT.ID_USUARIOSUCURSAL='" & IDUsuarioSuc & "' " & _
                                      comparar & _
                                      " WHERE vt.id_venta='" & MySqlHelper.EscapeString(id_venta) & "' AND vt.id_sucursal='" & MySqlHelper.EscapeString(If(id_ventasucursal, "")) & "' " & _
                                      " and vt.id_sucursalenvia='" & IDSucursal & "';")
                End If

            End If
        Catch ex As Exception
            ' A failed UPDATE is only logged; the caller continues as if it succeeded.
            cnx.Log(ex.Message, "ClassVenta", "ActualizarVentaPendiente()")
        End Try
    End Sub
    ''' <summary>
    ''' Same optional table fragment as ActualizarVentaPendiente, but the UPDATE does not set
    ''' cobrado and is limited to rows where COBRADO=0.
    ''' </summary>
    Public Sub EliminarVentaPendiente(Optional ByVal tabla As String = "", Optional ByVal id_tabla As String = "", Optional ByVal id_tablasuc As String = "", Optional ByVal detalle As String = "")
        Dim comparar As String = ""
        Try
            ' As above, a blank id_venta member skips the statement entirely.
            If Trim(id_venta) <> "" Then
                If Trim(tabla) <> "" Or Trim(id_tabla) <> "" Then
                    comparar = ", vt.tabla='" & MySqlHelper.EscapeString(If(tabla, "")) & "', vt.id_tabla='" & MySqlHelper.EscapeString(If(id_tabla, "")) & "', vt.id_tablasucursal='" & MySqlHelper.EscapeString(If(id_tablasuc, "")) & "', vt.detalle='" & MySqlHelper.EscapeString(If(detalle, "")) & "' "
                End If
                ' Because of the COBRADO=0 filter, a sale that is already charged matches no row
                ' and is left as it is.
                cnx.manipuladorDatos(" UPDATE ventatmp vt " & _
                                                  " SET vt.status=0, vt.actualizacion=now(), vt.recibido=1, " & _
                                                  " vt.ID_SUCURSALACTUALIZA='" & IDSucursal & "', " & _
                                                  " VT.ID_USUARIO='" & IDUsuario & "', " & _
                                                  " VT.ID_USUARIOSUCURSAL='" & IDUsuarioSuc & "' " & _
                                                  comparar & _
                                                  " WHERE vt.id_venta='" & MySqlHelper.EscapeString(id_venta) & "' AND vt.id_sucursal='" & MySqlHelper.EscapeString(If(id_ventasucursal, "")) & "' " & _
                                                  " and vt.id_sucursalenvia='" & IDSucursal & "' AND vt.COBRADO=0;")

            End If
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassVenta", "EliminarVentaPendiente()")
        End Try
    End Sub

    'LLENA EL DATASET DEL TICKET
    Public Sub detallesSubdetallesTodoPagado(ByVal ID_venta As String)
        ' A single reader variable is reused for the detail query and then for each per-detail
        ' subdetail query.
        Dim rr As MySqlDataReader
        ' Collects SQL strings in display order; they run only at the end, when each one is
        ' appended into the ticket's "ventadetalle" table.
        Dim listaS As New ArrayList
        Dim Sql As String = ""
        ' Current detail id; after the loop it still holds the last detail's id, or 0 if there
        ' were no details.
        Dim id_VD As Integer
        Try
            listaS.Clear()
            'Checar si existe la columna de la tabla local de detalles
            If VentaTableDetalles.Columns.Contains("id_ventadetalle") = False Then
                'Se define las columnas que debe de tener la tabla local de los detalles
                With VentaTableDetalles
                    ' The columns are defined only on the first call, while the table has no
                    ' id_ventadetalle column. The seven columns match, in order, the seven values
                    ' read from each reader row below.
                    .Columns.Add("id_ventadetalle", Type.GetType("System.Int32"))
                    .Columns.Add("cantidad", Type.GetType("System.Int32"))
                    .Columns.Add("articulo", Type.GetType("System.String"))
                    .Columns.Add("costo", Type.GetType("System.Decimal"))
                    ' id_articulo, id_promocion and especial are always filled with 0 by the first
                    ' query.
                    .Columns.Add("id_articulo", Type.GetType("System.Int32"))
                    .Columns.Add("id_promocion", Type.GetType("System.Int32"))
                    .Columns.Add("especial", Type.GetType("System.Int32"))
                End With
            End If

            'Vacía la tabla local de detalles
            Me.VentaTableDetalles.Clear()
            'aqui se llena para pasar a detallesub en un limbo invisible
            rr = cnx.consulta(" select vd.id_ventadetalle, vd.cantidad, " & _
                              " case   when vd.id_promocion is null or vd.id_promocion = 0 then concat(IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE),' ',if(vd.observacion is null,'',vd.observacion))  else concat((select nombre from promocion where id_promocion=vd.id_promocion and status=1),' ',if(vd.observacion is null,'',vd.observacion))  end as articulo," & _
                              " (vd.cantidad*vd.costo) as costo, 0 as id_articulo, 0 as id_promocion, 0 as especial" & _
                              " from ventatmpdetalle vd " & _
                              "  inner join articulo a on (a.id_articulo=vd.id_articulo) " & _
                              "  inner join ventatmp v on (v.id_venta = vd.id_venta AND v.id_sucursal = vd.id_ventasucursal) " & _
                              "WHERE v.id_venta='" & MySqlHelper.EscapeString(If(ID_venta, "")) & "' and v.id_sucursal='" & IDSucursal & "' " & _
                              " AND vd.status=1 and v.status=1;")
            ' Each active detail of an active sale in the current branch becomes one local row.
            ' articulo is the promotion name when id_promocion is set, otherwise the ticket
            ' description or name, followed by the observation. costo is the line total.
            If rr.HasRows Then
                Do While rr.Read()
                    'Agrega cada renglón de la consulta a la tabla local de los detalles de las ventas
                    Me.VentaTableDetalles.Rows.Add(rr.GetValue(0), rr.GetValue(1), rr.GetValue(2), rr.GetValue(3), rr.GetValue(4), rr.GetValue(5), rr.GetValue(6))
                Loop
            End If
            ' The reader and connection are closed before the loop, because the loop issues more
            ' queries through the same cnx.
            rr.Close()
            cnx.Desconecta()
            'Hace un ciclo para cada elemento de la tabla local de detalles
            For Each row As DataRow In VentaTableDetalles.Rows
                'declara el id de ventadetalle
                id_VD = row.Item(0)
                ' The local table only supplies the ids; the ticket rows come from the queries
                ' stored in listaS.
                Sql = ""
                ' Re-selects a single detail by id with four columns; costo is cantidad*costo, so
                ' 3 units at 25.00 appear as 75.00.
                Sql = " select vd.id_ventadetalle, vd.cantidad, " & _
                      " case   when vd.id_promocion is null or vd.id_promocion = 0 then concat(IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE),' ',if(vd.observacion is null,'',vd.observacion))  else concat((select nombre from promocion where id_promocion=vd.id_promocion and status=1),' ',if(vd.observacion is null,'',vd.observacion))  end as articulo," & _
                      " (vd.cantidad*vd.costo) as costo  " & _
                      " from ventatmpdetalle vd " & _
                      "  inner join articulo a on (a.id_articulo=vd.id_articulo) " & _
                      "  inner join ventatmp v on (v.id_venta = vd.id_venta and v.id_sucursal = vd.id_ventasucursal) " & _
                      "WHERE v.id_venta='" & MySqlHelper.EscapeString(If(ID_venta, "")) & "' and v.id_sucursal='" & IDSucursal & "'" & _
                      " AND vd.status=1  and v.status=1 and vd.id_ventadetalle='" & id_VD & "';"
                ' The detail's own query is queued before its subdetails, so in the filled table
                ' each detail row precedes its modifiers.
                listaS.Add(Sql)
                'obtiene los subdetalles cuya cantidad es diferente de 0
                rr = cnx.consulta(" select vsd.id_ventadetalle, vsd.cantidad, IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE) as articulo, vsd.costo, vsd.idventasubdetalle " & _
                                  " from ventatmpdetallesub vsd " & _
                                  " inner join ventatmpdetalle vd on (vd.id_ventadetalle = vsd.id_ventadetalle and vd.id_sucursal = vsd.id_ventadetallesucursal) " & _
                                  " inner join ventatmp v on (v.id_venta=vd.id_venta and v.id_sucursal = vd.id_ventasucursal) " & _
                                  " inner join articulo a on (a.id_articulo = vsd.id_articulo) " & _
                                  " where v.id_venta='" & MySqlHelper.EscapeString(If(ID_venta, "")) & "' AND v.id_sucursal ='" & IDSucursal & "' " & _
                                  " and vsd.id_ventadetalle='" & id_VD & "' and vsd.status=1 ANd vsd.cambio!=0 ;")
                ' Only active subdetails with cambio different from 0 produce ticket lines.
                If rr.HasRows Then
                    Do While rr.Read()
                        ' Builds one query per subdetail, keyed by idventasubdetalle taken from
                        ' column 4 of the current reader row.
                        Sql = ""
                        ' The cantidad column always comes out as 0.00. The real quantity is moved
                        ' into the text as "quantity - name", and costo is the unit cost, not
                        ' multiplied.
                        Sql = " select vsd.id_ventadetalle, if(vsd.cantidad != 0.00,0.00,0.00) as cantidad," & _
                              " concat(vsd.cantidad,' - ',IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE)) as articulo, vsd.costo, vsd.idventasubdetalle " & _
                              " from ventatmpdetallesub vsd " & _
                              " inner join ventatmpdetalle vd on (vd.id_ventadetalle = vsd.id_ventadetalle AND vd.id_sucursal = vsd.id_ventadetallesucursal) " & _
                              " inner join ventatmp v on (v.id_venta=vd.id_venta and v.id_sucursal = vd.id_ventasucursal) " & _
                              " inner join articulo a on (a.id_articulo = vsd.id_articulo) " & _
                              " where v.id_venta='" & MySqlHelper.EscapeString(If(ID_venta, "")) & "' and v.id_sucursal ='" & IDSucursal & "' " & _
                              " and vsd.id_ventadetalle='" & id_VD & "' and vsd.status=1 ANd vsd.cambio!=0 and vsd.idventasubdetalle='" & rr.GetValue(4) & "';"
                        ' One query is queued per qualifying subdetail, directly after its parent
                        ' detail's query.
                        listaS.Add(Sql)
                    Loop
                End If
                ' Closed on every pass, including when no subdetails were found, so the next
                ' detail's query can reuse cnx.
                rr.Close()
                cnx.Desconecta()
            Next
            ' A note line is added only when the sale's observacion is non-empty.
            If cnx.DevolverCAMPO("ClassVenta", "select observacion from ventatmp where id_venta='" & MySqlHelper.EscapeString(If(ID_venta, "")) & "' and id_sucursal='" & IDSucursal & "' ;") <> "" Then
                Sql = ""
                ' The note row reuses id_VD, so it carries the last detail's id, or 0 when there
                ' are none, in both id columns. It is appended after all item lines.
                Sql = " select " & id_VD & " as id_ventadetalle, 0 as cantidad, v.observacion as articulo,0 as costo, " & id_VD & " as idventasubdetalle from ventatmp v  where v.id_venta='" & MySqlHelper.EscapeString(If(ID_venta, "")) & "' AND v.status=1 and v.id_sucursal='" & IDSucursal & "';"
                listaS.Add(Sql)
            End If
            ' Fill appends each query's rows to ticket.Tables("ventadetalle") in list order.
            ' Columns that a later query adds, such as idventasubdetalle, are added to the table,
            ' so detail rows leave them null.
            For Each consultaSql As Object In listaS
                cnx.DataAdapter(consultaSql).Fill(ticket, "ventadetalle")
            Next

        Catch ex As Exception
            ' A failure part way through leaves "ventadetalle" holding only the queries that
            ' already ran.
            cnx.Log(ex.Message, "ClassVenta", "detallesSubdetallesTodoPagado()")
        End Try
    End Sub


    ''' <summary>
    ''' Builds the ticket DataSet for one active sale of the current branch from these tables:
    ''' sucursal, venta, ventadetalle, cliente and tarjetapuntos. In venta, id_venta is padded to
    ''' eight digits (42 becomes "00000042"), cambio is efectivo minus pagototal (200 - 150 = 50),
    ''' and tipoventa joins the sale type with its payment types. The same shared ticket object is
    ''' returned even after an error.
    ''' </summary>
    Public Function llenarDataSetTicketTodoPagado(ByVal ID_venta As Integer) As DataSet
        Try
            ' Reset removes all tables and rows, so rows from a previously printed sale do not
            ' carry over.
            ticket.Reset()

            ' The branch address is assembled in upper case from street, number, optional interior
            ' number, colonia, postal code, city, state and phone. The inner joins drop the row if
            ' any of these links is missing.
            cnx.DataAdapter(" select s.id_sucursal, s.nombre," & _
                            " UPPER(concat(s.calle,' #', s.numero,' ', if(s.NUMEROINT is null,'',concat(' INT. ',s.numeroint)),' ',co.NOMBRE,'  CP ',cod.cp,' ',c.ciudad, ', ', e.estado, ' TEl. ', s.telefono)) as direccion," & _
                            " s.telefono from ventatmp v " & _
                            " inner join sucursal s on (v.id_sucursal = s.id_sucursal)" & _
                            " inner join colonia co on (s.id_colonia = co.ID_COLONIA AND s.ID_COLONIASUCURSAL = co.id_sucursal)" & _
                            " inner join cp cod on (cod.id_cp = co.id_cp AND cod.id_sucursalalta = co.id_cpsucursal)" & _
                            " inner join ciudad c on (cod.id_ciudad = c.id_ciudad)" & _
                            " inner join estado e on(e.id_estado = c.id_estado)" & _
                            " where v.id_venta='" & ID_venta & "' and v.status=1 and v.id_sucursal='" & IDSucursal & "'; ").Fill(ticket, "sucursal")
            'no tiene pago sin interes
            cnx.DataAdapter(" select LPAD(v.id_venta,8,'0') as id_venta," & _
                            " DATE_FORMAT(v.FECHAALTA, '%d/%m/%Y') as FECHAALTA, DATE_FORMAT(v.FECHAALTA, '%H:%i') as hora, " & _
                            " if(v.id_cliente is null,0,v.id_cliente) as id_cliente, if(v.id_sucursal is null,0,v.id_sucursal) as id_sucursal, " & _
                            " v.pagototal as totalpago, " & _
                            " v.efectivo," & _
                            " if(v.ID_TARJETAPUNTOS is null,0,v.ID_TARJETAPUNTOS) as id_tarjetapuntos," & _
                            " (v.efectivo-v.pagototal) as cambio, " & _
                            " (select format(sum(cantidad*costo),2) from ventatmpdetalle where id_venta='" & ID_venta & "' and id_sucursal='" & IDSucursal & "'  and status=1) as subtotal, " & _
                            " concat(tv.tipo,' ',group_concat(tp.tipo)) as tipoventa " & _
                            " from ventatmp v " & _
                            " INNER JOIN tipoventa tv ON (tv.id_tipoventa=v.id_tipoventa) " & _
                            " inner join ventatmpdetallepago vdp on (vdp.id_ventatmp=v.id_venta and vdp.id_ventatmpsucursal=v.id_sucursal) " & _
                            " inner join tipopagoventa tp on (tp.id_tipopagoventa=vdp.ID_TIPOPAGOVENTA) " & _
                            " where v.id_venta='" & ID_venta & "' AND v.status=1 and v.id_sucursal='" & IDSucursal & "';").Fill(ticket, "venta")

            ' Line items are filled after the header tables and before cliente; the integer id is
            ' passed to a String parameter.
            Call detallesSubdetallesTodoPagado(ID_venta)

            ' ALIAS_CLIENTE takes priority over the client's name. The phone gains " Ext. n" when
            ' an extension exists, and the address stays empty for sales without a client. The
            ' following points query fills tarjetapuntos only when the sale has card movements,
            ' because of its inner joins.
            cnx.DataAdapter(" SELECT if(v.ALIAS_CLIENTE is null,concat(c.nombre,' ',c.apellido),v.ALIAS_CLIENTE) as nombre, " & _
                            " if (v.id_cliente is null,if(t.telefono is null,'',t.telefono), " & _
                            " concat(if(t.telefono is null,'',t.telefono),'',if(c.extension is null or c.extension = '','',concat(' Ext.',' ',c.extension))))  as telefono, " & _
                            " if (v.id_cliente is null,'', " & _
                            " (SELECT concat(if(c2.calle is null or c2.calle = '','',UPPER(c2.calle)),' ', " & _
                            " if(c2.numero is null or c2.numero = '','',c2.numero),' ', " & _
                            " if(c2.interior is null or c2.interior='','',c2.interior),' ', " & _
                            " if(co2.nombre is null or co2.nombre='','',UPPER(co2.nombre)),' ', " & _
                            " if(c2.detalles is null or c2.detalles='','',UPPER(c2.detalles))) FROM cliente c2 " & _
                            " left join colonia as co2 on (co2.id_colonia = c2.id_colonia AND co2.id_sucursal = c2.id_coloniasucursal) " & _
                            " where c2.id_cliente=v.id_cliente and c2.id_sucursal = v.id_clientesucursal))  as direccion " & _
                            " FROM ventatmp v " & _
                            " left join cliente c on (v.id_cliente=c.id_cliente and v.id_clientesucursal = c.id_sucursal) " & _
                            " LEFT JOIN telefono t on (t.id_telefono=c.id_telefono and t.id_sucursal = c.id_telefonosucursal) " & _
                            " WHERE v.id_venta ='" & ID_venta & "' and v.status=1 and v.id_sucursal='" & IDSucursal & "';").Fill(ticket, "cliente")
            'Pasa los puntos del cliente, cuantos tenia sin sumar lo que acaba de comprar
            'ya los puntos generados si los resto
            cnx.DataAdapter(" select if(tpm.PUNTOSCANJEADOS is null,0,sum(tpm.PUNTOSCANJEADOS)) as puntosgastados, " & _
            " if(tpm.PUNTOSGENERADOS is null,0,sum(tpm.PUNTOSGENERADOS)) as puntosgenerados, " & _
            " if(tp.numero is null,'',tp.numero) as tarjetapuntos, " & _
            " if(sum(tpm.cantidad*tpm.costo) is null,0,sum(tpm.cantidad*tpm.costo)) as ahorropuntos, " & _
            " if(v.id_tarjetapuntos is null,0,v.SALDOPUNTOS)/*if(v.SALDOPUNTOS is null,0,v.SALDOPUNTOS)*/ as saldo " & _
            "from ventatmp v " & _
            " inner join tarjetapuntosmovimiento tpm on (tpm.id_venta = v.id_venta and tpm.id_ventasucursal = v.id_sucursal) " & _
            " inner join tarjetapuntos tp on (tpm.id_tarjetapuntos = tp.id_tarjetapuntos AND tpm.id_tarjetapuntossucursal = tp.id_sucursal) " & _
            " where v.id_venta='" & ID_venta & "' AND tpm.id_venta='" & ID_venta & "' AND v.status=1 and v.id_sucursal='" & IDSucursal & "';").Fill(ticket, "tarjetapuntos")

        Catch ex As Exception
            ' Any failing query stops the remaining fills; the partially filled ticket is still
            ' returned below.
            cnx.Log(ex.Message, "classVenta", "llenarDataSetTicket()")
        End Try
        ' The returned object is the class-level ticket, not a copy, so later changes to ticket
        ' affect what the report uses.
        Return ticket
    End Function


    '''''''''''''''''''''''''''''''TICKET'''''''''''''''''''''''''''''''''''''
    'Imprimir Ticket Venta
    Public Sub ImprimirTicketVentaTodoPagado(ByVal ID_venta As Integer, ByVal IDSUCURSAL As String)
        ' Crystal Reports parameter objects; valorprinter carries the header text placed in the
        ' report's first parameter.
        Dim nombrePrinter As New CrystalDecisions.Shared.ParameterField ''Conexion con los parámetros del reporte
        Dim valorprinter As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim sucursal As String
        Try
            ' The report object is chosen by tipoImpresora compared in upper case: "TERMICA",
            ' "EPSON" or any other value, which falls to infoTodoPagado.
            Select Case tipoImpresora.ToUpper()
                Case "TERMICA"
                    ''LLENAMOS EL REPORTE CON LOS PARAMETROS DESEADOS
                    ''Establecemos el nuevo valor para el parámetro Printer

                    infoTodoPagadoT.Refresh()
                    ' The branch name is looked up with the IDSUCURSAL argument, while the DataSet
                    ' queries use the class's IDSucursal, so the argument only affects this
                    ' header.
                    sucursal = cnx.DevolverCAMPO("classVenta", "SELECT nombre FROM sucursal WHERE id_sucursal='" & MySqlHelper.EscapeString(If(IDSUCURSAL, "")) & "';")
                    valorprinter.Value = "TODO PAGADO PARA " & sucursal
                    'establece los datos a imprimir llenando el dataset con los datos
                    infoTodoPagadoT.SetDataSource(llenarDataSetTicketTodoPagado(ID_venta))
                    'manda el reporte a la pantalla
                    FormReporte.CrystalReportViewer1.ReportSource = infoTodoPagadoT
                    'le pasa el valor
                    infoTodoPagadoT.SetParameterValue(0, valorprinter)
                    ''Mandamos a imprimir el reporte
                    infoTodoPagadoT.PrintToPrinter(1, False, 0, 0)
                    ' The thermal path calls PrintToPrinter twice and prints two copies; the other
                    ' two paths print one.
                    infoTodoPagadoT.PrintToPrinter(1, False, 0, 0)
                    'Eliminamos el valor de los parámetros
                    Parametros.Clear()

                    ''Limpia la vista previa del reporte
                    infoTodoPagadoT.Refresh()
                    ''Suspende el reporte de los archivos y lo detiene
                    infoTodoPagadoT.Dispose()
                    'Elimina los elementos de la tabla, para el siguiente ticket
                    ticket.Dispose()
                    ''Cerramos el reporte
                    infoTodoPagadoT.Close()
                ' Same sequence as the thermal path: refresh, look up the header, bind the
                ' DataSet, show it in the viewer, set the parameter and print.
                Case "EPSON"
                    infoTodoPagadoO.Refresh()
                    sucursal = cnx.DevolverCAMPO("classVenta", "SELECT nombre FROM sucursal WHERE id_sucursal='" & MySqlHelper.EscapeString(If(IDSUCURSAL, "")) & "';")
                    valorprinter.Value = "TODO PAGADO PARA " & sucursal
                    ' The DataSet is filled here, so the sale is queried once per print.
                    infoTodoPagadoO.SetDataSource(llenarDataSetTicketTodoPagado(ID_venta))
                    FormReporte.CrystalReportViewer1.ReportSource = infoTodoPagadoO
                    infoTodoPagadoO.SetParameterValue(0, valorprinter)
                    ' A single copy is printed before the report and ticket are released.
                    infoTodoPagadoO.PrintToPrinter(1, False, 0, 0)
                    'Eliminamos el valor de los parámetros
                    Parametros.Clear()
                    ''Limpia la vista previa del reporte
                    infoTodoPagadoO.Refresh()
                    ''Suspende el reporte de los archivos y lo detiene
                    infoTodoPagadoO.Dispose()
                    'Elimina los elementos de la tabla, para el siguiente ticket
                    ticket.Dispose()
                    ''Cerramos el reporte
                    infoTodoPagadoO.Close()
                ' The fallback report follows the same steps and prints once.
                Case Else
                    infoTodoPagado.Refresh()
                    sucursal = cnx.DevolverCAMPO("classVenta", "SELECT nombre FROM sucursal WHERE id_sucursal='" & MySqlHelper.EscapeString(If(IDSUCURSAL, "")) & "';")
                    valorprinter.Value = "TODO PAGADO PARA " & sucursal
                    ' The parameter is set after the data source is bound and before printing, as
                    ' in the other paths.
                    infoTodoPagado.SetDataSource(llenarDataSetTicketTodoPagado(ID_venta))
                    FormReporte.CrystalReportViewer1.ReportSource = infoTodoPagado
                    infoTodoPagado.SetParameterValue(0, valorprinter)
                    ' After printing, the parameters are cleared, the report is refreshed,
                    ' disposed and closed, and ticket is disposed; the next fill starts again from
                    ' ticket.Reset().
                    infoTodoPagado.PrintToPrinter(1, False, 0, 0)
                    'Eliminamos el valor de los parámetros
                    Parametros.Clear()
                    ''Limpia la vista previa del reporte
                    infoTodoPagado.Refresh()
                    ''Suspende el reporte de los archivos y lo detiene
                    infoTodoPagado.Dispose()
                    ''Elimina los elementos de la tabla, para el siguiente ticket
                    ticket.Dispose()
                    ''Cerramos el reporte
                    infoTodoPagado.Close()
            End Select
        Catch ex As Exception
            ' Errors from any branch, including printer failures, are only logged, so no ticket
            ' prints and the caller is not told.
            cnx.Log(ex.Message, "ClassVenta", "ImprimirTicketVentaTodoPagado")
        End Try
    End Sub


End Class
