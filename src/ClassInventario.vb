' Keeps an article's inventory settings and its stock movements in a MySQL database for the branch
' in ModuloVariablesGlobales.IDSucursal, and lists the latest purchase price each supplier charged
' for an article. Callers fill the public fields first and then call the methods, which read those
' fields and write generated ids back into them. A movement is recorded in a fixed order:
' AltaMovimientoInventario inserts the header and keeps its id, AltaDetallesMovimientoInventario
' inserts one article line under that header and keeps that line's id, and
' MovimientoInventarioPrecio then records the price for that line. The Crear methods add columns
' to the in-memory DataTables, and they must run before those tables receive rows. All database
' work goes through the one ClassConexion instance, and every reader is closed and disconnected
' before the next query runs.
Partial Public Class ClassInventario
    '===========================PROPIEDADES USADO EN INVENTARIO================================
    Dim cnx As New ClassConexion
    Dim Articulo As New ClassArticulo
    Dim funciones As New ClassFunciones

    ''' <summary>
    ''' Article key used by every INSERT and UPDATE here. It must be set before calling any
    ''' inventory or movement method.
    ''' </summary>
    Public iID_ARTICULO As Integer
    Public dEXISTENCIA As Decimal
    Public iID_TIPOSALIDA As Integer
    Public dREORDEN, dMINIMO, dMAXIMO As Decimal
    Public iID_INVENTARIOMOVIMIENTO As Integer
    Public iID_TRASPASOENTRADADETALLE As Integer
    Public iID_TRASPASOENTRADA As Integer
    Public iSUCURSAL As Integer
    Public iFOLIOTRASPASO As Integer
    ''' <summary>
    ''' Quantity written to the movement line, and the amount passed to MovimientoInventarioPrecio
    ''' for the price record.
    ''' </summary>
    Public dCANTIDAD As Decimal
    ''' <summary>
    ''' Unit price used only for incoming price records, when the movement type is not 2 and
    ''' ProduccionConversion is False.
    ''' </summary>
    Public dPRECIOUNITARIO As Decimal
    Public Especial As Integer
    ''' <summary>
    ''' Selects the movement type. If it is zero or negative, AltaMovimientoInventario inserts
    ''' nothing and returns 0. AltaDetallesMovimientoInventario also uses it to look up
    ''' TIPOOPERACION.
    ''' </summary>
    Public iID_TIPOMOVIMIENTOINVENTARIO As Integer
    ''' <summary>
    ''' Free text for the movement header. It is escaped before it goes into the SQL, and Nothing
    ''' becomes an empty string.
    ''' </summary>
    Public sDETALLES As String

    Public sTabla As String
    Public sid_tabla As Integer
    'DETALLESMOVIMIENTOINVENTARIO ..........
    Public iID_PRODUCCION As Integer
    Public dUTILIZADO As Decimal
    Public dCANTIDADNECESARIA As Decimal
    Public iID_SUCURSAL As Integer
    Public iID_PEDIDOSUCURSAL As Integer
    Public iID_SUCURSALPEDIDO As Integer
    ''' <summary>
    ''' Holds a lot identifier as text. It is only written to the movement line when it is neither
    ''' Nothing nor empty.
    ''' </summary>
    Public iID_LOTE As String
    ''' <summary>
    ''' Holds a barcode as text, with the same Nothing-or-empty rule as iID_LOTE.
    ''' </summary>
    Public iID_CODIGO As String

    '==========================END PROPIEDADES USADO EN INVENTARIO=============================
    Public dCANTIDADTOTAL As Decimal
    Public dCANTIDADSUGERIDA As Decimal
    Public iPRODUCCION As Integer
    Public iCONVERSION As Integer
    ''' <summary>
    ''' Id of the last inserted movement line. MovimientoInventarioPrecio reads it to tie the price
    ''' record to that line.
    ''' </summary>
    Public iID_DETALLESMOVIMIENTOINVENTARIO As Integer
    ''' <summary>
    ''' Set to the current branch right after a line is inserted, so the price record points to the
    ''' line's branch.
    ''' </summary>
    Public iID_INVENTARIOMOVIMIENTODETALLESUCURSAL As Integer
    Public iSTATUS As Integer
    Public sNombreArticulo As String
    'conteo articulos
    Public iCantidadArticulosProduccion As Integer
    Public iCantidadArticulosProduccionInventario As Integer
    Public ID_UNIDAD As Integer
    Public sUnidad As String
    ''' <summary>
    ''' For outgoing movements it is overwritten with the latest active purchase price id. When no
    ''' price row is found it keeps whatever value it already held.
    ''' </summary>
    Public iID_COMPRAPRECIOARTICULO As Integer
    Public iID_COMPRAPRECIOARTICULOSUCURSAL As Integer
    Public bRECORDAR As Boolean
    ''' <summary>
    ''' When True, MovimientoInventarioPrecio writes no price record at all.
    ''' </summary>
    Public bCompraInterna As Boolean = False
    '==========================PROPIEDADES COMPRAS INTERNAS=============================
    Public iID_VENTAINTERNA As Integer
    Public iID_SUCURSALVENTA As Integer
    '===========================PROPIEDADES DE CLASE PROREADING==========================
    Public dRango As Decimal 'Rango de existencia minima usado en la pantalla proreading
    '===========================PROPIEDADES DE CLASE ENLACES ====================================
    Public dCosto As Double
    '===========================PROPIEDADES DE CLASE COMPRAS ====================================
    Public BDArticuloPrecioTable As New DataTable("BDArticuloPrecio")
    ''' <summary>
    ''' Row built once from the table when the object is created. Callers fill it and add it
    ''' themselves.
    ''' </summary>
    Public BDArticuloPrecioRow As DataRow = BDArticuloPrecioTable.NewRow
    Public ArticuloPrecioTable As New DataTable("ArticuloPrecioTable")
    Public ArticuloPrecioTableRow As DataRow = ArticuloPrecioTable.NewRow
    Public idVenta As Integer

    ''' <summary>
    ''' Holds one supplier id per row for llenarGridProveedor. CrearProveedorPrecioTable gives it
    ''' its single Int32 column.
    ''' </summary>
    Private IDProveedorTable As New DataTable("Articulo")
    ''' <summary>
    ''' Result table for llenarGridProveedor. CrearArticuloVentaPrecioTable gives it the NOMBRE,
    ''' PRECIO and FECHA columns.
    ''' </summary>
    Private ProveedorPrecioTable As New DataTable("Articulo")
    Private retornoInventario As New DataTable("Inventario")

    Public FechaRegistroPedido As String

    Public iSUPERVISOR As Integer = 0
    Public sIDUNICO As String = ""

    ''' <summary>
    ''' Adds the four columns, all typed as String, only when the key column is missing. This makes
    ''' repeated calls harmless.
    ''' </summary>
    Sub CrearBDArticuloPrecioTable()
        If BDArticuloPrecioTable.Columns.Contains("ID_COMPRAPRECIOARTICULO") = False Then
            With BDArticuloPrecioTable
                .Columns.Add("ID_COMPRAPRECIOARTICULO", System.Type.GetType("System.String"))
                .Columns.Add("ID_ARTICULO", System.Type.GetType("System.String"))
                .Columns.Add("CANTIDAD", System.Type.GetType("System.String"))
                .Columns.Add("PRECIOUNITARIO", System.Type.GetType("System.String"))
            End With
        End If
    End Sub
    ''' <summary>
    ''' Same schema and same guard as CrearBDArticuloPrecioTable, applied to the working table
    ''' instead of the BD copy.
    ''' </summary>
    Sub CrearArticuloPrecioTable()
        If ArticuloPrecioTable.Columns.Contains("ID_COMPRAPRECIOARTICULO") = False Then
            With ArticuloPrecioTable
                .Columns.Add("ID_COMPRAPRECIOARTICULO", System.Type.GetType("System.String"))
                .Columns.Add("ID_ARTICULO", System.Type.GetType("System.String"))
                .Columns.Add("CANTIDAD", System.Type.GetType("System.String"))
                .Columns.Add("PRECIOUNITARIO", System.Type.GetType("System.String"))
            End With
        End If
    End Sub

    ''' <summary>
    ''' Gives IDProveedorTable its ID_PROVEEDOR column, once. It must run before llenarGridProveedor
    ''' adds supplier ids to that table.
    ''' </summary>
    Sub CrearProveedorPrecioTable()
        Try
            If IDProveedorTable.Columns.Contains("ID_PROVEEDOR") = False Then
                With IDProveedorTable
                    .Columns.Add("ID_PROVEEDOR", System.Type.GetType("System.Int32"))
                End With
            End If
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, "ClassInventario", "CrearArticuloVentaPrecioTable")
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassInventario", "CrearArticuloVentaPrecioTable")
        End Try
    End Sub

    ''' <summary>
    ''' Gives ProveedorPrecioTable its three result columns, once. Without them, the three-value
    ''' Rows.Add calls in llenarGridProveedor would fail.
    ''' </summary>
    Sub CrearArticuloVentaPrecioTable()
        Try
            If ProveedorPrecioTable.Columns.Contains("NOMBRE") = False Then
                With ProveedorPrecioTable
                    .Columns.Add("NOMBRE", System.Type.GetType("System.String"))
                    .Columns.Add("PRECIO", System.Type.GetType("System.Decimal"))
                    .Columns.Add("FECHA", System.Type.GetType("System.String"))
                End With
            End If
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, "ClassInventario", "CrearArticuloVentaPrecioTable")
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassInventario", "CrearArticuloVentaPrecioTable")
        End Try
    End Sub

    ''' <summary>
    ''' Runs in two passes: it first collects the suppliers that bought the article, then runs one
    ''' query per supplier to get that supplier's newest purchase line. For example, a supplier with
    ''' three purchases of the article yields one row, holding the price and date of the most recent
    ''' purchase.
    ''' </summary>
    Function llenarGridProveedor(ByVal IDArticulo As Integer) As DataTable
        Dim bHayProveedores As Boolean

        ' Both tables are object fields, so they are cleared here. Otherwise rows from an earlier
        ' article would stay in the result.
        IDProveedorTable.Rows.Clear()
        ProveedorPrecioTable.Rows.Clear()

        ' Grouping by supplier gives each supplier id once, whatever the number of purchases.
        Dim sqlUltimosPrecios As MySql.Data.MySqlClient.MySqlDataReader = cnx.consulta(" SELECT c.id_proveedor FROM COMPRADETALLE CD " &
                                                                                 " INNER JOIN COMPRA C ON (C.ID_COMPRA = CD.ID_COMPRA) " &
                                                                                 " INNER JOIN proveedor P ON (P.ID_PROVEEDOR = C.ID_PROVEEDOR) " &
                                                                                 " INNER JOIN ARTICULO A ON ( A.ID_ARTICULO = CD.ID_ARTICULO) " &
                                                                                 " WHERE CD.ID_ARTICULO = " & IDArticulo & " " &
                                                                                         " group by c.id_proveedor " &
                                                                                 " ORDER BY C.FECHAALTA desc ;")

        If sqlUltimosPrecios.HasRows Then
            While sqlUltimosPrecios.Read
                IDProveedorTable.Rows.Add(sqlUltimosPrecios.GetValue(0))
            End While
            bHayProveedores = True
        End If
        ' The reader must be closed and the connection released before the per-supplier queries
        ' reuse the same ClassConexion.
        sqlUltimosPrecios.Close()
        cnx.Desconecta()

        ' If no supplier has bought the article, the second pass is skipped and the returned table
        ' is empty.
        If bHayProveedores Then
            For Each row As DataRow In IDProveedorTable.Rows
                ' LIMIT 1 with FECHAALTA descending keeps only the supplier's latest purchase line
                ' for this article.
                sqlUltimosPrecios = cnx.consulta(" SELECT P.NOMBRE,CD.PRECIOUNITARIO,C.FECHAALTA FROM COMPRADETALLE CD " &
                                                                                     " INNER JOIN COMPRA C ON (C.ID_COMPRA = CD.ID_COMPRA) " &
                                                                                     " INNER JOIN proveedor P ON (P.ID_PROVEEDOR = C.ID_PROVEEDOR) " &
                                                                                     " INNER JOIN ARTICULO A ON ( A.ID_ARTICULO = CD.ID_ARTICULO) " &
                                                                                     " WHERE CD.ID_ARTICULO = " & IDArticulo &
                                                                                             "  And C.ID_PROVEEDOR = " & row(0) & " " &
                                                                                     " ORDER BY C.FECHAALTA desc limit 1;")

                If sqlUltimosPrecios.HasRows Then
                    While sqlUltimosPrecios.Read
                        ProveedorPrecioTable.Rows.Add(sqlUltimosPrecios.GetValue(0), sqlUltimosPrecios.GetValue(1), sqlUltimosPrecios.GetValue(2))
                    End While
                End If
                sqlUltimosPrecios.Close()
                cnx.Desconecta()
            Next
        End If

        ' Returns the shared field itself, not a copy. The next call clears the rows of the table
        ' returned here.
        Return ProveedorPrecioTable
    End Function

    ''' <summary>
    ''' Creates the inventory row for the article in the current branch. Stock starts at 0, STATUS
    ''' is 1, and the reorder, minimum and maximum levels come from the fields.
    ''' </summary>
    Sub AltaArticuloInventario(Optional ByVal invSucursal As Boolean = False)
        Dim recordar As Integer
        Try
            ' RECORDAR is stored as 1 or 0 from the bRECORDAR flag.
            If bRECORDAR = True Then
                recordar = 1
            Else
                recordar = 0
            End If
            cnx.manipuladorDatos(" INSERT INTO INVENTARIO SET " &
                                 " ID_ARTICULO ='" & iID_ARTICULO & "', " &
                                 " EXISTENCIA = '0', " &
                                 " ID_SUCURSAL='" & ModuloVariablesGlobales.IDSucursal & "', " &
                                 "ID_TIPOSALIDA= '" & iID_TIPOSALIDA & "', " &
                                 "REORDEN='" & dREORDEN & "', " &
                                 "MINIMO='" & dMINIMO & "', " &
                                 "MAXIMO='" & dMAXIMO & "', " &
                                 "ACTUALIZACION=NOW(), " &
                                 "STATUS=1, " &
                                 "RECORDAR = " & recordar & ", " &
                                 " FECHAALTA=NOW() ; ", False)

        Catch ex As MySql.Data.MySqlClient.MySqlException
            ' Only MySqlException is caught and logged here. Any other exception reaches the
            ' caller.
            cnx.Log(ex.Message, "ClassInventario", "AltaArticuloInventario")
        End Try
    End Sub
    ''' <summary>
    ''' The filter uses only ID_ARTICULO, so the article is reactivated in every branch's inventory
    ''' row.
    ''' </summary>
    Sub ActivaArticuloInventario()
        Try
            cnx.manipuladorDatos(" UPDATE INVENTARIO set " &
                                                    " STATUS = 1, " &
                                                    " ACTUALIZACION = NOW() " &
                                                    " WHERE ID_ARTICULO='" & iID_ARTICULO & "'; ", False)
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, "ClassInventario", "ActivaArticuloInventario")
        End Try
    End Sub
    ''' <summary>
    ''' Like ActivaArticuloInventario, this matches every branch's row for the article, setting
    ''' STATUS to 0.
    ''' </summary>
    Sub DesactivaArticuloInventario()
        Try
            cnx.manipuladorDatos(" UPDATE INVENTARIO set " &
                                                    " STATUS = 0, " &
                                                    " ACTUALIZACION = NOW() " &
                                                    " WHERE ID_ARTICULO='" & iID_ARTICULO & "'; ", False)
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, "ClassInventario", "ActivaArticuloInventario")
        End Try
    End Sub
    ''' <summary>
    ''' Unlike activation, this update is limited to the current branch's row. It changes the levels
    ''' and the RECORDAR flag and leaves EXISTENCIA as it is.
    ''' </summary>
    Sub ActualizarArticuloInventario()
        Dim recordar As Integer
        Try
            If bRECORDAR = True Then
                recordar = 1
            Else
                recordar = 0
            End If
            cnx.manipuladorDatos("UPDATE inventario SET " &
                                  "REORDEN = '" & dREORDEN & "', " &
                                  " MINIMO = '" & dMINIMO & "', " &
                                  "MAXIMO = '" & dMAXIMO & "', " &
                                  "RECORDAR = " & recordar & ", " &
                                  " ACTUALIZACION = NOW()" &
                                  " WHERE ID_ARTICULO = '" & iID_ARTICULO & "'" &
                                  " AND  ID_SUCURSAL = '" & ModuloVariablesGlobales.IDSucursal & "' ;",
                                   False)

        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, "ClassInventario", "ActualizarArticuloInventario")
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the movement header and returns its id, or 0 when the type is not positive or MySQL
    ''' fails. consulta is appended directly after the DETALLES value, so any extra assignments it
    ''' carries must begin with a comma.
    ''' </summary>
    Function AltaMovimientoInventario(ByVal consulta As String, Optional ByVal Tabla As String = "", Optional ByVal ID_Tabla As Integer = 0, Optional ByVal idSucReferencia As Integer = 0) As Integer
        ' This local variable hides the public sTabla field, so the field is neither read nor
        ' changed here.
        Dim sTabla As String
        Dim sID_TABLA As String
        Dim sSucReferencia As String
        Try
            sTabla = ""
            sID_TABLA = ""
            sSucReferencia = ""
            ' Each optional column is added only when its argument differs from the default, and
            ' each fragment ends with a comma so the fragments chain in front of DETALLES.
            If Not Tabla = "" Then
                sTabla = " TABLA= '" & Tabla & " ', "
            End If
            If Not (ID_Tabla = 0) Then
                sID_TABLA = " ID_TABLA = '" & ID_Tabla & "', "
            End If
            If (idSucReferencia <> 0) Then
                sSucReferencia = " ID_SUCURSALREFERENCIA = '" & idSucReferencia & "', "
            End If
            If iID_TIPOMOVIMIENTOINVENTARIO > 0 Then
                ' The id obtained here is stored in the field, because
                ' AltaDetallesMovimientoInventario writes it into every line for this header.
                iID_INVENTARIOMOVIMIENTO = cnx.manipuladorDatos("INSERT INTO INVENTARIOMOVIMIENTO SET " &
                                                                 " ID_TIPOMOVIMIENTOINVENTARIO = '" & iID_TIPOMOVIMIENTOINVENTARIO & "', " &
                                                                 " FECHAALTA = NOW(), " &
                                                                 " ID_SUCURSAL = '" & ModuloVariablesGlobales.IDSucursal & "', " &
                                                                 " ID_USUARIO = '" & ModuloVariablesGlobales.IDUsuario & "', " &
                                                                 " ID_USUARIOSUCURSAL = '" & ModuloVariablesGlobales.IDUsuarioSuc & "', " &
                                                                 " STATUS = 1, " &
                                                                 " ACTUALIZACION = NOW()," &
                                                                 sTabla &
                                                                 sID_TABLA &
                                                                 sSucReferencia &
                                                                 " DETALLES = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(sDETALLES, "")) & "' " &
                                                                 consulta & ";", True)
                AltaMovimientoInventario = iID_INVENTARIOMOVIMIENTO

            Else
                AltaMovimientoInventario = 0
            End If
        Catch ex As MySql.Data.MySqlClient.MySqlException
            ' Disconnects before logging so a failed insert does not leave the shared connection
            ' open.
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "AltaMovimientoInventario")
            AltaMovimientoInventario = 0
        End Try
    End Function

    ''' <summary>
    ''' Inserts one article line under the header in iID_INVENTARIOMOVIMIENTO, so
    ''' AltaMovimientoInventario must run first. It then chooses the direction of the price record
    ''' from the movement type.
    ''' </summary>
    Sub AltaDetallesMovimientoInventario(Optional ByVal Tabla As String = "", Optional ByVal ID_Tabla As Integer = 0, Optional ByVal ProduccionConversion As Boolean = False, Optional ByVal TablaDetallePrecio As String = "")
        Dim sTabla As String
        Dim sID_TABLA As String
        Dim sLote As String = ""
        Dim sCodigoBarra As String = ""
        Dim tipoOperacion As String
        Try
            sTabla = ""
            sID_TABLA = ""
            If Not Tabla = "" Then
                sTabla = " TABLA= '" & Tabla & "', "
            End If
            ' In Visual Basic, Nothing = "" evaluates to True, so a lot that was never set is
            ' skipped just like an empty one.
            If Not (iID_LOTE = "") Then
                sLote = " ID_LOTE= '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(iID_LOTE) & "', "
            End If
            If Not (iID_CODIGO = "") Then
                sCodigoBarra = " ID_CODIGOBARRA= '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(iID_CODIGO) & "', "
            End If
            If Not (ID_Tabla = 0) Then
                sID_TABLA = " ID_TABLA = '" & ID_Tabla & "', "
            End If
            ' CANTIDAD, PRODUCCION and CONVERSION are written without quotes, so they take the
            ' string form of the current field values.
            iID_DETALLESMOVIMIENTOINVENTARIO = cnx.manipuladorDatos(" INSERT INTO inventariomovimientodetalle SET " &
                                                                " ID_INVENTARIOMOVIMIENTO = '" & iID_INVENTARIOMOVIMIENTO & "', " &
                                                                " ID_INVENTARIOMOVIMIENTOSUCURSAL = '" & ModuloVariablesGlobales.IDSucursal & "', " &
                                                                " ID_ARTICULO = '" & iID_ARTICULO & "', " &
                                                                " CANTIDAD = " & dCANTIDAD & ", " &
                                                                " ID_SUCURSAL = '" & ModuloVariablesGlobales.IDSucursal & "', " &
                                                                " PRODUCCION = " & iPRODUCCION & ", " &
                                                                " CONVERSION = " & iCONVERSION & ", " &
                                                                 sTabla &
                                                                 sID_TABLA &
                                                                 sLote &
                                                                 sCodigoBarra &
                                                                " FECHAALTA = NOW() ;", True)
            iID_INVENTARIOMOVIMIENTODETALLESUCURSAL = ModuloVariablesGlobales.IDSucursal

            ' TIPOOPERACION of the movement type decides whether the price record counts as
            ' outgoing.
            tipoOperacion = cnx.DevolverCAMPO("ClassInventario", " SELECT TIPOOPERACION from TIPOMOVIMIENTOINVENTARIO where  ID_TIPOMOVIMIENTOINVENTARIO = " & iID_TIPOMOVIMIENTOINVENTARIO & " ;")

            ' The price record is written when the lookup result is not DBNull or when
            ' ProduccionConversion is set.
            If tipoOperacion IsNot DBNull.Value Or ProduccionConversion = True Then 'Agregado para quitar movimiento de produccion
                ' Type 2, or any production or conversion line, is priced as outgoing (0) using
                ' the latest purchase price. Any other type uses the default incoming value 1 and
                ' the caller's dPRECIOUNITARIO.
                If tipoOperacion = 2 Or ProduccionConversion = True Then
                    MovimientoInventarioPrecio(dCANTIDAD, Tabla, ID_Tabla, TablaDetallePrecio, 0)
                Else
                    MovimientoInventarioPrecio(dCANTIDAD, Tabla, ID_Tabla, TablaDetallePrecio)
                End If
            End If
        Catch ex As MySql.Data.MySqlClient.MySqlException
            ' Disconnects before logging. Only MySqlException is caught, so any other exception
            ' from the lookup or from pricing reaches the caller.
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "DetallesMovimientoInventario")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the price record for the line just inserted. For outgoing movements it can also write
    ''' a total into a caller-named detail table. It does nothing when bCompraInterna is True.
    ''' </summary>
    Private Sub MovimientoInventarioPrecio(ByVal dCantidadMovimiento As Decimal, Optional ByVal sTabla As String = "", Optional ByVal iID_Tabla As Integer = 0, Optional ByVal sTablaDetallePrecio As String = "", Optional ByVal iMovimientoEntrada As Integer = 1)
        Dim Precio, dPrecioUnitarioInicial As Decimal
        dPrecioUnitarioInicial = 0.0
        ' Resets this field on every call, whichever branch runs afterwards.
        dCANTIDADNECESARIA = 0.0
        Try
            Dim sqlPrecioUnitario As MySql.Data.MySqlClient.MySqlDataReader
            Dim dPrecioTotal As Decimal
            If Not bCompraInterna Then
                ' Outgoing path: a zero or negative quantity returns at once with nothing written.
                If iMovimientoEntrada = 0 Then
                    If dCantidadMovimiento > 0 Then
                        ' Takes the newest purchase price with nonzero status. If no row exists,
                        ' Precio stays 0 and the price id keeps its earlier value.
                        sqlPrecioUnitario = cnx.consulta(" select ID_COMPRAPRECIOARTICULO,PRECIOUNITARIO " &
                                           " from compraprecioarticulo " &
                                           "where id_articulo=" & iID_ARTICULO & " " &
                                           "and status<>0 " &
                                           "order by fechaalta desc limit 1; ")
                        If sqlPrecioUnitario.HasRows Then
                            sqlPrecioUnitario.Read()
                            iID_COMPRAPRECIOARTICULO = sqlPrecioUnitario.GetValue(0)
                            Precio = sqlPrecioUnitario.GetValue(1)
                        End If
                        sqlPrecioUnitario.Close()
                        cnx.Desconecta()
                        cnx.manipuladorDatos(" INSERT INTO INVENTARIOMOVIMIENTODETALLEPRECIO SET " &
                                                                     " ID_INVENTARIOMOVIMIENTODETALLE = " & iID_DETALLESMOVIMIENTOINVENTARIO & "," &
                                                                     " ID_INVENTARIOMOVIMIENTODETALLESUCURSAL =" & iID_INVENTARIOMOVIMIENTODETALLESUCURSAL & " ," &
                                                                     " ID_ARTICULO = " & iID_ARTICULO & ", " &
                                                                     " CANTIDAD = " & dCantidadMovimiento & ", " &
                                                                     " ID_SUCURSAL = " & ModuloVariablesGlobales.IDSucursal & ", " &
                                                                     " ID_COMPRAPRECIOARTICULO = " & iID_COMPRAPRECIOARTICULO & ", " &
                                                                     " FECHAALTA = NOW(),  MOVIMIENTOENTRADA = " & iMovimientoEntrada & ", " &
                                                                     " PRECIOUNITARIO = " & Precio & " ;", False)
                        ' The extra row is written only when both a table name and an id are
                        ' given. Both conditions are always evaluated.
                        If sTabla.Length > 0 And iID_Tabla > 0 Then
                            ' For example, a price of 12.5 and a quantity of 4 store 50 as
                            ' PRECIOTOTAL.
                            dPrecioTotal = Precio * dCantidadMovimiento
                            ' Column names are built from sTabla: with sTabla "VENTA" they become
                            ' ID_VENTA and ID_VENTASUCURSAL, so sTablaDetallePrecio must have
                            ' matching columns.
                            cnx.manipuladorDatos(" INSERT INTO " & sTablaDetallePrecio & " SET " &
                                                                         " FECHAALTA = NOW(), " &
                                                                         " STATUS = 1 ," &
                                                                         " ID_" & sTabla & " = " & iID_Tabla & ", " &
                                                                         " ID_" & sTabla & "SUCURSAL = " & ModuloVariablesGlobales.IDSucursal & ", " &
                                                                         " ID_COMPRAPRECIOARTICULO = " & iID_COMPRAPRECIOARTICULO & ", " &
                                                                         " ID_COMPRAPRECIOARTICULOSUCURSAL = " & iID_COMPRAPRECIOARTICULOSUCURSAL & ", " &
                                                                         " CANTIDAD = " & dCantidadMovimiento & "," &
                                                                         " PRECIOUNITARIO = " & Precio & "," &
                                                                         " PRECIOTOTAL = " & dPrecioTotal & ", " &
                                                                         " ID_SUCURSAL=" & ModuloVariablesGlobales.IDSucursal & "  ;", False)
                        End If
                    Else
                        Exit Sub
                    End If
                Else
                    ' Incoming path: the price comes from the dPRECIOUNITARIO and
                    ' iID_COMPRAPRECIOARTICULO fields set by the caller, with no lookup.
                    cnx.manipuladorDatos(" INSERT INTO INVENTARIOMOVIMIENTODETALLEPRECIO SET " &
                                                                            " ID_INVENTARIOMOVIMIENTODETALLE = " & iID_DETALLESMOVIMIENTOINVENTARIO & "," &
                                                                            " ID_INVENTARIOMOVIMIENTODETALLESUCURSAL =" & iID_INVENTARIOMOVIMIENTODETALLESUCURSAL & " ," &
                                                                            " ID_ARTICULO = " & iID_ARTICULO & ", " &
                                                                            " CANTIDAD = " & dCantidadMovimiento & ", " &
                                                                            " ID_SUCURSAL = " & ModuloVariablesGlobales.IDSucursal & ", " &
                                                                            " ID_COMPRAPRECIOARTICULO = " & iID_COMPRAPRECIOARTICULO & ", " &
                                                                            " PRECIOUNITARIO = " & dPRECIOUNITARIO & ", " &
                                                                            " FECHAALTA=NOW(),  MOVIMIENTOENTRADA = " & iMovimientoEntrada & "  ;", False)

                End If
            End If

        Catch ex As MySql.Data.MySqlClient.MySqlException
            ' Both handlers disconnect and log the quantity in the method name, so the failing
            ' amount can be found in the log.
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "MovimientoInventarioPrecio(" & dCantidadMovimiento & ")")
        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "MovimientoInventarioPrecio(" & dCantidadMovimiento & ")")
        End Try
    End Sub

End Class
