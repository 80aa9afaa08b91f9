' Records supplier purchases, expense purchases, internal purchases and transfer entries, payables
' (CUENTAPORPAGAR) and counter-receipts (CONTRARECIBO) in MySQL, and keeps inventory movements in
' step through a ClassInventario instance. Callers fill the public fields, then call an Alta,
' Actualiza, Cancela or Baja method, which builds SQL from those fields and runs it through the
' ClassConexion instance. Header inserts store their new ids in fields that the detail methods
' read, so a header call must come before its detail calls on the same object. CalcularTotales and
' CalculaSumaContraRecibo add into the total fields that the header inserts later write. The
' Cargar and Mostrar methods refill fields and bind grids from the database, and caught errors are
' logged through the connection object and turned into 0, False or an empty result.
Imports MySql.Data.MySqlClient

Public Class ClassCompra

    ''' <summary>
    ''' Connection helper behind every query, insert and log call in this class; it is created once
    ''' in the constructor and shared by all methods.
    ''' </summary>
    Private cnx As ClassConexion
    ''' <summary>
    ''' Inventory helper whose public fields are loaded just before each inventory call. The same
    ''' instance serves every method, so any value not reassigned before a call stays from the
    ''' previous one.
    ''' </summary>
    Private Inventario As ClassInventario

    ''' <summary>
    ''' iID_COMPRA receives the new id from AltaCompra and is the key for the detail, payable,
    ''' update and cancel methods. AltaCuentaPorPagar(False) also writes it into ID_COMPRAGASTO, so
    ''' for expense purchases the caller loads the expense id into it first.
    ''' </summary>
    Public iID_COMPRA, iID_SUCURSAL, iID_PROVEEDOR As Integer
    ''' <summary>
    ''' dTotal is never computed in this class. Callers set it before AltaCompra, AltaCompraGasto,
    ''' AltaCuentaPorPagar and the counter-receipt methods, which write it unchanged.
    ''' </summary>
    Public sNOMBREPROVEEDOR As String, dTotal As Decimal
    ''' <summary>
    ''' daFECHACOMPRA is a string. CargarCompra stores FECHAALTA in it, and AltaCompraGasto writes
    ''' it as an escaped literal into FECHAPAGO, so it must already be text that MySQL accepts as a
    ''' date.
    ''' </summary>
    Public sFACTURA, daFECHACOMPRA, sFOLIO, sOBSERVACIONES As String
    ''' <summary>
    ''' iID_CompraGasto is filled by AltaCompraGasto or MostrarCompraGASTO and is the key read by
    ''' the expense detail, cancel and display methods.
    ''' </summary>
    Public iFACTURADO, iID_TIPOPAGOCOMPRA, iID_CompraGasto, iID_CompraGastoDetalle As Integer

    Public iID_COMPRADETALLE, iID_ARTICULO As Integer
    ''' <summary>
    ''' These are the running header totals. CalcularTotales and CalculaSumaContraRecibo only add to
    ''' them, so they must be zeroed before a new purchase is totalled. AltaCompraGastoDetalle also
    ''' reads dIVA and dDESCUENTO as per-line values.
    ''' </summary>
    Public dCANTIDADTOTAL, dSUBTOTAL, dIVA, dDESCUENTO As Decimal

    'AGREGADOS PARA SUBGRID
    Public dIVAARTICULO, dPRECIOUNITARIO, dIMPORTE As Decimal
    Public iID_IVA, iID_TIPODESCUENTO, iSTATUS As Integer
    Public dDESCUENTOARTICULO As Decimal
    ''' <summary>
    ''' Lot and barcode ids are kept as strings. AltaCompraInternaDetalle leaves the ID_LOTE or
    ''' ID_CODIGOBARRA column out when the string is empty and passes both to the inventory helper.
    ''' </summary>
    Public iID_LOTE, iID_CODIGO As String
    Public iID_GASTO As Integer

    ''' <summary>
    ''' Unit configuration for one line. AltaDetalleCompra and ActualizarCompraArticulos write each
    ''' of dCANTIDADART, iID_UNIDAD, dPIEZAS, iID_UNIDADPIEZAS and dRANGO only when it is greater
    ''' than zero. The COMPRAUNIDAD method refills them from the newest stored configuration.
    ''' </summary>
    Public iID_COMPRAUNIDAD As Integer
    Public dCANTIDADART As Decimal
    Public iID_UNIDAD As Integer
    Public dPIEZAS As Decimal
    Public iID_UNIDADPIEZAS As Integer

    Public dRANGO As Decimal

    ''' <summary>
    ''' Inventory movement id created by AltaCompra or returned by ActualizarCompra.
    ''' AltaDetalleCompra hands it to the inventory helper so each detail line hangs off the
    ''' header's movement.
    ''' </summary>
    Private iID_MOVIMIENTOINVENTARIO As Integer
    ''' <summary>
    ''' Target of the pay and counter-receipt flag updates. AltaCuentaPorPagar returns the new
    ''' payable id but does not store it here, so the caller must copy it in.
    ''' </summary>
    Public iID_CUENTAPORPAGAR As Integer
    Public iTIPOCOMPRA As Integer

    ''' <summary>
    ''' CargarContraRecibo fills FechaInicio and FechaFin with the counter-receipt's FECHAALTA and
    ''' FECHAPAGO. DiasAumenta is the number of days AltaContraRecibo adds to the current date for
    ''' the due date.
    ''' </summary>
    Public FechaInicio As Date
    Public FechaFin As Date
    Public DiasAumenta As Integer
    ''' <summary>
    ''' Receives configuraciones.HORARECEPCION in AltaContraRecibo just before it is written into
    ''' the new counter-receipt.
    ''' </summary>
    Private HoraInicio As String
    Private HoraFin As String
    'VARIABLES AGREGADAS PARA COMPRA INTERNA'
    Public dCANTIDADENTRADA As Decimal
    ''' <summary>
    ''' iID_SUCURSALVENTA and iID_VENTAINTERNA are passed to the inventory helper for internal
    ''' purchase lines. dCANTIDADENTRADA is the entered quantity stored as CANTIDAD, beside
    ''' dCANTIDADTOTAL stored as CANTIDADTOTAL.
    ''' </summary>
    Public iID_PROVEEDORINTERNO, iID_SUCURSALVENTA As Integer
    Public sDETALLE As String
    ''' <summary>
    ''' iID_COMPRAINTERNA takes the id from the three internal-purchase header inserts.
    ''' CargarCompraInterna reads it as the VENTAINTERNA id to list, so at that point it must hold
    ''' the sale's id.
    ''' </summary>
    Public iID_COMPRAINTERNA, iID_VENTAINTERNA, iID_VENTAINTERNASUCURSAL, iID_COMPRAINTERNASUCURSAL, iID_COMPRAINTERNADETALLE As Integer


    ''' <summary>
    ''' Grid-backing table whose 19 string columns are added by CrearDataTableCompra. CargarCompra
    ''' fills a table that has this column order.
    ''' </summary>
    Public CompraTable As New DataTable("Compra")
    Public CompraRow As DataRow = CompraTable.NewRow

    ''' <summary>
    ''' Backs the expense-line grid; its columns come from CrearDataTableCompraServicios.
    ''' </summary>
    Public CompraServiciosTable As New DataTable("Compra")
    Public CompraServiciosRow As DataRow = CompraTable.NewRow

    ''' <summary>
    ''' Backs the counter-receipt grid; its columns come from CrearDataTableContraRecibo.
    ''' </summary>
    Public ContraReciboTable As New DataTable("Compra")
    Public ContraReciboRow As DataRow = ContraReciboTable.NewRow

    'AGREGADOS PARA CREDITOS'
    Public iID_RazonSocial, iID_CONTRARECIBO, iID_COMPRAPRECIOARTICULO As Integer
    'Agregados para inventario'
    Public iID_INVENTARIOMOVIMIENTO, iID_TIPOMOVIMIENTOINVENTARIO As Integer


    ''' <summary>
    ''' Builds the connection and inventory helpers that the other methods use without checking
    ''' them.
    ''' </summary>
    Public Sub New()
        Try
            cnx = New ClassConexion
            Inventario = New ClassInventario
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "Sub New()")
        End Try
    End Sub

    ''' <summary>
    ''' Adds the columns only when ID_ARTICULO is absent, so repeated calls leave the schema as it
    ''' is. Every column is a string, so numbers are held as text. The order matters because
    ''' CargarCompra adds rows by position, with the EDITADO, ELIMINADO and BD flags last.
    ''' </summary>
    Public Sub CrearDataTableCompra()
        Try
            With CompraTable
                If .Columns.Contains("ID_ARTICULO") Then
                Else

                    .Columns.Add("ID_ARTICULO", Type.GetType("System.String"))
                    .Columns.Add("ARTICULO", Type.GetType("System.String"))
                    .Columns.Add("CANTIDAD", Type.GetType("System.String"))
                    .Columns.Add("UNIDAD", Type.GetType("System.String"))
                    .Columns.Add("ID_UNIDAD", Type.GetType("System.String"))
                    .Columns.Add("PIEZAS", Type.GetType("System.String"))
                    .Columns.Add("UNIDADPIEZAS", Type.GetType("System.String"))
                    .Columns.Add("ID_UNIDADPIEZAS", Type.GetType("System.String"))
                    .Columns.Add("RANGO", Type.GetType("System.String"))
                    .Columns.Add("TOTAL", Type.GetType("System.String"))
                    .Columns.Add("PRECIOUNITARIO", Type.GetType("System.String"))
                    .Columns.Add("IVA", Type.GetType("System.String"))
                    .Columns.Add("DESCUENTO", Type.GetType("System.String"))
                    .Columns.Add("IMPORTE", Type.GetType("System.String"))
                    .Columns.Add("TIPODESCUENTO", Type.GetType("System.String"))
                    .Columns.Add("ID_IVA", Type.GetType("System.String"))
                    .Columns.Add("EDITADO", Type.GetType("System.String"))
                    .Columns.Add("ELIMINADO", Type.GetType("System.String"))
                    .Columns.Add("BD", Type.GetType("System.String"))
                End If
            End With
        Catch exc As Exception
            cnx.Log(exc.Message, "ClassCompra", "CrearDataTableCompra")
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same add-once guard, keyed on FACTURA. Each row describes one payable inside a
    ''' counter-receipt: its folio, invoice, date, total, payable id and purchase id.
    ''' </summary>
    Public Sub CrearDataTableContraRecibo()
        Try
            If ContraReciboTable.Columns.Contains("FACTURA") Then
            Else
                With ContraReciboTable

                    .Columns.Add("FOLIO", Type.GetType("System.String"))
                    .Columns.Add("FACTURA", Type.GetType("System.String"))
                    .Columns.Add("FECHAALTA", Type.GetType("System.String"))
                    .Columns.Add("TOTAL", Type.GetType("System.String"))
                    .Columns.Add("ID_CUENTAPORPAGAR", Type.GetType("System.String"))
                    .Columns.Add("ID_COMPRA", Type.GetType("System.String"))

                End With
            End If
        Catch exc As Exception
            cnx.Log(exc.Message, "ClassCompra", "CrearDataTableCompra")
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same add-once guard, keyed on ID_GASTO, for expense lines with their tax, discount
    ''' type and amount.
    ''' </summary>
    Public Sub CrearDataTableCompraServicios()

        Try
            If CompraServiciosTable.Columns.Contains("ID_GASTO") Then
            Else
                With CompraServiciosTable

                    .Columns.Add("ID_GASTO", Type.GetType("System.String"))
                    .Columns.Add("GASTO", Type.GetType("System.String"))
                    .Columns.Add("CANTIDAD", Type.GetType("System.String"))
                    .Columns.Add("IVA", Type.GetType("System.String"))
                    .Columns.Add("ID_IVA", Type.GetType("System.String"))
                    .Columns.Add("ID_TIPODESCUENTO", Type.GetType("System.String"))
                    .Columns.Add("DESCUENTO", Type.GetType("System.String"))
                    .Columns.Add("IMPORTE", Type.GetType("System.String"))

                End With
            End If
        Catch exc As Exception
            cnx.Log(exc.Message, "ClassCompra", "CrearDataTableCompraServicios")
        End Try


    End Sub

    ''' <summary>
    ''' Divides Importe by Total and rounds to four decimals by formatting to a string and letting
    ''' VB convert the text back to Decimal. Example: 100 / 3 gives 33.333…, which becomes "33.3333"
    ''' and then 33.3333. A zero Total makes Decimal division throw DivideByZeroException, which is
    ''' logged and returned as 0.
    ''' </summary>
    Public Function CalcularImporteUnitario(ByVal Importe As Decimal, ByVal Total As Decimal) As Decimal

        Dim unitario As Decimal

        Try

            unitario = Importe / Total
            unitario = Format(unitario, "##,####0.0000")
            CalcularImporteUnitario = unitario

        Catch ex As Exception
            cnx.Log(ex.Message, "ClassCompra", "CalcularImporteUnitario")
            CalcularImporteUnitario = 0

        End Try

    End Function

    ''' <summary>
    ''' Adds one line's amounts to the running totals. tmpIva is a percentage of the line amount.
    ''' The discount is looked up in TIPODESCUENTO only when tmpDescuento &gt; 0: DINERO = 1 adds it
    ''' as a fixed amount, any other value treats it as a percentage. Example: amount 200, IVA 16
    ''' and discount 10 add 200 to dSUBTOTAL and 32 to dIVA, plus 10 or 20 to dDESCUENTO depending
    ''' on the type. dTotal is not touched.
    ''' </summary>
    Public Sub CalcularTotales(ByVal tmpImporte As Decimal, ByVal tmpIva As Decimal, ByVal TipoDescuento As Integer, _
                                                    ByVal tmpDescuento As Decimal)

        Try

            dSUBTOTAL += tmpImporte

            If tmpIva > 0 Then
                dIVA += tmpImporte * (tmpIva / 100)
            End If

            '******************CALCULO DE DESCUENTO ********************************

            If tmpDescuento > 0 Then
                ' The line's subtotal and IVA are already added before this lookup runs. If the
                ' lookup throws, they stay in the totals while the discount does not.
                If CInt(cnx.DevolverCAMPO("ClassCompra", "select DINERO FROM TIPODESCUENTO where ID_TIPODESCUENTO= " & TipoDescuento & "")) = 1 Then
                    dDESCUENTO += tmpDescuento
                Else
                    dDESCUENTO += tmpImporte * (tmpDescuento / 100)
                End If

            End If

        Catch ex As MySqlException
            cnx.Log(ex.Message, "Classcompra", "CalcularTotales")
        Catch exc As Exception
            cnx.Log(exc.Message, "Classcompra", "CalcularTotales")
        End Try

    End Sub

    ''' <summary>
    ''' Adds one invoice amount to dSUBTOTAL for a counter-receipt sum. This is the same field
    ''' CalcularTotales uses, so reset it before starting a new sum.
    ''' </summary>
    Public Sub CalculaSumaContraRecibo(ByVal tmpImporte As Decimal)
        Try
            dSUBTOTAL += tmpImporte
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassCompra", "CalculaSumaContraRecibo")
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the header with STATUS 1, passing the three free-text fields through EscaparTexto.
    ''' The value manipuladorDatos returns with its True flag is kept as the new id and returned.
    ''' The method returns 0 on a MySqlException; other exception types are not caught here and
    ''' reach the caller.
    ''' </summary>
    Public Function AltaCompra() As Integer
        Try

            iID_COMPRA = cnx.manipuladorDatos(" INSERT INTO COMPRA set  FECHAALTA = NOW(),  TOTAL = '" & dTotal & "', ID_SUCURSAL = '" & iID_SUCURSAL & "'," & _
                                              " ID_PROVEEDOR = '" & iID_PROVEEDOR & "', FACTURA = '" & EscaparTexto(sFACTURA) & "', SUBTOTAL = '" & dSUBTOTAL & "' ," & _
                                              " DESCUENTO =  ' " & dDESCUENTO & "  ' , IVA = '" & dIVA & " ', OBSERVACIONES =  '" & EscaparTexto(sOBSERVACIONES) & "' , STATUS = 1," & _
                                              " ID_TIPOPAGOCOMPRA = " & iID_TIPOPAGOCOMPRA & " , FOLIO = '" & EscaparTexto(sFOLIO) & "',  FACTURADO = " & iFACTURADO & ", " & _
                                              " ID_USUARIOALTA = '" & IDUsuario & "',  ID_USUARIOALTASUCURSAL='" & IDUsuarioSuc & "' ; ", True)


            ' A movement type of 0 skips the inventory movement. iID_MOVIMIENTOINVENTARIO then
            ' keeps its earlier value, which AltaDetalleCompra will use.
            If iID_TIPOMOVIMIENTOINVENTARIO > 0 Then

                With Inventario

                    .iID_TIPOMOVIMIENTOINVENTARIO = iID_TIPOMOVIMIENTOINVENTARIO
                    .sDETALLES = sOBSERVACIONES
                    ' Clears the helper's movement id before creating a movement linked to
                    ' "COMPRA" and the new purchase id. The returned movement id is kept for the
                    ' detail lines.
                    .iID_INVENTARIOMOVIMIENTO = 0
                    iID_MOVIMIENTOINVENTARIO = .AltaMovimientoInventario("", "COMPRA", iID_COMPRA, 0)

                End With

            End If

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "AltaCompra")
            AltaCompra = 0
            Exit Function
        End Try

        AltaCompra = iID_COMPRA

    End Function


    ''' <summary>
    ''' Inserts one line for iID_COMPRA, records a price-history row, then adds an inventory detail
    ''' to the header's movement, so AltaCompra must run first on the same instance. Returns True
    ''' unless a MySqlException occurs. A failure inside AltaPrecioArticulo is logged there and does
    ''' not change this result.
    ''' </summary>
    Public Function AltaDetalleCompra() As Boolean
        Try


            Dim tmpCantidad As String = ""  ' PARA SABER  QUE CANTIDADES AGREGAR
            Dim tmpPiezas As String = ""
            Dim tmpIDUnidad As String = ""
            Dim tmpIDUnidadPiezas As String = ""
            Dim tmpRango As String = ""
            Dim TipoArticulo As String

            Dim IDPrecio As Integer

            ' Each optional clause ends with ", " so they can be chained in front of
            ' ACTUALIZACION. A zero value leaves that column out of the INSERT. Example:
            ' dCANTIDADART 3 with iID_UNIDAD 0 adds only " CANTIDAD = 3, ".
            If dCANTIDADART > 0 Then
                tmpCantidad = " CANTIDAD = " & dCANTIDADART & ", "
            End If

            If iID_UNIDAD > 0 Then
                tmpIDUnidad = " ID_UNIDADCANTIDAD = " & iID_UNIDAD & ", "
            End If

            If dPIEZAS > 0 Then
                tmpPiezas = " PIEZA = " & dPIEZAS & ", "
            End If

            If iID_UNIDADPIEZAS > 0 Then
                tmpIDUnidadPiezas = " ID_UNIDADPIEZA = " & iID_UNIDADPIEZAS & ", "
            End If

            If dRANGO > 0 Then
                tmpRango = " RANGO = " & dRANGO & ",  "
            End If

            ' The article's type is read first so the detail row can store it in ID_TIPOARTICULO.
            TipoArticulo = cnx.DevolverCAMPO("ClassCompra", "SELECT ID_TIPOARTICULO FROM articulo WHERE ID_ARTICULO= " & iID_ARTICULO & ";")

            iID_COMPRADETALLE = cnx.manipuladorDatos(" INSERT INTO compradetalle SET  ID_SUCURSAL= '" & iID_SUCURSAL & " '  , ID_COMPRA = '" & iID_COMPRA & " ',  " & _
                                                     " ID_COMPRASUCURSAL=" & IDSucursal & ",  ID_ARTICULO = '" & iID_ARTICULO & "'," & _
                                                     "  CANTIDADTOTAL='" & dCANTIDADTOTAL & "' , PRECIOUNITARIO = '" & dPRECIOUNITARIO & " ',   IMPORTE = '" & dIMPORTE & "',  ID_IVA = " & iID_IVA & ",  IVA = " & dIVAARTICULO & ",  DESCUENTO = '" & dDESCUENTOARTICULO & "', " & _
                                                     " ID_TIPODESCUENTO = " & iID_TIPODESCUENTO & ",  STATUS = 1," & tmpCantidad & tmpIDUnidad & tmpPiezas & tmpIDUnidadPiezas & tmpRango & " ACTUALIZACION = NOW(),  ID_TIPOARTICULO= '" & EscaparTexto(TipoArticulo) & "'  ;", True)

            ' Uses the default status 2, together with the line's unit price and total quantity.
            IDPrecio = AltaPrecioArticulo()

            With Inventario

                .iID_COMPRAPRECIOARTICULO = IDPrecio
                .iID_INVENTARIOMOVIMIENTO = iID_MOVIMIENTOINVENTARIO
                .iID_ARTICULO = iID_ARTICULO
                .dCANTIDAD = Me.dCANTIDADTOTAL
                ' The inventory detail receives dCANTIDADTOTAL, not the per-unit dCANTIDADART, and
                ' is tied to this line's COMPRADETALLE id.
                .AltaDetallesMovimientoInventario("COMPRADETALLE", iID_COMPRADETALLE, False, "")

            End With

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "AltaDetalleCompra")
            AltaDetalleCompra = False
            Exit Function
        End Try

        AltaDetalleCompra = True

    End Function

    ''' <summary>
    ''' Inserts a price-history row. With a supplier id above 0 it is keyed on ID_PROVEEDOR;
    ''' otherwise the current branch goes into ID_PROVEEDORSUCURSAL. BuscarPrecioUnitario reads back
    ''' the newest row whose status is not 0, so any nonzero status makes this price current.
    ''' Returns the new id, or 0 on a MySqlException.
    ''' </summary>
    Public Function AltaPrecioArticulo(Optional ByVal status As Integer = 2) As Integer
        Dim PorProveedor As String
        Dim IDPrecio As Integer


        Try

            If iID_PROVEEDOR > 0 Then
                PorProveedor = " ID_PROVEEDOR = " & iID_PROVEEDOR & ","
            Else
                PorProveedor = " ID_PROVEEDORSUCURSAL= " & IDSucursal & ","
            End If

            IDPrecio = cnx.manipuladorDatos(" INSERT INTO compraprecioarticulo SET  FECHAALTA = NOW(), ID_ARTICULO = " & iID_ARTICULO & ", " & PorProveedor & " PRECIOUNITARIO = " & dPRECIOUNITARIO & ",  CANTIDAD = " & dCANTIDADTOTAL & ",  STATUS = '" & status & "',  ID_SUCURSAL = " & IDSucursal & " ; ", True)
            AltaPrecioArticulo = IDPrecio

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra()", "AltaPrecioArticulo")
            AltaPrecioArticulo = 0
        End Try

    End Function

    ''' <summary>
    ''' Stores the unit configuration for the article in the current branch, which COMPRAUNIDAD and
    ''' LlenarCombosUnidades read later. Unlike the detail insert, RANGO is always written, even
    ''' when it is 0, and the insert result is not used.
    ''' </summary>
    Public Function AltaUnidadesCompra() As Boolean
        Try

            Dim tmpPiezas As String = ""
            Dim tmpIDUnidad As String = ""
            Dim tmpIDUnidadPiezas As String = ""

            If iID_UNIDAD > 0 Then
                tmpIDUnidad = " ID_UNIDAD = " & iID_UNIDAD & ", "
            End If

            If dPIEZAS > 0 Then
                tmpPiezas = " PIEZAS = " & dPIEZAS & ", "
            End If

            If iID_UNIDADPIEZAS > 0 Then
                tmpIDUnidadPiezas = " ID_UNIDADPIEZAS = " & iID_UNIDADPIEZAS & ", "
            End If

            cnx.manipuladorDatos("INSERT INTO COMPRAUNIDAD SET  ID_SUCURSAL = " & IDSucursal & ", ID_ARTICULO = " & Me.iID_ARTICULO & " ," & tmpIDUnidad & tmpPiezas & tmpIDUnidadPiezas & " RANGO = " & dRANGO & ",  FECHAALTA = NOW(),  ACTUALIZACION = NOW(), STATUS = 1; ", False)

            AltaUnidadesCompra = True

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "AltaUnidadesCompra")
            AltaUnidadesCompra = False
        End Try

    End Function

    ''' <summary>
    ''' Creates a payable authorized by the current user at creation. With True it is linked through
    ''' ID_COMPRA and the session branch. With False, iID_COMPRA goes into ID_COMPRAGASTO together
    ''' with iID_SUCURSAL. IMPORTE takes dSUBTOTAL. The new id is returned, or 0 on a
    ''' MySqlException.
    ''' </summary>
    Public Function AltaCuentaPorPagar(ByVal CompraProveedor As Boolean) As Integer

        Dim Compra As String

        Try

            If CompraProveedor Then

                Compra = " ID_COMPRA = " & iID_COMPRA & ",  ID_SUCURSAL = " & IDSucursal & ","

            Else

                Compra = " ID_COMPRAGASTO = " & iID_COMPRA & ",  ID_SUCURSAL = " & iID_SUCURSAL & ","

            End If

            AltaCuentaPorPagar = cnx.manipuladorDatos("INSERT INTO CUENTAPORPAGAR SET " & Compra & _
                                                      " IMPORTE= " & dSUBTOTAL & ", DESCUENTO =  ' " & dDESCUENTO & "  ' , IVA = " & dIVA & " ," & _
                                                      " TOTAL  = " & dTotal & " , ID_TIPOPAGOCOMPRA=" & iID_TIPOPAGOCOMPRA & "," & _
                                                      " STATUS = 1 , ID_PROVEEDOR = " & iID_PROVEEDOR & " ," & _
                                                      " FECHAALTA = NOW() , ID_USUARIOAUTORIZA = " & IDUsuario & " , FECHAAUTORIZA = NOW(), " & _
                                                      " ID_TIPOCOMPRA = " & iTIPOCOMPRA & " ;", True)

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "AltaCuentaPorPagar")
            AltaCuentaPorPagar = 0
        End Try

    End Function

    ''' <summary>
    ''' Inserts an internal purchase header, with the sale link columns only when their ids are
    ''' above 0. A movement of the caller's iID_TIPOMOVIMIENTOINVENTARIO is created only when the
    ''' insert yields a positive id, and that movement id is copied into iID_INVENTARIOMOVIMIENTO.
    ''' </summary>
    Public Function AltaCompraInterna() As Integer
        Dim venta As String = ""
        Try

            ' The clauses chain in front of ID_USUARIOCOMPRA. Example: sale id 15 with branch 0
            ' adds only " ID_VENTAINTERNA = '15', ".
            If iID_VENTAINTERNA > 0 Then
                venta = " ID_VENTAINTERNA = '" & iID_VENTAINTERNA & "', "
            End If

            If iID_VENTAINTERNASUCURSAL > 0 Then
                venta &= " ID_VENTAINTERNASUCURSAL ='" & iID_VENTAINTERNASUCURSAL & "', "
            End If

            iID_COMPRAINTERNA = cnx.manipuladorDatos("INSERT INTO COMPRAINTERNA SET ID_SUCURSAL = " & IDSucursal & "," & venta & _
                                                     " ID_USUARIOCOMPRA = " & IDUsuario & ",  ID_USUARIOCOMPRASUCURSAL = " & IDUsuarioSuc & ",  DETALLE = '" & EscaparTexto(sDETALLE) & "', " & _
                                                     "FECHAALTA=NOW(), STATUS=1  ;", True)

            If iID_COMPRAINTERNA > 0 Then
                With Inventario
                    .iID_TIPOMOVIMIENTOINVENTARIO = Me.iID_TIPOMOVIMIENTOINVENTARIO
                    .iID_INVENTARIOMOVIMIENTO = 0
                    .iID_INVENTARIOMOVIMIENTO = .AltaMovimientoInventario("", "COMPRAINTERNA", iID_COMPRAINTERNA, 0)
                    iID_INVENTARIOMOVIMIENTO = .iID_INVENTARIOMOVIMIENTO
                End With
            End If

            AltaCompraInterna = iID_COMPRAINTERNA

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "AltaCompraInterna()")
            AltaCompraInterna = 0
        End Try

    End Function

    ''' <summary>
    ''' Same header insert as AltaCompraInterna, but it also stores PAGOTOTAL from the text of
    ''' dIMPORTE. It chooses the movement type itself and creates the movement without checking the
    ''' insert id. The movement id stays in the helper and is not copied to this class.
    ''' </summary>
    Public Function AltaCompraInternaManual() As Integer
        Dim venta As String = ""

        Try

            If iID_VENTAINTERNA > 0 Then
                venta = " ID_VENTAINTERNA = '" & iID_VENTAINTERNA & "', "
            End If

            If iID_VENTAINTERNASUCURSAL > 0 Then
                venta &= " ID_VENTAINTERNASUCURSAL ='" & iID_VENTAINTERNASUCURSAL & "', "
            End If

            iID_COMPRAINTERNA = cnx.manipuladorDatos("INSERT INTO COMPRAINTERNA SET ID_SUCURSAL = " & IDSucursal & "," & venta & _
                                                     " ID_USUARIOCOMPRA = " & IDUsuario & ",  ID_USUARIOCOMPRASUCURSAL = " & IDUsuarioSuc & ",  DETALLE = '" & EscaparTexto(sDETALLE) & "', " & _
                                                     "FECHAALTA=NOW(), PAGOTOTAL='" & Trim(dIMPORTE) & "',  STATUS=1  ;", True)

            With Inventario
                ' The type is the active TIPOMOVIMIENTOINVENTARIO row flagged COMPRA=1, not the
                ' caller's iID_TIPOMOVIMIENTOINVENTARIO.
                .iID_TIPOMOVIMIENTOINVENTARIO = cnx.DevolverCAMPO("ClassVenta", "select ID_TIPOMOVIMIENTOINVENTARIO from TIPOMOVIMIENTOINVENTARIO WHERE COMPRA=1 AND STATUS=1;")
                .iID_INVENTARIOMOVIMIENTO = .AltaMovimientoInventario("", "COMPRAINTERNA", iID_COMPRAINTERNA, 0)
            End With

            AltaCompraInternaManual = iID_COMPRAINTERNA

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "AltaCompraInterna()")
            AltaCompraInternaManual = 0
        End Try


    End Function

    ''' <summary>
    ''' Receiving side of a transfer, with the same header insert as AltaCompraInterna. The movement
    ''' type is the active one with TRASPASO=1 and TIPOOPERACION=1. iID_VENTAINTERNASUCURSAL goes as
    ''' the last argument where the other movement calls pass 0, and the returned movement id is
    ''' discarded.
    ''' </summary>
    Public Function AltaTraspasoEntrada() As Integer
        Dim venta As String = ""

        Try

            If iID_VENTAINTERNA > 0 Then
                venta = " ID_VENTAINTERNA = '" & iID_VENTAINTERNA & "', "
            End If

            If iID_VENTAINTERNASUCURSAL > 0 Then
                venta &= " ID_VENTAINTERNASUCURSAL ='" & iID_VENTAINTERNASUCURSAL & "', "
            End If

            iID_COMPRAINTERNA = cnx.manipuladorDatos("INSERT INTO COMPRAINTERNA SET ID_SUCURSAL = " & IDSucursal & "," & venta & _
                                                     " ID_USUARIOCOMPRA = " & IDUsuario & ",  ID_USUARIOCOMPRASUCURSAL = " & IDUsuarioSuc & ",  DETALLE = '" & EscaparTexto(sDETALLE) & "', " & _
                                                     "FECHAALTA=NOW(), STATUS=1  ;", True)


            With Inventario
                .iID_TIPOMOVIMIENTOINVENTARIO = cnx.DevolverCAMPO("ClassVenta", "select ID_TIPOMOVIMIENTOINVENTARIO from TIPOMOVIMIENTOINVENTARIO WHERE TRASPASO=1 AND TIPOOPERACION=1 AND STATUS=1;")
                .AltaMovimientoInventario("", "COMPRAINTERNA", iID_COMPRAINTERNA, iID_VENTAINTERNASUCURSAL)
            End With

            AltaTraspasoEntrada = iID_COMPRAINTERNA

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "AltaCompraInterna()")
            AltaTraspasoEntrada = 0
        End Try

    End Function

    ''' <summary>
    ''' Inserts one internal purchase line and mirrors it in inventory. It has no declared return
    ''' type, so the True or False comes back as Object. The inventory part has its own Try, so its
    ''' errors are logged and the result is still True; only failures outside that block return
    ''' False.
    ''' </summary>
    Public Function AltaCompraInternaDetalle()
        Dim Lote As String = ""
        Dim Codigo As String = ""

        Try

            ' In VB a Nothing string compares equal to "", so an unset lot or barcode is also left
            ' out.
            If iID_LOTE <> "" Then
                Lote = " ID_LOTE = '" & EscaparTexto(iID_LOTE) & "', "
            End If

            If iID_CODIGO <> "" Then
                Codigo = " ID_CODIGOBARRA = '" & EscaparTexto(iID_CODIGO) & "', "
            End If

            iID_COMPRAINTERNADETALLE = cnx.manipuladorDatos("INSERT INTO COMPRAINTERNADETALLE SET  ID_ARTICULO = " & Me.iID_ARTICULO & ", ID_COMPRAINTERNA= " & Me.iID_COMPRAINTERNA & ",  ID_COMPRAINTERNASUCURSAL= " & Me.iID_COMPRAINTERNASUCURSAL & ", " & _
                                                            "CANTIDAD=" & dCANTIDADENTRADA & ", CANTIDADTOTAL = " & dCANTIDADTOTAL & ",  ID_SUCURSAL=" & IDSucursal & "," & Lote & Codigo & " STATUS=1;", True)

            With Inventario

                Try

                    ' Articles 233 and 236 are not entered under their own id. Their stock is
                    ' booked through component rows below. Every other article gets one detail row
                    ' with the entered total, lot, barcode and internal-sale link.
                    If iID_ARTICULO <> 233 And iID_ARTICULO <> 236 Then

                        .iID_ARTICULO = iID_ARTICULO
                        .dCANTIDAD = Me.dCANTIDADTOTAL
                        .dCANTIDADTOTAL = Me.dCANTIDADTOTAL
                        .iPRODUCCION = 0
                        .iCONVERSION = 0
                        .bCompraInterna = True
                        .iID_VENTAINTERNA = iID_VENTAINTERNA
                        .iID_SUCURSALVENTA = iID_SUCURSALVENTA
                        .iID_LOTE = Me.iID_LOTE
                        .iID_CODIGO = Me.iID_CODIGO
                        .AltaDetallesMovimientoInventario("COMPRAINTERNADETALLE", iID_COMPRAINTERNADETALLE, False, "")

                    End If

                    ' Each active component with one of the listed ids gets quantity = component
                    ' CANTIDAD × dCANTIDADTOTAL, followed by ActualizaAumentaInventario. Example:
                    ' 0.25 per unit × 8 units = 2. After the loop the helper's article field holds
                    ' the last component.
                    If iID_ARTICULO = 233 Then      'BRISKET
                        Dim Componentes As New DataTable
                        Componentes = cnx.DataTable("SELECT id_articulo, cantidad FROM compuestodetalle WHERE ID_ARTICULOCOMPUESTO = 233 AND id_articulo IN (66,121,124) AND status = 1;")
                        For i As Integer = 0 To Componentes.Rows.Count - 1

                            .iID_ARTICULO = Componentes.Rows(i).Item("ID_ARTICULO")
                            .dCANTIDAD = Componentes.Rows(i).Item("CANTIDAD") * Me.dCANTIDADTOTAL
                            .dCANTIDADTOTAL = Componentes.Rows(i).Item("CANTIDAD") * Me.dCANTIDADTOTAL
                            .AltaDetallesMovimientoInventario("COMPRAINTERNADETALLE", iID_COMPRAINTERNADETALLE, False, "")

                            .ActualizaAumentaInventario()

                        Next
                    ElseIf iID_ARTICULO = 236 Then    'PECHUGA DESHUESADA
                        ' Same expansion as the branch above, with its own list of component ids.
                        Dim Componentes As New DataTable
                        Componentes = cnx.DataTable("SELECT id_articulo, cantidad FROM compuestodetalle WHERE ID_ARTICULOCOMPUESTO = 236 AND id_articulo IN (121,124,245) AND status = 1;")
                        For i As Integer = 0 To Componentes.Rows.Count - 1

                            .iID_ARTICULO = Componentes.Rows(i).Item("ID_ARTICULO")
                            .dCANTIDAD = Componentes.Rows(i).Item("CANTIDAD") * Me.dCANTIDADTOTAL
                            .dCANTIDADTOTAL = Componentes.Rows(i).Item("CANTIDAD") * Me.dCANTIDADTOTAL

                            .AltaDetallesMovimientoInventario("COMPRAINTERNADETALLE", iID_COMPRAINTERNADETALLE, False, "")
                            .ActualizaAumentaInventario()
                        Next
                    End If

                Catch exc As Exception
                    cnx.Log(exc.Message, "ClassCompra", "AltaCompraInternaDetalle(detalles de inventario)")
                End Try

            End With

            AltaCompraInternaDetalle = True

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "AltaCompraInternaDetalle")
            AltaCompraInternaDetalle = False

        Catch exc As Exception
            cnx.Log(exc.Message, "ClassCompra", "AltaCompraInternaDetalle")
            AltaCompraInternaDetalle = False
        End Try

    End Function

    ''' <summary>
    ''' Manual internal purchase line. The article itself is always booked through
    ''' AltaDetallesMovInventarioCompraManual with dCANTIDADENTRADA, the total, IDPrecio and the
    ''' unit price. For 233 or 236, component rows are added as well, scaled as in
    ''' AltaCompraInternaDetalle. There is no inner Try here, so inventory errors also make the
    ''' result False.
    ''' </summary>
    Public Function AltaCompraManual(ByVal IDPrecio As Integer)
        Dim dtCompuesto As DataTable
        Try

            iID_COMPRAINTERNADETALLE = cnx.manipuladorDatos("INSERT INTO COMPRAINTERNADETALLE SET  ID_ARTICULO = " & Me.iID_ARTICULO & ", ID_COMPRAINTERNA= " & Me.iID_COMPRAINTERNA & ",  ID_COMPRAINTERNASUCURSAL= " & Me.iID_COMPRAINTERNASUCURSAL & ", " & _
                                                     "CANTIDAD=" & dCANTIDADENTRADA & ", CANTIDADTOTAL = " & dCANTIDADTOTAL & ",  ID_SUCURSAL=" & IDSucursal & ", STATUS=1;", True)

            With Inventario
                .iID_ARTICULO = iID_ARTICULO
                .dCANTIDAD = Me.dCANTIDADENTRADA
                .dCANTIDADTOTAL = Me.dCANTIDADTOTAL
                .iPRODUCCION = 0
                .iCONVERSION = 0
                .bCompraInterna = True
                .iID_VENTAINTERNA = iID_VENTAINTERNA
                .iID_SUCURSALVENTA = iID_SUCURSALVENTA
                .iID_COMPRAPRECIOARTICULO = IDPrecio
                .dPRECIOUNITARIO = Me.dPRECIOUNITARIO
                .AltaDetallesMovInventarioCompraManual("COMPRAINTERNADETALLE", iID_COMPRAINTERNADETALLE, False, "")

                ' Here the components are booked in addition to the composite's own entry, not
                ' instead of it.
                If iID_ARTICULO = 233 Then      'BRISKET
                    dtCompuesto = New DataTable
                    dtCompuesto = cnx.DataTable("SELECT id_articulo, cantidad FROM compuestodetalle WHERE ID_ARTICULOCOMPUESTO = 233 AND id_articulo IN (66,121,124) AND status = 1;")
                    For i As Integer = 0 To dtCompuesto.Rows.Count - 1

                        .iID_ARTICULO = dtCompuesto.Rows(i).Item("ID_ARTICULO")
                        .dCANTIDAD = dtCompuesto.Rows(i).Item("CANTIDAD") * Me.dCANTIDADTOTAL
                        .dCANTIDADTOTAL = dtCompuesto.Rows(i).Item("CANTIDAD") * Me.dCANTIDADTOTAL
                        .AltaDetallesMovInventarioCompraManual("COMPRAINTERNADETALLE", iID_COMPRAINTERNADETALLE, False, "")

                        .ActualizaAumentaInventario()

                    Next
                ElseIf iID_ARTICULO = 236 Then    'PECHUGA DESHUESADA
                    dtCompuesto = New DataTable
                    dtCompuesto = cnx.DataTable("SELECT id_articulo, cantidad FROM compuestodetalle WHERE ID_ARTICULOCOMPUESTO = 236 AND id_articulo IN (121,124,245) AND status = 1;")
                    For i As Integer = 0 To dtCompuesto.Rows.Count - 1

                        .iID_ARTICULO = dtCompuesto.Rows(i).Item("ID_ARTICULO")
                        .dCANTIDAD = dtCompuesto.Rows(i).Item("CANTIDAD") * Me.dCANTIDADTOTAL
                        .dCANTIDADTOTAL = dtCompuesto.Rows(i).Item("CANTIDAD") * Me.dCANTIDADTOTAL

                        .AltaDetallesMovInventarioCompraManual("COMPRAINTERNADETALLE", iID_COMPRAINTERNADETALLE, False, "")
                        .ActualizaAumentaInventario()
                    Next
                End If
            End With

            AltaCompraManual = True

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "AltaCompraInternaDetalle")
            AltaCompraManual = False

        Catch exc As Exception
            cnx.Log(exc.Message, "ClassCompra", "AltaCompraInternaDetalle")
            AltaCompraManual = False
        End Try

    End Function

    ''' <summary>
    ''' Creates a counter-receipt with the configured reception hour. FECHAPAGO is the current date
    ''' plus DiasAumenta days, so 15 puts the due date 15 days after FECHAALTA. iID_RazonSocial is
    ''' stored as ID_SUCURSALFACTURA. The new id goes into iID_CONTRARECIBO for
    ''' AltaContraReciboDetalles and is returned, or 0 on error.
    ''' </summary>
    Public Function AltaContraRecibo() As Integer

        Try

            HoraInicio = cnx.DevolverCAMPO("ClassCompra", "select HORARECEPCION FROM configuraciones;")

            iID_CONTRARECIBO = cnx.manipuladorDatos(" INSERT INTO CONTRARECIBO SET  ID_PROVEEDOR = " & iID_PROVEEDOR & ",  TOTAL = " & dTotal & " ," & _
                                                    " FECHAALTA = NOW(),  FECHAPAGO = DATE_ADD(now(), INTERVAL " & DiasAumenta & " DAY), HORARECEPCION = '" & EscaparTexto(HoraInicio) & "', " & _
                                                    " STATUS=1 , ID_SUCURSALFACTURA = " & iID_RazonSocial & " ;", True)

            AltaContraRecibo = iID_CONTRARECIBO

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "AltaContraRecibo")
            AltaContraRecibo = 0
        End Try

    End Function

    ''' <summary>
    ''' Adds one payable to the counter-receipt in iID_CONTRARECIBO. Call it once per payable with
    ''' iID_CUENTAPORPAGAR, sFACTURA and dTotal loaded for that invoice; dTotal here is the invoice
    ''' total, not the header total.
    ''' </summary>
    Public Sub AltaContraReciboDetalles()

        Try

            cnx.manipuladorDatos(" INSERT INTO CONTRARECIBODETALLES SET  ID_CONTRARECIBO = " & iID_CONTRARECIBO & ",  ID_CUENTAPORPAGAR = " & iID_CUENTAPORPAGAR & " , " & _
                                 " FACTURA = '" & EscaparTexto(sFACTURA) & "',  TOTAL = " & dTotal & " ;", False)


            ' Runs only after the detail insert succeeds, because a MySqlException from the insert
            ' jumps past it.
            ContraReciboCuentaPorPagar()

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "AltaContraReciboDetalles")
        End Try

    End Sub

    ''' <summary>
    ''' Inserts an expense purchase header with STATUS 1 and catches every exception type. The new
    ''' id is stored in iID_CompraGasto and returned, or 0 on failure.
    ''' </summary>
    Public Function AltaCompraGasto() As Integer

        Try

            iID_CompraGasto = cnx.manipuladorDatos("INSERT INTO COMPRAGASTO SET   ID_PROVEEDOR = " & iID_PROVEEDOR & ",  FOLIO = '" & EscaparTexto(sFOLIO) & "', FECHAALTA = NOW()," & _
                                                   " FACTURA = '" & EscaparTexto(sFACTURA) & "' , ID_SUCURSAL = " & iID_SUCURSAL & ",  TOTAL = " & dTotal & ", " & _
                                                   " SUBTOTAL = " & dSUBTOTAL & ",  DESCUENTO = " & dDESCUENTO & ", " & _
                                                   " IVA = " & dIVA & ",  OBSERVACIONES = '" & EscaparTexto(sOBSERVACIONES) & "',  ID_TIPOPAGOCOMPRA = " & iID_TIPOPAGOCOMPRA & "," & _
                                                   "  FECHAPAGO = '" & EscaparTexto(daFECHACOMPRA) & "',  FACTURADO = " & iFACTURADO & ",  STATUS = 1  ;", True)

            AltaCompraGasto = iID_CompraGasto

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "AltaCompraServicio")
            AltaCompraGasto = 0
        Catch exc As Exception
            cnx.Log(exc.Message, "ClassCompra", "AltaCompraServicio")
            AltaCompraGasto = 0
        End Try

    End Function

    ''' <summary>
    ''' Inserts one expense line under iID_CompraGasto from dCANTIDADENTRADA, dIVA, dDESCUENTO,
    ''' dIMPORTE and the id fields. dIVA and dDESCUENTO are shared with the header totals, so insert
    ''' the header before reusing them for lines.
    ''' </summary>
    Public Sub AltaCompraGastoDetalle()

        Try

            cnx.manipuladorDatos(" INSERT INTO compragastodetalle SET  ID_COMPRAGASTO = " & iID_CompraGasto & ",  ID_GASTO = " & iID_GASTO & ", " & _
                                 " CANTIDAD = " & dCANTIDADENTRADA & " , IVA = " & dIVA & ",  ID_IVA = " & iID_IVA & ",  DESCUENTO = " & dDESCUENTO & ", " & _
                                 " ID_TIPODESCUENTO = " & iID_TIPODESCUENTO & ",  IMPORTE = " & dIMPORTE & ",  ACTUALIZACION = NOW(),  STATUS = 1  ;", False)

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "AltaCompraGastoDetalle")
        Catch exc As Exception
            cnx.Log(exc.Message, "ClassCompra", "AltaCompraGastoDetalle")
        End Try

    End Sub

    ''' <summary>
    ''' Adds one to the supplier's FOLIO counter. GenerarHomoclave reads the current counter, so the
    ''' order of the two calls decides which number a generated key gets.
    ''' </summary>
    Public Sub ActualizarFolioProveedor()

        Try

            cnx.manipuladorDatos(" UPDATE PROVEEDOR SET  FOLIO = FOLIO + 1  WHERE ID_PROVEEDOR = " & iID_PROVEEDOR & " ; ", False)


        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "ActualizarFolioProveedor()")
        End Try

    End Sub

    ''' <summary>
    ''' Rewrites the header amounts and observations for the current branch. FACTURADO is only ever
    ''' set to 1 here, never cleared. The inventory helper then refreshes the purchase's movement,
    ''' and a non-empty returned id replaces iID_MOVIMIENTOINVENTARIO. Returns True unless a
    ''' MySqlException occurs.
    ''' </summary>
    Public Function ActualizarCompra(ByVal FACTURADO As Boolean) As Boolean
        Dim Actualiza As String = ""
        Dim res As String

        Try

            If FACTURADO Then
                Actualiza = " FACTURADO = 1 , "
            End If

            cnx.manipuladorDatos("UPDATE COMPRA SET  ACTUALIZACION = NOW(), TOTAL= " & dTotal & " , SUBTOTAL= " & dSUBTOTAL & " ," & _
                                 " DESCUENTO= " & dDESCUENTO & " , IVA = " & dIVA & " , OBSERVACIONES = '" & EscaparTexto(sOBSERVACIONES) & "' , " & Actualiza & _
                                 " ID_USUARIOACTUALIZA = " & IDUsuario & ", ACTUALIZACION = NOW()  WHERE ID_COMPRA = " & iID_COMPRA & " AND " & _
                                 "ID_SUCURSAL= " & IDSucursal & " ;", False)


            With Inventario
                res = .ActualizaMovimientoInventario("COMPRA", iID_COMPRA)
            End With

            If res.Length > 0 Then
                iID_MOVIMIENTOINVENTARIO = res
            End If

            ActualizarCompra = True

        Catch ex As MySqlException
            cnx.Log(ex.Message, "Classcompra", "AutorizarCompra")
            ActualizarCompra = False
        End Try

    End Function

    ''' <summary>
    ''' Soft-cancels the counter-receipt header only. Its details and payable flags are handled by
    ''' BajaContraReciboDetalles.
    ''' </summary>
    Public Function BajaContraRecibo() As Boolean

        Try

            cnx.manipuladorDatos(" UPDATE CONTRARECIBO SET  ACTUALIZACION = NOW(),  STATUS=0  WHERE ID_CONTRARECIBO = " & iID_CONTRARECIBO & " ;", False)
            BajaContraRecibo = True

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "AltaContraRecibo")
            BajaContraRecibo = False
        End Try

    End Function

    ''' <summary>
    ''' Soft-cancels every detail row of iID_CONTRARECIBO, but clears the CONTRARECIBO flag only on
    ''' the payable currently in iID_CUENTAPORPAGAR.
    ''' </summary>
    Public Sub BajaContraReciboDetalles()

        Try

            cnx.manipuladorDatos(" UPDATE CONTRARECIBODETALLES SET  ACTUALIZACION = NOW(),  STATUS = 0  WHERE ID_CONTRARECIBO = " & iID_CONTRARECIBO & "  ; ", False)

            BajaContraReciboCuentaPorPagar()

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "AltaContraReciboDetalles")
        End Try

    End Sub

    ''' <summary>
    ''' Updates the line matched by purchase, article and branch, with the same optional clauses as
    ''' AltaDetalleCompra. It then looks up the line id and passes the new total to the helper to
    ''' raise stock and refresh the movement detail. Finally it adds a new price-history row with
    ''' status 2; the old row is left as it is.
    ''' </summary>
    Public Sub ActualizarCompraArticulos()
        Dim CantidadAntes As Decimal
        Dim tmpCantidad As String = ""  ' PARA SABER  QUE CANTIDADES AGREGAR
        Dim tmpPiezas As String = ""
        Dim tmpIDUnidad As String = ""
        Dim tmpIDUnidadPiezas As String = ""
        Dim tmpRango As String = ""

        Try


            If dCANTIDADART > 0 Then
                tmpCantidad = " CANTIDAD = " & dCANTIDADART & ", "
            End If

            If iID_UNIDAD > 0 Then
                tmpIDUnidad = " ID_UNIDADCANTIDAD = " & iID_UNIDAD & ", "
            End If

            If dPIEZAS > 0 Then
                tmpPiezas = " PIEZA = " & dPIEZAS & ", "
            End If

            If iID_UNIDADPIEZAS > 0 Then
                tmpIDUnidadPiezas = " ID_UNIDADPIEZA = " & iID_UNIDADPIEZAS & ", "
            End If

            If dRANGO > 0 Then
                tmpRango = " RANGO = " & dRANGO & ",  "
            End If

            ' Read before the UPDATE below, so it reflects the quantity that was stored.
            CantidadAntes = cnx.DevolverCAMPO("classCompra", "SELECT CANTIDADTOTAL from COMPRADETALLE where ID_ARTICULO = " & Me.iID_ARTICULO & " and ID_COMPRA = " & iID_COMPRA & ";")

            With Inventario
                .iID_ARTICULO = Me.iID_ARTICULO
                .dCANTIDADTOTAL = CantidadAntes
            End With

            cnx.manipuladorDatos("UPDATE compradetalle SET  PRECIOUNITARIO = '" & dPRECIOUNITARIO & "',   IMPORTE = '" & dIMPORTE & "',  ID_IVA = " & iID_IVA & ",  IVA = " & dIVAARTICULO & ", " & _
                                 " DESCUENTO = '" & dDESCUENTOARTICULO & "',  ID_TIPODESCUENTO = " & iID_TIPODESCUENTO & ",  CANTIDADTOTAL = " & dCANTIDADTOTAL & ", " & tmpCantidad & tmpIDUnidad & tmpPiezas & tmpIDUnidadPiezas & tmpRango & " ACTUALIZACION = NOW()" & _
                                 " WHERE  ID_COMPRA = " & iID_COMPRA & "  AND ID_ARTICULO = " & iID_ARTICULO & "  AND ID_SUCURSAL = " & IDSucursal & "  ;", False)

            iID_COMPRADETALLE = cnx.DevolverCAMPO("ClassCompra", "select ID_COMPRADETALLE from COMPRADETALLE  where ID_ARTICULO = " & iID_ARTICULO & "  AND ID_SUCURSAL = " & IDSucursal & "  and id_compra= " & iID_COMPRA & " ;")

            With Inventario
                .iID_ARTICULO = Me.iID_ARTICULO
                .dCANTIDADTOTAL = dCANTIDADTOTAL
                .ActualizaAumentaInventario()
                .ActualizaDetallesMovimientoInventario("COMPRADETALLE", iID_COMPRADETALLE)
            End With

            AltaPrecioArticulo()

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "AutorizarCompraArticulos")
        End Try

    End Sub

    ''' <summary>
    ''' Rewrites the payable for iID_COMPRA in the current branch. IMPORTE comes from dIMPORTE,
    ''' while AltaCuentaPorPagar used dSUBTOTAL. DESCUENTO is left unchanged.
    ''' </summary>
    Public Function ActualizaTotalesCuentaPorPagar() As Boolean

        Try

            cnx.manipuladorDatos(" UPDATE CUENTAPORPAGAR SET  IMPORTE = " & dIMPORTE & ",  IVA = " & dIVA & ",  TOTAL = " & dTotal & ",  ACTUALIZACION = NOW()," & _
                                 " ID_USUARIOACTUALIZA = " & IDUsuario & " WHERE ID_COMPRA = " & iID_COMPRA & "  AND ID_SUCURSAL = " & IDSucursal & "  ; ", False)

            ActualizaTotalesCuentaPorPagar = True

        Catch ex As MySqlException

            cnx.Log(ex.Message, "ClassCompra", "ActualizaCuentaPorPagar")
            ActualizaTotalesCuentaPorPagar = False

        End Try

    End Function

    ''' <summary>
    ''' Marks the payable in iID_CUENTAPORPAGAR as paid by the current user, now, limited to the
    ''' current branch.
    ''' </summary>
    Public Function PagaCuentaPorPagar() As Boolean

        Try

            'PAGA CUENTA POR PAGAR'

            cnx.manipuladorDatos(" UPDATE CUENTAPORPAGAR SET  ID_USUARIOPAGA = " & IDUsuario & ",  FECHAPAGO = NOW(), PAGADO = 1  WHERE ID_CUENTAPORPAGAR = " & iID_CUENTAPORPAGAR & "  AND ID_SUCURSAL = " & IDSucursal & " ;", False)

            PagaCuentaPorPagar = True


        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "PagaCuentaPorPagar")
            PagaCuentaPorPagar = False
        End Try


    End Function

    ''' <summary>
    ''' Sets the payable's CONTRARECIBO flag to 1. It is reached only from AltaContraReciboDetalles,
    ''' which ignores the returned result.
    ''' </summary>
    Private Function ContraReciboCuentaPorPagar()

        Try

            'CONTRARECIBO CUENTA POR PAGAR'
            cnx.manipuladorDatos("UPDATE CUENTAPORPAGAR SET CONTRARECIBO = 1,  ACTUALIZACION = NOW() WHERE  ID_CUENTAPORPAGAR = " & iID_CUENTAPORPAGAR & ";", False)
            ContraReciboCuentaPorPagar = True

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "ContraReciboCuentaPorPagar")
            ContraReciboCuentaPorPagar = False

        End Try

    End Function

    ''' <summary>
    ''' Sets the flag back to 0. It is reached only from BajaContraReciboDetalles, whose return is
    ''' likewise ignored.
    ''' </summary>
    Private Function BajaContraReciboCuentaPorPagar()

        Try
            'CONTRARECIBO CUENTA POR PAGAR'
            cnx.manipuladorDatos(" UPDATE CUENTAPORPAGAR SET CONTRARECIBO = 0,  ACTUALIZACION = NOW() WHERE  ID_CUENTAPORPAGAR = " & iID_CUENTAPORPAGAR & ";", False)
            BajaContraReciboCuentaPorPagar = True

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "ContraReciboCuentaPorPagar")
            BajaContraReciboCuentaPorPagar = False

        End Try

    End Function

    ''' <summary>
    ''' Marks an internal sale as supplied by the current user, with SURTIDO defaulting to 1. The
    ''' row is matched by iID_VENTAINTERNA and iID_SUCURSAL, the sale's own branch, while
    ''' ID_SUCURSALACTUALIZA records the session branch.
    ''' </summary>
    Public Function ActualizarVentaSurtido(Optional ByVal surtido As Integer = 1) As Boolean
        Try

            cnx.Desconecta()

            cnx.manipuladorDatos(" UPDATE VENTAINTERNA  SET  ID_USUARIOCOMPRA = " & IDUsuario & ", ID_USUARIOCOMPRASUCURSAL ='" & IDUsuarioSuc & "', " & _
                                    "ID_SUCURSALACTUALIZA = " & IDSucursal & ",  ACTUALIZACION = NOW(),  SURTIDO = '" & surtido & "' " & _
                                    " WHERE ID_VENTAINTERNA = " & iID_VENTAINTERNA & "  AND ID_SUCURSAL = " & iID_SUCURSAL & "  ; ", False)

            ActualizarVentaSurtido = True

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "ActualizarVentaSurtido")
            ActualizarVentaSurtido = False

        End Try
    End Function

    ''' <summary>
    ''' Sets the barcode for this lot and code to status 3 from the current branch. TipoEtiqueta is
    ''' a string compared with the number 2, which VB converts, so "2" matches. Non-numeric text
    ''' raises InvalidCastException, which the general handler logs. Only type 2 also updates the
    ''' codigobarra_detalle rows.
    ''' </summary>
    Public Sub ActualizarCodigoBarra(ByVal IDCodigo As Integer, ByVal IDLote As Integer, ByVal TipoEtiqueta As String)
        Try
            cnx.manipuladorDatos("Update codigobarra set status = 3, id_sucursalactualiza = " & IDSucursal & " where id_lote = " & IDLote & " and id_codigobarra = " & IDCodigo, False)
            If TipoEtiqueta = 2 Then
                cnx.Desconecta()
                ' The reader returned by consulta is closed at once because only the update
                ' matters. The connection is released before and after.
                cnx.consulta("update codigobarra_detalle set status = 3, id_sucursalactualiza = " & IDSucursal & " where id_codigobarra = " & IDCodigo).Close()
                cnx.Desconecta()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassCompra", "ActualizarCodigoBarra")
        End Try
    End Sub

    ''' <summary>
    ''' This multi-table UPDATE changes only pedido columns. The inner joins limit it to active
    ''' orders for this branch that have a detail, article, unit and route link; the left joins do
    ''' not narrow it. Unlike the special-order listing in CargarCompraInterna, it does not filter
    ''' by article or by surtido = 0.
    ''' </summary>
    Public Function ActualizarVentaSurtidoPedidoEspecial(Optional ByVal surtido As Integer = 1) As Boolean
        Try

            cnx.manipuladorDatos(" UPDATE PEDIDOESPECIAL p  INNER JOIN pedidoespecialdetalle pd ON pd.id_pedidoespecial = p.id_pedidoespecial AND pd.id_pedidoespecialsucursal = p.id_sucursal " & _
                                 " INNER JOIN articulo a ON a.id_articulo = pd.id_articulo  " & _
                                 " INNER JOIN unidad u ON u.id_unidad = a.id_unidad " & _
                                 " INNER JOIN rutadetalleventa r on r.id_ventainterna = p.id_pedidoespecial and r.id_ventainternasucursal = p.id_sucursal" & _
                                 " LEFT JOIN articulorango ar ON (ar.ID_ARTICULO = a.ID_ARTICULO) " & _
                                " LEFT JOIN unidad ur ON (ur.ID_UNIDAD = AR.id_unidad) " & _
                                 " SET p.SURTIDO = '" & surtido & "' ,p.ACTUALIZACION = NOW() " & _
                                 " WHERE p.STATUS=1 and p.id_sucursalenviar = '" & IDSucursal & "';", False)

            ActualizarVentaSurtidoPedidoEspecial = True

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "ActualizarVentaSurtido")
            ActualizarVentaSurtidoPedidoEspecial = False

        End Try
    End Function

    ''' <summary>
    ''' Cancels an internal sale by setting SURTIDO and STATUS to 0. The row is matched by the same
    ''' keys as ActualizarVentaSurtido.
    ''' </summary>
    Public Function ActualizarVentaBaja() As Boolean
        Try

            cnx.manipuladorDatos(" UPDATE VENTAINTERNA  SET  ID_USUARIOCOMPRA = " & IDUsuario & ", ID_USUARIOCOMPRASUCURSAL ='" & IDUsuarioSuc & "', " & _
                                      "ID_SUCURSALACTUALIZA = " & IDSucursal & ",  ACTUALIZACION = NOW(),  SURTIDO = 0,  STATUS = 0 " & _
                                      "WHERE ID_VENTAINTERNA = " & iID_VENTAINTERNA & "  AND ID_SUCURSAL = " & iID_SUCURSAL & "  ; ", False)

            ActualizarVentaBaja = True

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "ActualizarVentaSurtido")
            ActualizarVentaBaja = False

        End Try
    End Function

    ''' <summary>
    ''' Rewrites the header's supplier, total and razón social. The due date and reception hour stay
    ''' as they were.
    ''' </summary>
    Public Function ActualizaContraRecibo()

        Try

            cnx.manipuladorDatos(" UPDATE CONTRARECIBO SET  ID_PROVEEDOR = " & iID_PROVEEDOR & ",  TOTAL = " & dTotal & " ," & _
                                 " ACTUALIZACION = NOW(),  ID_SUCURSALFACTURA = " & iID_RazonSocial & " " & _
                                 " WHERE  ID_CONTRARECIBO = " & iID_CONTRARECIBO & "  ;", False)

            ActualizaContraRecibo = True

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "ActualizaContraRecibo")
            ActualizaContraRecibo = False
        End Try

    End Function

    ''' <summary>
    ''' Soft-cancels the purchase header for the current branch, then cancels the payable that the
    ''' lookup returns, if it returns anything. Inventory is not touched here.
    ''' </summary>
    Public Function CancelarCompra() As Boolean
        Dim ID As String

        Try

            cnx.manipuladorDatos(" UPDATE COMPRA  SET STATUS = 0 , ID_USUARIOCANCELA = " & IDUsuario & ", " & _
                                 " FECHACANCELA = NOW()  WHERE ID_COMPRA = " & iID_COMPRA & "  AND ID_SUCURSAL = " & IDSucursal & "  ; ", False)

            ID = cnx.DevolverCAMPO("ClassCompra", "select ID_CUENTAPORPAGAR FROM CUENTAPORPAGAR WHERE  ID_COMPRA = " & iID_COMPRA & " AND ID_SUCURSAL  = " & IDSucursal & ";  ")
            If ID.Length > 0 Then
                CancelarCuentaPorPagar(ID)
            End If

            CancelarCompra = True

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "CancelarCompra")
            CancelarCompra = False
        End Try

    End Function

    ''' <summary>
    ''' Soft-cancels a payable by id alone, with no branch filter.
    ''' </summary>
    Public Function CancelarCuentaPorPagar(ByVal ID_CUENTAPORPAGAR As Integer) As Boolean

        Try

            cnx.manipuladorDatos(" UPDATE CUENTAPORPAGAR SET  STATUS = 0 WHERE ID_CUENTAPORPAGAR= " & ID_CUENTAPORPAGAR & "  ;", False)
            CancelarCuentaPorPagar = True

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "CancelarCuentaPorPagar")
            CancelarCuentaPorPagar = False
        End Try

    End Function

    ''' <summary>
    ''' Cancels one line by iID_COMPRADETALLE and branch. The helper gets the article and a quantity
    ''' of 0 for that line's movement detail.
    ''' </summary>
    Public Function CancelaDetalleCompra() As Boolean
        Dim CantidadAntes As Decimal

        Try

            CantidadAntes = cnx.DevolverCAMPO("classCompra", "SELECT CANTIDADTOTAL from COMPRADETALLE where ID_ARTICULO = " & Me.iID_ARTICULO & " and ID_COMPRA = " & iID_COMPRA & ";")

            With Inventario

                .iID_ARTICULO = Me.iID_ARTICULO
                .dCANTIDADTOTAL = CantidadAntes

            End With

            cnx.manipuladorDatos(" UPDATE COMPRADETALLE  SET STATUS = 0 , ACTUALIZACION = NOW()  WHERE ID_COMPRADETALLE = " & iID_COMPRADETALLE & "  AND ID_SUCURSAL = " & IDSucursal & "; ", False)

            With Inventario
                .dCANTIDADTOTAL = 0
                .ActualizaDetallesMovimientoInventario("COMPRADETALLE", iID_COMPRADETALLE)
            End With


            CancelaDetalleCompra = True

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "CancelaDetalleCompra")
            CancelaDetalleCompra = False
        End Try


    End Function

    ''' <summary>
    ''' Soft-cancels the expense header without a branch filter, then cancels its payable. The
    ''' payable is found through ID_COMPRAGASTO, the column AltaCuentaPorPagar(False) fills.
    ''' </summary>
    Public Function CancelarCompraGasto() As Boolean
        Dim ID As String

        Try

            cnx.manipuladorDatos("UPDATE compragasto set STATUS = 0, " & _
                                 "FECHACANCELA = NOW(), ID_USUARIOCANCELA = " & IDUsuario & "  WHERE  ID_COMPRAGASTO = " & iID_CompraGasto & "  ; ", False)

            ID = cnx.DevolverCAMPO("ClassCompra", "select ID_CUENTAPORPAGAR FROM CUENTAPORPAGAR WHERE  ID_COMPRAGASTO = " & iID_CompraGasto & " ;  ")
            If ID.Length > 0 Then
                CancelarCuentaPorPagar(ID)
            End If

            CancelarCompraGasto = True

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "CancelarCompraGasto")
            CancelarCompraGasto = False
        End Try

    End Function

    ''' <summary>
    ''' A line is cancelled only when both the line id and the expense id match.
    ''' </summary>
    Public Function CancelarCompraGastoDetalle() As Boolean

        Try

            cnx.manipuladorDatos("UPDATE compragastodetalle SET  STATUS = 0, ACTUALIZACION = NOW()" & _
                                " WHERE  ID_COMPRAGASTODETALLE = " & iID_CompraGastoDetalle & "  and ID_GASTO = " & iID_GASTO & " ;", False)

            CancelarCompraGastoDetalle = True

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "CancelarCompraGastoDetalle")
            CancelarCompraGastoDetalle = False
        End Try

    End Function

    ''' <summary>
    ''' Matches by purchase, article and branch, so every line of that article in the purchase is
    ''' cancelled. The line id is then looked up without a status filter, and its movement detail is
    ''' set to 0.
    ''' </summary>
    Public Function EliminarArticuloCompra() As Boolean
        Dim CantidadAntes As Decimal

        Try

            CantidadAntes = cnx.DevolverCAMPO("classCompra", "SELECT CANTIDADTOTAL from COMPRADETALLE where ID_ARTICULO = " & Me.iID_ARTICULO & " and ID_COMPRA = " & iID_COMPRA & ";")

            With Inventario
                .iID_ARTICULO = Me.iID_ARTICULO
                .dCANTIDADTOTAL = CantidadAntes
            End With

            cnx.manipuladorDatos(" UPDATE COMPRADETALLE  SET STATUS = 0 , ACTUALIZACION = NOW() " & _
                                 " WHERE ID_COMPRA = " & iID_COMPRA & "  AND ID_ARTICULO =  " & iID_ARTICULO & "  AND ID_SUCURSAL = " & IDSucursal & "; ", False)

            iID_COMPRADETALLE = cnx.DevolverCAMPO("ClassCompra", "select ID_COMPRADETALLE from COMPRADETALLE  where ID_ARTICULO = " & iID_ARTICULO & "  AND ID_SUCURSAL = " & IDSucursal & "  and id_compra= " & iID_COMPRA & " ;")

            With Inventario
                .dCANTIDADTOTAL = 0
                .ActualizaDetallesMovimientoInventario("COMPRADETALLE", iID_COMPRADETALLE)
            End With

            EliminarArticuloCompra = True

        Catch ex As MySqlException
            cnx.Log(ex.Message, "classCompra()", "EliminarArticuloCompra")
            EliminarArticuloCompra = False
        End Try

    End Function

    ''' <summary>
    ''' Builds HOMOCLAVE-MM-DD-FOLIO from the database server's current month and day and the
    ''' supplier's counter. Example: homoclave ABC and folio 12 give "ABC-", then month and day,
    ''' then "-12". On error the 0 becomes the string "0".
    ''' </summary>
    Public Function GenerarHomoclave() As String
        Dim Folio As String
        Dim Res As String
        Dim Homoclave As String

        Try

            Homoclave = cnx.DevolverCAMPO("ClassCompra", "select HOMOCLAVE from proveedor where ID_PROVEEDOR = " & iID_PROVEEDOR & " ;")
            Folio = cnx.DevolverCAMPO("ClassCompra", "select concat(date_format(now(), '%m'), '-',  date_format(now(), '%d'), '-' ,FOLIO) from proveedor where ID_PROVEEDOR = " & iID_PROVEEDOR & "; ")
            Res = Homoclave & "-" & Folio

            GenerarHomoclave = Res

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "GenerarHomoclave()")
            GenerarHomoclave = 0
        End Try

    End Function

    ''' <summary>
    ''' True only when the stored FACTURADO of this purchase in the current branch equals 1.
    ''' </summary>
    Public Function DevolverCuentaPorPagar() As Boolean

        Try

            If cnx.DevolverCAMPO("ClassCompra", "select FACTURADO from COMPRA where ID_COMPRA = " & Me.iID_COMPRA & "  and ID_SUCURSAL = " & IDSucursal & "; ") = 1 Then
                DevolverCuentaPorPagar = True
            Else
                DevolverCuentaPorPagar = False
            End If

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "DevolverCuentaPorPagar")
            DevolverCuentaPorPagar = False
        End Try

    End Function

    ''' <summary>
    ''' Finds the newest price row with a nonzero status for the article from any supplier, because
    ''' the supplier condition sits inside an SQL comment. If a row is found it replaces
    ''' dPRECIOUNITARIO. If none is found, the current field value is returned unchanged, even if it
    ''' was left by an earlier article.
    ''' </summary>
    Public Function BuscarPrecioUnitario() As Decimal
        Dim res As String
        Try

            res = cnx.DevolverCAMPO("ClassCompra", "select PRECIOUNITARIO from COMPRAPRECIOARTICULO" & _
                                              " where ID_ARTICULO=" & Me.iID_ARTICULO & "  AND /*ID_PROVEEDOR = " & iID_PROVEEDOR & "*/ status<>0 order by FECHAALTA DESC limit 1; ")

            If res.Length > 0 Then
                dPRECIOUNITARIO = CDec(res)
            End If

            BuscarPrecioUnitario = dPRECIOUNITARIO

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "BuscarPrecioUnitario")
            BuscarPrecioUnitario = 0
        End Try


    End Function

    ''' <summary>
    ''' Checks the supplier's FACTURA for DBNull first, then reads it again and returns True only
    ''' when it equals 1. Every exception type becomes False.
    ''' </summary>
    Public Function UtilizaFactura() As Boolean
        Dim Respuesta As Integer

        Try

            If cnx.DevolverCAMPO("ClassCompra", "select FACTURA from PROVEEDOR where ID_PROVEEDOR = " & iID_PROVEEDOR & ";") IsNot DBNull.Value Then
                Respuesta = cnx.DevolverCAMPO("ClassCompra", "select FACTURA from PROVEEDOR where ID_PROVEEDOR = " & iID_PROVEEDOR & ";")
                If Respuesta = 1 Then
                    UtilizaFactura = True
                Else
                    UtilizaFactura = False
                End If
            Else
                UtilizaFactura = False
            End If

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "UtilizarFactura")
            UtilizaFactura = False
        Catch exc As Exception
            cnx.Log(exc.Message, "ClassCompra", "UtilizarFactura")
            UtilizaFactura = False
        End Try

    End Function

    ''' <summary>
    ''' Loads the newest COMPRAUNIDAD row for the article, from any branch and ordered by FECHAALTA
    ''' descending, into the unit fields. Nulls, or no row at all, give 0. Those fields then decide
    ''' which optional clauses the detail and unit inserts write.
    ''' </summary>
    Public Sub COMPRAUNIDAD()
        Dim msd As MySqlDataReader

        Try

            msd = cnx.consulta("SELECT ID_COMPRAUNIDAD,ID_UNIDAD,ID_UNIDADPIEZAS,PIEZAS,RANGO FROM lannenex.compraunidad  where ID_ARTICULO = " & iID_ARTICULO & " order by FECHAALTA  desc ;")
            msd.Read()

            If msd.HasRows = True Then
                If msd.GetValue(0) IsNot DBNull.Value Then
                    iID_COMPRAUNIDAD = msd.GetValue(0)
                Else
                    iID_COMPRAUNIDAD = 0
                End If

                If msd.GetValue(1) IsNot DBNull.Value Then
                    iID_UNIDAD = msd.GetValue(1)
                Else
                    iID_UNIDAD = 0
                End If

                If msd.GetValue(2) IsNot DBNull.Value Then
                    iID_UNIDADPIEZAS = msd.GetValue(2)
                Else
                    iID_UNIDADPIEZAS = 0
                End If

                If msd.GetValue(3) IsNot DBNull.Value Then
                    dPIEZAS = msd.GetValue(3)
                Else
                    dPIEZAS = 0
                End If

                If msd.GetValue(4) IsNot DBNull.Value Then
                    dRANGO = msd.GetValue(4)
                Else
                    dRANGO = 0
                End If

            Else
                iID_COMPRAUNIDAD = 0
                iID_UNIDAD = 0
                iID_UNIDADPIEZAS = 0
                dPIEZAS = 0
                dRANGO = 0
            End If

            msd.Close()

            cnx.Desconecta()

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "GenerarHomoclave()")
        End Try

    End Sub

    ''' <summary>
    ''' Returns the name of the article's base unit through ARTICULO.ID_UNIDAD, or "" on a
    ''' MySqlException.
    ''' </summary>
    Public Function DevolverUnidadPrincipal() As String
        Dim res As String

        Try
            res = cnx.DevolverCAMPO("ClassCompra", "SELECT UNIDAD FROM ARTICULO A " & _
                                    " INNER JOIN UNIDAD U ON (A.ID_UNIDAD = U.ID_UNIDAD) " & _
                                    " where ID_ARTICULO = " & Me.iID_ARTICULO & "; ")
            DevolverUnidadPrincipal = res

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "DevolverUnidadPrincipal")
            DevolverUnidadPrincipal = ""
        End Try

    End Function

    ''' <summary>
    ''' True when any purchase from this supplier already carries this invoice number. STATUS is not
    ''' checked, so cancelled purchases count too.
    ''' </summary>
    Public Function ComprobarFolioFactura() As Boolean
        Dim FolioFactura As String = ""

        Try

            FolioFactura = cnx.DevolverCAMPO("ClassCompra", "select ID_COMPRA from COMPRA where FACTURA = '" & EscaparTexto(sFACTURA) & "' " & _
                                             " and ID_PROVEEDOR = " & Me.iID_PROVEEDOR & " ; ")

            If FolioFactura.Length > 0 Then
                ComprobarFolioFactura = True
            Else
                ComprobarFolioFactura = False
            End If

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "ComprobarFolioFactura")
            ComprobarFolioFactura = False
        End Try
    End Function

    ''' <summary>
    ''' True only when TIPOPAGOCOMPRA.CONTADO is 1 for iID_TIPOPAGOCOMPRA. Every exception type
    ''' becomes False.
    ''' </summary>
    Public Function DevolverPagoEfectivo() As Boolean

        Try

            If cnx.DevolverCAMPO("ClassCompra", "select CONTADO from  TIPOPAGOCOMPRA  where ID_TIPOPAGOCOMPRA= " & iID_TIPOPAGOCOMPRA & "; ") = 1 Then
                DevolverPagoEfectivo = True
            Else
                DevolverPagoEfectivo = False
            End If

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "DevolverPagoEfectivo")
            DevolverPagoEfectivo = False

        Catch exc As Exception
            cnx.Log(exc.Message, "ClassCompra", "DevolverPagoEfectivo")
            DevolverPagoEfectivo = False

        End Try

    End Function

    ''' <summary>
    ''' Loads a purchase header by FOLIO into the fields, appends its active lines for the current
    ''' branch to DataCompra, and binds the grid. The return value says whether the header was
    ''' found; the grid is bound either way. DataCompra is appended to, not cleared, and must have
    ''' CrearDataTableCompra's column order.
    ''' </summary>
    Public Function CargarCompra(ByVal DataGrid As DataGridView, ByVal DataCompra As DataTable) As Boolean
        Dim ExisteCompra As Boolean
        Dim msd As MySqlDataReader
        Try

            'CARGAR CABECERA DE LA COMPRA'
            msd = cnx.consulta("select C.ID_COMPRA,C.FECHAALTA,C.TOTAL,C.ID_SUCURSAL,C.ID_PROVEEDOR,C.SUBTOTAL,C.DESCUENTO,C.IVA,C.OBSERVACIONES, " & _
                               " C.ID_TIPOPAGOCOMPRA, C.FOLIO, C.FACTURADO, C.FACTURA, P.NOMBRE, C.STATUS " & _
                               " from COMPRA C " & _
                               " inner join PROVEEDOR P ON (P.ID_PROVEEDOR = C.ID_PROVEEDOR) " & _
                               " WHERE C.FOLIO= '" & EscaparTexto(sFOLIO) & " '  ;")
            msd.Read()

            ' HasRows reflects the whole result, so it stays valid after the Read call above has
            ' already moved onto the first row.
            If msd.HasRows = True Then

                ExisteCompra = True

                If msd.GetValue(0) IsNot DBNull.Value Then
                    iID_COMPRA = msd.GetValue(0)
                Else
                    iID_COMPRA = 0
                End If

                If msd.GetValue(1) IsNot DBNull.Value Then
                    daFECHACOMPRA = msd.GetValue(1)
                Else
                    daFECHACOMPRA = Nothing
                End If

                If msd.GetValue(2) IsNot DBNull.Value Then
                    dTotal = msd.GetValue(2)
                Else
                    dTotal = 0
                End If

                If msd.GetValue(3) IsNot DBNull.Value Then
                    iID_SUCURSAL = msd.GetValue(3)
                Else
                    iID_SUCURSAL = 0
                End If

                If msd.GetValue(4) IsNot DBNull.Value Then
                    iID_PROVEEDOR = msd.GetValue(4)
                Else
                    iID_PROVEEDOR = 0
                End If

                If msd.GetValue(5) IsNot DBNull.Value Then
                    dSUBTOTAL = msd.GetValue(5)
                Else
                    dSUBTOTAL = 0
                End If

                If msd.GetValue(6) IsNot DBNull.Value Then
                    dDESCUENTO = msd.GetValue(6)
                Else
                    dDESCUENTO = 0
                End If

                If msd.GetValue(7) IsNot DBNull.Value Then
                    dIVA = msd.GetValue(7)
                Else
                    dIVA = 0
                End If

                If msd.GetValue(8) IsNot DBNull.Value Then
                    sOBSERVACIONES = msd.GetValue(8)
                Else
                    sOBSERVACIONES = Nothing
                End If

                If msd.GetValue(9) IsNot DBNull.Value Then
                    iID_TIPOPAGOCOMPRA = msd.GetValue(9)
                Else
                    iID_TIPOPAGOCOMPRA = 0
                End If

                If msd.GetValue(10) IsNot DBNull.Value Then
                    sFOLIO = msd.GetValue(10)
                Else
                    sFOLIO = Nothing
                End If

                If msd.GetValue(11) IsNot DBNull.Value Then
                    iFACTURADO = msd.GetValue(11)
                Else
                    iFACTURADO = 0
                End If

                If msd.GetValue(12) IsNot DBNull.Value Then
                    sFACTURA = msd.GetValue(12)
                Else
                    sFACTURA = Nothing
                End If

                If msd.GetValue(13) IsNot DBNull.Value Then
                    sNOMBREPROVEEDOR = msd.GetValue(13)
                Else
                    sNOMBREPROVEEDOR = Nothing
                End If

                If msd.GetValue(14) IsNot DBNull.Value Then
                    iSTATUS = msd.GetValue(14)
                Else
                    iSTATUS = 0
                End If

            Else
                ' Resets the header fields, which leaves iID_COMPRA at 0 for the detail query
                ' below.
                ExisteCompra = False
                iID_COMPRA = 0
                daFECHACOMPRA = Nothing
                dTotal = 0
                iID_SUCURSAL = 0
                iID_PROVEEDOR = 0
                dSUBTOTAL = 0
                dDESCUENTO = 0
                dIVA = 0
                sOBSERVACIONES = Nothing
                iID_TIPOPAGOCOMPRA = 0
                sFOLIO = Nothing
                sFACTURA = Nothing
                sNOMBREPROVEEDOR = Nothing
                iSTATUS = 0
            End If

            msd.Close()
            cnx.Desconecta()

            'CARGAR DETALLES'
            msd = cnx.consulta("select c.ID_ARTICULO, a.NOMBRE as ARTICULO, CANTIDADTOTAL as TOTAL, PRECIOUNITARIO, IMPORTE, " & _
                               " C.ID_IVA, I.IVA, DESCUENTO, ID_TIPODESCUENTO AS TIPODESCUENTO,   " & _
                               " CANTIDAD,U.UNIDAD, ID_UNIDADCANTIDAD,PIEZA,UN.UNIDAD,ID_UNIDADPIEZA, RANGO  " & _
                               " from COMPRADETALLE c " & _
                               " inner join articulo a ON (a.ID_ARTICULO = c.ID_ARTICULO) " & _
                               " left join UNIDAD U ON (U.ID_UNIDAD = c.ID_UNIDADCANTIDAD) " & _
                               " left join UNIDAD UN ON (UN.ID_UNIDAD = c.ID_UNIDADPIEZA) " & _
                               " inner join IVA I on  (I.ID_IVA = C.ID_IVA) " & _
                               "  where ID_COMPRA= " & iID_COMPRA & " and C.ID_SUCURSAL = " & IDSucursal & " " & _
                               " AND C.STATUS=1 ;")
            While msd.Read()

                ' Reader columns are reordered to match the table's column order. The IVA column
                ' receives the rate from the joined IVA table, not an amount. The last three
                ' values set EDITADO 0, ELIMINADO 0 and BD 1, marking each row as loaded from the
                ' database.
                DataCompra.Rows.Add _
                (msd.GetValue(0), _
                 msd.GetValue(1), _
                 msd.GetValue(9), _
                 msd.GetValue(10), _
                 msd.GetValue(11), _
                 msd.GetValue(12), _
                 msd.GetValue(13), _
                 msd.GetValue(14), _
                 msd.GetValue(15), _
                 msd.GetValue(2), _
                 msd.GetValue(3), _
                 msd.GetValue(6), _
                 msd.GetValue(7), _
                 msd.GetValue(4), _
                 msd.GetValue(8), _
                 msd.GetValue(5), _
                 0, _
                 0, _
                 1)

            End While
            msd.Close()
            cnx.Desconecta()

            DataGrid.DataSource = DataCompra

            CargarCompra = ExisteCompra

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "Cargarcompra")
            CargarCompra = False

        Catch exc As Exception
            cnx.Log(exc.Message, "ClassCompra", "Cargarcompra")
            CargarCompra = False

        End Try

    End Function

    ''' <summary>
    ''' Fills two combos with the distinct units (GROUP BY) recorded in COMPRAUNIDAD for the article
    ''' in the current branch: the purchase unit and the piece unit. Each DataTable needs ID_UNIDAD
    ''' and UNIDAD as its first two columns, because rows are added by position and bound by those
    ''' names. Rows are appended, not cleared.
    ''' </summary>
    Public Sub LlenarCombosUnidades(ByVal ComboUnidad As ComboBox, ByVal DataUnidad As DataTable, ByVal ComboUnidadPieza As ComboBox, ByVal DataUnidadPieza As DataTable)
        Dim msd As MySqlDataReader

        Try

            msd = cnx.consulta("SELECT U.ID_UNIDAD,UNIDAD FROM COMPRAUNIDAD C " & _
                               " INNER JOIN UNIDAD U ON (C.ID_UNIDAD = U.ID_UNIDAD)" & _
                               " WHERE ID_ARTICULO= " & Me.iID_ARTICULO & " AND  ID_SUCURSAL=" & IDSucursal & " group by U.ID_UNIDAD;")
            While msd.Read()
                DataUnidad.Rows.Add _
                (msd.GetValue(0), _
                 msd.GetValue(1))
            End While

            msd.Close()
            cnx.Desconecta()

            ComboUnidad.DataSource = DataUnidad
            ComboUnidad.DisplayMember = "UNIDAD"
            ComboUnidad.ValueMember = "ID_UNIDAD"

            msd = cnx.consulta("SELECT UN.ID_UNIDAD,UNIDAD FROM COMPRAUNIDAD C " & _
                               " INNER JOIN UNIDAD UN ON (UN.ID_UNIDAD = C.ID_UNIDADPIEZAS)" & _
                               " WHERE ID_ARTICULO= " & Me.iID_ARTICULO & "  AND ID_SUCURSAL= " & IDSucursal & " group by UN.ID_UNIDAD;")
            While msd.Read()
                DataUnidadPieza.Rows.Add _
                (msd.GetValue(0), _
                 msd.GetValue(1))
            End While
            msd.Close()

            cnx.Desconecta()

            ComboUnidadPieza.DataSource = DataUnidadPieza
            ComboUnidadPieza.DisplayMember = "UNIDAD"
            ComboUnidadPieza.ValueMember = "ID_UNIDAD"

        Catch ex As MySqlException
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassCompra", "LlenarCombosUnidades")
        Catch exc As Exception
            cnx.Desconecta()
            cnx.Log(exc.Message, "ClassCompra", "LlenarCombosUnidades")
        End Try

    End Sub

    ''' <summary>
    ''' Returns articles with existence, primary and secondary entry units, entry range and purchase
    ''' price. Rows are limited to ID_SUCURSAL 1 in both articulosunidadesventa and
    ''' articulopreciosucursal. A null range shows as '0', a missing secondary unit shows as 'SIN
    ''' UNIDAD', and a MySqlException gives an empty table.
    ''' </summary>
    Public Function DataInventario() As DataTable
        Dim dtInventario As New DataTable
        Try
            DataInventario = cnx.DataTable(" SELECT  " & _
                                           " i.ID_ARTICULO,NOMBRE,CLAVE, AU.CANTIDADENTRADA,  U.UNIDAD," & _
                                           "if(au.RANGOENTRADA is not null, au.RANGOENTRADA,'0') AS RANGOENTRADA,  " & _
                                           " if(un.UNIDAD is not null,un.UNIDAD ,'SIN UNIDAD') as UNIDADSECUNDARIA,ap.PRECIOCOMPRA, EXISTENCIA  " & _
                                           " FROM  articulo a " & _
                                           "inner join  inventario i on  (a.ID_ARTICULO = i.ID_ARTICULO)  " & _
                                           " inner join articulodetalle d on (d.ID_ARTICULO = a.ID_ARTICULO)  " & _
                                           " inner join articulosunidadesventa au on (a.ID_ARTICULO =au.ID_ARTICULO) " & _
                                           " inner join unidad u on (u.ID_UNIDAD = au.ID_UNIDADENTRADAPRINCIPAL) " & _
                                           " left join unidad un on (un.ID_UNIDAD = au.ID_UNIDADENTRADASECUNDARIO)  " & _
                                           " inner join articulopreciosucursal ap on (a.ID_ARTICULO = ap.ID_ARTICULO) " & _
                                           " where au.STATUS = 1 and  ap.STATUS=1 and ap.ID_SUCURSAL=1 and au.ID_SUCURSAL = 1;")
        Catch ex As MySqlException
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassCompra", "DataInventario")
            DataInventario = dtInventario
        End Try
    End Function

    ''' <summary>
    ''' Binds the grid to the lines still to be received. Traspaso only changes how the unit text is
    ''' built. The pedidoEspecial path ignores that text and sums pending special orders for article
    ''' 598 sent to this branch.
    ''' </summary>
    Public Sub CargarCompraInterna(ByVal GRID As DataGridView, Optional ByVal Traspaso As Boolean = False, Optional ByVal pedidoEspecial As Boolean = False)

        Dim tmpUnidad As String = ""

        Try

            If Not Traspaso Then
                ' For non-transfers the range unit, range and base unit are joined, with nulls
                ' becoming empty. Example: KG, 5 and CAJA give "KG 5  CAJA", and with no range the
                ' result is " CAJA".
                tmpUnidad = " CONCAT(if(ur.unidad is null,'',concat(ur.unidad, ' ')),  " & _
                                     " if(rango is null,'',concat(rango, ' ')), " & _
                                     "' ' , U.unidad) AS UNIDAD,"
            Else
                tmpUnidad = " u.unidad as unidad, "
            End If

            If pedidoEspecial = True Then
                GRID.DataSource = cnx.DataTable(" SELECT pd.id_articulo,a.nombre,SUM(pd.cantidad)AS cantidad,u.unidad AS unidad,SUM(pd.cantidad) AS cantidadtotal " & _
                                                " FROM pedidoespecial p INNER JOIN pedidoespecialdetalle pd ON pd.id_pedidoespecial = p.id_pedidoespecial AND pd.id_pedidoespecialsucursal = p.id_sucursal " & _
                                                " INNER JOIN articulo a ON a.id_articulo = pd.id_articulo  " & _
                                                " INNER JOIN unidad u ON u.id_unidad = a.id_unidad " & _
                                                " INNER JOIN rutadetalleventa r on r.id_ventainterna = p.id_pedidoespecial and r.id_ventainternasucursal = p.id_sucursal" & _
                                                " LEFT JOIN articulorango ar ON (ar.ID_ARTICULO = a.ID_ARTICULO) " & _
                               " LEFT JOIN unidad ur ON (ur.ID_UNIDAD = AR.id_unidad) " & _
                                                " WHERE p.STATUS=1 and pd.id_articulo = 598 and p.id_sucursalenviar = '" & IDSucursal & "' AND p.surtido = 0; ")
            Else
                ' Lists the active lines of the internal sale whose id is iID_COMPRAINTERNA in
                ' branch iID_SUCURSAL.
                GRID.DataSource = cnx.DataTable(" SELECT V.ID_ARTICULO,A.NOMBRE, CANTIDAD,  " & tmpUnidad & "  CANTIDADTOTAL, ID_LOTE, ID_CODIGOBARRA /*,v.preciounitario as costo */ " & _
                                                " FROM VENTAINTERNADETALLE V " & _
                                                " INNER JOIN ARTICULO A ON (V.ID_ARTICULO = A.ID_ARTICULO) " & _
                                                " INNER JOIN UNIDAD U ON (U.ID_UNIDAD = A.ID_UNIDAD) " & _
                                                " left join articulorango ar on (ar.ID_ARTICULO = a.ID_ARTICULO)   " & _
                                                " left join unidad ur on (ur.ID_UNIDAD = AR.id_unidad) " & _
                                                " WHERE ID_VENTAINTERNA= '" & iID_COMPRAINTERNA & "' " & _
                                                " AND V.ID_SUCURSAL = '" & iID_SUCURSAL & "' " & _
                                                " AND  V.STATUS=1 /*and TRASPASO = 1*/;")

            End If

        Catch ex As MySqlException
            GRID.DataSource = Nothing
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClasCompra", "CargarCompraInterna")
        End Try

    End Sub

    ''' <summary>
    ''' Loads an active counter-receipt header. Fields are overwritten only for non-null values and
    ''' are not reset, so values from an earlier load remain when nothing is found. The lines,
    ''' joined through their payable to the purchase, are bound only when the header exists, and the
    ''' found flag is returned.
    ''' </summary>
    Public Function CargarContraRecibo(ByVal DataGrid As DataGridView) As Boolean
        Dim ExisteCompra As Boolean
        Dim msd As MySqlDataReader
        Try

            'CARGAR CABECERA DE LA COMPRA'
            msd = cnx.consulta("SELECT c.ID_PROVEEDOR, c.TOTAL, c.FECHAALTA, c.FECHAPAGO,c.ID_SUCURSALFACTURA,p.NOMBRE " & _
                               " from contrarecibo c inner join proveedor p on (c.ID_PROVEEDOR = p.ID_PROVEEDOR) " & _
                               " where id_contrarecibo  = " & iID_CONTRARECIBO & " and C.STATUS=1;")
            msd.Read()

            If msd.HasRows = True Then

                ExisteCompra = True

                If msd.GetValue(0) IsNot DBNull.Value Then
                    iID_PROVEEDOR = (msd.GetValue(0))
                End If

                If msd.GetValue(1) IsNot DBNull.Value Then
                    dTotal = msd.GetValue(1)
                End If

                If msd.GetValue(2) IsNot DBNull.Value Then
                    FechaInicio = msd.GetValue(2)
                End If


                If msd.GetValue(3) IsNot DBNull.Value Then
                    FechaFin = msd.GetValue(3)
                End If

                If msd.GetValue(4) IsNot DBNull.Value Then
                    iID_RazonSocial = msd.GetValue(4)
                End If

                If msd.GetValue(5) IsNot DBNull.Value Then
                    sNOMBREPROVEEDOR = msd.GetValue(5)
                End If


            End If

            msd.Close()
            cnx.Desconecta()

            If ExisteCompra = True Then
                DataGrid.DataSource = cnx.DataTable(" select  C.ID_COMPRA,C.FECHAALTA,CR.TOTAL,C.FOLIO,CR.FACTURA, CR.ID_CUENTAPORPAGAR " & _
                                                    " from contrarecibodetalles  CR " & _
                                                    " INNER JOIN CUENTAPORPAGAR CP ON (CP.ID_CUENTAPORPAGAR  = CR.ID_CUENTAPORPAGAR) " & _
                                                    " inner join compra  c ON (C.ID_COMPRA = CP.ID_COMPRA) " & _
                                                    " where ID_CONTRARECIBO = " & iID_CONTRARECIBO & "  ; ")
            End If

            CargarContraRecibo = ExisteCompra

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "CargarContraRecibo")
            CargarContraRecibo = False

        Catch exc As Exception
            cnx.Log(exc.Message, "ClassCompra", "CargarContraRecibo")
            CargarContraRecibo = False

        End Try

    End Function

    ''' <summary>
    ''' Runs the same header query for STATUS 0 and returns whatever devolverRegistro reports for
    ''' it.
    ''' </summary>
    Public Function ExisteContraReciboCancelado() As Boolean
        Try

            If cnx.devolverRegistro("ClassCompra", "SELECT c.ID_PROVEEDOR, c.TOTAL, c.FECHAALTA, c.FECHAPAGO,c.ID_SUCURSALFACTURA,p.NOMBRE " & _
                                   " from contrarecibo c inner join proveedor p on (c.ID_PROVEEDOR = p.ID_PROVEEDOR) " & _
                                   " where id_contrarecibo  = " & iID_CONTRARECIBO & " and C.STATUS=0;") Then
                ExisteContraReciboCancelado = True
            Else
                ExisteContraReciboCancelado = False
            End If

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "ExisteContraReciboCancelado")
            ExisteContraReciboCancelado = False

        End Try

    End Function

    ''' <summary>
    ''' Clears the folio, invoice and four amounts, then loads the active expense header, leaving
    ''' other fields untouched when no header is found. The grid is then bound to that expense's
    ''' lines, which are not filtered by status.
    ''' </summary>
    Public Sub MostrarCompraGASTO(ByVal DataGrid As DataGridView)
        Dim msd As MySqlDataReader
        Try

            'CARGAR CABECERA DE LA COMPRA'

            sFOLIO = Nothing
            sFACTURA = Nothing
            dTotal = 0
            dSUBTOTAL = 0
            dDESCUENTO = 0
            dIVA = 0

            msd = cnx.consulta(" select  C.ID_PROVEEDOR,C.FOLIO,C.FACTURA,C.TOTAL,C.SUBTOTAL,C.DESCUENTO,C.IVA, " & _
                               " C.ID_COMPRAGASTO,C.ID_TIPOPAGOCOMPRA, C.ID_SUCURSAL, P.NOMBRE " & _
                               " FROM compragasto C " & _
                               " INNER JOIN PROVEEDOR P ON (C.ID_PROVEEDOR = P.ID_PROVEEDOR) " & _
                               " where C.ID_COMPRAGASTO =  " & Me.iID_CompraGasto & " AND C.STATUS = 1; ")
            msd.Read()


            If msd.HasRows = True Then

                If msd.GetValue(0) IsNot DBNull.Value Then
                    iID_PROVEEDOR = (msd.GetValue(0))
                End If

                If msd.GetValue(1) IsNot DBNull.Value Then
                    sFOLIO = msd.GetValue(1)
                End If

                If msd.GetValue(2) IsNot DBNull.Value Then
                    sFACTURA = msd.GetValue(2)
                End If

                If msd.GetValue(3) IsNot DBNull.Value Then
                    dTotal = msd.GetValue(3)
                End If

                If msd.GetValue(4) IsNot DBNull.Value Then
                    dSUBTOTAL = (msd.GetValue(4))
                End If

                If msd.GetValue(5) IsNot DBNull.Value Then
                    dDESCUENTO = (msd.GetValue(5))
                End If

                If msd.GetValue(6) IsNot DBNull.Value Then
                    dIVA = (msd.GetValue(6))
                End If

                If msd.GetValue(7) IsNot DBNull.Value Then
                    iID_CompraGasto = (msd.GetValue(7))
                End If

                If msd.GetValue(8) IsNot DBNull.Value Then
                    iID_TIPOPAGOCOMPRA = (msd.GetValue(8))
                End If

                If msd.GetValue(9) IsNot DBNull.Value Then
                    iID_SUCURSAL = (msd.GetValue(9))
                End If

                If msd.GetValue(10) IsNot DBNull.Value Then
                    sNOMBREPROVEEDOR = (msd.GetValue(10))
                End If


            End If

            msd.Close()
            cnx.Desconecta()

            DataGrid.DataSource = cnx.DataTable(" select C.ID_GASTO,g.GASTO,C.CANTIDAD,C.IVA,C.IMPORTE,C.ID_IVA,C.ID_TIPODESCUENTO,C.DESCUENTO " & _
                                                " from compragastodetalle  C " & _
                                                " INNER JOIN GASTO G ON (c.ID_GASTO = g.ID_GASTO) " & _
                                                " where C.ID_COMPRAGASTO = " & Me.iID_CompraGasto & " ;")


        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassCompra", "MostrarCompraGASTO")

        End Try

    End Sub

    ''' <summary>
    ''' Prints an internal-sale ticket for the given id and branch. A blank id returns False without
    ''' querying. The SQL drops decimals from whole amounts, so 12.00 shows as 12 while 12.5 stays,
    ''' and a sale with no accepted route shows 'SIN REPARTIDOR ASIGNADO'.
    ''' </summary>
    Function imprimirVentaInterna(ByVal id As String, ByVal suc As String)

        Dim data As New DataSetVentaInterna
        Dim BuscarDE As String = ""
        Dim cFunciones As New ClassFunciones

        Try

            If Trim(id).Length > 0 Then
                ' Datos de la Venta

                cnx.DataAdapter(" SELECT vi.id_ventainterna, s.nombre AS sucursal, s2.nombre AS recibe, if(mod(vi.pagototal,1) > 0,vi.pagototal,truncate(vi.pagototal,0)) as total, ifnull(CONCAT(u.nombre, ' ', ifnull(u.APELLIDO,'')),'SIN REPARTIDOR ASIGNADO') AS repartidor, CONCAT(u2.nombre, ' ',ifnull(u2.APELLIDO,'')) AS acepta, date_format(vi.FECHAALTA,'%d-%m-%Y %H:%i:%s') as fechahora FROM ventainterna vi " & _
                " LEFT join rutadetalleventa rdv on (rdv.id_ventainterna=vi.id_ventainterna and rdv.id_ventainternasucursal=vi.id_sucursal)" & _
                " LEFT join rutadetalle rd on (rd.id_rutadetalle=rdv.id_rutadetalle and rd.id_rutadetallesucursal=rdv.id_rutadetallesucursal)" & _
                " LEFT join ruta r on (r.id_ruta=rd.id_ruta and r.id_rutasucursal=rd.id_rutasucursal)" & _
                " inner join sucursal s2 on (s2.id_sucursal = vi.ID_SUCURSALVENTA ) " & _
                " inner join sucursal s on (s.id_sucursal = vi.id_sucursal  ) " & _
                " LEFT join usuario u on (u.id_usuario = r.id_usuarioacepta and u.id_sucursal=r.ID_USUARIOACEPTASUCURSAL)" & _
                " inner join usuario u2 on (u2.id_usuario = vi.ID_USUARIOcompra and vi.ID_USUARIOcompraSUCURSAL = u2.id_sucursal) " & _
                " where vi.ID_VENTAINTERNA ='" & EscaparTexto(Trim(id)) & "' and vi.ID_SUCURSAL ='" & EscaparTexto(Trim(suc)) & "' limit 1;").Fill(data, "VENTAINTERNA")
                ' Carga la tabla con el detalle
                cnx.DataAdapter("select vid.id_ventainternadetalle, vid.id_ventainterna, a.nombre as articulo, if(mod(vid.cantidadtotal,1) > 0,vid.cantidadtotal,truncate(vid.cantidadtotal,0)) as cantidad, vid.preciounitario as costo from ventainternadetalle vid " & _
                " inner join articulo a on (a.id_articulo = vid.id_articulo) " & _
                " where vid.id_ventainterna = '" & EscaparTexto(Trim(id)) & "' and vid.id_ventainternasucursal = '" & EscaparTexto(Trim(suc)) & "' ; ").Fill(data, "VENTAINTERNADETALLE")

                ' tipoImpresora "TERMICA" selects the thermal layout and anything else selects the
                ' standard one. Both print one copy of all pages straight to the printer.
                Dim vtxt As String
                vtxt = tipoImpresora

                If vtxt = "TERMICA" Then

                    Dim reporte As New CRTicketVentaInternaTermica

                    reporte.SetDataSource(data)

                    FormReporte.CrystalReportViewer1.ReportSource = reporte
                    reporte.PrintToPrinter(1, False, 0, 0)
                    reporte.Refresh()
                    reporte.Dispose()
                    data.Dispose()
                    reporte.Close()

                Else

                    Dim reporte As New CRTicketVentaInterna

                    reporte.SetDataSource(data)

                    FormReporte.CrystalReportViewer1.ReportSource = reporte
                    reporte.PrintToPrinter(1, False, 0, 0)
                    reporte.Refresh()
                    reporte.Dispose()
                    data.Dispose()
                    reporte.Close()

                End If


                imprimirVentaInterna = True
            Else
                imprimirVentaInterna = False
            End If

        Catch ex As MySqlException
            cnx.Log(ex.Message, "CLassCompra", "imprimirVentaInterna")
            imprimirVentaInterna = False
        Catch exc As Exception
            cnx.Log(exc.Message, "CLassCompra", "imprimirVentaInterna")
            imprimirVentaInterna = False
        End Try

    End Function

    ''' <summary>
    ''' Turns Nothing into "", and otherwise runs MySqlHelper.EscapeString so the text can sit
    ''' inside a single-quoted SQL literal.
    ''' </summary>
    Private Function EscaparTexto(ByVal valor As String) As String
        If valor Is Nothing Then
            Return ""
        End If
        Return MySqlHelper.EscapeString(valor)
    End Function


End Class
