Imports MySql.Data.MySqlClient

Partial Public Class ClassInventario




    ''' <summary>
    ''' Checks whether this branch has enough stock of every component of composite article
    ''' iID_ARTICULO to make dCANTIDADNECESARIA units. The query returns one MAYOR per component: 0
    ''' when CANTIDAD times the needed amount exceeds EXISTENCIA, otherwise 1. For example, a
    ''' component used 2 per unit, with 3 units needed and 5 in stock, gives 6 &gt; 5 and so 0. The
    ''' first 0 returns False. No rows at all returns True.
    ''' </summary>
    Public Function ExistenciaArticulosCompuesto() As Boolean
        Dim dr As MySqlDataReader
        Try



            ' The inner join to inventario drops components that have no inventory row in this
            ' branch, so they never produce a 0.
            dr = cnx.consulta("SELECT  IF(CANTIDAD * " & dCANTIDADNECESARIA & " > EXISTENCIA,0,1)  AS MAYOR FROM compuestodetalle c  inner join  articulo a on (a.ID_ARTICULO = c.ID_ARTICULO)   inner join inventario i on (i.ID_ARTICULO = C.ID_ARTICULO)  where C.ID_ARTICULOCOMPUESTO =" & iID_ARTICULO & " AND i.ID_SUCURSAL = " & IDSucursal & ";")

            While dr.Read()
                For i = 0 To dr.FieldCount - 1
                    ' The query has a single column, so this test runs once per row.
                    If dr.GetValue(0) = 0 Then
                        ' Reader and connection are released here because the early return skips
                        ' the closing lines after the Try.
                        dr.Close()
                        cnx.Desconecta()
                        Return False
                    End If
                Next
            End While

        Catch ex As MySql.Data.MySqlClient.MySqlException
            ' Only MySqlException is handled, by logging it and returning False; any other
            ' exception type leaves the method.
            cnx.Log(ex.Message, "ClassInventario", "ExistenciaArticulosCompuesto")
            ' dr is still Nothing if the query call itself threw.
            If dr IsNot Nothing Then dr.Close()
            cnx.Desconecta()
            Return False
        End Try
        ' Reached only when no row reported a shortage, including when there were no component
        ' rows.
        dr.Close()
        cnx.Desconecta()
        Return True
    End Function



    ''' <summary>
    ''' Binds the grid to every inventario row of the branch, active or inactive, with its article
    ''' name and output-type label, ordered by article id. After a MySqlException the grid keeps
    ''' whatever DataSource it had.
    ''' </summary>
    Public Sub MuestraAltaInventario(ByVal DataGrid As System.Windows.Forms.DataGridView)
        Try
            DataGrid.DataSource = cnx.DataTable(" select I.RECORDAR,I.ID_INVENTARIO AS ID, I.ID_ARTICULO, A.NOMBRE AS NOMBRE,  REORDEN, MINIMO, MAXIMO,   I.ID_TIPOSALIDA AS ID_TIPOSALIDA ,T.TIPO AS TIPOSALIDA, IF(I.STATUS=1,'ACTIVO','INACTIVO') AS STATUS /*,    IF(A.COMPUESTO=0,'NO','SI') AS COMPUESTO */ from   inventario i inner join articulo a on (a.ID_ARTICULO = i.ID_ARTICULO)  INNER JOIN TIPOSALIDA T ON (I.ID_TIPOSALIDA = T.ID_TIPOSALIDA)   where I.ID_SUCURSAL= " & IDSucursal & "  ORDER BY I.ID_ARTICULO ;")


        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "MuestraAltaInventario")
        End Try

    End Sub
    ''' <summary>
    ''' Copies this branch's inventory settings for iID_ARTICULO into the class fields. A NULL
    ''' column leaves its field unchanged, and a missing row leaves every field unchanged, so
    ''' earlier values can carry over.
    ''' </summary>
    Public Sub DatosArticuloInventario()

        ' There is no Try here, so a query or read error reaches the caller.
        Dim dr As MySqlDataReader = cnx.consulta("select I.ID_ARTICULO, A.NOMBRE, I.ID_TIPOSALIDA, I.REORDEN, I.MINIMO, I.MAXIMO,I.STATUS,I.RECORDAR from  inventario I INNER JOIN ARTICULO A ON (I.ID_ARTICULO = A.ID_ARTICULO) where I.ID_ARTICULO = '" & iID_ARTICULO & "' AND I.ID_SUCURSAL=" & IDSucursal & ";")

        If dr.HasRows Then
            dr.Read()
            ' iID_ARTICULO is also the lookup key, so this overwrites it with the value stored in
            ' the database.
            If Not dr.GetValue(0) Is DBNull.Value Then iID_ARTICULO = dr.GetValue(0)
            If Not dr.GetValue(1) Is DBNull.Value Then sNombreArticulo = dr.GetValue(1)
            If Not dr.GetValue(2) Is DBNull.Value Then iID_TIPOSALIDA = dr.GetValue(2)
            If Not dr.GetValue(3) Is DBNull.Value Then dREORDEN = dr.GetValue(3)
            If Not dr.GetValue(4) Is DBNull.Value Then dMINIMO = dr.GetValue(4)
            If Not dr.GetValue(5) Is DBNull.Value Then dMAXIMO = dr.GetValue(5)
            ' STATUS is reduced to two states: 1 stays 1, and any other non-null value becomes 0.
            If Not dr.GetValue(6) Is DBNull.Value Then
                If dr.GetValue(6) = 1 Then
                    iSTATUS = 1
                Else
                    iSTATUS = 0
                End If
            End If

            ' RECORDAR 1 becomes True; any other non-null value becomes False.
            If Not dr.GetValue(7) Is DBNull.Value Then
                If dr.GetValue(7) = 1 Then
                    bRECORDAR = True
                Else
                    bRECORDAR = False
                End If
            End If

        End If

        dr.Close()
        cnx.Desconecta()


    End Sub
    ''' <summary>
    ''' Lists the branch's inventoried articles as NUM, NOMBRE, CLAVE and UNIDAD, with UNIDAD set to
    ''' PIEZA when the article has no unit. Consulta is inserted as-is between the branch filter and
    ''' ORDER BY, so it must be empty or begin with a connector such as AND. On a MySqlException the
    ''' empty DataTable created above is returned.
    ''' </summary>
    Public Function InventarioArticulo(Optional Conversion As Boolean = False, Optional Consulta As String = "") As DataTable
        Dim data As New DataTable
        Try

            data = cnx.DataTable(" SELECT i.ID_ARTICULO AS NUM,NOMBRE,CLAVE, /*EXISTENCIA,*/IFNULL(U.UNIDAD,'PIEZA') UNIDAD    FROM  articulo a " &
" inner join  inventario i on  (a.ID_ARTICULO = i.ID_ARTICULO) " &
"      left join unidad u on (u.ID_UNIDAD = a.ID_UNIDAD) " &
"      where  i.ID_SUCURSAL = " & IDSucursal & "  " & Consulta & " order by i.ID_ARTICULO   ;")

        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, "ClassVenta", "DataInventario")
            Return data
        End Try
        Return data
    End Function
    ''' <summary>
    ''' Runs the same query and returns the same columns as InventarioArticulo, with the same rules
    ''' for Consulta and for errors.
    ''' </summary>
    Public Function InventarioArticuloMerma(Optional Conversion As Boolean = False, Optional Consulta As String = "") As DataTable
        Dim data As New DataTable
        Try

            data = cnx.DataTable(" SELECT i.ID_ARTICULO AS NUM,NOMBRE,CLAVE, IFNULL(U.UNIDAD,'PIEZA') UNIDAD    FROM  articulo a " &
" inner join  inventario i on  (a.ID_ARTICULO = i.ID_ARTICULO) " &
"      left join unidad u on (u.ID_UNIDAD = a.ID_UNIDAD) " &
"      where  i.ID_SUCURSAL = " & IDSucursal & "  " & Consulta & " order by i.ID_ARTICULO   ;")

        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, "ClassVenta", "DataInventario")
            Return data
        End Try
        Return data
    End Function

    ''' <summary>
    ''' Lists active articles of the branch whose line belongs to an area supplied by
    ''' id_proveedorpedido. EXISTENCIA is fixed at 0, and Rango defaults to 1 when there is no
    ''' articulorango row. An article with several rango rows appears once per row.
    ''' </summary>
    Public Function InventarioArticuloPedidoAutomatico(Optional id_proveedorpedido As Integer = 0, Optional filtro As String = "") As DataTable
        Dim data As New DataTable
        Try

            ' filtro is followed directly by "order by" with no separator, so a non-empty filtro
            ' must end in whitespace and begin with a connector such as AND.
            data = cnx.DataTable("SELECT i.ID_ARTICULO AS NUM,a.NOMBRE,a.CLAVE, 0 EXISTENCIA,IFNULL(U.UNIDAD,'PIEZA') Unidad,IFNULL(ar.Rango,1) Rango
FROM  articulo a
inner join  inventario i on  (a.ID_ARTICULO = i.ID_ARTICULO)
INNER JOIN linea l ON a.id_linea = l.id_linea
INNER JOIN area are ON l.id_area = are.id_area
left join unidad u on (u.ID_UNIDAD = a.ID_UNIDAD)
LEFT JOIN articulorango ar ON a.id_articulo = ar.id_articulo
where A.STATUS = 1 AND  i.ID_SUCURSAL = " & IDSucursal & " AND are.id_sucursalproveedor = " & id_proveedorpedido & "
" & filtro & "order by i.ID_ARTICULO;")

        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, "ClassVenta", "DataInventario")
            Return data
        End Try
        Return data
    End Function

    ''' <summary>
    ''' Moves stock by cantidad for idArticulo: aumenta True adds, False subtracts. An active
    ''' composite that is not produced (compuesto 1, produccion 0) is split into its components,
    ''' each moved by cantidad times its per-unit quantity. Every other case, including an unknown
    ''' or inactive article, moves the article itself.
    ''' </summary>
    Public Sub Inventario(idArticulo As String, cantidad As Decimal, Optional tabla As String = "", Optional id_tabla As Integer = 0, Optional aumenta As Boolean = False, Optional esDomicilioWeb As Boolean = False)
        Try


            consultasql = consultasql
            ' Aumenta and Disminuye take the article, quantity, table and id from these shared
            ' fields, so the fields must be set before either is called.
            Me.dCANTIDADTOTAL = cantidad

            Me.iID_ARTICULO = idArticulo
            Me.sTabla = tabla
            Me.sid_tabla = id_tabla

            Dim compuesto As Integer
            Dim produccion As Integer

            ' When no active article matches, compuesto and produccion stay 0 and the final Else
            ' moves idArticulo directly.
            Dim dr As MySqlDataReader = cnx.consulta("SELECT compuesto, produccion FROM articulo WHERE id_articulo='" & idArticulo & "' and status=1;")
            While dr.Read
                compuesto = dr.GetValue(0)
                produccion = dr.GetValue(1)
            End While
            dr.Close()
            cnx.Desconecta()

            If compuesto = 1 And produccion = 0 Then

                Dim dr2 As MySqlDataReader
                If Not esDomicilioWeb Then
                    ' Outside home web orders only components with venta 0 are expanded. Web
                    ' orders also include components flagged paracambio.
                    dr2 = cnx.consulta(" SELECT cd.id_articulo,  cd.cantidad, a2.nombre, a2.compuesto,a2.venta, a2.produccion FROM articulo a " &
                                              " inner join compuestodetalle cd on (cd.id_articulocompuesto = a.id_articulo) " &
                                              " inner join articulo a2 on (a2.id_articulo = cd.id_articulo) " &
                                              " where a.id_articulo='" & idArticulo & "' and cd.status=1 and a2.venta=0;")
                Else
                    dr2 = cnx.consulta(" SELECT cd.id_articulo,  cd.cantidad, a2.nombre, a2.compuesto,a2.venta, a2.produccion FROM articulo a " &
                                              " inner join compuestodetalle cd on (cd.id_articulocompuesto = a.id_articulo) " &
                                              " inner join articulo a2 on (a2.id_articulo = cd.id_articulo) " &
                                              " where a.id_articulo='" & idArticulo & "' and cd.status=1 and (a2.venta=0 OR a2.paracambio = 1);")

                End If


                Dim veces As Integer = 0
                ' For each component, row 0 holds its id and row 1 its scaled quantity, both
                ' stored as strings. ReDim Preserve adds one column per component read. Example:
                ' cantidad 3 with component quantities 2 and 0.5 gives columns (id1, "6") and
                ' (id2, "1.5").
                Dim articulo(2, veces) As String
                While dr2.Read
                    ReDim Preserve articulo(2, veces)
                    articulo(0, veces) = dr2.GetValue(0)
                    articulo(1, veces) = cantidad * dr2.GetValue(1)
                    veces += 1
                End While
                ' The reader is closed before any movement runs, because each movement sends its
                ' own statements through cnx.
                dr2.Close()
                cnx.Desconecta()
                ' With no matching component rows veces stays 0, and neither the composite nor any
                ' component is moved.
                For i = 0 To veces - 1
                    ' The string quantity is converted back to Decimal. Each pass overwrites the
                    ' shared fields that the movement methods read.
                    dCANTIDADTOTAL = articulo(1, i)
                    iID_ARTICULO = articulo(0, i)
                    ' Component movements are recorded without the caller's table and id.
                    sTabla = ""
                    sid_tabla = 0

                    If aumenta Then
                        AumentaInventarioSucursal(iID_ARTICULO)
                    Else
                        DisminuyeInventarioSucursal(iID_ARTICULO)
                    End If

                Next

            ElseIf compuesto = 1 And produccion = 1 Then

                ' Produced composites (produccion 1) are moved as a single article, exactly as in
                ' the Else branch.
                If aumenta Then
                    AumentaInventarioSucursal(iID_ARTICULO)
                Else
                    DisminuyeInventarioSucursal(iID_ARTICULO)
                End If

            Else
                If aumenta Then
                    AumentaInventarioSucursal(iID_ARTICULO)
                Else
                    DisminuyeInventarioSucursal(iID_ARTICULO)
                End If
            End If

        Catch ex As Exception
            ' An error stops the remaining component moves; moves already applied stay in place.
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "aumentaDisminuyeInventario()")
        End Try

    End Sub


    ''' <summary>
    ''' Follows the same flow as Inventario, but components are not filtered on venta.
    ''' articulosexcluidosporcambio is appended to the component WHERE clause, so it must be empty
    ''' or start with AND.
    ''' </summary>
    Public Sub InventarioPromocion(idArticulo As String, cantidad As Decimal, Optional tabla As String = "", Optional id_tabla As Integer = 0, Optional aumenta As Boolean = False, Optional bArtPromEspPadre As Boolean = False, Optional articulosexcluidosporcambio As String = "")
        Try


            consultasql = consultasql
            Me.dCANTIDADTOTAL = cantidad

            Me.iID_ARTICULO = idArticulo
            Me.sTabla = tabla
            Me.sid_tabla = id_tabla

            Dim compuesto As Integer
            Dim produccion As Integer

            Dim dr As MySqlDataReader = cnx.consulta("SELECT compuesto, produccion FROM articulo WHERE id_articulo='" & idArticulo & "' and status=1;")
            While dr.Read
                compuesto = dr.GetValue(0)
                produccion = dr.GetValue(1)
            End While
            dr.Close()
            cnx.Desconecta()

            If compuesto = 1 And produccion = 0 Then


                Dim dr2 As MySqlDataReader


                ' Component selection here depends only on cd.status and the caller's extra
                ' filter.
                dr2 = cnx.consulta(" SELECT cd.id_articulo,  cd.cantidad, a2.nombre, a2.compuesto,a2.venta, a2.produccion FROM articulo a " &
                                              " inner join compuestodetalle cd on (cd.id_articulocompuesto = a.id_articulo) " &
                                              " inner join articulo a2 on (a2.id_articulo = cd.id_articulo) " &
                                              " where a.id_articulo='" & idArticulo & "' and cd.status=1 " & articulosexcluidosporcambio & ";")


                Dim veces As Integer = 0
                Dim articulo(2, veces) As String
                While dr2.Read
                    ReDim Preserve articulo(2, veces)
                    articulo(0, veces) = dr2.GetValue(0)
                    articulo(1, veces) = cantidad * dr2.GetValue(1)
                    veces += 1
                End While
                dr2.Close()
                cnx.Desconecta()
                ' As in Inventario, if no component rows were read, nothing is moved.
                For i = 0 To veces - 1
                    dCANTIDADTOTAL = articulo(1, i)
                    iID_ARTICULO = articulo(0, i)
                    sTabla = ""
                    sid_tabla = 0

                    If aumenta Then
                        AumentaInventarioSucursal(iID_ARTICULO)
                    Else
                        DisminuyeInventarioSucursal(iID_ARTICULO)
                    End If

                Next

            ElseIf compuesto = 1 And produccion = 1 Then

                If aumenta Then
                    AumentaInventarioSucursal(iID_ARTICULO)
                Else
                    DisminuyeInventarioSucursal(iID_ARTICULO)
                End If

            Else
                If aumenta Then
                    AumentaInventarioSucursal(iID_ARTICULO)
                Else
                    DisminuyeInventarioSucursal(iID_ARTICULO)
                End If
            End If

        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "InventarioPromocion()")
        End Try

    End Sub

    ''' <summary>
    ''' Subtracts dCANTIDADTOTAL from EXISTENCIA of iID_ARTICULO in this branch, stamping local time
    ''' in yyyy-MM-dd HH:mm:ss form, then records a movement detail. The update checks no lower
    ''' bound, so EXISTENCIA can fall below zero.
    ''' </summary>
    Public Sub DisminuyeInventarioSucursal(Optional IdArticulo As Integer = 0)
        Dim sNOMBRE As String = ""
        Try
            cnx.manipuladorDatos(" UPDATE INVENTARIO set EXISTENCIA = EXISTENCIA - " & dCANTIDADTOTAL & ",actualizacion = '" & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & "' where ID_ARTICULO = '" & iID_ARTICULO & "' and ID_SUCURSAL= " & IDSucursal & " ;", False)
            ' The detail row is written only if the update did not throw a MySqlException, and it
            ' uses the sTabla and sid_tabla fields.
            AltaDetallesMovimientoInventarioSucursal(sTabla, sid_tabla)

        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "DisminuyeInventarioSucursal")

        End Try
    End Sub

    ''' <summary>
    ''' Adds dCANTIDADTOTAL to EXISTENCIA with the same timestamp format. Unlike the decrease, it
    ''' writes no movement detail.
    ''' </summary>
    Public Sub AumentaInventarioSucursal(Optional IdArticulo As Integer = 0)
        Dim sNOMBRE As String = ""
        Try
            cnx.manipuladorDatos("UPDATE INVENTARIO SET EXISTENCIA = EXISTENCIA + " & dCANTIDADTOTAL & ",actualizacion = '" & Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & "' WHERE ID_ARTICULO = '" & iID_ARTICULO & "' AND ID_SUCURSAL= " & IDSucursal & ";", False)

        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "AumentaInventarioSucursal")

        End Try
    End Sub


    ''' <summary>
    ''' Inserts one inventariomovimientodetalle row from the current fields
    ''' iID_INVENTARIOMOVIMIENTO, iID_ARTICULO, dCANTIDADTOTAL, iPRODUCCION and iCONVERSION. The
    ''' value manipuladorDatos returns is kept in iID_DETALLESMOVIMIENTOINVENTARIO.
    ''' </summary>
    Public Sub AltaDetallesMovimientoInventarioSucursal(Optional Tabla As String = "", Optional ID_Tabla As Integer = 0)
        Try
            Dim SqlTabla As String = ""
            Dim SqlID_tabla As String = ""

            ' TABLA and ID_TABLA are added only when Tabla is non-empty and ID_Tabla is non-zero.
            ' Each fragment ends in a comma so that FECHAALTA closes the list. For example, Tabla
            ' "venta" with ID 0 gives "TABLA= 'venta',  FECHAALTA = NOW()".
            If Tabla <> "" Then SqlTabla = " TABLA= '" & Tabla & "', "
            If ID_Tabla <> 0 Then SqlID_tabla = " ID_TABLA = '" & ID_Tabla & "', "
            iID_DETALLESMOVIMIENTOINVENTARIO = cnx.manipuladorDatos("INSERT INTO inventariomovimientodetalle SET ID_INVENTARIOMOVIMIENTO = '" & iID_INVENTARIOMOVIMIENTO & "', ID_INVENTARIOMOVIMIENTOSUCURSAL = '" & IDSucursal & "', ID_ARTICULO = '" & iID_ARTICULO & "', " &
        " CANTIDAD = " & dCANTIDADTOTAL & ", " &
        " ID_SUCURSAL = '" & IDSucursal & "', " &
        " PRODUCCION = " & iPRODUCCION & ", " &
        " CONVERSION = " & iCONVERSION & ", " & SqlTabla & SqlID_tabla & " FECHAALTA = NOW()  ;", True)

        Catch ex As MySql.Data.MySqlClient.MySqlException
            ' On a MySqlException no row is inserted and iID_DETALLESMOVIMIENTOINVENTARIO keeps
            ' its previous value.
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "DetallesMovimientoInventarioSucursal")

        End Try
    End Sub

End Class
