' Handles the stock and cash checks that surround a sale: it posts inventory exits for a
' special-order sale, finds items sold without enough stock and reports them, lowers production
' levels, checks whether collected money covers a withdrawal, and looks up and redeems courtesy
' vouchers. The out-of-stock pair shares the class field ArticulosVentaSinExistencia, a
' comma-separated id list. ArticulosAlertaVentaSinExistencia appends to it one item at a time,
' recursing through compound items. EnviaAlertaVentaSinExistencia later turns the list into one
' logged event and adds it to the stored list of ids already alerted. Likewise, buscaCortesia
' fills the shared cortesia_* fields and encontroCortesia, which describe the voucher that
' canjearCortesia marks as redeemed.
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Partial Public Class ClassVenta
    ''' <summary>
    ''' Posts the inventory exits for the rows of a special-order sale held in the grid and reports
    ''' success as a Boolean instead of raising errors.
    ''' </summary>
    Public Function CobrarVentaEspecial(ByVal idTipoPago As Int32, ByVal idCliente As String, ByVal idClienteSuc As String, ByVal nombreCliente As String, ByVal totalVenta As String, ByVal efectivo As String, ByVal tipoVenta As Int32, ByRef grid As DataGridView, ByVal Form As String, ByVal tipoPagoVenta As String, ByVal detalle As String, ByVal importe As String, ByVal importeReal As String, Optional ByVal remoto As Boolean = False, Optional ByVal DireccionRemoto As String = "") As Boolean

        Dim i As Integer
        Dim fila As Integer
        Dim idSubgrid As Integer
        Dim idpago As Integer
        Dim Cambio As Decimal = 0D
        Try
            'Aqui se genera el movimiento de salida en la sucursal 
            Inventario.iID_TIPOMOVIMIENTOINVENTARIO = CInt(cnx.DevolverCAMPO("ClassInventario", "SELECT id_tipomovimientoinventario FROM tipomovimientoinventario where venta=1 and status=1 limit 0,1;"))
            ' The header movement is registered before any detail row is posted by the loop below.
            Inventario.AltaMovimientoInventario(Nothing, "VENTA", 0, 0)
            ' Column 0 holds the article id of a normal row, column 1 the id of a subgrid row, and
            ' column 2 the quantity; a row with both id columns empty is skipped. A cell whose
            ' Value is Nothing makes ToString throw, which ends the loop in the general handler.
            For fila = 0 To grid.Rows.Count - 1
                If grid.Rows(fila).Cells(0).Value.ToString <> "" Then
                    'Aqui llamamos a la funcion para realizar movimiento entre existencias
                    Inventario.Inventario(grid.Rows(fila).Cells(0).Value.ToString, grid.Rows(fila).Cells(2).Value, "VENTADETALLE", 0, False, False)
                ElseIf grid.Rows(fila).Cells(0).Value.ToString = "" And grid.Rows(fila).Cells(1).Value.ToString <> "" Then
                    'evaluamos si es una venta de subgrid
                    If grid.Rows(fila).Cells(1).Value > 0 Then
                        'obtenemos el id de la fila del subgrid
                        'Aqui llamamos a la funcion para realizar movimiento entre existencias
                        If grid.Rows(fila).Cells("id_cambio").Value.ToString <> "" Then

                            idSubgrid = grid.Rows(fila).Cells("id_cambio").Value.ToString
                        Else

                            idSubgrid = 0

                        End If


                        Inventario.Inventario(grid.Rows(fila).Cells(1).Value.ToString, grid.Rows(fila).Cells(2).Value, "VENTASUBDETALLE", 0, False, False)
                    End If
                End If
            Next

            ' True is returned only after every row was processed without an exception.
            Return True
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Form, "CobrarVentaEspecial()")
            ShowMessage.ShowMsg("SE PRODUJO UN ERROR AL INTENTAR GUARDAR LA VENTA DE PEDIDO ESPECIAL, " & vbNewLine & "CONTÁCTE A SISTEMAS POR FAVOR. FOLIO DE VENTA: " & i, ShowMsgImage.Critical)
            Return False
        Catch ex As Exception
            cnx.Log(ex.Message, Form, "CobrarVentaEspecial()")
            ShowMessage.ShowMsg("SE PRODUJO UN ERROR AL INTENTAR GUARDAR LA VENTA DE PEDIDO ESPECIAL, " & vbNewLine & "CONTÁCTE A SISTEMAS POR FAVOR. FOLIO DE VENTA: " & i, ShowMsgImage.Critical)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Checks whether one sold item, or each component of a compound item without production, has
    ''' less stock than the required quantity, and appends the id to ArticulosVentaSinExistencia
    ''' when it does. It runs only when the out-of-stock alert setting is on, only for ids listed in
    ''' dtArticulosEvaluarVSE, and skips ids found in dtArticulosEvaluadosVSE. Errors are logged and
    ''' swallowed, so ids appended before a failure stay in the list.
    ''' </summary>
    Private Sub ArticulosAlertaVentaSinExistencia(ByVal dtArticulosEvaluarVSE As DataTable, ByVal dtArticulosEvaluadosVSE As DataTable, ByVal id_articulo As Integer, ByVal cantidad As Decimal)

        Dim existenciaProducto As Decimal = 0D

        Dim consultaDTP As String
        Dim compuesto As Integer
        Dim produccion As Integer

        Dim arrayCompuesto(,) As String
        Dim contadorArrayCompuesto As Integer

        Try
            ' CBool reads the stored text, so values such as 1 or True enable the check; a
            ' non-boolean value throws and is only logged.
            If CBool(cnx.DevolverCAMPO("ClassVenta", "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION LIKE '%ALERTA VENTA SIN EXISTENCIA%';")) = True Then
                Dim check_ArticuloEvaluado As DataRow()

                'Aqui validamos primero si el id_articulo ya fue evaluado anteriormente
                check_ArticuloEvaluado = dtArticulosEvaluadosVSE.Select("id_articulo = " & id_articulo)

                ' Both tables only filter here: an id already evaluated is ignored and only ids
                ' listed for evaluation go on; this method never modifies either table.
                If check_ArticuloEvaluado.Length = 0 Then

                    'Si articulo no existe en nuestra validación, procedemos a verificar si ya estaba incluido en los articulos por verificar
                    Dim existeArticuloVSE As DataRow() = dtArticulosEvaluarVSE.Select("id_articulo = " & id_articulo)

                    If existeArticuloVSE.Length > 0 Then

                        Dim drVerificaProduccion As MySql.Data.MySqlClient.MySqlDataReader

                        ' Reads the article's compuesto and produccion flags; if no active row
                        ' matches, both keep their earlier values, which are 0 on entry.
                        drVerificaProduccion = cnx.consulta("SELECT compuesto, produccion FROM articulo WHERE id_articulo='" & id_articulo & "' and status=1;")

                        While drVerificaProduccion.Read
                            compuesto = CInt(drVerificaProduccion.GetValue(0))
                            produccion = CInt(drVerificaProduccion.GetValue(1))
                        End While

                        ' The reader is closed and the connection released before the
                        ' DevolverCAMPO calls that follow.
                        drVerificaProduccion.Close()
                        cnx.Desconecta()

                        'Obtenemos la fecha del dia anterior
                        Dim fechaHoy As String = funciones.ConvertirFechaaMysql(Date.Now.AddDays(-1).ToShortDateString)

                        'Tomaremos en cuenta EXISTENCIAS REALES o EXISTENCIAS INFERIDAS en la validación
                        Dim tipoExistenciaConfiguracion As Int32 = CInt(cnx.DevolverCAMPO("ClassVenta", "Select valor from configuracionesauditoria where configuracion like '%TIPO EXISTENCIA%'"))

                        ' Verificamos si el artículo es compuesto y con produccion, o simple, de acuerdo a este, generaremos la consulta a la BD
                        If (compuesto = 1 And produccion = 1) Or (compuesto = 0 And produccion = 0) Then

                            'En caso de articulo simple o articulo compuesto con produccion, el sistema toma la existencia real del articulo

                            If tipoExistenciaConfiguracion = 1 Then
                                consultaDTP = "SELECT IFNULL(i.existencia,0)
FROM articulo a
INNER JOIN inventario i ON i.id_articulo = a.id_articulo
WHERE a.id_articulo = " & id_articulo & ";"
                            Else
                                consultaDTP = "SELECT IFNULL(i.existencia, 0)
FROM articulo a
INNER JOIN inventario i ON i.id_articulo = a.id_articulo
WHERE a.id_articulo = " & id_articulo & ";"

                            End If


                            ' Verificamos si el producto evaluado fue anteriormente reportado con sus variantes, podra volver a ser reportado
                            If ("," & ArticulosVentaSinExistencia & ",").Contains("," & id_articulo.ToString & ",") = False Then
                                ' Hacemos la consulta de existencia y verificamos si es menor a la cantidad requerida
                                existenciaProducto = CDec(cnx.DevolverCAMPO("ClassVenta", consultaDTP))

                                ' The comparison is strict, so stock equal to the requested
                                ' quantity raises no alert: stock 2 for quantity 3 adds the id,
                                ' but stock 3 for quantity 3 does not.
                                If existenciaProducto < cantidad Then
                                    ' Si se encuentra sin existencia agregamos el id_articulo a la lista de productos sin existencia
                                    If ArticulosVentaSinExistencia = "" Then
                                        ' The Integer is converted implicitly, so the list stays
                                        ' plain ids separated by commas without spaces, the form
                                        ' EnviaAlertaVentaSinExistencia places straight into an IN
                                        ' clause.
                                        ArticulosVentaSinExistencia = id_articulo
                                    Else
                                        ArticulosVentaSinExistencia &= "," & id_articulo
                                    End If
                                End If
                            End If

                        Else
                            ' Verificamos si el articulo es compuesto pero no tiene produccion
                            If compuesto = 1 And produccion = 0 Then

                                Dim drComponenteCompuesto As MySql.Data.MySqlClient.MySqlDataReader

                                ' Loads each active component of the compound item with its
                                ' per-unit quantity; only the first two columns are used below.
                                drComponenteCompuesto = cnx.consulta(" SELECT cd.id_articulo,  cd.cantidad, a2.nombre, a2.compuesto,a2.venta, a2.produccion" &
                                                " FROM articulo a " &
                                                " inner join compuestodetalle cd on (cd.id_articulocompuesto = a.id_articulo) " &
                                                " inner join articulo a2 on (a2.id_articulo = cd.id_articulo) " &
                                                " where a.id_articulo='" & id_articulo & "' and cd.status=1 /*and a2.venta=0*/;")

                                contadorArrayCompuesto = 0

                                ' Var que guardará los artículos computados en uva array 
                                ReDim arrayCompuesto(2, contadorArrayCompuesto)

                                While drComponenteCompuesto.Read
                                    ReDim Preserve arrayCompuesto(2, contadorArrayCompuesto)
                                    arrayCompuesto(0, contadorArrayCompuesto) = drComponenteCompuesto.GetValue(0)
                                    ' The required amount scales with the parent quantity: selling
                                    ' 3 of a compound whose component row says 2 asks for 6 of
                                    ' that component.
                                    arrayCompuesto(1, contadorArrayCompuesto) = cantidad * drComponenteCompuesto.GetValue(1)

                                    contadorArrayCompuesto += 1
                                End While

                                drComponenteCompuesto.Close()
                                cnx.Desconecta()

                                ' With no components the counter stays 0, so the upper bound is -1
                                ' and the loop below does not run.
                                Dim numero_real_productos As Integer = contadorArrayCompuesto - 1

                                ' cantidad and id_articulo are overwritten with each component's
                                ' values, converted back implicitly from the array strings, so
                                ' from here on they no longer hold the original arguments.
                                For i As Integer = 0 To numero_real_productos
                                    cantidad = arrayCompuesto(1, i)
                                    id_articulo = arrayCompuesto(0, i)

                                    'Orden de verificación de existencia, según la configuración establecida
                                    If tipoExistenciaConfiguracion = 1 Then
                                        consultaDTP = "SELECT IFNULL(i.existencia,0)
FROM articulo a
INNER JOIN inventario i ON i.id_articulo = a.id_articulo
WHERE a.id_articulo = " & id_articulo & ";"
                                    Else
                                        consultaDTP = "SELECT IFNULL(i.existencia, 0)
FROM articulo a
INNER JOIN inventario i ON i.id_articulo = a.id_articulo
WHERE a.id_articulo = " & id_articulo & ";"

                                    End If

                                    Dim check_Subarticulo_Evaluado As DataRow()

                                    'Aqui validamos primero si el id_articulo ya fue evaluado anteriormente
                                    check_Subarticulo_Evaluado = dtArticulosEvaluadosVSE.Select("id_articulo = " & id_articulo)

                                    ' Each component goes through the same evaluated and
                                    ' to-evaluate filtering as the parent, and its own flags are
                                    ' read again before it is checked.
                                    If check_Subarticulo_Evaluado.Length = 0 Then

                                        'Si articulo no existe en nuestra validación, procedemos a verificar si ya estaba incluido en los articulos por verificar
                                        Dim existeSubarticuloVSE As DataRow() = dtArticulosEvaluarVSE.Select("id_articulo = " & id_articulo)

                                        If existeSubarticuloVSE.Length > 0 Then

                                            Dim drVerificaProduccionRecursivo As MySql.Data.MySqlClient.MySqlDataReader

                                            drVerificaProduccionRecursivo = cnx.consulta("SELECT compuesto, produccion FROM articulo WHERE id_articulo='" & id_articulo & "' and status=1;")

                                            ' If this component has no active row, compuesto and
                                            ' produccion keep the flags of the item read before
                                            ' it.
                                            While drVerificaProduccionRecursivo.Read
                                                compuesto = CInt(drVerificaProduccionRecursivo.GetValue(0))
                                                produccion = CInt(drVerificaProduccionRecursivo.GetValue(1))
                                            End While

                                            drVerificaProduccionRecursivo.Close()
                                            cnx.Desconecta()

                                            If (compuesto = 1 And produccion = 1) Or (compuesto = 0 And produccion = 0) Then

                                                ' Verificamos si el producto evaluado fue anteriormente reportado con sus variantes, podra volver a ser reportado
                                                If ("," & ArticulosVentaSinExistencia & ",").Contains("," & id_articulo.ToString & ",") = False Then
                                                    ' Hacemos la consulta de existencia y verificamos si es menor a la cantidad requerida
                                                    existenciaProducto = CDec(cnx.DevolverCAMPO("ClassVenta", consultaDTP))

                                                    ' Si la existencia del producto requerido es menor a la necesaria para el pedido, activaraá la alerta
                                                    If existenciaProducto < cantidad Then
                                                        ' Si se encuentra sin existencia agregamos el id_articulo a la lista de productos sin existencia
                                                        If ArticulosVentaSinExistencia = "" Then
                                                            ArticulosVentaSinExistencia = id_articulo
                                                        Else
                                                            ArticulosVentaSinExistencia &= "," & id_articulo
                                                        End If
                                                    End If
                                                End If

                                            Else
                                                ' A component that is itself compound without
                                                ' production is checked by calling this method again
                                                ' with the already-scaled quantity, so nested
                                                ' quantities multiply: 3 parents with 2
                                                ' subassemblies each, and 4 parts per subassembly,
                                                ' checks the parts against 24. The recursive call
                                                ' reads the alert setting again.
                                                If compuesto = 1 And produccion = 0 Then
                                                    ArticulosAlertaVentaSinExistencia(dtArticulosEvaluarVSE, dtArticulosEvaluadosVSE, id_articulo, cantidad)
                                                End If
                                            End If

                                        End If
                                    End If

                                Next

                            End If

                        End If
                    End If
                End If
            End If

        Catch Ex As Exception
            ' Any failure, including a bad cast of a setting or a failed query, is only logged and
            ' the method returns normally.
            cnx.Log(Ex.Message, "ClassVenta", "ArticulosAlertaVentaSinExistencia")
        End Try

    End Sub

    ''' <summary>
    ''' Turns the collected ArticulosVentaSinExistencia list into one event record that names each
    ''' id, then appends the same ids to the audit setting that holds the ids already alerted for
    ''' the branch. When the list is empty it only resets dtProductosVentaSinExistencia to Nothing.
    ''' </summary>
    Private Sub EnviaAlertaVentaSinExistencia()
        Dim mensajeArticulosVentaSinExistencia As String = ""
        Dim i As Integer
        Dim actualizaArticulosVSEAlertados As String = ""

        Try
            ' The earlier table is emptied and dropped, so rows from a previous alert are never
            ' reused.
            If dtProductosVentaSinExistencia IsNot Nothing Then dtProductosVentaSinExistencia.Clear()
            dtProductosVentaSinExistencia = Nothing

            If ArticulosVentaSinExistencia <> "" Then

                ' Haremos la consulta para obtener los IDs y Nombre del producto.
                dtProductosVentaSinExistencia = cnx.DataTable("SELECT id_articulo, nombre FROM articulo where id_articulo in (" & ArticulosVentaSinExistencia & ");")

                ' Each row then adds its id, the text .- and its name: ids 12 and 5 give the
                ' header followed by 12.- and that name, then 5.- and its name, in the order the
                ' query returns them.
                mensajeArticulosVentaSinExistencia = "LOS SIGUIENTES PRODUCTOS SE VENDIERON SIN EXISTENCIA: "

                ' If none of the ids is found, the event is still stored with the header text
                ' alone.
                If dtProductosVentaSinExistencia.Rows.Count > 0 Then
                    ' Comenzamos a concatenar la lista de productos para la alerta
                    For i = 0 To dtProductosVentaSinExistencia.Rows.Count - 1
                        mensajeArticulosVentaSinExistencia &= dtProductosVentaSinExistencia.Rows(i).Item("id_articulo") & ".- " & dtProductosVentaSinExistencia.Rows(i).Item("nombre") & " "
                    Next
                End If

                'Almacenamos la información en suceso, con los detalles del sistema que genero el suceso

                Dim id_cta, id_ts, id_motivo As Int16

                ' The acceptance criterion, the event type and its first reason are all found
                ' through the fixed key. If any lookup yields nothing numeric, CShort throws, and
                ' the error is logged before any event or setting is written.
                id_cta = CShort(cnx.DevolverCAMPO("ClassVenta", "Select id_criterioaceptacion From tipo_suceso where clave = 'ClassVentaVTAS/E' limit 1;"))
                id_ts = CShort(cnx.DevolverCAMPO("ClassVenta", "Select id_tiposuceso From tipo_suceso where clave = 'ClassVentaVTAS/E' limit 1;"))
                id_motivo = CShort(cnx.DevolverCAMPO("ClassVenta", "select id_motivo from sucesos_motivos where id_tiposuceso = " & id_ts & " limit 1;"))

                cnx.GuardarSuceso(IDSucursal, "SISTEMA PUNTO DE VENTA", "ClassVenta", "ALERTA VTA S/E", id_cta, id_motivo, mensajeArticulosVentaSinExistencia, IDUsuario, IDUsuarioSucursal, 2)

                'UNA VEZ QUE LA ALERTA FUE ENVIADA, SERÁ NECESARIO ALMACENAR LOS NUEVOS IDS QUE FUERON SEÑALADOS PARA ALERTA
                'DE ESTA MANERA SE PODRÁN EVITAR LA DUPLICIDAD DE ALERTAS DEL PRODUCTO/COMPONENTE
                actualizaArticulosVSEAlertados = cnx.DevolverCAMPO("ClassVenta", "SELECT valor FROM configuracionesauditoria WHERE CONFIGURACION LIKE '%ARTICULOS ALERTA ENVIADA VTA S/E SUCURSAL%';")

                ' The new ids are appended instead of replacing the old ones, so the stored list
                ' grows across sales: a stored 7,9 plus a new 12,5 becomes 7,9,12,5.
                If actualizaArticulosVSEAlertados = "" Then
                    actualizaArticulosVSEAlertados = ArticulosVentaSinExistencia
                Else
                    actualizaArticulosVSEAlertados &= "," & ArticulosVentaSinExistencia
                End If

                ' The combined text is written back as one value; the LIKE pattern updates every
                ' setting whose name contains the key.
                cnx.manipuladorDatos("UPDATE configuracionesauditoria SET valor = '" & actualizaArticulosVSEAlertados & "' WHERE CONFIGURACION LIKE '%ARTICULOS ALERTA ENVIADA VTA S/E SUCURSAL%';", False)
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, "ClassVenta", "EnviaAlertaVentaSinExistencia")
        End Try
    End Sub


    ''' <summary>
    ''' Lowers the branch production level of a component of the item in a grid row, reading column
    ''' 2 as the article id and column 0 as the multiplier. Only the first component row returned is
    ''' used, and nothing changes when there is none or when its per-unit quantity is not positive.
    ''' Example: a per-unit quantity of 0.5 and a row value of 4 subtract 2. Errors are not caught
    ''' here and reach the caller.
    ''' </summary>
    Private Sub descuentoProduccion(ByVal grid As DataGridView, ByVal row As Integer)
        ' The inner join with nivelesproduccion leaves out components that have no active
        ' production level row for IDSucursal.
        Dim DT As DataTable = cnx.DataTable("SELECT cd.id_articulo,cd.cantidad,n.cantidad FROM articulo a " & _
        " INNER JOIN compuestodetalle cd ON cd.id_articulocompuesto = a.id_articulo " & _
        "INNER JOIN nivelesproduccion n ON n.id_articulo = cd.id_articulo AND id_sucursal = '" & IDSucursal & "' WHERE a.id_articulo = '" & Replace(Replace(grid.Rows(row).Cells(2).Value.ToString, "\", "\\"), "'", "''") & "' " & _
        "AND cd.status = 1 AND n.status = 1 and a.status = 1;")
        Dim queryDP As String
        If DT.Rows.Count > 0 Then
            If DT.Rows(0).Item(1) > 0 Then
                ' The grid value is quoted and escaped, and MySQL converts the quoted text to a
                ' number for the multiplication.
                queryDP = _
                " UPDATE nivelesproduccion SET cantidad = cantidad - (" & DT.Rows(0).Item(1) & _
                " * '" & Replace(Replace(grid.Rows(row).Cells(0).Value.ToString, "\", "\\"), "'", "''") & "'" & _
                ")" & _
                " WHERE id_articulo = '" & DT.Rows(0).Item(0) & "' " & _
                "AND id_sucursal = '" & IDSucursal & "' AND status = 1 "
                cnx.manipuladorDatos(queryDP, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when a balance for the current shift is greater than the requested amount. The
    ''' balance is today's payments on the given sale type minus the withdrawals already recorded
    ''' against the sale type chosen by notebajes. Any error returns False.
    ''' </summary>
    Public Function AlertaRetiro(ByVal cantidad As Decimal, ByVal tipoVenta As String, Optional ByVal notebajes As Int16 = 0) As Boolean
        Dim saldoRetiros As Decimal = 0D

        Dim tipoVentaRB As Int16 = 0

        Try
            ' notebajes chooses the sale type that withdrawals are read for: the first active
            ' counter type by default, or else the first type whose name contains NO TE BAJES. It
            ' also filters the sales by their NOTEBAJES value.
            If notebajes = 0 Then
                tipoVentaRB = CShort(cnx.DevolverCAMPO("ClassVenta", "SELECT ID_TIPOVENTA FROM TIPOVENTA WHERE MOSTRADOR=1 AND STATUS=1 LIMIT 0,1;"))
            Else
                tipoVentaRB = CShort(cnx.DevolverCAMPO("ClassVenta", "SELECT ID_TIPOVENTA FROM TIPOVENTA WHERE TIPO LIKE '%NO TE BAJES%' LIMIT 0,1;"))
            End If


            saldoRetiros = Convert.ToDecimal(cnx.DevolverCAMPO("FormVentaNew", "select  (ifnull(sum(vdp.importereal),0) - (SELECT if(sum(cm.cantidad) is null,0,sum(cm.cantidad)) as saldoretiros FROM caja c " & _
                                                                " inner join cajamovimiento cm on (c.id_caja = cm.id_caja AND c.id_sucursal = cm.id_cajasucursal ) " & _
                                                                " WHERE c.id_sucursal='" & IDSucursal & _
                                                                "' AND c.status=1 AND date(c.fechaalta)=curdate() AND " & _
                                                              " cm.id_tipoventa='" & tipoVentaRB & "' and cm.id_tipomovimientocaja in (1,5) and cm.status=1 " & _
                                                              " and cm.id_cajaturno='" & ID_TURNO & "' " & _
                                                              " and cm.id_cajaturnosucursal='" & ID_TURNOSUCURSAL & "' )) as saldoReal " & _
                                                                " from venta v " & _
                                                                " inner join ventadetallepago vdp on (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) " & _
                                                                " where v.id_sucursal='" & IDSucursal & "' " & _
                                                                " and v.status=1 and date(v.fechaalta)=curdate()  " & _
                                                                " and v.id_tipoventa='" & Replace(Replace(tipoVenta, "\", "\\"), "'", "''") & "' and v.todopagado=0 AND  vdp.id_tipopagoventa=1 and vdp.status=1 " & _
                                                                " and v.id_cajaturno='" & ID_TURNO & "' " & _
                                                                " and v.id_cajaturnosucursal='" & ID_TURNOSUCURSAL & _
                                                                "' AND v.NOTEBAJES = " & notebajes & ";"))

            ' The comparison is strict, so with a balance of 1,100 a request of 1,000 returns True
            ' but a request of 1,100 returns False.
            If saldoRetiros > cantidad Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassVenta", "AlertaRetiro()")
            Return False
        End Try
    End Function

    Public Function AlertaRetiroRepartidor(ByVal cantidad As Decimal, ByVal tipoVenta As String, Optional ByVal regreso As Integer = 1) As Boolean
        Dim saldoRetirosRep As Decimal = 0D
        Dim traeSaldoRet As String = ""
        Try
            ' The query groups by driver, so it yields at most one row; a blank result is treated
            ' as a balance of 0 below.
            traeSaldoRet = cnx.DevolverCAMPO("ClassVenta - AlertaRetiroRepartidor", "select  (ifnull(sum(vdp.importereal),0) - (SELECT if(sum(cm.cantidad) is null,0,sum(cm.cantidad)) as saldoretiros FROM caja c " & _
                                                                " inner join cajamovimiento cm on (c.id_caja = cm.id_caja AND c.id_sucursal = cm.id_cajasucursal) " & _
                                                                " WHERE c.id_sucursal='" & IDSucursal & _
                                                                "' AND c.status=1 AND date(c.fechaalta)=curdate() AND " & _
                                                              " cm.id_tipoventa='" & Replace(Replace(tipoVenta, "\", "\\"), "'", "''") & "' and cm.id_tipomovimientocaja = 1 AND cm.id_usuario=t.id_usuariorepartidor  and cm.id_usuariosucursal=t.id_usuariorepartidorsucursal and cm.status=1" & _
                                                              ")) as saldoReal " & _
                                                                " from venta v, tiempo t, ventadetallepago vdp " & _
                                                                " where v.id_sucursal='" & IDSucursal & "' " & _
                                                                " and (t.id_venta = v.id_venta AND t.id_ventasucursal = v.id_sucursal) " & _
                                                                " and (vdp.id_venta=v.id_venta and vdp.id_ventasucursal=v.id_sucursal) " & _
                                                                " and v.status=1 and date(v.fechaalta)=curdate()  " & _
                                                                " and date(vdp.fechaalta)=curdate() and date(t.fechaalta)=curdate() " & _
                                                                " and v.id_tipoventa='" & Replace(Replace(tipoVenta, "\", "\\"), "'", "''") & "' and v.todopagado=0 AND  t.id_usuariorepartidor='" & IDRepartidor & "' " & _
                                                                " AND t.id_usuariorepartidorsucursal='" & IDRepartidorSuc & "' and " & _
                                                                " vdp.id_tipopagoventa=1 and vdp.status=1 and t.status=1 group by t.ID_USUARIOREPARTIDOR;")
            ' When either driver id is 0, the check passes at once, whatever the balance.
            If IDRepartidor = 0 Or IDRepartidorSuc = 0 Then
                Return True
            Else
                If Trim(traeSaldoRet).Length = 0 Then
                    saldoRetirosRep = 0
                Else
                    saldoRetirosRep = Convert.ToDecimal(traeSaldoRet)
                End If
            End If

            ' Here the test is greater or equal, so a balance of 500 allows a request of exactly
            ' 500; any error returns False.
            If saldoRetirosRep >= cantidad Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception

            cnx.Log(ex.Message, "ClassVenta", "AlertaRetiroRepartidor()")

            Return False
        End Try
    End Function


    ''' <summary>
    ''' Looks up an active, unredeemed courtesy voucher by its folio, which must also be enabled for
    ''' the current branch through cortesiasucursal. On a match it fills the shared cortesia_*
    ''' fields, sets encontroCortesia and returns the voucher's article id. It returns an empty
    ''' string when the voucher has no article, is not found, or the lookup fails before the id is
    ''' read.
    ''' </summary>
    Public Function buscaCortesia(ByVal folio As String) As String
        Dim idArticulo As String = ""
        Try
            Dim drCortesia As MySql.Data.MySqlClient.MySqlDataReader
            'Buscamos los datos de la cortesia con los cuales trabajaremos
            drCortesia = cnx.consulta(" SELECT C.ID_ARTICULO, C.CANTIDAD, IF(C.EMPRESA='' OR C.EMPRESA IS NULL,'AL PORTADOR',C.EMPRESA) AS EMPRESA, " & _
            " CONCAT(U.NOMBRE,' ',U.APELLIDO) AS AUTORIZA, concat(c.id_sucursal,C.codigo) as codigo, c.id_sucursal,c.id_cortesia, c.id_venta " & _
            " FROM cortesia C " & _
            " INNER JOIN usuario U on (U.ID_USUARIO = C.ID_USUARIOAUTORIZA AND U.ID_SUCURSAL = C.ID_USUARIOAUTORIZASUCURSAL) " & _
            " inner join cortesiasucursal cs on (cs.id_cortesia = c.id_cortesia AND cs.ID_CORTESIASUC = c.ID_SUCURSAL)  " & _
            " WHERE concat(C.id_sucursal,C.codigo)='" & Replace(Replace(Trim(folio), "\", "\\"), "'", "''") & "' AND  cs.id_sucursal='" & IDSucursal & _
            "' AND  C.status=1 AND cs.status=1 AND C.canjeado=0;")

            ' Only the first matching row is read.
            If drCortesia.HasRows Then
                drCortesia.Read()
                ' A null article id gives an empty result, while the other fields are still filled
                ' and encontroCortesia is still set to True.
                If drCortesia.GetValue(0) Is DBNull.Value Then
                    idArticulo = ""
                Else
                    idArticulo = drCortesia.GetValue(0)
                End If
                ' cortesia_id keeps the folio form (branch plus code) and cortesia_idsucursal the
                ' issuing branch, the same two values canjearCortesia matches on.
                cortesia_id = drCortesia.GetValue(4)
                cortesia_cantidad = drCortesia.GetValue(1)
                cortesia_empresa = drCortesia.GetValue(2)
                cortesia_autoriza = drCortesia.GetValue(3)
                cortesia_idsucursal = drCortesia.GetValue(5)
                cortesia_idcortesia = drCortesia.GetValue(6)
                ' A voucher not yet linked to a sale stores 0 in Cortesia_Venta.
                If Not drCortesia.GetValue(7) Is DBNull.Value Then
                    Cortesia_Venta = drCortesia.GetValue(7)
                Else
                    Cortesia_Venta = 0
                End If

                encontroCortesia = True
            Else
                ' When no voucher matches, the shared fields are cleared so that data from an
                ' earlier voucher is not reused.
                idArticulo = ""
                cortesia_id = ""
                cortesia_cantidad = 0
                cortesia_empresa = ""
                cortesia_autoriza = ""
                cortesia_idsucursal = ""
                cortesia_idcortesia = ""
                encontroCortesia = False
            End If
            drCortesia.Close()
            cnx.Desconecta()
        Catch ex As Exception

            cnx.Log(ex.Message, "ClassVenta", "buscaCortesia()")

        End Try
        Return idArticulo
    End Function

    ''' <summary>
    ''' Marks a voucher as redeemed at the current branch with the current time. It matches the
    ''' folio against the branch id joined to the code, and the issuing branch against cortesiaSuc;
    ''' if nothing matches, no row changes. Errors are only logged.
    ''' </summary>
    Public Sub canjearCortesia(ByVal folio As String, ByVal cortesiaSuc As String)
        Try
            'Marcamos la cortesia como canjeada
            cnx.manipuladorDatos("UPDATE cortesia SET canjeado=1, id_sucursalcanje='" & IDSucursal & "', " & _
        " ID_SUCURSALACTUALIZA='" & IDSucursal & "', " & _
        " fechacanje=now() WHERE concat(id_sucursal,codigo)='" & Replace(Replace(folio, "\", "\\"), "'", "''") & "' AND ID_SUCURSAL='" & Replace(Replace(cortesiaSuc, "\", "\\"), "'", "''") & "';", False)
        Catch ex As Exception

            cnx.Log(ex.Message, "ClassVenta", "buscaCortesia()")

        End Try
    End Sub

End Class
