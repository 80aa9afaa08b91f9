' These ClassInventario methods write inventory movements to MySQL through cnx: movement details
' and their price history, stock increases and decreases, transfer entries, cancellations,
' negative-stock records and branch orders. Almost none take data arguments. They read instance
' fields such as iID_ARTICULO, dCANTIDADTOTAL, iID_INVENTARIOMOVIMIENTO and IDSucursal, so the
' caller must fill those first. The detail insert stores the new detail ID in
' iID_DETALLESMOVIMIENTOINVENTARIO, and later price and transfer-detail inserts read it, so they
' must run after it. PrecioArticulo spreads a quantity over purchase-price lots held in memory.
' Each handler catches MySqlException and logs it instead of rethrowing.
Imports MySql.Data.MySqlClient

Partial Public Class ClassInventario
    ''' <summary>
    ''' Inserts one movement detail and then its price-history row, both taken from the current
    ''' field values. If the first insert throws, the second never runs. If the second throws, the
    ''' detail row stays.
    ''' </summary>
    Sub AltaDetallesMovInventarioCompraManual(Optional ByVal Tabla As String = "", Optional ByVal ID_Tabla As Integer = 0, Optional ByVal ProduccionConversion As Boolean = False, Optional ByVal TablaDetallePrecio As String = "")
        Try
            Dim sTabla As String = ""
            Dim sIdTabla As String = ""
            ' TABLA and ID_TABLA are only added when non-empty or non-zero. Each fragment ends in
            ' a comma, and FECHAALTA always follows, so the SET list stays valid whichever
            ' fragments are present.
            If Tabla <> "" Then
                sTabla = " TABLA= '" + MySqlHelper.EscapeString(Tabla) + "', "
            End If
            If ID_Tabla <> 0 Then
                sIdTabla = " ID_TABLA = '" & ID_Tabla & "', "
            End If

            ' The value returned with the True flag becomes the detail ID that the price-history
            ' insert below uses as ID_INVENTARIOMOVIMIENTODETALLE.
            iID_DETALLESMOVIMIENTOINVENTARIO = cnx.manipuladorDatos(" INSERT INTO inventariomovimientodetalle SET " & _
                    " ID_INVENTARIOMOVIMIENTO = '" & iID_INVENTARIOMOVIMIENTO & "'," & _
                    " ID_INVENTARIOMOVIMIENTOSUCURSAL = '" & IDSucursal & "'," &
                    " ID_ARTICULO = '" & iID_ARTICULO & "', " & _
                    " CANTIDAD = " & dCANTIDADTOTAL & ", " & _
                    " ID_SUCURSAL = '" & IDSucursal & "', " & _
                    " PRODUCCION = " & iPRODUCCION & ", " & _
                    " CONVERSION = " & iCONVERSION & ", " &
                    sTabla & _
                    sIdTabla & _
                    " FECHAALTA = " & "NOW()" & "  ;", True)
            ' The detail's branch key is the current branch, and it is set before the history
            ' insert reads it.
            iID_INVENTARIOMOVIMIENTODETALLESUCURSAL = IDSucursal

            'Guarda el precio y cantidad que se le descontó para ese detalle (historial) 
            cnx.manipuladorDatos(" INSERT INTO INVENTARIOMOVIMIENTODETALLEPRECIO SET " & _
                            " ID_INVENTARIOMOVIMIENTODETALLE = " & iID_DETALLESMOVIMIENTOINVENTARIO & "," & _
                            " ID_INVENTARIOMOVIMIENTODETALLESUCURSAL =" & iID_INVENTARIOMOVIMIENTODETALLESUCURSAL & " ," & _
                            " ID_ARTICULO = " & iID_ARTICULO & ", " & _
                            " CANTIDAD = " & dCANTIDADTOTAL & ", " & _
                            " ID_SUCURSAL = " & IDSucursal & ", " & _
                            " ID_COMPRAPRECIOARTICULO = " & iID_COMPRAPRECIOARTICULO & ", " & _
                            " PRECIOUNITARIO = " & dPRECIOUNITARIO & ", " & _
                            " FECHAALTA = " & "NOW()" & ", " & _
                            " MOVIMIENTOENTRADA = 1 " & " ;", False)

        Catch mysqlex As MySqlException
            ' Closes the connection, logs the error and shows it; the caller gets no signal that
            ' the insert failed.
            cnx.Desconecta()
            cnx.Log(mysqlex.Message, "ClassInventario", "DetallesMovimientoInventario")
            ShowMessage.ShowMsg(mysqlex.Message + " :DetallesMovimientoInventario", ShowMsgImage.Alert)
        End Try
    End Sub
    ''' <summary>
    ''' Allocates CantidadTotal across lots in BDArticuloPrecioTable, oldest ID_COMPRAPRECIOARTICULO
    ''' first. It subtracts the taken amount from column 2 of the lot row and appends (lot ID,
    ''' column 1, amount taken, column 3) to ArticuloPrecioTable. Example: lot A holds 5, lot B
    ''' holds 10, and 8 is requested. A drops to 0 and (A, 5) is added, then the call recurses with
    ''' 3, and B drops to 7 with (B, 3) added.
    ''' </summary>
    Sub PrecioArticulo(ByVal CantidadTotal As Decimal)
        Dim SobranPiezas As Decimal = 0
        ' Reset on every entry, including recursive calls, so after the outermost call returns it
        ' holds the quantity of the last lot that was read, or 0 if none remained.
        dCANTIDADNECESARIA = 0

        If CantidadTotal > 0 Then
            ' Lots already emptied in memory fail the filter, which is how the recursive call
            ' moves on to the next lot.
            Dim precios As DataRow() = BDArticuloPrecioTable.Select("CANTIDAD>0.0000", "ID_COMPRAPRECIOARTICULO")

            If precios.Length > 0 Then
                'llena un datatable
                'variables para actualizar cantidades
                iID_COMPRAPRECIOARTICULO = precios(0).Item(0)
                dCANTIDADNECESARIA = precios(0).Item(2)
                'que le queda al precio(0)
                SobranPiezas = dCANTIDADNECESARIA - CantidadTotal

                ' A lot that covers the request exactly (SobranPiezas = 0) is emptied and the
                ' recursion stops here.
                If SobranPiezas >= 0 Then
                    precios(0).Item(2) -= CantidadTotal
                    ArticuloPrecioTable.Rows.Add(iID_COMPRAPRECIOARTICULO, precios(0).Item(1), CantidadTotal, precios(0).Item(3))
                Else
                    precios(0).Item(2) -= dCANTIDADNECESARIA
                    ArticuloPrecioTable.Rows.Add(iID_COMPRAPRECIOARTICULO, precios(0).Item(1), dCANTIDADNECESARIA, precios(0).Item(3))
                    'envia el siguiente precio (si hay) 
                    SobranPiezas = CantidadTotal - dCANTIDADNECESARIA
                    ' If no lots remain, the recursive call finds nothing and the rest of the
                    ' quantity is left unallocated without any error.
                    PrecioArticulo(SobranPiezas)
                End If

            End If
        End If


    End Sub
    ''' <summary>
    ''' Returns CantidadTotal to the single purchase-price lot named by iID_COMPRAPRECIOARTICULO for
    ''' the current article and branch, undoing a consumption. Errors are logged but not shown.
    ''' </summary>
    Sub CancelarPrecioArticulo(ByVal CantidadTotal As Decimal)
        Try
            cnx.manipuladorDatos(" UPDATE compraprecioarticulo SET CANTIDAD = CANTIDAD + " & CantidadTotal & ", ACTUALIZACION=NOW() " & _
                                      " WHERE ID_ARTICULO = " & iID_ARTICULO & "  " & _
                                      " AND ID_COMPRAPRECIOARTICULO = " & iID_COMPRAPRECIOARTICULO & " " & _
                                      " AND ID_SUCURSAL=" & IDSucursal & "; ", False)
        Catch mysqlex As MySqlException
            cnx.Desconecta()
            cnx.Log(mysqlex.Message, "ClassInventario", "CancelarPrecioArticulo(ByVal " & CantidadTotal & " As Decimal)")
        End Try
    End Sub
    ''' <summary>
    ''' Writes a price-history row for the current detail ID using dCANTIDAD, without a unit price.
    ''' Call it after the detail insert has set the ID. Any exception is caught and logged.
    ''' </summary>
    Sub MovimientoPrecioInventario()
        Try
            cnx.manipuladorDatos("INSERT INTO inventariomovimientodetalleprecio SET " & _
                           " ID_INVENTARIOMOVIMIENTODETALLE = " & iID_DETALLESMOVIMIENTOINVENTARIO & "," & _
                           "  ID_ARTICULO = " & iID_ARTICULO & ", " & _
                           " CANTIDAD = " & dCANTIDAD & ", " & _
                           " ID_SUCURSAL = " & IDSucursal & ", " & _
                           " ID_COMPRAPRECIOARTICULO = " & iID_COMPRAPRECIOARTICULO & ", " & _
                           " ACTUALIZACION = NOW();", False)
        Catch mysqlex As MySqlException
            cnx.Desconecta()
            cnx.Log(mysqlex.Message, "ClassInventario", "MovimientoPrecioInventario")
        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "MovimientoPrecioInventario")
        End Try
    End Sub
    ''' <summary>
    ''' Reads the movement ID for the origin table, ID and branch, then stamps ACTUALIZACION and
    ''' DETALLES on the matching movement rows. It returns the ID read before the update, or "" on a
    ''' MySqlException. Other exceptions reach the caller.
    ''' </summary>
    Function ActualizaMovimientoInventario(ByVal Tabla As String, ByVal ID_Tabla As Integer) As String
        Dim ID_Actualizado As String = ""
        Try
            'Consigue el ID del movimiento recientemente agregado en la BD, cuidando umas serie de condiciones
            ID_Actualizado = cnx.DevolverCAMPO("ClassInventario", " SELECT ID_INVENTARIOMOVIMIENTO from INVENTARIOMOVIMIENTO " & _
                      " where  TABLA = '" & MySqlHelper.EscapeString(If(Tabla, "")) & "'  AND ID_TABLA = " & ID_Tabla & " AND ID_SUCURSAL = " & IDSucursal & "  ;")

            ' The WHERE clause matches the lookup above, so the updated row is the one whose ID is
            ' returned.
            cnx.manipuladorDatos(" UPDATE INVENTARIOMOVIMIENTO SET " & _
                        " ACTUALIZACION = NOW(), " & _
                        " DETALLES = '" & MySqlHelper.EscapeString(If(sDETALLES, "")) & "' " & _
                        " where  TABLA = '" & MySqlHelper.EscapeString(If(Tabla, "")) & "'  AND ID_TABLA = " & ID_Tabla & " AND ID_SUCURSAL = " & IDSucursal & "  ;", False)
            'Retorna el ID del movimiento creado
            Return ID_Actualizado
        Catch mysqlex As MySqlException
            cnx.Desconecta()
            cnx.Log(mysqlex.Message, "ClassInventario", "ActualizaMovimientoInventario()")
            ShowMessage.ShowMsg(mysqlex.Message + " :ActualizaMovimientoInventario", ShowMsgImage.Critical)
            'Si ocurre el error, retorna una cadena vacía
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Replaces, rather than adds to, the quantity of the detail matching origin table, origin ID,
    ''' branch and article, using dCANTIDADTOTAL.
    ''' </summary>
    Sub ActualizaDetallesMovimientoInventario(ByVal Tabla As String, ByVal ID_Tabla As Integer)
        Try
            cnx.manipuladorDatos(" UPDATE INVENTARIOMOVIMIENTODETALLE SET " & _
                  " CANTIDAD = " & dCANTIDADTOTAL & "," & _
                  " ACTUALIZACION = NOW() " & _
                  "  where  TABLA = '" & MySqlHelper.EscapeString(If(Tabla, "")) & "'  AND ID_TABLA = " & ID_Tabla & " AND ID_SUCURSAL = " & IDSucursal & "" & _
                  "  AND ID_ARTICULO = " & iID_ARTICULO & "  ;", False)
        Catch mysqlex As MySqlException
            cnx.Desconecta()
            cnx.Log(mysqlex.Message, "ClassInventario", "ActualizaMovimientoInventario()")
            ShowMessage.ShowMsg(mysqlex.Message + " :ActualizaDetallesMovimientoInventario", ShowMsgImage.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' The transfer entry reuses iID_INVENTARIOMOVIMIENTO as its own key, so the movement must
    ''' already exist. It starts with STATUS 1 and records iSUCURSAL as the receiving branch.
    ''' </summary>
    Sub AltaTraspasoEntrada()
        Try
            cnx.manipuladorDatos(" INSERT INTO TRASPASOENTRADA set ID_TRASPASOENTRADA = '" & iID_INVENTARIOMOVIMIENTO & "'," & _
                      " ID_SUCURSAL = '" & IDSucursal & "', FECHAALTA = NOW(), ID_USUARIO = '" & IDUsuario & "', STATUS = 1," & _
                      " DETALLES = '" & MySqlHelper.EscapeString(If(sDETALLES, "")) & "', ID_SUCURSALENTRADA = " & iSUCURSAL & ", " & _
                      " ACTUALIZACION = NOW() ;", False)
        Catch mysqlex As MySqlException
            cnx.Desconecta()
            cnx.Log(mysqlex.Message, "ClassInventario", "TraspasoEntrada")
            ShowMessage.ShowMsg(mysqlex.Message + " :TraspasoEntrada", ShowMsgImage.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Marks only the movement header as cancelled (STATUS 0). Details are handled by
    ''' CancelarMovimientoInventarioDetalle, and stock is not touched here.
    ''' </summary>
    Sub CancelarMovimientoInventario()
        Try
            cnx.manipuladorDatos(" UPDATE INVENTARIOMOVIMIENTO SET " & _
                " STATUS = 0, " & _
                " ACTUALIZACION = NOW() " & _
                " WHERE  ID_INVENTARIOMOVIMIENTO = " & iID_INVENTARIOMOVIMIENTO & "   and  ID_SUCURSAL = " & IDSucursal & "  ;", False)
        Catch mysqlex As MySqlException
            cnx.Desconecta()
            cnx.Log(mysqlex.Message, "ClassInventario", "CancelarMovimientoInventario")
        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "CancelarMovimientoInventario")
        End Try
    End Sub
    ''' <summary>
    ''' Cancels every detail row of the current movement in the current branch in a single update.
    ''' </summary>
    Sub CancelarMovimientoInventarioDetalle()
        Try
            cnx.manipuladorDatos(" UPDATE inventariomovimientodetalle set " & _
                 " ACTUALIZACION = NOW(), " & _
                 " STATUS = 0 " & _
                 " WHERE ID_INVENTARIOMOVIMIENTO = " & iID_INVENTARIOMOVIMIENTO & "" & _
                 "  AND  ID_SUCURSAL = " & IDSucursal & "  ;", False)
        Catch mysqlex As MySqlException
            cnx.Desconecta()
            cnx.Log(mysqlex.Message, "ClassInventario", "CancelarMovimientoInventarioDetalle")
        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "CancelarMovimientoInventarioDetalle")
        End Try
    End Sub
    ''' <summary>
    ''' The transfer detail reuses the current detail ID as its key and stores both dCANTIDAD and
    ''' dCANTIDADTOTAL, so the detail insert must run first.
    ''' </summary>
    Sub AltaDetallesTraspasoEntrada()
        'Para obtener precio unitario, ID_ARTICULOSUNIDAD
        Dim ID_ArticSuc As Integer
        Dim Clase As New ClassVenta

        Try
            cnx.manipuladorDatos(" INSERT INTO TRASPASOENTRADADETALLE SET ID_TRASPASOENTRADADETALLE = '" & iID_DETALLESMOVIMIENTOINVENTARIO & "'," & _
                    " ID_TRASPASOENTRADA = '" & iID_INVENTARIOMOVIMIENTO & "', ID_SUCURSAL = '" & IDSucursal & "', ID_ARTICULO = '" & iID_ARTICULO & "'," & _
                    " CANTIDAD= '" & dCANTIDAD & "'," & _
                    " CANTIDADTOTAL = '" & dCANTIDADTOTAL & "' , " & _
                    " ID_ARTICULOSUNIDADESVENTA = " & ID_ArticSuc & ",  " & _
                    " ID_SUCURSALENTRADA = " & iSUCURSAL & ", " & _
                    " ACTUALIZACION = NOW() " & _
                    " ;", False)
        Catch mysqlex As MySqlException

            cnx.Desconecta()
            cnx.Log(mysqlex.Message, "ClassInventario", "DetallesTraspasoEntrada")
            ShowMessage.ShowMsg(mysqlex.Message + " :AltaDetallesTraspasoEntrada", ShowMsgImage.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the other methods, this one takes the article and quantity as arguments. It stamps
    ''' the time from the client clock instead of NOW(). Nothing here stops Existencia from dropping
    ''' below zero.
    ''' </summary>
    Sub ActualizaDisminuyeInventario(ByVal IdArticulo As String, ByVal Cantidad As Double)
        Try
            cnx.manipuladorDatos("UPDATE inventario SET " & _
                    "Existencia = Existencia - " & Cantidad & ", actualizacion = '" & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & "' " & _
                    "WHERE id_articulo = '" & MySqlHelper.EscapeString(If(IdArticulo, "")) & "' AND id_sucursal = " & IDSucursal, False)

        Catch mysqlex As MySqlException
            ' This handler does not close the connection and reports through MsgBox rather than
            ' ShowMessage.
            cnx.Log(mysqlex.Message, "ClassInventario", "DisminuyeInventario")
            MsgBox(mysqlex.Message + " :DisminuyeInventario")
        End Try
    End Sub
    ''' <summary>
    ''' Adds dCANTIDADTOTAL to the stock of iID_ARTICULO in the current branch. If that branch has
    ''' no inventory row for the article, the update changes nothing.
    ''' </summary>
    Sub ActualizaAumentaInventario()
        Try
            cnx.manipuladorDatos(" UPDATE INVENTARIO set EXISTENCIA = EXISTENCIA + " & dCANTIDADTOTAL & ", ACTUALIZACION = NOW() " & _
                      " where ID_ARTICULO = '" & iID_ARTICULO & "' and ID_SUCURSAL= " & IDSucursal & ";", False)
        Catch mysqlex As MySqlException
            cnx.Desconecta()
            cnx.Log(mysqlex.Message, "ClassInventario", "AumentaInventario")
            ShowMessage.ShowMsg(mysqlex.Message + " :AumentaInventario", ShowMsgImage.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Records the stock on hand (dEXISTENCIA) and the quantity used (dCANTIDAD) against the
    ''' current movement. It returns False only when the insert raises a MySqlException.
    ''' </summary>
    Function AltaInventarioNegativo() As Boolean
        Try
            cnx.manipuladorDatos(" INSERT INTO inventarionegativo SET  ID_USUARIO = '" & IDUsuario & "', ARTICULO = '" _
                        & iID_ARTICULO & "',  EXISTENTE= '" & dEXISTENCIA & "', UTILIZADO='" & dCANTIDAD & "', OBSERVACIONES='" & _
                        MySqlHelper.EscapeString(If(sDETALLES, "")) & "', ID_SUCURSAL='" & IDSucursal & "', " & _
                        " FECHAALTA = " & "NOW()" & "," & _
                        " ACTUALIZACION = NOW(), " & _
                        " ID_INVENTARIOMOVIMIENTO = '" & iID_INVENTARIOMOVIMIENTO & "' ;", False)
        Catch mysqlex As MySqlException
            cnx.Desconecta()
            cnx.Log(mysqlex.Message, "ClassInventario", "InventarioNegativo")
            ShowMessage.ShowMsg(mysqlex.Message + " :InventarioNegativo", ShowMsgImage.Critical)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Inserts a branch order and returns its new ID, or 0 on a MySqlException. Optional Integer
    ''' parameters defaulting to Nothing arrive as 0, so extra is written as '0' when omitted.
    ''' </summary>
    Function AltaPedido(ByVal iEnviado As Integer, Optional ByVal extra As Integer = Nothing, Optional ByVal Automatico As Integer = Nothing) As Integer
        Dim sAutomatico As String = ""
        Try
            ' The server builds IDUNICO as an MD5 of branch, registration date, user and target
            ' branch, so identical inputs always produce the same value.
            sIDUNICO = cnx.DevolverCAMPO("ClassInventario", "SELECT MD5(CONCAT('" & (IDSucursal) & "','" & MySqlHelper.EscapeString(If(FechaRegistroPedido, "")) & "','" & (IDUsuario) & "','" & iID_SUCURSALPEDIDO & "'));")
            ' With Integer, comparing to Nothing means comparing to 0, so the automatico column is
            ' only set when a non-zero value is passed. For example, Automatico = 1 adds "
            ' automatico = 1, " before STATUS.
            If Automatico <> Nothing Then
                sAutomatico = " automatico = " & Automatico & ", "
            End If
            iID_PEDIDOSUCURSAL = cnx.manipuladorDatos(" INSERT INTO PEDIDOSUCURSAL SET " & _
                                                          " ID_SUCURSAL = " & IDSucursal & ", " & _
                                                          "  FECHAALTA= '" & MySqlHelper.EscapeString(If(FechaRegistroPedido, "")) & "', " & _
                                                          " ENVIADO = " & (iEnviado) & ", " & _
                                                          " ID_USUARIO=" & IDUsuario & ", " & _
                                                          " ID_USUARIOSUCURSAL=" & IDUsuarioSuc & ", " & _
                                                          " ID_SUCURSALPEDIDO = " & iID_SUCURSALPEDIDO & ", " & _
                                                          " EXTRA='" & (extra) & "', " & _
                                                          " especial = " & Especial & ", " & _
                                                          " IDUNICO = '" & (sIDUNICO) & "', " & _
                                                          sAutomatico & _
                                                          " STATUS = 1  ;", True)
        Catch mysqlex As MySqlException
            cnx.Desconecta()
            cnx.Log(mysqlex.Message, "ClassInventario", "Procedimiento")
            ShowMessage.ShowMsg(mysqlex.Message + " :Procedimiento", ShowMsgImage.Critical)

            Return 0

        End Try
        ' The same ID is also kept in iID_PEDIDOSUCURSAL for later calls.
        Return iID_PEDIDOSUCURSAL
    End Function
End Class
