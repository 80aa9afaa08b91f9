' Records a sale as pending in the temporary sale tables, and returns its id as a string, or an
' empty string if anything throws. A header row goes in first, then each row of the given grid
' becomes either a sale line or a sub-line of the line just above it, then each row of
' FormPagoVenta.gridPagos becomes a payment row. A final update marks the header as complete, and
' a ticket is printed when everything is paid. The method relies on class state it does not
' receive as arguments, such as cnx, observacionVenta, IDUsuario, IDCaja and pasoporel.
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography
Imports System.Data.SqlClient

Partial Public Class ClassVenta

    'Funciones para modulo de ventas

    Public Function VentasPendientes(ByVal idTipoPago As Integer, ByVal idTarjeta As String, ByVal numTarjeta As String, ByVal idTarjetaSuc As String, ByVal idCliente As String, ByVal idClienteSuc As String, ByVal nombreCliente As String, ByVal totalVenta As String, ByVal efectivo As String, ByVal saldo As String, ByVal pGenerados As Integer, ByVal pGastados As Integer, ByVal tipoVenta As Integer, numCortesia As String, ByRef grid As DataGridView, ByVal Form As String, ByVal fechaHoraPedido As String, ByVal idSucursal As Integer, ByVal todoPagado As Integer, ByVal operacion As String, Optional ByVal iPedido_Mas_Tarde As Integer = 0) As String
        ' Holds the id that the header insert returns. It is returned to the caller, and it is
        ' reset to "" in both catch blocks so callers can test for failure.
        Dim id_venta As String = ""
        Dim exitoDetalleSub As Integer
        Dim duplicidadPromos As String
        Dim duplicidadArticulosPromo As String
        Dim Cliente As String
        Dim cadenaCliente As String
        Dim cadenaTarjeta As String
        Dim cadenaObservacion As String
        ' Carries the id of the most recently inserted sale line across loop iterations, so that a
        ' later sub-line row attaches to it. It starts at 0, so a sub-line row that comes before
        ' any line row is linked to 0.
        Dim id_ventadetalle As Integer
        Dim id_cambio As Integer
        Dim sqlFechaHora As String = ""
        Try
            ' ALIAS_CLIENTE is always written. The client and client-branch ids are added only
            ' when idCliente is non-blank, and both are trimmed first.
            If Trim(idCliente) <> "" Then
                Cliente = " ALIAS_CLIENTE = '" & textoSql(nombreCliente) & "', "
                cadenaCliente = " ID_CLIENTE =  '" & textoSql(Trim(idCliente)) & "', ID_CLIENTESUCURSAL='" & textoSql(Trim(idClienteSuc)) & "', "
            Else
                Cliente = " ALIAS_CLIENTE = '" & textoSql(nombreCliente) & "', "
                cadenaCliente = ""
            End If

            If Trim(idTarjeta) <> "" And Trim(numTarjeta) <> "" Then
                cadenaTarjeta = ""
            Else
                cadenaTarjeta = ""
            End If
            ' The note is observacionVenta from the class, with the courtesy number appended after
            ' a space when one is given. The result is passed through
            ' funciones.quitarEspaciosDobles before escaping.
            If Trim(numCortesia).Length > 0 Then
                cadenaObservacion = "OBSERVACION ='" & textoSql(funciones.quitarEspaciosDobles(observacionVenta & " " & numCortesia)) & "', "
            Else
                cadenaObservacion = "OBSERVACION ='" & textoSql(funciones.quitarEspaciosDobles(observacionVenta)) & "', "
            End If
            ' The idTipoPago argument is overwritten here: 3 when a delivery date and time string
            ' is given and stored as-is, otherwise 0 with the current server time. The final
            ' update later sets this column to 0 in every case.
            If Trim(fechaHoraPedido).Length > 0 Then
                sqlFechaHora = " FECHAENTREGA='" & textoSql(fechaHoraPedido) & "' "
                idTipoPago = 3
            Else
                sqlFechaHora = " FECHAENTREGA=now() "
                idTipoPago = 0
            End If
            ' Totals are written with two decimals, so 1234.5 becomes 1234.50. SALDOPUNTOS is
            ' saldo plus the points earned, so "120" and 15 store 135. A non-numeric total, cash
            ' or balance throws before anything is inserted. The insert's result becomes the sale
            ' id that every detail and payment row points to.
            id_venta = cnx.manipuladorDatos("INSERT into ventatmp SET  " & _
                                            "FECHAALTA = now(), " & _
                                            " ID_TIPOVENTA = '" & tipoVenta & "', " & _
                                            " ID_TIPOPAGOVENTA = '" & idTipoPago & "', " & _
                                            cadenaCliente & _
                                            " ID_SUCURSAL = '" & ModuloVariablesGlobales.IDSucursal & "' , " & _
                                            cadenaTarjeta & _
                                            " PAGOTOTAL = '" & Format(CDec(totalVenta), "###0.00") & "', " & _
                                            " STATUS = 0, " & _
                                            " EFECTIVO = '" & Format(CDec(efectivo), "###0.00") & "', " & _
                                            " DESCUENTOPUNTOS = '" & pGastados & "', " & _
                                            Cliente & _
                                            " ID_USUARIO = '" & IDUsuario & "', " & _
                                            " ID_USUARIOSUCURSAL = '" & IDUsuarioSuc & "', " & _
                                            " SALDOPUNTOS = '" & CDbl(saldo) + pGenerados & "', " & _
                                            cadenaObservacion & _
                                            " ID_CAJA='" & IDCaja & "', " & _
                                            " ID_CAJASUCURSAL='" & IDCajaSuc & "', " & _
                                            " TODOPAGADO='" & todoPagado & "', " & _
                                            " ID_SUCURSALENVIA='" & idSucursal & "', " & _
                                            " PASOPOREL='" & pasoporel & "', " & _
                                            sqlFechaHora & ", PEDIDO_MAS_TARDE=" & iPedido_Mas_Tarde & "; ", True)

            ' Each grid row is classified by its first two cells. A non-empty cell 0 (quantity)
            ' makes a sale line. An empty cell 0 with a positive cell 1 makes a sub-line. Any
            ' other row is skipped.
            For i = 0 To grid.Rows.Count - 1
                If grid.Rows(i).Cells(0).Value.ToString <> "" Then
                    ' A value in cell 12 marks the line as part of a promotion. Its promotion id
                    ' and the promoted article from cell 7 are then stored, and otherwise both
                    ' fragments stay empty.
                    If grid.Rows(i).Cells(12).Value.ToString <> "" Then
                        duplicidadPromos = "ID_PROMOCION='" & textoSql(grid.Rows(i).Cells(12).Value) & "', "
                        duplicidadArticulosPromo = "ID_ARTICULOPROMO='" & textoSql(grid.Rows(i).Cells(7).Value) & "', "
                    Else
                        duplicidadPromos = ""
                        duplicidadArticulosPromo = ""
                    End If
                    ' The returned id is kept so that the sub-line rows directly below this row
                    ' can reference it. Row order in the grid therefore decides which line each
                    ' sub-line belongs to.
                    id_ventadetalle = cnx.manipuladorDatos(" INSERT into ventatmpdetalle SET  " &
                                                                   "ID_VENTA = '" & id_venta & "', " &
                                                                   " ID_VENTASUCURSAL='" & ModuloVariablesGlobales.IDSucursal & "', " &
                                                                   " ID_ARTICULO = '" & textoSql(grid.Rows(i).Cells(2).Value.ToString) & "', " &
                                                                   " CANTIDAD = '" & textoSql(grid.Rows(i).Cells(0).Value) & "', " &
                                                                   " COSTO = '" & textoSql(grid.Rows(i).Cells(5).Value) & "', " &
                                                                   " ID_SUCURSAL = '" & ModuloVariablesGlobales.IDSucursal & "', " &
                                                                   " OBSERVACION='" & textoSql(grid.Rows(i).Cells(13).Value) & "', " &
                                                                   " STATUS = 1, " & duplicidadPromos & duplicidadArticulosPromo & " FECHAALTA = now(); ", True)
                Else
                    If grid.Rows(i).Cells(0).Value.ToString = "" And grid.Rows(i).Cells(1).Value.ToString <> "" Then
                        If grid.Rows(i).Cells(1).Value > 0 Then
                            ' An empty id_cambio cell stores CAMBIO as 0. Otherwise the cell text
                            ' is converted to an Integer, which throws for non-numeric text and
                            ' lands in the catch.
                            If grid.Rows(i).Cells("id_cambio").Value.ToString <> "" Then
                                id_cambio = grid.Rows(i).Cells("id_cambio").Value.ToString
                            Else
                                id_cambio = 0
                            End If
                            ' Cell 1 supplies the sub-line quantity. The sub-line is tied to
                            ' id_ventadetalle, the last line inserted above it.
                            exitoDetalleSub = cnx.manipuladorDatos(" INSERT into ventatmpdetallesub SET  " &
                                                                           "ID_VENTADETALLE = '" & id_ventadetalle & "', " &
                                                                           " ID_VENTADETALLESUCURSAL = '" & ModuloVariablesGlobales.IDSucursal & "', " &
                                                                           " ID_ARTICULO = '" & textoSql(grid.Rows(i).Cells(2).Value.ToString) & "', " &
                                                                           " CANTIDAD = '" & textoSql(grid.Rows(i).Cells(1).Value) & "', " &
                                                                           " COSTO = '" & textoSql(grid.Rows(i).Cells(5).Value) & "', " &
                                                                           " ID_SUCURSAL = '" & ModuloVariablesGlobales.IDSucursal & "', " &
                                                                           " STATUS = 1, " &
                                                                           " CAMBIO = '" & id_cambio & "', " &
                                                                           " FECHAALTA = now(); ", True)
                        End If
                    End If

                End If
            Next

            ' Payment rows are written only when the header id compares as positive. Every row of
            ' the payment form's grid becomes one ventatmpdetallepago row.
            If id_venta > 0 Then
                For i = 0 To FormPagoVenta.gridPagos.Rows.Count - 1
                    ' For payment type 2, IMPORTE and IMPORTEREAL are converted to Decimal and
                    ' written back into the form's grid cells before they are inserted. A
                    ' non-numeric value there throws.
                    If FormPagoVenta.gridPagos.Rows(i).Cells("ID_TIPOPAGOVENTA").Value = 2 Then
                        FormPagoVenta.gridPagos.Rows(i).Cells("IMPORTE").Value = Convert.ToDecimal(FormPagoVenta.gridPagos.Rows(i).Cells("IMPORTE").Value)
                        FormPagoVenta.gridPagos.Rows(i).Cells("IMPORTEREAL").Value = Convert.ToDecimal(FormPagoVenta.gridPagos.Rows(i).Cells("IMPORTEREAL").Value)
                    End If
                    cnx.manipuladorDatos("insert into ventatmpdetallepago set id_ventatmp='" & id_venta & "'," &
                                  "id_sucursal='" & ModuloVariablesGlobales.IDSucursal & "', " &
                                  "id_ventatmpsucursal='" & ModuloVariablesGlobales.IDSucursal & "', " &
                                  "id_tipopagoventa='" & textoSql(FormPagoVenta.gridPagos.Rows(i).Cells("ID_TIPOPAGOVENTA").Value) & "', " &
                                  "detalle='" & textoSql(FormPagoVenta.gridPagos.Rows(i).Cells("FORMADEPAGO").Value) & "', " &
                                  "importe='" & textoSql(FormPagoVenta.gridPagos.Rows(i).Cells("IMPORTE").Value) & "', " &
                                  "importereal='" & textoSql(FormPagoVenta.gridPagos.Rows(i).Cells("IMPORTEREAL").Value) & "', " &
                                  "status=1, fechaalta=now();", False)
                Next
            End If

            ' The header is inserted with STATUS 0 and switched to 1 only after its lines and
            ' payments are written. This update runs even when the payment loop was skipped.
            cnx.manipuladorDatos("UPDATE VENTATMP SET STATUS=1,ID_TIPOPAGOVENTA=0, id_sucursalactualiza='" & ModuloVariablesGlobales.IDSucursal & "'  WHERE ID_VENTA='" & id_venta & "' AND ID_SUCURSAL='" & ModuloVariablesGlobales.IDSucursal & "'  ;", False)

            ' Printing uses the idSucursal argument, not the global branch id used for the
            ' inserts, and it needs id_venta to convert to an Integer.
            If todoPagado = 1 Then
                ImprimirTicketVentaTodoPagado(CInt(id_venta), idSucursal)

            End If

        Catch myex As MySqlException
            ' The message is logged with the calling form's name and this method's name. Because
            ' the id is cleared here, the caller gets "" rather than an exception.
            cnx.Log(myex.Message, Form, "VentasPendientes()")
            id_venta = ""
        Catch ex As Exception
            cnx.Log(ex.Message, Form, "VentasPendientes()")
            id_venta = ""
        End Try
        Return id_venta
    End Function

    ''' <summary>
    ''' Turns any value into text and escapes it so it can sit inside the single-quoted SQL literals
    ''' built above. Convert.ToString turns Nothing and DBNull into an empty string.
    ''' </summary>
    Private Shared Function textoSql(ByVal valor As Object) As String
        Return MySqlHelper.EscapeString(Convert.ToString(valor))
    End Function

    ''' <summary>
    ''' Parses the text with the current culture and returns only the 24-hour time, so a 3:05 PM
    ''' value gives "15:05". Unparseable text throws FormatException, and Nothing gives "00:00".
    ''' </summary>
    Public Function soloHora(ByVal fecha As String) As String
        Return String.Format("{0:HH:mm}", Convert.ToDateTime(fecha))
    End Function

End Class
