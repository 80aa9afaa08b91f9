' Records internal sales in the VENTAINTERNA tables, mirrors them as inventory movements through a
' shared ClassInventario, builds the empty DataTables that hold sale lines in memory, and writes
' amounts out in Spanish words for tickets. Values pass between caller and methods through public
' fields rather than parameters. InsertarVentaInterna stores the new sale id in iID_VENTAINTERNA,
' and InsertarVentaInternaDetalle and CancelarVenta read that id, so the header must be inserted
' first. The price insert instead reads iID_VENTAINTERNADETALLE, which the detail insert keeps
' local and does not assign, so the caller must set it.
Imports System.Data
Imports MySql.Data.MySqlClient
Imports CrystalDecisions.Shared
Imports System.Math
Imports WindowsApplication1.CultureTest
Partial Public Class ClassVenta
    ''' <summary>
    ''' Created in New; every query, insert and error log in this class goes through this one
    ''' connection helper.
    ''' </summary>
    Dim cnx As ClassConexion
    ''' <summary>
    ''' Shared across calls: each method sets fields on this object and then calls it, so a later
    ''' call overwrites what an earlier one set.
    ''' </summary>
    Dim Inventario As ClassInventario
    Private funciones As ClassFunciones = New ClassFunciones
    Private perfil As ClassPerfiles = New ClassPerfiles
    Private banorte As ClassPinPadBanorte = New ClassPinPadBanorte
    Private Service As ClassWebService = New ClassWebService
    Public id_clienteremoto As String
    Dim FolioRemoto As String
    Dim ID_VentaWeb As String
    Dim ESVENTAAPP As Integer
    Dim ComisionTarjeta As Decimal = 0
    Dim Parametros As New ParameterFields
    Public CodigoCortesia As String

    ''' <summary>
    ''' These public fields serve as the inputs of the insert methods; dCANTIDAD, for example, is
    ''' read by both the detail insert and the price insert.
    ''' </summary>
    Public iID_ARTICULOSPRECIOSUCURSAL As Integer
    Public dPRECIOVENTA As Decimal
    Public iID_ARTICULOSUNIDADESVENTA As Integer
    Public dPAGOTOTAL As Decimal
    Public iID_ARTICULO As Integer
    Public dCANTIDAD As Decimal
    Public Cortesia_Venta As Integer
    Public iID_UNIDADARTICULO As Integer
    Public iID_PRECIOARTICULO As Integer
    Public iID_ARTICULODETALLE As Integer
    Public dCANTIDADENTRADA As Decimal
    Public sUNIDADNOMBRE As String
    Public dRANGOENTRADA As Decimal
    Public sUNIDADSECUNDARIANOMBRE As String
    Public iID_SUCURSALVENTA As Integer
    Public iID_VENTAINTERNA As Integer
    Public sDETALLE As String
    Public dPRECIOUNITARIO As Decimal
    Public dPRECIOTOTAL As Decimal
    Public iID_COMPRAPRECIOARTICULO As Integer
    Public dCANTIDADTOTAL As Decimal
    Public iID_PEDIDOSUCURSAL As Integer
    Public iID_VENTAINTERNADETALLE As Integer
    Public iID_PEDIDO As Integer
    Public iID_tarjeta As String
    Public iID_tarjetaSuc As String
    Public iID_Cliente As String
    Public iID_ClienteSuc As String
    Public sNOMBRE As String
    Public dSALDO As Decimal
    Public sNUMTARJETA As String
    Public bEncontro As Boolean
    Public fechaAltaTarjeta As Date
    Public sSUCURSALTARJETA As String
    Public cortesia_id As String
    Public cortesia_idcortesia As String
    Public cortesia_cantidad As Double
    Public cortesia_empresa As String
    Public cortesia_autoriza As String
    Public cortesia_idsucursal As String
    Public encontroCortesia As Boolean



    ''' <summary>
    ''' Every column here is typed String, so amounts stored in it must be converted before any
    ''' arithmetic.
    ''' </summary>
    Private PrecioArticuloTable As DataTable = New DataTable("PrecioArticulo")
    Public VentaTable As DataTable = New DataTable("Venta")
    Public VentaTableSub As DataTable = New DataTable("VentaSub")
    Public VentaTableDetalles As DataTable = New DataTable("VentaDetalles")
    Public ArticulosPromocion As DataTable = New DataTable("ArticulosPromocion")
    Dim ticket As DataSet = New DataSetTicketVenta
    Friend WithEvents BOTON As System.Windows.Forms.Button
    Public BotonArticulo(,) As String
    Public formulario As String
    Public id_venta As String
    Public id_cliente As String
    Public id_clientesucursal As String
    Public id_ventasucursal As String
    Public totalVenta As Decimal
    Public efectivo As Decimal
    Public nombreCompleto As String
    Public nombreCliente As String
    Public apellido As String
    Public tipoVenta As String
    Public existeVenta As Boolean = False
    Public pGenerados As Integer
    Public pGastados As Integer
    Public id_tipoVenta As Integer
    Public todopagado As Integer
    Public id_plataforma As Integer = 0
    Public fechaVenta As String
    Public horaCierreSucursal As String
    Public datagridVenta As DataGridView
    Public consumo As Integer
    Public pasoporel As Integer
    Public id_caja As Integer
    Public id_cajasucursal As Integer
    Public id_tipopagoventa As Integer
    Dim iPedido_Mas_Tarde As Integer = 0
    Public observacionVenta As String
    Public FolioConfirmacion As String
    Public SucursalTodoPagado As String
    Public id_sucursalTodopagado As Integer
    Public totalMostrador As Decimal
    Public totalTelefono As Decimal
    Public totalGasto As Decimal
    Public totalEfectivoCorte As Decimal
    Public DifMostrador As Decimal
    Public DifTelefono As Decimal
    Public totalConsumos As Decimal
    Public totalTodosPagados As Decimal
    Dim ArticulosVentaSinExistencia As String = ""
    Dim dtProductosVentaSinExistencia As New DataTable
    Dim dtArticulosCantidades As New DataTable
    Public modoAmbiente As String = ""


    ''' <summary>
    ''' Only the connection and inventory helpers are built here; the other helpers and tables are
    ''' created by their field initializers.
    ''' </summary>
    Sub New()
        cnx = New ClassConexion
        Inventario = New ClassInventario
    End Sub

    ''' <summary>
    ''' The column check makes repeat calls harmless; adding an existing column name would otherwise
    ''' throw.
    ''' </summary>
    Private Sub CrearBDArticuloPrecioTable()
        If Not PrecioArticuloTable.Columns.Contains("ID_COMPRAPRECIOARTICULO") Then
            With PrecioArticuloTable
                .Columns.Add("ID_VENTAINTERNADETALLEPRECIO", Type.GetType("System.String"))
                .Columns.Add("ID_COMPRAPRECIOARTICULO", Type.GetType("System.String"))
                .Columns.Add("CANTIDAD", Type.GetType("System.String"))
                .Columns.Add("PRECIOUNITARIO", Type.GetType("System.String"))

            End With
        End If
    End Sub
    ''' <summary>
    ''' The first call builds the schema and later calls keep it and only clear the rows, so this
    ''' also serves as a reset between sales.
    ''' </summary>
    Private Sub ArticulosDePromocion()
        If Not ArticulosPromocion.Columns.Contains("ID_PROMOCION") Then
            With ArticulosPromocion
                .Columns.Add("ID_PROMOCION", Type.GetType("System.Int32"))
                .Columns.Add("ID_ARTICULO", Type.GetType("System.Int32"))
                .Columns.Add("CANTIDAD", Type.GetType("System.Decimal"))
            End With
        Else
            ArticulosPromocion.Rows.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Each of the three tables is guarded by its own ID_ARTICULO check, so repeat calls keep
    ''' existing rows. VentaTableSub stops at EXISTENCIA and lacks the columns VentaTable has after
    ''' it, such as ESPECIAL and CANTIDADXTICKET.
    ''' </summary>
    Public Sub CrearDataTableVenta()
        Try
            If Not VentaTable.Columns.Contains("ID_ARTICULO") Then
                With VentaTable
                    .Columns.Add("CANTIDAD", Type.GetType("System.Decimal"))
                    .Columns.Add("CANTIDAD_EXTRA", Type.GetType("System.Decimal"))
                    .Columns.Add("ID_ARTICULO", Type.GetType("System.Int32"))
                    .Columns.Add("ARTICULO", Type.GetType("System.String"))
                    .Columns.Add("PRECIO", Type.GetType("System.Decimal"))
                    .Columns.Add("PRECIOUNITARIO", Type.GetType("System.Decimal"))
                    .Columns.Add("COMPUESTO", Type.GetType("System.String"))
                    .Columns.Add("ID_DEPENDE", Type.GetType("System.Int32"))
                    .Columns.Add("ID_CAMBIO", Type.GetType("System.Int32"))
                    .Columns.Add("cantidadProducto", Type.GetType("System.Decimal"))
                    .Columns.Add("PUNTOS", Type.GetType("System.Int32"))
                    .Columns.Add("promo", Type.GetType("System.Int32"))
                    .Columns.Add("id_promocion", Type.GetType("System.String"))
                    .Columns.Add("OBSERVACION", Type.GetType("System.String"))
                    .Columns.Add("COMPRAMINIMA", Type.GetType("System.String"))
                    .Columns.Add("APLICA", Type.GetType("System.String"))
                    .Columns.Add("Cortesia_Promo", Type.GetType("System.String"))
                    .Columns.Add("IDUserConsumo", Type.GetType("System.Int32"))
                    .Columns.Add("IDUserConsumoSuc", Type.GetType("System.Int32"))
                    .Columns.Add("EXISTENCIA", Type.GetType("System.Decimal"))
                    .Columns.Add("ESPECIAL", Type.GetType("System.Int32"))
                    .Columns.Add("CANTIDADESPECIAL", Type.GetType("System.Decimal"))
                    .Columns.Add("CANTIDAD_EXTRA_DETALLE", Type.GetType("System.Decimal"))
                    .Columns.Add("ID_DEPENDE_EXTRA", Type.GetType("System.Int32"))
                    .Columns.Add("CANTIDADXTICKET", Type.GetType("System.Int32"))
                End With
            End If
            If Not VentaTableSub.Columns.Contains("ID_ARTICULO") Then
                With VentaTableSub
                    .Columns.Add("CANTIDAD", Type.GetType("System.Decimal"))
                    .Columns.Add("CANTIDAD_EXTRA", Type.GetType("System.Decimal"))
                    .Columns.Add("ID_ARTICULO", Type.GetType("System.Int32"))
                    .Columns.Add("ARTICULO", Type.GetType("System.String"))
                    .Columns.Add("PRECIO", Type.GetType("System.Decimal"))
                    .Columns.Add("PRECIOUNITARIO", Type.GetType("System.Decimal"))
                    .Columns.Add("COMPUESTO", Type.GetType("System.String"))
                    .Columns.Add("ID_DEPENDE", Type.GetType("System.Int32"))
                    .Columns.Add("ID_CAMBIO", Type.GetType("System.Int32"))
                    .Columns.Add("cantidadProducto", Type.GetType("System.Decimal"))
                    .Columns.Add("PUNTOS", Type.GetType("System.Int32"))
                    .Columns.Add("promo", Type.GetType("System.Int32"))
                    .Columns.Add("id_promocion", Type.GetType("System.String"))
                    .Columns.Add("OBSERVACION", Type.GetType("System.String"))
                    .Columns.Add("COMPRAMINIMA", Type.GetType("System.String"))
                    .Columns.Add("APLICA", Type.GetType("System.String"))
                    .Columns.Add("EXISTENCIA", Type.GetType("System.Decimal"))


                End With
            End If
            If Not dtArticulosCantidades.Columns.Contains("ID_ARTICULO") Then
                With dtArticulosCantidades
                    .Columns.Add("ID_ARTICULO", Type.GetType("System.Int32"))
                    .Columns.Add("CANTIDAD", Type.GetType("System.Decimal"))
                End With
            End If
        Catch ex As Exception
            ' The caller name logged is formulario, which is Nothing until the owning form sets
            ' it.
            cnx.Log(ex.Message, formulario, "CrearDataTableVenta()")
        End Try
    End Sub
    ''' <summary>
    ''' Consulta is spliced raw between DETALLE and ID_USUARIOVENTA, so it must be empty or end in a
    ''' comma, e.g. "OBSERVACION='x', ".
    ''' </summary>
    Function InsertarVentaInterna(ByVal Consulta As String) As Integer
        Try

            ' Cleared first so that a failed insert returns 0 instead of the id of an earlier
            ' sale.
            Me.iID_VENTAINTERNA = 0
            ' The value returned by manipuladorDatos, called with True, is kept as the sale id; a
            ' Nothing sDETALLE is turned into an empty string before escaping.
            Me.iID_VENTAINTERNA = cnx.manipuladorDatos("insert into VENTAINTERNA set  FECHAALTA = NOW(), ID_SUCURSAL = " & iDSucursal & ",  ID_SUCURSALVENTA = " & Me.iID_SUCURSALVENTA & ",  PAGOTOTAL = " & Me.dPAGOTOTAL & ",  STATUS = 0,  DETALLE='" & MySqlHelper.EscapeString(If(Me.sDETALLE, "")) & "'," & Consulta & " ID_USUARIOVENTA = " & iDUsuario & ", ID_USUARIOVENTASUCURSAL = " & iDUsuarioSuc & ",    TRASPASO = 1  ; ", True)
            With Me.Inventario
                ' The movement type is looked up on every call as the row with TRASPASO=1 and
                ' TIPOOPERACION=2 and is set on Inventario before the movement is created.
                .iID_TIPOMOVIMIENTOINVENTARIO = Me.cnx.DevolverCAMPO("ClassVenta", " select ID_TIPOMOVIMIENTOINVENTARIO  from TIPOMOVIMIENTOINVENTARIO WHERE TRASPASO=1 AND TIPOOPERACION=2;")
                ' The movement is tied to the pair "VENTAINTERNA" plus the new sale id, the same
                ' pair CancelarVenta matches later.
                .AltaMovimientoInventario("", "VENTAINTERNA", Me.iID_VENTAINTERNA, 0)


            End With
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassVenta", "InsertarVenta")
        End Try
        ' After a MySqlException in the sale insert this returns 0. Other exception types are
        ' not caught.
        Return iID_VENTAINTERNA
    End Function

    ''' <summary>
    ''' Returns False when a MySqlException was caught and logged, so the result shows whether
    ''' the rows were written.
    ''' </summary>
    Function InsertarVentaInternaDetalle() As Boolean
        Try
            ' Reads the sale id set by InsertarVentaInterna; iDSucursal fills both branch columns.
            ' The new detail id stays in idDetalle and is not copied to iID_VENTAINTERNADETALLE.
            Dim idDetalle As Integer = Me.cnx.manipuladorDatos("insert into VENTAINTERNADETALLE set  ID_VENTAINTERNA = " & Me.iID_VENTAINTERNA & ",  ID_VENTAINTERNASUCURSAL = " & iDSucursal & ",  ID_ARTICULO = " & Me.iID_ARTICULO & ",  CANTIDAD = " & Me.dCANTIDAD & ",  CANTIDADTOTAL = " & Me.dCANTIDADTOTAL & ",  ID_SUCURSAL = " & iDSucursal & ",  STATUS = 1, FECHAALTA = NOW(); ", True)
            With Me.Inventario
                ' Articles 233 and 236 get no direct movement; they are handled below through
                ' their component rows instead.
                If Me.iID_ARTICULO <> 233 And Me.iID_ARTICULO <> 236 Then
                    .iID_ARTICULO = Me.iID_ARTICULO
                    .dCANTIDAD = Me.dCANTIDADTOTAL
                    .dCANTIDADTOTAL = Me.dCANTIDADTOTAL
                    .iPRODUCCION = 0
                    .iCONVERSION = 0
                    .AltaDetallesMovimientoInventario("VENTAINTERNADETALLE", idDetalle, False, "ventainternadetalleprecio")

                End If
                ' For 233, one movement is written per active component row among the listed ids,
                ' with quantity = component CANTIDAD × dCANTIDADTOTAL, e.g. 0.5 × 4 = 2. Each
                ' component is also decreased through ActualizaDisminuyeInventario, and the last
                ' argument here is "ventainternadetalle" rather than the price table name used
                ' above.
                If Me.iID_ARTICULO = 233 Then
                    Dim dt As New DataTable
                    dt = cnx.DataTable("SELECT id_articulo, cantidad FROM compuestodetalle WHERE ID_ARTICULOCOMPUESTO = 233 AND id_articulo IN (66,121,124) AND status = 1;")
                    ' If the query returns no rows, no movement is written and the method still
                    ' returns True.
                    For i = 0 To dt.Rows.Count - 1
                        ' Each pass overwrites Inventario.iID_ARTICULO, so after the loop it holds
                        ' the last component, not the sold article.
                        .iID_ARTICULO = dt.Rows(i)("ID_ARTICULO")
                        .dCANTIDAD = dt.Rows(i)("CANTIDAD") * Me.dCANTIDADTOTAL
                        .dCANTIDADTOTAL = dt.Rows(i)("CANTIDAD") * Me.dCANTIDADTOTAL
                        .AltaDetallesMovimientoInventario("VENTAINTERNADETALLE", idDetalle, False, "ventainternadetalle")
                        .ActualizaDisminuyeInventario(.iID_ARTICULO, .dCANTIDAD)
                    Next
                Else
                    ' Same component expansion as above, over the component list for article 236.
                    If Me.iID_ARTICULO = 236 Then
                        Dim dt As New DataTable
                        dt = cnx.DataTable("SELECT id_articulo, cantidad FROM compuestodetalle WHERE ID_ARTICULOCOMPUESTO = 236 AND id_articulo IN (121,124,245) AND status = 1;")
                        For i = 0 To dt.Rows.Count - 1
                            .iID_ARTICULO = dt.Rows(i)("ID_ARTICULO")
                            .dCANTIDAD = dt.Rows(i)("CANTIDAD") * Me.dCANTIDADTOTAL
                            .dCANTIDADTOTAL = dt.Rows(i)("CANTIDAD") * Me.dCANTIDADTOTAL
                            .AltaDetallesMovimientoInventario("VENTAINTERNADETALLE", idDetalle, False, "ventainternadetalle")
                            .ActualizaDisminuyeInventario(.iID_ARTICULO, .dCANTIDAD)
                        Next

                    End If

                End If

            End With
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassVenta", "InsertarVentaInternaDetalle")
            Return False
        End Try
        Return True
    End Function

    Function InsertarVentaInternaDetallePrecio() As Boolean
        Try
            ' Called with False and its result ignored. It reuses dCANTIDAD from the detail step,
            ' and the caller supplies dPRECIOUNITARIO and dPRECIOTOTAL, which are not computed
            ' here.
            Me.cnx.manipuladorDatos(" INSERT INTO ventainternadetalleprecio SET ID_VENTAINTERNADETALLE = " & Me.iID_VENTAINTERNADETALLE & ",  ID_COMPRAPRECIOARTICULO = " & Me.iID_COMPRAPRECIOARTICULO & ",  CANTIDAD = " & Me.dCANTIDAD & ",  PRECIOUNITARIO = " & Me.dPRECIOUNITARIO & ",  PRECIOTOTAL = " & Me.dPRECIOTOTAL & ",  STATUS = 1 ;", False)

            Return True
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassVenta", "InsertarVentaInternaDetallePrecio")
            Return False

        End Try
    End Function


    Public Sub CancelarVenta()
        Try
            ' Only the row matching sale id, branch and sale branch is updated; if
            ' iID_SUCURSALVENTA changed since the insert, nothing matches and no error is raised.
            cnx.manipuladorDatos(" UPDATE VENTAINTERNA SET STATUS = 0, ACTUALIZACION = NOW(), ID_SUCURSALACTUALIZA='" & iDSucursal & "'  WHERE ID_VENTAINTERNA= " & Me.iID_VENTAINTERNA & "  and ID_SUCURSAL = " & iDSucursal & "  AND ID_SUCURSALVENTA = " & Me.iID_SUCURSALVENTA & " ;", False)
            With Me.Inventario

                ' Only movements recorded under TABLA 'VENTAINTERNA' are matched; the component
                ' movements written under "VENTAINTERNADETALLE" keep their status.
                cnx.manipuladorDatos(" UPDATE INVENTARIOMOVIMIENTO SET  STATUS = 0, ACTUALIZACION = NOW()  WHERE ID_TABLA = " & Me.iID_VENTAINTERNA & "  AND TABLA = 'VENTAINTERNA'  AND ID_SUCURSAL = " & iDSucursal & "  ;", False)

            End With
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassVenta", "CancelarVenta")
        End Try


    End Sub

    'Cantidad con letra como la imprimen los tickets, p. ej. 123.50 -> CIENTO VEINTITRES PESOS 50/100 M.N.
    Public Function CantidadALetras(ByVal numero As Object) As String
        ' CDec throws on non-numeric input. Decimal Math.Round uses round-half-to-even by default,
        ' so 2.005 becomes 2.00 before any words are built.
        Dim valor As Decimal = Math.Round(CDec(numero), 2)
        ' The sign is kept aside and the rest works on the absolute value, so -5 gives "MENOS
        ' CINCO PESOS 00/100 M.N.".
        Dim signo As String = If(valor < 0, "MENOS ", "")
        valor = Math.Abs(valor)
        Dim entero As Long = CLng(Math.Truncate(valor))
        ' For 123.50, entero is 123 and centavos is 50; rounding to two places first keeps
        ' centavos within 0 to 99.
        Dim centavos As Integer = CInt((valor - entero) * 100)
        Dim letras As String
        ' 0 and 1 are handled here because EnteroALetras returns "" for 0, and 1 needs the
        ' singular "PESO".
        If entero = 0 Then
            letras = "CERO PESOS"
        ElseIf entero = 1 Then
            letras = "UN PESO"
        Else
            ' Exact millions take "DE", e.g. 2000000 gives "DOS MILLONES DE PESOS", while 2000001
            ' gives "DOS MILLONES UN PESOS".
            letras = EnteroALetras(entero) & If(entero Mod 1000000 = 0, " DE PESOS", " PESOS")
        End If
        Return signo & letras & " " & centavos.ToString("00") & "/100 M.N."
    End Function

    ''' <summary>
    ''' Works recursively by splitting off millions, then thousands, then hundreds and tens; e.g.
    ''' 123 gives "CIENTO" plus the result for 23, "VEINTITRES". It returns "" for 0, which the Trim
    ''' calls absorb.
    ''' </summary>
    Private Function EnteroALetras(ByVal n As Long) As String
        ' Indexes 0 to 29 are direct words, because Spanish writes 16 through 29 as single words;
        ' that is also why decenas only starts being used at index 3.
        Dim unidades() As String = {"", "UN", "DOS", "TRES", "CUATRO", "CINCO", "SEIS", "SIETE", "OCHO", "NUEVE", "DIEZ", "ONCE", "DOCE", "TRECE", "CATORCE", "QUINCE",
                                    "DIECISEIS", "DIECISIETE", "DIECIOCHO", "DIECINUEVE", "VEINTE", "VEINTIUN", "VEINTIDOS", "VEINTITRES", "VEINTICUATRO", "VEINTICINCO",
                                    "VEINTISEIS", "VEINTISIETE", "VEINTIOCHO", "VEINTINUEVE"}
        Dim decenas() As String = {"", "", "", "TREINTA", "CUARENTA", "CINCUENTA", "SESENTA", "SETENTA", "OCHENTA", "NOVENTA"}
        Dim centenas() As String = {"", "CIENTO", "DOSCIENTOS", "TRESCIENTOS", "CUATROCIENTOS", "QUINIENTOS", "SEISCIENTOS", "SETECIENTOS", "OCHOCIENTOS", "NOVECIENTOS"}
        If n >= 1000000 Then
            Dim millones As Long = n \ 1000000
            ' Trim removes the trailing space when the remainder is zero, so 1000000 yields "UN
            ' MILLON".
            Return Trim(If(millones = 1, "UN MILLON", EnteroALetras(millones) & " MILLONES") & " " & EnteroALetras(n Mod 1000000))
        ElseIf n >= 1000 Then
            Dim miles As Long = n \ 1000
            ' A thousands part of 1 is just "MIL", e.g. 1500 gives "MIL QUINIENTOS", while 21000
            ' gives "VEINTIUN MIL".
            Return Trim(If(miles = 1, "", EnteroALetras(miles) & " ") & "MIL " & EnteroALetras(n Mod 1000))
        ElseIf n = 100 Then
            Return "CIEN"
        ElseIf n > 100 Then
            Return Trim(centenas(n \ 100) & " " & EnteroALetras(n Mod 100))
        ElseIf n >= 30 Then
            ' Tens and units are joined with "Y", e.g. 45 gives "CUARENTA Y CINCO" and 31 gives
            ' "TREINTA Y UN"; round tens like 40 take no suffix.
            Return decenas(n \ 10) & If(n Mod 10 = 0, "", " Y " & unidades(n Mod 10))
        End If
        ' Reached for n below 30, including 0, which maps to the empty first entry.
        Return unidades(n)
    End Function

End Class
