Imports MySql.Data.MySqlClient

Partial Public Class ClassInventario
    'Unidad
    'Rango


    Private Function EjecutarComando(ByVal Consulta As String, ByVal ParamArray parametros() As MySqlParameter) As Long
        ' Runs one statement with the given parameters, opening the shared connection before and
        ' closing it after. The return value is the auto-increment id of the row the statement
        ' inserted, which only AltaPedidoSupervisor uses. The other callers run UPDATEs or ignore
        ' the value.
        Dim cmd As New MySqlCommand(Consulta, cnx.conexion)
        cmd.Parameters.AddRange(parametros)
        cnx.Conecta()
        cmd.ExecuteNonQuery()
        cnx.Desconecta()
        Return cmd.LastInsertedId
    End Function

    ''' <summary>Cancels an order (status = 0) whose lines could not all be written.</summary>
    Public Sub CancelarPedido(ByVal idPedido As Integer)
        ' Only the order id is matched, not the branch that owns the order. id_sucursalactualiza
        ' records which branch made the change.
        EjecutarComando("UPDATE pedidosucursal SET status = 0, id_sucursalactualiza = @suc WHERE id_pedidosucursal = @id;",
                        New MySqlParameter("@suc", IDSucursal),
                        New MySqlParameter("@id", idPedido))
    End Sub

    ''' <summary>
    ''' Writes one line of the order whose id is held in iID_PEDIDOSUCURSAL. The article,
    ''' quantities, unit, range and unique id all come from fields of the instance, so the header
    ''' and these fields must be set before the call. Both branch columns receive IDSucursal.
    ''' </summary>
    Public Sub AltaPedidoDetalle(ByVal iEnviado As Integer)
        Try
            ' Numbers are concatenated into the SQL text, while the text values go in as
            ' parameters. A Nothing string is sent as an empty string.
            EjecutarComando(" INSERT INTO PEDIDOSUCURSALDETALLE SET ID_PEDIDOSUCURSAL =  " & iID_PEDIDOSUCURSAL & ",  ID_PEDIDOSUCURSALSUCURSAL = " & IDSucursal & ",  ID_ARTICULO =" & iID_ARTICULO & ",  CANTIDAD = " & dCANTIDAD & ",  CANTIDADSUGERIDA = " & dCANTIDADSUGERIDA & ",  UNIDAD = @unidad,  FECHAALTA = @fechaalta,  ID_SUCURSAL = " & IDSucursal & ", ENVIADO = " & iEnviado & ",  RANGO = " & dRango & ",  IDUNICO = @idunico,  TOTAL = " & dCANTIDADTOTAL & "  ;",
                            New MySqlParameter("@unidad", If(sUnidad, "")),
                            New MySqlParameter("@fechaalta", If(FechaRegistroPedido, "")),
                            New MySqlParameter("@idunico", If(sIDUNICO, "")))

        Catch ex As MySqlException
            ' EjecutarComando does not close the connection when the command throws, so it is
            ' closed here before logging.
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", ":AltaPedidoDetalle()")
            ' Hands the failure to the caller, so that the order the line belongs to can be cancelled.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Inserts an order header and stores its new id in iID_PEDIDOSUCURSAL. The detail methods read
    ''' that field, so this must run before AltaPedidoDetalleSupervisor.
    ''' </summary>
    Function AltaPedidoSupervisor(ByVal ID_SUCURSAL As Integer, ByVal iEnviado As Integer, Optional ByVal extra As Integer = 0, Optional ByVal Automatico As Integer = 0) As Integer
        Dim sAutomatico As String = ""
        Try


            ' For an Integer, comparing with Nothing means comparing with 0. The automatico column
            ' is written only for a non-zero value. With the default 0 it is left out of the SET
            ' list.
            If Automatico <> Nothing Then
                sAutomatico = " automatico = " & Automatico & ", "
            End If

            ' STATUS starts at 1, and CancelarPedido later sets it to 0. extra is written as a
            ' quoted literal, for example EXTRA='0'.
            iID_PEDIDOSUCURSAL = CInt(EjecutarComando(" INSERT INTO PEDIDOSUCURSAL SET  ID_SUCURSAL = " & ID_SUCURSAL & ",   FECHAALTA= @fechaalta,  ENVIADO = " & iEnviado & ",  ID_USUARIO=" & IDUsuario & ",  ID_USUARIOSUCURSAL=" & IDUsuarioSuc & ",  ID_SUCURSALPEDIDO = " & iID_SUCURSALPEDIDO & ",  EXTRA='" & extra & "',  especial = " & Especial & ",  SUPERVISOR = " & iSUPERVISOR & ",  IDUNICO = @idunico, " & sAutomatico & " STATUS = 1  ;",
                            New MySqlParameter("@fechaalta", If(FechaRegistroPedido, "")),
                            New MySqlParameter("@idunico", If(sIDUNICO, ""))))
        Catch ex As MySqlException
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "Procedimiento")
            ShowMessage.ShowMsg(ex.Message & " :Procedimiento", ShowMsgImage.Critical)
            ' Nothing becomes 0 for an Integer, so a failed insert returns 0. When the insert
            ' throws, the assignment above never happens, so iID_PEDIDOSUCURSAL keeps its previous
            ' value.
            Return Nothing
        End Try
        Return iID_PEDIDOSUCURSAL
    End Function
    ''' <summary>
    ''' Differs from AltaPedidoDetalle in two ways: the branch comes from the ID_SUCURSAL argument
    ''' instead of IDSucursal, and the SUPERVISOR field is also written.
    ''' </summary>
    Public Sub AltaPedidoDetalleSupervisor(ByVal ID_SUCURSAL As Integer, ByVal iEnviado As Integer)
        Try
            EjecutarComando(" INSERT INTO PEDIDOSUCURSALDETALLE SET ID_PEDIDOSUCURSAL =  " & iID_PEDIDOSUCURSAL & ",  ID_PEDIDOSUCURSALSUCURSAL = " & ID_SUCURSAL & ",  ID_ARTICULO =" & iID_ARTICULO & ",  CANTIDAD = " & dCANTIDAD & ",  CANTIDADSUGERIDA = " & dCANTIDADSUGERIDA & ",  UNIDAD = @unidad,  FECHAALTA = @fechaalta,  ID_SUCURSAL = " & ID_SUCURSAL & ", ENVIADO = " & iEnviado & ",  RANGO = " & dRango & ",  SUPERVISOR = " & iSUPERVISOR & ",  IDUNICO = @idunico,  TOTAL = " & dCANTIDADTOTAL & "  ;",
                            New MySqlParameter("@unidad", If(sUnidad, "")),
                            New MySqlParameter("@fechaalta", If(FechaRegistroPedido, "")),
                            New MySqlParameter("@idunico", If(sIDUNICO, "")))
        Catch ex As MySqlException
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", ":AltaPedidoDetalle()")
            ' FormExtrasSupervisor cancels the order the line belongs to.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Touches the header only when it belongs to IDSucursal. Errors are logged and swallowed, so
    ''' the caller cannot tell whether the update ran.
    ''' </summary>
    Public Sub ActualizarPedido(Optional ByVal iEnviando As Integer = 0)
        Try
            cnx.manipuladorDatos(" UPDATE PEDIDOSUCURSAL SET  ACTUALIZACION = '" & funciones.ConvertirFechaHoraaMysql(fechaHora) & "',  ENVIADO = " & iEnviando & ",   ID_SUCURSALACTUALIZA = '" & IDSucursal & "'  WHERE ID_PEDIDOSUCURSAL= " & iID_PEDIDOSUCURSAL & "  and ID_SUCURSAL = " & IDSucursal & "  ;", False)
        Catch ex As MySqlException

            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "ActualizarPedidoDetalle")
        End Try
    End Sub
    ''' <summary>
    ''' The line is found by order, branch and article together. If no line matches, the update
    ''' changes zero rows and raises no error. Failures are only logged.
    ''' </summary>
    Public Sub ActualizarPedidoDetalle(ByVal iEnviado As Integer)
        Try
            EjecutarComando(" UPDATE PEDIDOSUCURSALDETALLE SET CANTIDAD = " & dCANTIDAD & ",  UNIDAD = @unidad,  ACTUALIZACION = '" & funciones.ConvertirFechaHoraaMysql(fechaHora) & "', ENVIADO = " & iEnviado & ",  RANGO = " & dRango & ",  TOTAL = " & dCANTIDADTOTAL & ",  ID_SUCURSALACTUALIZA = '" & IDSucursal & "'  WHERE  ID_PEDIDOSUCURSAL =  " & iID_PEDIDOSUCURSAL & " AND  ID_SUCURSAL =  " & IDSucursal & "  AND ID_ARTICULO =" & iID_ARTICULO & "  ;",
                            New MySqlParameter("@unidad", If(sUnidad, "")))
        Catch ex As MySqlException
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", ":AltaPedidoDetalle()")
        End Try
    End Sub
    ''' <summary>
    ''' Marks the movement as status 2, filtered by iID_SUCURSAL rather than IDSucursal. Returns
    ''' True whenever no MySqlException was raised, even if no row matched.
    ''' </summary>
    Function SurtirInventarioMovimiento() As Boolean
        Try
            cnx.manipuladorDatos(" UPDATE INVENTARIOMOVIMIENTO SET STATUS = 2, ACTUALIZACION = NOW() WHERE ID_INVENTARIOMOVIMIENTO = '" & iID_INVENTARIOMOVIMIENTO & "'  and ID_SUCURSAL = '" & iID_SUCURSAL & "'", False)
        Catch ex As MySqlException
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "SurtirInventarioMovimiento")
            ShowMessage.ShowMsg(ex.Message & " :SurtirInventarioMovimiento", ShowMsgImage.Critical)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Same pattern as SurtirInventarioMovimiento, applied to the transfer entry
    ''' iID_TRASPASOENTRADA.
    ''' </summary>
    Function SurtirTraspasoEntrada() As Boolean
        Try
            cnx.manipuladorDatos(" UPDATE TRASPASOENTRADA set STATUS = 2, ACTUALIZACION = NOW() WHERE  ID_TRASPASOENTRADA= " & iID_TRASPASOENTRADA & "  and ID_SUCURSAL = " & iID_SUCURSAL & " ; ", False)
        Catch ex As MySqlException
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "SurtirTraspasoEntrada")
            ShowMessage.ShowMsg(ex.Message & " :SurtirTraspasoEntrada", ShowMsgImage.Critical)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Records production in two separate statements: the AltaProduccion procedure call, then a
    ''' price row. If the second one fails, the result is False even though the procedure has
    ''' already run.
    ''' </summary>
    Public Function Producir() As Boolean
        Dim Consulta As String
        Try
            Consulta = "call AltaProduccion(" & iID_ARTICULO & "," & dCANTIDAD & "," & IDSucursal & "," & IDUsuario & ", " & IDUsuarioSuc & ", " & iID_TIPOMOVIMIENTOINVENTARIO & ",@detalles,'" & funciones.ConvertirFechaHoraaMysql(fechaHora) & "' )"
            Dim cmd = New MySqlCommand(Consulta, cnx.conexion)
            ' Only the details text is bound as a parameter. The numeric arguments and the
            ' timestamp are written into the call text.
            cmd.Parameters.AddWithValue("@detalles", If(sDETALLES, ""))
            cnx.Conecta()
            cmd.ExecuteScalar()
            cnx.Desconecta()
            ' Stores dCosto as a status-2 price for the produced article, with its own branch as
            ' the supplier. MostrarArticulosCompuesto takes the newest price row whose status is
            ' not 0 as a component's unit cost, so this row becomes that latest price.
            cnx.manipuladorDatos("insert into compraprecioarticulo set id_sucursal='" & IDSucursal & "', id_articulo='" & iID_ARTICULO & "', id_proveedorsucursal='" & IDSucursal & "', cantidad='" & dCANTIDAD & "', preciounitario='" & dCosto & "', fechaalta=now(), status=2;", False)
        Catch ex As MySqlException
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "Producir")
            ShowMessage.ShowMsg(ex.Message & " :Producir", ShowMsgImage.Critical)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' RANGO shows the secondary unit when one exists, otherwise the primary unit. Prices always
    ''' come from branch 1. PRECIOTOTAL is quantity times price rounded to 2 decimals, for example 3
    ''' × 12.50 = 37.50. Lines without an active sale unit or an active price are dropped by the
    ''' inner joins.
    ''' </summary>
    Public Sub CargarTraspaso(ByVal DataGrid As DataGridView)
        Try
            DataGrid.DataSource = cnx.DataTable("SELECT t.ID_ARTICULO, a.NOMBRE, CANTIDAD,U.UNIDAD ,CANTIDADTOTAL as TOTAL, " & " if(US.UNIDAD is not null,US.UNIDAD,U.UNIDAD) AS RANGO " & " ,APS.PRECIOVENTA as PRECIO, " & " round((CANTIDAD * APS.PRECIOVENTA),2) as PRECIOTOTAL " & " FROM traspasoentradadetalle t " & " inner join ARTICULO a on (a.ID_ARTICULO = t.ID_ARTICULO) " & " INNER JOIN ARTICULOSUNIDADESVENTA AUV ON (AUV.ID_ARTICULOSUNIDADESVENTA = T.ID_ARTICULOSUNIDADESVENTA) " & " INNER JOIN UNIDAD U ON (U.ID_UNIDAD = AUV.ID_UNIDADENTRADAPRINCIPAL) " & " LEFT JOIN UNIDAD US ON (US.ID_UNIDAD = AUV.ID_UNIDADENTRADASECUNDARIO)  " & " INNER JOIN ARTICULOPRECIOSUCURSAL APS ON (APS.ID_ARTICULO = A.ID_ARTICULO) " & " where APS.STATUS = 1 AND t.ID_TRASPASOENTRADA=" & iID_TRASPASOENTRADA & "   AND AUV.STATUS=1 and  APS.ID_SUCURSAL=1  ; ")
        Catch ex As MySqlException
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "CargarTraspaso")
            ShowMessage.ShowMsg(ex.Message & " :CargarTraspaso", ShowMsgImage.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Lists the components of iID_ARTICULO scaled by CANTIDADNECESARIA. MAYOR is 1 when stock
    ''' covers the need. For example, 2 per unit with 3 needed gives 6, and stock of 5 gives MAYOR
    ''' 0. Components with no inventory row in this branch do not appear.
    ''' </summary>
    Public Sub CargarProduccion(ByVal DataGrid As DataGridView, Optional ByVal CANTIDADNECESARIA As Integer = 1)
        Try
            DataGrid.DataSource = cnx.DataTable("SELECT C.ID_ARTICULO,A.NOMBRE, CANTIDAD * " & CANTIDADNECESARIA & " AS CANTIDAD, " & "EXISTENCIA, IF(CANTIDAD * " & CANTIDADNECESARIA & " > EXISTENCIA,0,1)  AS MAYOR" & " FROM compuestodetalle c " & " inner join  articulo a on (a.ID_ARTICULO = c.ID_ARTICULO)  " & " inner join inventario i on (i.ID_ARTICULO = C.ID_ARTICULO and i.ID_SUCURSAL = " & IDSucursal & ") " & " where C.ID_ARTICULOCOMPUESTO =" & iID_ARTICULO & ";")
        Catch ex As MySqlException
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "CargarProduccion")
        End Try
    End Sub
    ''' <summary>
    ''' After a MySqlException this returns Nothing, which is 0.0 for a Double, so a failure looks
    ''' the same as zero stock.
    ''' </summary>
    Function DevolverExistencia(ByVal Formulario As String) As Double
        Try
            Return cnx.DevolverCAMPO(Formulario, "select EXISTENCIA from inventario where ID_ARTICULO='" & iID_ARTICULO & "' and ID_SUCURSAL='" & IDSucursal & "';")
        Catch ex As MySqlException
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "DevolverExistencia")
        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' True only when the article row exists with both COMPUESTO and PRODUCCION equal to 1.
    ''' </summary>
    Public Function DevolverProduccion() As Boolean
        Try
            Return cnx.devolverRegistro("ClassInventario", "Select * from ARTICULO WHERE ID_ARTICULO = " & iID_ARTICULO & " and COMPUESTO = 1 and PRODUCCION = 1; ")
        Catch ex As MySqlException
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "DevolverProduccion")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Also stores the production movement type in iID_PRODUCCION. On error this returns 0 and the
    ''' field keeps its old value.
    ''' </summary>
    Function DevolverIDproduccion() As Integer
        Try
            iID_PRODUCCION = cnx.DevolverCAMPO("ClassInventario", "select ID_TIPOMOVIMIENTOINVENTARIO from TIPOMOVIMIENTOINVENTARIO WHERE PRODUCCION = 1;")
            Return iID_PRODUCCION
        Catch ex As MySqlException
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "DevolverIDproduccion")
        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' Consulta is inserted as written between two WHERE conditions, so it must be empty or begin
    ''' with "and". On error the empty table created above is returned instead of Nothing.
    ''' </summary>
    Function DataInventarioProduccion(Optional ByVal Consulta As String = "") As DataTable
        Dim oTabla As New DataTable
        Try
            oTabla = cnx.DataTable(" SELECT  i.ID_ARTICULO,NOMBRE,CLAVE,   U.UNIDAD, EXISTENCIA " &
                         " FROM  articulo a " &
                         " inner join  inventario i on  (a.ID_ARTICULO = i.ID_ARTICULO)   " &
                         " /*inner join articulodetalle d on (d.ID_ARTICULO = a.ID_ARTICULO)*/  " &
                         " inner join unidad u on (u.ID_UNIDAD = a.ID_UNIDAD)  " &
                         " where i.STATUS = 1  and i.ID_SUCURSAL = " & IDSucursal & "  and a.COMPUESTO=1  and a.PRODUCCION=1 " & Consulta & " and a.PRODUCCIONSUCURSAL=1;")
            Return oTabla
        Catch ex As MySqlException
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassVenta", "DataInventarioProduccion")
            Return oTabla
        End Try
    End Function

    ''' <summary>
    ''' The quantity scale comes from the dCANTIDADNECESARIA field, not from an argument. Costo uses
    ''' the unscaled quantity, for example 2 × 4.50 = 9.00 whatever the needed amount. Because the
    ''' inventory join is a left join, a component with no inventory row still appears, with
    ''' EXISTEINVENTARIO 0, and the if() condition keeps those rows.
    ''' </summary>
    Sub MostrarArticulosCompuesto(ByVal GRID As DataGridView)

        Try
            GRID.DataSource = cnx.DataTable(" SELECT " &
            "C.ID_ARTICULO,A.NOMBRE, CANTIDAD *  " & dCANTIDADNECESARIA & " AS CANTIDAD," &
            "u.UNIDAD, " &
            " if (EXISTENCIA is NULL, 0,1) as EXISTEINVENTARIO,  " &
            " cantidad * ifnull((select preciounitario from compraprecioarticulo cpa where cpa.id_articulo = c.id_articulo and  status <> 0 order by fechaalta desc limit 1), 0.00) as costo " &
            " FROM compuestodetalle c   " &
            " inner join  articulo a on (a.ID_ARTICULO = c.ID_ARTICULO) " &
            " left join inventario i on (i.ID_ARTICULO = C.ID_ARTICULO and i.ID_SUCURSAL = " & IDSucursal & ")   " &
            " LEFT join unidad u on (u.ID_UNIDAD = A.ID_UNIDAD) " &
            " where C.ID_ARTICULOCOMPUESTO =" & iID_ARTICULO & "  /*and i.STATUS=1 */  and if(i.ID_SUCURSAL is null," & IDSucursal & ",i.ID_SUCURSAL) = " & IDSucursal & "  AND c.STATUS=1;")
        Catch ex As MySqlException
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "MostrarArticulosCompuestos")
        End Try

    End Sub
    ''' <summary>
    ''' Returns whether the composite has any active component. As a side effect it sets
    ''' iCantidadArticulosProduccion to 1 only when every active component has an active inventory
    ''' row in this branch. For example, with 3 components and only 2 of them stocked, it is set to
    ''' 0.
    ''' </summary>
    Function ComprobarArticulosCompuesto() As Boolean
        Dim bExiste As Boolean
        Try

            bExiste = cnx.devolverRegistro("ClassInventario", "select * from compuestodetalle where ID_ARTICULOCOMPUESTO= " & iID_ARTICULO & " and STATUS = 1; ")
            Me.iCantidadArticulosProduccion = cnx.DevolverCAMPO("ClassInventario", " select if ((select count(*) " &
                                            " from compuestodetalle " &
                                            " where ID_ARTICULOCOMPUESTO= " & iID_ARTICULO & " and STATUS=1) = (SELECT COUNT(*)  " &
                                            " FROM compuestodetalle c    " &
                                            " inner join  articulo a on (a.ID_ARTICULO = c.ID_ARTICULO) " &
                                            "   INNER join inventario i on (i.ID_ARTICULO = C.ID_ARTICULO)   " &
                                            " where C.ID_ARTICULOCOMPUESTO =" & iID_ARTICULO & " " &
                                            " and I.STATUS=1 and  I.ID_SUCURSAL=" & IDSucursal & " " &
                                            " AND c.STATUS=1),1,0) as cantidad " &
                                            " from articulo where id_articulo=" & iID_ARTICULO & ";")

        Catch ex As MySqlException
            cnx.Desconecta()
            cnx.Log(ex.Message, "ClassInventario", "ComprobarArticulosCompuesto")
            Return False
        End Try
        Return bExiste
    End Function
End Class
