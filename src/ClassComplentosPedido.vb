' Builds the data for a branch's automatic supply order and saves it. DiaspromedioVenta picks past
' sale dates. getInformacionPedido turns those dates into SQL fragments that getConsultaPedido
' assembles into a multi-statement script, and the script's reader gives per-article daily
' quantities, average, stock and min/max. Minimos_Maximos and Minimos_MaximosNuevo convert stock,
' limits and forecast into whole packages. SaboresMexico, getArticulosSinPromedio, getDetergentes
' and getPedido_Manual return 2-D string arrays whose seventeen columns line up with the first
' seventeen grid columns of addColumnasGrid, and savePedidoAutomatico writes a filled grid through
' ClassInventario. All database work goes through the one ClassConexion field, and the methods
' that return a MySqlDataReader leave that connection open for the caller to read and close.
Imports MySql.Data.MySqlClient
Public Class ClassComplentosPedido
    ''' <summary>
    ''' Shared connection helper for every query in the class; Conecta and Desconecta act on this
    ''' one connection, so a reader handed out by one method stays tied to it until the caller
    ''' closes that reader.
    ''' </summary>
    Dim cnx As New ClassConexion
    Dim Funciones As New ClassFunciones
    ''' <summary>
    ''' Set by getDetergentes when today matches the configured weekday, and cleared only inside its
    ''' supplier-16 branch; since it lives on the instance, a True left by one call carries into the
    ''' next.
    ''' </summary>
    Public Detergente As Boolean = False
    ''' <summary>
    ''' Reset to False by getPedido_Manual after it builds its rows; nothing in this class sets it
    ''' True.
    ''' </summary>
    Public PedidoManual As Boolean = False
    Dim Inventario As New ClassInventario()
    ''' <summary>
    ''' Guards CargarTableEspecial so only the first call on an instance gets the five columns.
    ''' </summary>
    Public Cargado As Boolean = False
    ''' <summary>
    ''' Guards addColumnasGrid so only the first call on an instance adds columns.
    ''' </summary>
    Public CargadoGrid As Boolean = False
    ''' <summary>
    ''' Guards addColumnasGridEspecial independently of CargadoGrid.
    ''' </summary>
    Public CargadoGridEspecial As Boolean = False
    ''' <summary>
    ''' Returns a one-column table of past dates, named fechas, which getInformacionPedido reads by
    ''' that name. A forecast row for today with pedidoautomatico = 1 makes it return the stored
    ''' diasincluye values; otherwise it counts back over the same weekday as FechaPedido for as
    ''' many weeks as the DIAS_PEDIDO setting says. Any failure, such as a non-numeric setting,
    ''' returns Nothing.
    ''' </summary>
    Public Function DiaspromedioVenta(ByVal FechaPedido As String) As DataTable
        Dim adaptador As MySqlDataAdapter
        Dim dt As New DataTable
        Dim diasPromedio As String = ""
        ' Today's date in MySQL form, used only for the forecast lookup; FechaPedido is used only
        ' by the weekday query.
        Dim fecha As String = Funciones.ConvertirFechaaMysql(DateTime.Now)
        Try
            ' Only whether an id comes back matters; an empty result means no forecast row for
            ' today and sends the code to the weekday calculation.
            Dim pronostico As String = cnx.DevolverCAMPO("ClassProcesos", "Select id_pronostico from dias_pronostico where diapronostico = '" & fecha & "' and id_sucursal = " & IDSucursal & " and status = 1 and pedidoautomatico = 1")
            If pronostico <> "" Then
                ' Re-reads today's rows without the pedidoautomatico filter, so every status 1 row
                ' for today contributes its diasincluye as one date in fechas.
                dt = cnx.DataTable("Select diasincluye as fechas from dias_pronostico where diapronostico = '" & fecha & "' and id_sucursal = " & IDSucursal & " and status = 1")
            Else
                ' Number of previous same-weekday dates to average over, read as text.
                diasPromedio = cnx.DevolverCAMPO("", "select valor from configuracionesauditoria where configuracion='DIAS_PEDIDO' limit 1;")

                ' An empty setting falls back to one, meaning only the previous same weekday.
                If diasPromedio.Length = 0 Then
                    diasPromedio = "1"
                End If
                ' Convert.ToInt32 throws on a non-numeric setting, and the Catch turns that into
                ' Nothing.
                Dim Promedio As Integer = Convert.ToInt32(diasPromedio)

                ' t0 to t4 are digit tables 0 to 9; their cross join numbers 0 to 99999, each
                ' added as days to the fixed base date, giving a 100000-day calendar. Keeping
                ' dates strictly before @FechaPedido with its DAYOFWEEK and taking the newest
                ' @cantidadDias yields previous weeks: with 4, the days 7, 14, 21 and 28 days
                ' earlier, newest first. FechaPedido itself is never included.
                Dim consulta As String = "select fechas from " &
                    "(select adddate('1900-01-01',t4.i*10000 + t3.i*1000 + t2.i*100 + t1.i*10 + t0.i) fechas from " &
                    "(select 0 i union select 1 union select 2 union select 3 union select 4 union select 5 union select 6 union select 7 union select 8 union select 9) t0, " &
                    "(select 0 i union select 1 union select 2 union select 3 union select 4 union select 5 union select 6 union select 7 union select 8 union select 9) t1, " &
                    "(select 0 i union select 1 union select 2 union select 3 union select 4 union select 5 union select 6 union select 7 union select 8 union select 9) t2, " &
                    "(select 0 i union select 1 union select 2 union select 3 union select 4 union select 5 union select 6 union select 7 union select 8 union select 9) t3, " &
                    "(select 0 i union select 1 union select 2 union select 3 union select 4 union select 5 union select 6 union select 7 union select 8 union select 9) t4) v " &
                    "where fechas <  @FechaPedido and dayofweek(fechas) = dayofweek(@FechaPedido) order by fechas desc limit  @cantidadDias;"

                ' The date and count are bound as parameters rather than spliced into the text.
                Dim cmdfechadias As New MySqlCommand(consulta, cnx.conexion)
                cmdfechadias.Parameters.AddWithValue("@FechaPedido", FechaPedido)
                cmdfechadias.Parameters.AddWithValue("@cantidadDias", Promedio)

                adaptador = New MySqlDataAdapter(cmdfechadias)
                adaptador.Fill(dt)
                adaptador.Dispose()
                cmdfechadias.Dispose()
                ' Closes the shared connection once the rows are in the DataTable; the returned
                ' table no longer needs it.
                cnx.Desconecta()
            End If
            Return dt
        Catch ex As Exception
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Turns the dates from DiaspromedioVenta into the fragments getConsultaPedido needs, runs the
    ''' resulting script and returns its reader. Rows carry id_sucursal, nombre, id_articulo,
    ''' cantidad1 to cantidadN, cantidadtotal, promedio, Porcentaje, rango, existencia, aumento,
    ''' unidad, aumento1, Minimo and Maximo, N being the number of dates. The shared connection is
    ''' opened and left open for the reader, which the caller closes. Any error, including a Nothing
    ''' dtDias, is logged and returns Nothing.
    ''' </summary>
    Public Function getInformacionPedido(ByVal dtDias As DataTable, ByVal SucursalProveedor As Integer, Optional IDArticulo As String = "") As MySqlDataReader
        Dim condicionArticulo As String

        Dim dias As String = ""
        Dim diasWhen As String = ""
        Dim dia As String = "Dia"
        Dim cntDias = 1
        Dim diasSuma = ""
        Dim diasSumaTotal = ""
        Dim camposDias As String = ""
        Dim sumaDias As String = ""

        Dim innerJoin As String = ""
        Dim consulta As String
        Dim Tipoexistencia As Integer
        Dim ArticulosNoSubirVencidos As String
        Dim articulosExcluidos As String
        Dim comando As MySqlCommand
        Dim campoExistencia As String
        Try
            If IDArticulo <> "" Then
                condicionArticulo = " AND I.ID_ARTICULO = " + IDArticulo + " "
            Else
                condicionArticulo = ""
            End If
            ' The setting is read as text and converted to Integer on assignment, so an empty or
            ' non-numeric value raises an error that lands in the Catch. A value of 1 selects the
            ' stored-function existence calculation in getConsultaPedido.
            Tipoexistencia = cnx.DevolverCAMPO("ClassComplementosPedido", "Select valor from configuracionesauditoria where configuracion like '%TIPO EXISTENCIA%'")
            ' Comma-separated article ids that are kept out of the order; the text is spliced
            ' directly into NOT IN lists.
            ArticulosNoSubirVencidos = cnx.DevolverCAMPO("ClassComplementosPedido", "Select valor from configuracionesauditoria where configuracion like '%ARTICULOS EXCLUIDOS%'")
            If ArticulosNoSubirVencidos <> "" Then
                articulosExcluidos = "AND imd.id_articulo not in (" + ArticulosNoSubirVencidos + ") "
            Else
                ' With no setting, the list becomes 0 so the NOT IN (...) clauses in the script
                ' still have a member.
                articulosExcluidos = ""
                ArticulosNoSubirVencidos = "0"
            End If
            If Tipoexistencia = 1 Then
                campoExistencia = "ifnull(if(a.id_tipoinventario <> 2, existencia_sistema(" & IDSucursal & ", i.id_articulo,curdate()), i.existencia),0) as existencia,"
            Else
                campoExistencia = "ifnull(i.existencia, 0) AS existencia,"
            End If

            ' Each date adds to three accumulators. For dates A and B: dias becomes 'A','B';
            ' diasSuma becomes SUM(`A`) cantidad1, SUM(`B`) cantidad2; diasSumaTotal becomes
            ' SUM(`A`)+ SUM(`B`); diasWhen holds one CASE per date aliased with the date itself.
            ' At least one date is expected, since the script's IN list and pivot are built only
            ' from these rows.
            For Each row As DataRow In dtDias.Rows
                If dias.Length > 0 Then
                    dias = dias & ","
                End If
                ' row(0) and row("fechas") are the same column, because both branches of
                ' DiaspromedioVenta return only fechas.
                dias = dias & "'" & row(0) & "'"

                innerJoin = innerJoin &
                    " LEFT JOIN (SELECT im.id_sucursal, imd.id_articulo, " &
                    "a.nombre, sum(imd.cantidad) AS cantidad FROM " &
                    "inventariomovimiento im INNER JOIN inventariomovimientodetalle imd ON im.id_inventariomovimiento = imd.id_inventariomovimiento " &
                    "INNER JOIN articulo a ON a.id_articulo = imd.id_articulo " &
                    " WHERE DATE(im.fechaalta) = " & "'" & row("fechas") & "'" &
                    "AND im.status = 1 AND im.id_tipomovimientoinventario in (12,15) " &
                    "AND im.id_sucursal = @IDSucursal " &
                    "GROUP BY id_articulo ORDER BY imd.ID_ARTICULO) as " & dia & " ON " & dia & ".id_articulo = imd.id_articulo"

                camposDias = camposDias & "ifnull(" & dia & ".cantidad, 0) as 'cantidad" & cntDias & "',"

                ' The first date gets no leading comma or plus. cntDias numbers the cantidadN
                ' aliases from 1 in row order, so in the weekday branch cantidad1 is the most
                ' recent week and lines up with the grid's cantidad1 column.
                If diasSuma = "" Then
                    diasSuma += "SUM(`" & row("fechas") & "`) cantidad" & cntDias
                    diasSumaTotal += "SUM(`" & row("fechas") & "`)"

                    ' The CASE alias is the date in backticks, the same name SUM(`date`) refers
                    ' to, so the date text must read the same quoted and as a column name. The
                    ' trailing CRLF keeps the last alias apart from the FROM that follows it in
                    ' the template.
                    diasWhen += "CASE WHEN fechaalta = '" & row("fechas") & "' THEN cantidad ELSE 0 END AS `" & row("fechas") & "`" &
                    Chr(13) & Chr(10)
                Else
                    diasSuma += ", SUM(`" & row("fechas") & "`) cantidad" & cntDias
                    diasSumaTotal += "+ SUM(`" & row("fechas") & "`)"

                    diasWhen += ",CASE WHEN fechaalta = '" & row("fechas") & "' THEN cantidad ELSE 0 END AS `" & row("fechas") & "`" &
                        Chr(13) & Chr(10)
                End If

                cntDias += 1

                sumaDias = sumaDias & "ifnull(" & dia & ".cantidad,0) +"
                dia = "Dia" & cntDias

            Next

            sumaDias = sumaDias.TrimEnd("+")
            camposDias = camposDias.TrimEnd(",")

            ' Only dias, the exclusion list, the two sum fragments and the CASE list reach the
            ' script; Tipoexistencia picks its existence expression there.
            consulta = getConsultaPedido(dias, ArticulosNoSubirVencidos, SucursalProveedor, diasSuma, diasSumaTotal, diasWhen, Tipoexistencia)
            cnx.Conecta()

            ' The command runs the whole script on the connection just opened; the returned reader
            ' stays open on it.
            comando = New MySqlCommand(consulta, cnx.conexion)

            Return comando.ExecuteReader
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassComplentosPedido", "getInformacionPedido")
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Assembles the multi-statement MySQL script from the fragments built by getInformacionPedido.
    ''' Values are spliced in as text, so strdias must already be a quoted, comma-separated date
    ''' list and articuloexcluido a comma-separated id list. Returns an empty string if building the
    ''' text fails.
    ''' </summary>
    Public Function getConsultaPedido(ByVal strdias As String, ByVal articuloexcluido As String, ByVal SucursalProveedor As Integer, ByVal SumaDias As String, ByVal SumaTotalDias As String, ByVal DiasWhen As String, ByVal TipoExistencia As Integer) As String
        Dim consulta As String = ""
        Dim campoExistencia As String = ""
        Try
            ' With TipoExistencia 1, each article's existence is computed as of today by stored
            ' functions: existencia_perpetuo when the branch has invperpetuo = 1 and the article
            ' has cobro = 1, existencia_sistema otherwise. Articles with id_tipoinventario 2 keep
            ' inventario.existencia. Any other setting reads inventario.existencia directly, and
            ' NULL becomes 0 either way.
            If TipoExistencia = 1 Then
                'aquí se copio la consulta de existencia sistema y se agrego la fecha actual para el cálculo
                campoExistencia = "ifnull(if(a.id_tipoinventario <> 2, if(@invPerpetuo = 1 AND a.cobro = 1, " &
                    " existencia_perpetuo(" & IDSucursal & ", a.id_articulo,curdate()),existencia_sistema(" & IDSucursal & ", a.id_articulo,curdate())), i.existencia),0)" 'SE CORRIGIO TEMA DE LA EXISTENCIA AQUI ES IMPOARTNE SABER CUAL CONSULTA SE USA
            Else
                campoExistencia = "ifnull(i.existencia, 0)"
            End If
            ' The script is sent as one multi-statement command, and only the final SELECT returns
            ' rows, so the reader sees that one result set. The temporary tables exist only in
            ' this connection's session. The leading DROPs clear any tables left on a reused
            ' connection, and the trailing DROPs follow the SELECT in the same batch. Each date
            ' appears twice: as a quoted value in the IN list and as a backtick column name in the
            ' pivot. An article appears only if it had a type 12 or 15 movement on a listed date
            ' and belongs to this supplier's areas; GROUP BY collapses its repeated movement rows.
            ' promedio is cantidadtotal divided by the number of dates summed: 10, 12, 8
            ' and 10 give 40 / 4 = 10, and two days totalling 20 give 10. Porcentaje is fixed at
            ' '20', and aumento and aumento1 are empty values that fill matching grid columns.
            consulta =
                "DROP TABLE IF EXISTS `TablaMovimientoInventario`;
DROP TABLE IF EXISTS `TablaMovimientoInventarioDetalle`;
DROP TABLE IF EXISTS `TablaArticulo`;
DROP TABLE IF EXISTS `TablaCantidadArticulo`;
DROP TABLE IF EXISTS `TablaCantidadArticuloFecha`;

SET @IDSucursal = " & IDSucursal & ";
SET @SucursalProveedor = " & SucursalProveedor & ";

SET @invPerpetuo = (SELECT invperpetuo FROM Sucursal WHERE ID_SUCURSAL = " & IDSucursal & ");

/*MOVIMIENTO INVENTARIO*/
CREATE TEMPORARY TABLE TablaMovimientoInventario AS (
SELECT id_inventariomovimiento, id_sucursal, DATE(fechaalta) fechaalta
FROM inventariomovimiento
WHERE status = 1 AND id_sucursal = @IDSucursal
AND DATE(fechaalta) IN (" & strdias & ")
AND id_tipomovimientoinventario IN (12 , 15)
);

/*MOVIMIENTO INVENTARIO*/
CREATE TEMPORARY TABLE TablaMovimientoInventarioDetalle AS (
SELECT im.id_sucursal, imd.id_articulo
FROM TablaMovimientoInventario im
INNER JOIN inventariomovimientodetalle imd ON im.id_inventariomovimiento = imd.id_inventariomovimiento
WHERE imd.id_articulo NOT IN (" & articuloexcluido & ")
);

/*ARTICULOS*/
CREATE TEMPORARY TABLE TablaArticulo AS (
SELECT a.id_articulo, a.nombre, IFNULL(ar.rango,1) rango, a.id_tipoinventario, IFNULL(u.unidad,'PIEZA') unidad, " & campoExistencia & " existencia_sistema, i.minimo_automatico, i.maximo_automatico
FROM articulo a
INNER JOIN linea l ON a.id_linea = l.id_linea
INNER JOIN area are ON l.id_area = are.id_area
INNER JOIN inventario i ON i.id_articulo = a.id_articulo
LEFT JOIN articulorango ar ON a.id_articulo = ar.id_articulo
LEFT JOIN unidad u ON ar.id_unidad = u.id_unidad
WHERE a.status = 1 and i.status = 1 AND a.id_articulo NOT IN (" & articuloexcluido & ")
AND are.id_sucursalproveedor = @SucursalProveedor
);

/*CANTIDAD ARTICULOS*/
CREATE TEMPORARY TABLE TablaCantidadArticulo AS (
SELECT imd.id_articulo, im.fechaalta, SUM(imd.cantidad) AS cantidad
FROM TablaMovimientoInventario im
INNER JOIN inventariomovimientodetalle imd ON im.id_inventariomovimiento = imd.id_inventariomovimiento
INNER JOIN TablaArticulo a ON a.id_articulo = imd.id_articulo
GROUP BY imd.id_articulo, im.fechaalta
ORDER BY imd.ID_ARTICULO
);

/*CANTIDAD ARTICULOS FECHAS*/
CREATE TEMPORARY TABLE TablaCantidadArticuloFecha AS (
SELECT id_articulo, " & SumaDias & ", " & SumaTotalDias & " cantidadtotal
FROM (
SELECT id_articulo,
" & DiasWhen & "FROM TablaCantidadArticulo
) T
GROUP BY id_articulo
);

SELECT
    im.id_sucursal,
    a.nombre,
    c.*,
    ROUND(((c.cantidadtotal) / " & strdias.Split(","c).Length & "), 4) AS promedio,
            '20' AS Porcentaje,
    IFNULL(a.rango, 1) AS rango,
    IFNULL(a.existencia_sistema,0) AS existencia,
            '' AS aumento,
    CONCAT(IFNULL(a.unidad, 'PIEZA'),
            ' ',
            IFNULL(a.rango, '1')) AS unidad,
            '' AS aumento1,
    IFNULL(a.minimo_automatico, 0) AS Minimo,
    IFNULL(a.maximo_automatico, 0) AS Maximo
FROM TablaMovimientoInventarioDetalle im
INNER JOIN TablaArticulo a ON im.id_articulo = a.id_articulo
LEFT JOIN TablaCantidadArticuloFecha c ON c.id_articulo = im.id_articulo
GROUP BY im.id_articulo
ORDER BY im.ID_ARTICULO;

DROP TABLE IF EXISTS `TablaMovimientoInventario`;
DROP TABLE IF EXISTS `TablaMovimientoInventarioDetalle`;
DROP TABLE IF EXISTS `TablaArticulo`;
DROP TABLE IF EXISTS `TablaCantidadArticulo`;
DROP TABLE IF EXISTS `TablaCantidadArticuloFecha`;"

            ' The returned text is run unchanged by getInformacionPedido.
            Return consulta
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassComplentosPedido", "getConsultaPedido")
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Converts a proposed quantity into whole packages from the minimum, maximum and stock,
    ''' returning {packages, units}; units is usually packages × Rango. With Minimo not above 0,
    ''' both inputs come back unchanged. Callers in this class pass Pronostico 0. If anything fails,
    ''' the array stays {0, 0}.
    ''' </summary>
    Public Function Minimos_Maximos(ByVal Cantidad As Double, ByVal CantidadTotal As Double, ByVal Minimo As Double, ByVal Existencia As Double, ByVal Maximo As Double, ByVal Rango As Double, ByVal Pronostico As Double) As Double()
        Dim Retornar(1) As Double
        Try
            ' CantidadTotal at or below a positive minimum. With stock under the minimum, the
            ' shortfall is ordered, rounded up to whole packages: Minimo 10, Existencia 3, Rango 4
            ' gives 7, ceil(7/4) = 2 packages, 8 units.
            If CantidadTotal <= Minimo And Minimo > 0 Then
                If Existencia > 0 Then
                    If Existencia < Minimo Then
                        CantidadTotal = Minimo - Existencia
                        Cantidad = Math.Ceiling(CantidadTotal / Rango)
                        CantidadTotal = Cantidad * Rango

                        If CantidadTotal < (Cantidad * Rango) Then
                            CantidadTotal = (Cantidad * Rango)
                        End If
                    ElseIf Pronostico > 0 And Pronostico > Existencia Then
                        CantidadTotal = Pronostico - Existencia
                        Cantidad = Math.Ceiling(CantidadTotal / Rango)
                        CantidadTotal = Cantidad * Rango

                        If CantidadTotal < (Cantidad * Rango) Then
                            CantidadTotal = (Cantidad * Rango)
                        End If
                    Else
                        CantidadTotal = 0
                        Cantidad = 0
                    End If
                Else
                    ' With zero or negative stock, the minimum is ordered: Minimo 10, Rango 4
                    ' gives 3 packages, and the check below raises the units to 12.
                    CantidadTotal = Minimo
                    Cantidad = Math.Ceiling(CantidadTotal / Rango)

                    If CantidadTotal < (Cantidad * Rango) Then
                        CantidadTotal = (Cantidad * Rango)
                    End If
                End If
            Else
                ' Above the minimum, four cases follow, depending on CantidadTotal against Maximo
                ' and on the stock.
                If CantidadTotal >= Minimo And Minimo > 0 Then
                    If CantidadTotal < Maximo And Existencia > 0 Then
                        ' Under the maximum with stock, the order is the gap to Pronostico if
                        ' positive, otherwise CantidadTotal less stock, each rounded up to
                        ' packages: CantidadTotal 12, Existencia 5, Rango 3 gives 7, 3 packages, 9
                        ' units.
                        If Pronostico - Existencia > 0 And Pronostico > 0 Then
                            CantidadTotal = Math.Abs(Pronostico - Existencia)
                            Cantidad = Math.Ceiling(CantidadTotal / Rango)
                            CantidadTotal = Cantidad * Rango
                            Cantidad = Math.Ceiling(CantidadTotal / Rango)
                        Else
                            CantidadTotal = CantidadTotal - Existencia
                            Cantidad = Math.Ceiling(CantidadTotal / Rango)
                            CantidadTotal = Cantidad * Rango
                        End If
                    ElseIf CantidadTotal >= Maximo And Existencia > 0 Then
                        ' At or over the maximum with stock, the order fills up to Maximo: Maximo
                        ' 20, Existencia 6, Rango 5 gives 14, 3 packages, 15 units.
                        Dim Resta As Double = Maximo - Existencia
                        If Resta > Maximo Then
                            CantidadTotal = Maximo
                        Else
                            CantidadTotal = Resta
                        End If
                        Cantidad = Math.Ceiling(CantidadTotal / Rango)
                        CantidadTotal = Cantidad * Rango
                    ElseIf CantidadTotal <= Maximo And Existencia = 0 Then
                        CantidadTotal = CantidadTotal
                        Cantidad = Math.Ceiling(CantidadTotal / Rango)
                    Else
                        CantidadTotal = Maximo
                        Cantidad = Math.Ceiling(CantidadTotal / Rango)
                    End If
                End If
            End If
            ' Index 0 is packages and index 1 is units, the order SaboresMexico and
            ' getArticulosSinPromedio read.
            Retornar(0) = Cantidad
            Retornar(1) = CantidadTotal
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassComplementosPedido", "Minimos_Maximos")
        End Try
        Return Retornar
    End Function
    ''' <summary>
    ''' Takes the same inputs and returns the same {packages, units} as Minimos_Maximos, but its
    ''' rules centre on Pronostico. With stock, it orders the gap between a target and Existencia;
    ''' without stock, it orders the target itself. Every target is rounded up to whole Rango
    ''' packages, and the units are rounded to four decimals, which trims float noise from
    ''' fractional ranges such as 0.1 × 3.
    ''' </summary>
    Public Function Minimos_MaximosNuevo(ByVal Cantidad As Double, ByVal CantidadTotal As Double, ByVal Minimo As Double, ByVal Existencia As Double, ByVal Maximo As Double, ByVal Rango As Double, ByVal Pronostico As Double) As Double()
        Dim Retornar(1) As Double
        Try

            ' Stock on hand: every target below is reduced by Existencia.
            If Existencia > 0.0 Then

                ' With no limits configured, the target is the forecast: Pronostico 17, Existencia
                ' 5, Rango 6 gives 12, 2 packages, 12 units.
                If Minimo = 0.0 And Maximo = 0.0 And Pronostico > 0.0 Then
                    CantidadTotal = Pronostico - Existencia
                    Cantidad = Math.Ceiling(CantidadTotal / Rango)
                    CantidadTotal = Math.Round(Cantidad * Rango, 4)
                ElseIf Existencia < Minimo And Minimo > 0.0 Then

                    If Minimo < Pronostico Then
                        If Pronostico < Maximo Then
                            CantidadTotal = Pronostico - Existencia
                            Cantidad = Math.Ceiling(CantidadTotal / Rango)
                            CantidadTotal = Math.Round(Cantidad * Rango, 4)
                        Else
                            CantidadTotal = Maximo - Existencia
                            Cantidad = Math.Ceiling(CantidadTotal / Rango)
                            CantidadTotal = Math.Round(Cantidad * Rango, 4)
                        End If
                    Else
                        CantidadTotal = Minimo - Existencia
                        Cantidad = Math.Ceiling(CantidadTotal / Rango)
                        CantidadTotal = Math.Round(Cantidad * Rango, 4)
                    End If
                Else
                    ' Stock at or above the minimum orders only when the forecast exceeds stock,
                    ' capped at a positive Maximo; otherwise it orders zero.
                    If Pronostico > 0.0 And Existencia < Pronostico Then
                        If Pronostico > Maximo And Maximo > 0.0 Then
                            CantidadTotal = Maximo - Existencia
                            Cantidad = Math.Ceiling(CantidadTotal / Rango)
                            CantidadTotal = Math.Round(Cantidad * Rango, 4)
                        Else
                            CantidadTotal = Pronostico - Existencia
                            Cantidad = Math.Ceiling(CantidadTotal / Rango)
                            CantidadTotal = Math.Round(Cantidad * Rango, 4)
                        End If
                    Else
                        CantidadTotal = 0.0
                        Cantidad = 0.0
                    End If
                End If
            Else
                ' No stock: the target itself is ordered without subtraction, starting with the
                ' forecast when no limits are set.
                If Minimo = 0.0 And Maximo = 0.0 And Pronostico > 0.0 Then
                    CantidadTotal = Pronostico
                    Cantidad = Math.Ceiling(CantidadTotal / Rango)
                    CantidadTotal = Math.Round((Cantidad * Rango), 4)
                ElseIf CantidadTotal < Minimo And Minimo > 0.0 Then
                    If Minimo < Pronostico Then
                        CantidadTotal = Pronostico
                        Cantidad = Math.Ceiling(CantidadTotal / Rango)
                        CantidadTotal = Math.Round((Cantidad * Rango), 4)
                    Else
                        CantidadTotal = Minimo
                        Cantidad = Math.Ceiling(CantidadTotal / Rango)
                        CantidadTotal = Math.Round(Cantidad * Rango, 4)
                    End If
                Else
                    ' A forecast above CantidadTotal is ordered, capped at a positive Maximo.
                    If Pronostico > 0.0 And CantidadTotal < Pronostico Then
                        If Pronostico > Maximo And Maximo > 0.0 Then
                            CantidadTotal = Maximo
                            Cantidad = Math.Ceiling(CantidadTotal / Rango)
                            CantidadTotal = Math.Round(Cantidad * Rango, 4)
                        Else
                            CantidadTotal = Pronostico
                            Cantidad = Math.Ceiling(CantidadTotal / Rango)
                            CantidadTotal = Math.Round(Cantidad * Rango, 4)
                        End If
                    Else
                        ' Otherwise, CantidadTotal over a positive maximum is cut to Maximo; if
                        ' not, the larger of Minimo and Pronostico is ordered: Minimo 8,
                        ' Pronostico 5, Rango 3 gives 3 packages, 9 units.
                        If CantidadTotal > Maximo And Maximo > 0.0 Then
                            CantidadTotal = Maximo
                            Cantidad = Math.Ceiling(CantidadTotal / Rango)
                            CantidadTotal = Math.Round(Cantidad * Rango, 4)
                        Else
                            If Minimo > Pronostico Then
                                CantidadTotal = Minimo
                                Cantidad = Math.Ceiling(CantidadTotal / Rango)
                                CantidadTotal = Math.Round(Cantidad * Rango, 4)
                            Else
                                CantidadTotal = Pronostico
                                Cantidad = Math.Ceiling(CantidadTotal / Rango)
                                CantidadTotal = Math.Round(Cantidad * Rango, 4)
                            End If
                        End If
                    End If
                End If
            End If
            Retornar(0) = Cantidad
            Retornar(1) = CantidadTotal
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassComplementosPedido", "Minimos_Maximos")
        End Try
        Return Retornar
    End Function
    ''' <summary>
    ''' Finds an active order-increase header for the area whose fecha_fin is on or after Fecha, and
    ''' returns its id_festivo as text. Only the first row read is used, and the query has no ORDER
    ''' BY, so with several matches the server's row order decides. Returns an empty string when
    ''' nothing matches, the value is NULL, or anything fails.
    ''' </summary>
    Public Function ReturnIDAumento(ByVal SucursalProveedor As Integer, ByVal Fecha As String) As String
        Dim IDAumento As String = ""
        Dim comando As New MySqlCommand
        Dim consulta As String
        Dim dr As MySqlDataReader = Nothing
        Try
            ' Fecha is put in MySQL form before it is bound for the comparison with fecha_fin.
            Fecha = Funciones.ConvertirFechaaMysql(Fecha)
            consulta = "SELECT id_festivo FROM aumentopedido WHERE fecha_fin >= @Fecha AND id_area = @SucursalProveedor AND status = 1"
            cnx.Conecta()
            comando = New MySqlCommand(consulta, cnx.conexion)
            comando.Parameters.AddWithValue("@Fecha", Fecha)
            ' The SucursalProveedor argument is compared with id_area.
            comando.Parameters.AddWithValue("@SucursalProveedor", SucursalProveedor)
            dr = comando.ExecuteReader

            If dr.HasRows Then
                dr.Read()
                If Not dr.GetValue(0) Is DBNull.Value Then
                    IDAumento = dr.GetValue(0)
                End If
            End If
            ' Closes the reader and the shared connection before returning, so nothing is left
            ' open on success.
            dr.Close()
            cnx.Desconecta()
            Return IDAumento

        Catch ex As Exception
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Returns an open reader over the active detail lines of one increase, ordered by id_articulo,
    ''' with columns id_festivo, id_articulo, tipoaumento and aumento. The shared connection stays
    ''' open for it, and the caller closes the reader. Errors are logged and return Nothing.
    ''' </summary>
    Public Function ReturnArticulosAumento(ByVal IDAumento As String) As MySqlDataReader
        Dim comando As MySqlCommand
        Dim consulta As String
        Try
            consulta = "SELECT id_festivo,id_articulo,tipoaumento,aumento FROM aumentopedido_detalle WHERE id_festivo = @IDAumento AND status = 1 ORDER BY id_articulo"
            cnx.Conecta()
            comando = New MySqlCommand(consulta, cnx.conexion)
            comando.Parameters.AddWithValue("@IDAumento", IDAumento)
            Return comando.ExecuteReader
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassComplementosPedido", "ReturnArticulosAumento")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' For supplier 17 only, builds order rows for a configured article list, skipping articles
    ''' already in ArticulosPedido. The result is a 2-D string array with one more row than the
    ''' query returned and 17 columns in grid order; filled rows sit at the top and unused rows stay
    ''' Nothing. For other suppliers, or on an error before the query, it returns the one-cell
    ''' array; an error inside the loop returns the rows filled so far.
    ''' </summary>
    Public Function SaboresMexico(ByVal SucursalProveedor As Integer, ByVal ArticulosPedido As String)
        Dim Matriz(0, 0) As String
        Dim Multiple As Double
        Dim CantMinima As Double
        Dim dt As DataTable
        Dim pedido As Boolean = False
        Dim Cont As Integer = 0
        Dim Reglas(1) As Double
        Dim ArticulosSaboresMexico As String
        Try
            cnx.Desconecta()
            ' Both settings are comma-separated id lists spliced into IN and NOT IN clauses.
            ArticulosSaboresMexico = cnx.DevolverCAMPO("ClassPedidoAutomatico", "Select valor From configuracionesauditoria where configuracion like '%ARTICULOS SABORES DE MEXICO%'")
            Dim ArticulosExcluidos As String = cnx.DevolverCAMPO("ClassComplementosPedido", "Select valor From configuracionesauditoria where configuracion like '%ARTICULOS EXCLUIDOS%'")
            ' The exclusion becomes a full "and ... not in(...)" clause, or nothing when the
            ' setting is empty.
            If ArticulosExcluidos <> "" Then
                ArticulosExcluidos = " and i.id_articulo not in( " + ArticulosExcluidos + ")"
            End If
            If SucursalProveedor = 17 Then
                dt = cnx.DataTable("select i.id_articulo, a.nombre, i.minimo_automatico as minimo, i.maximo_automatico as maximo,
i.existencia, ifnull(ar.rango, 1) as rango, CONCAT(IFNULL(u.unidad, 'PIEZA'),' ',IFNULL(ar.rango, '1')) AS unidad
from inventario i inner join articulo a ON i.id_articulo = a.id_articulo
left join articulorango ar ON a.id_articulo = ar.id_articulo
left join unidad u ON ar.id_unidad = u.id_unidad
where i.id_articulo in(" + ArticulosSaboresMexico + " ) " + ArticulosExcluidos + ";")
                ' Rows run 0 to Count (one spare) and columns 0 to 16, matching the first
                ' seventeen columns of addColumnasGrid.
                ReDim Matriz(dt.Rows.Count, 16)
                If dt.Rows.Count > 0 Then
                    For Each dr As DataRow In dt.Rows

                        ' In VB, a String compared with Nothing equals the empty string, so an
                        ' empty list also counts as no existing order.
                        If ArticulosPedido <> Nothing Then
                            ' The id must appear as a whole number: in "5,12,30", 12 matches, but
                            ' 1 and 3 do not because a digit follows them.
                            If System.Text.RegularExpressions.Regex.IsMatch(ArticulosPedido, "(^|\D)" & dr(0).ToString() & "(\D|$)") Then
                                pedido = True
                            Else
                                pedido = False
                            End If
                        Else
                            pedido = False
                        End If

                        ' Articles already in the order get no row.
                        If pedido Then

                        Else
                            ' Columns are 0 id, 1 nombre, 2 minimo, 3 maximo, 4 existencia, 5
                            ' rango, 6 unidad. Stock between 0 and the minimum orders the
                            ' shortfall through Minimos_Maximos, rounded up to packages and
                            ' floored at 0: minimo 10, existencia 3, rango 4 gives 2 packages, 8
                            ' units. A NULL in these columns raises an error that ends the loop.
                            If dr(4) > 0 And dr(4) < dr(2) Then
                                CantMinima = Math.Abs(dr(2) - dr(4))
                                Reglas = Minimos_Maximos(CantMinima / dr(5), CantMinima, dr(2), dr(4), dr(3), dr(5), 0)
                                Multiple = Reglas(0)
                                CantMinima = Reglas(1)

                                If CantMinima < 0 Then
                                    CantMinima = 0
                                End If
                            Else
                                ' Stock above the maximum orders nothing. No stock orders the
                                ' minimum rounded up to packages, capped at the maximum in units
                                ' without lowering the package count: minimo 10, rango 4, maximo
                                ' 11 gives 3 packages and 11 units. Stock from the minimum to the
                                ' maximum, or negative stock, orders nothing.
                                If dr(4) > dr(3) Then
                                    CantMinima = 0
                                    Multiple = 0
                                Else
                                    If dr(4) = 0 Then
                                        CantMinima = dr(2)
                                        Multiple = Math.Ceiling(CantMinima / dr(5))

                                        If CantMinima < (Multiple * dr("rango")) Then
                                            CantMinima = Multiple * dr("rango")
                                            If (Multiple * dr("rango")) > dr("maximo") Then
                                                CantMinima = dr("maximo")
                                            End If
                                        End If

                                    Else
                                        CantMinima = 0
                                        Multiple = 0
                                    End If
                                End If
                            End If

                            ' Columns 3 to 7 (the daily quantities and total) and 11 (existencia)
                            ' are written as 0. Columns 8 (the promedio slot) and 15 get the
                            ' minimum, 9 the fixed 20, 12 the units and 14 the packages; 12 and 14
                            ' are the _CantidadTotal and Cantidad columns savePedidoAutomatico
                            ' saves.
                            Matriz(Cont, 0) = IDSucursal
                            Matriz(Cont, 1) = dr(0)
                            Matriz(Cont, 2) = dr(1)
                            Matriz(Cont, 3) = 0
                            Matriz(Cont, 4) = 0
                            Matriz(Cont, 5) = 0
                            Matriz(Cont, 6) = 0
                            Matriz(Cont, 7) = 0
                            Matriz(Cont, 8) = dr(2)
                            Matriz(Cont, 9) = 20
                            Matriz(Cont, 10) = dr(5)
                            Matriz(Cont, 11) = 0
                            Matriz(Cont, 12) = CantMinima
                            Matriz(Cont, 13) = dr(6)
                            Matriz(Cont, 14) = Multiple
                            Matriz(Cont, 15) = dr(2)
                            Matriz(Cont, 16) = dr(3)
                            ' Cont moves only for rows written, which keeps the filled rows
                            ' together at the top.
                            Cont = Cont + 1

                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, "ClassComplementosPedido", "SaboresMexico")
        End Try
        Return Matriz
    End Function
    ''' <summary>
    ''' Builds order rows for every active article in the supplier's areas with a positive automatic
    ''' maximum. It leaves out the configured list used by SaboresMexico and the excluded list, and
    ''' skips articles already in ArticulosdelPedido. It uses the same quantity rules and the same
    ''' 17-column layout as SaboresMexico, reading columns by name here, for any supplier.
    ''' </summary>
    Public Function getArticulosSinPromedio(ByVal SucursalProveedor As Integer, ByVal ArticulosdelPedido As String)
        Dim Matriz(0, 0) As String
        Dim Multiple As Double
        Dim CantMinima As Double
        Dim dt As DataTable
        Dim pedido As Boolean = False
        Dim Cont As Integer = 0
        Dim Reglas(1) As Double
        Dim ArticulosSaboresMexico As String
        Try
            ArticulosSaboresMexico = cnx.DevolverCAMPO("ClassComplementosPedido", "Select valor From configuracionesauditoria where configuracion like '%ARTICULOS SABORES DE MEXICO%'")
            Dim ArticulosExcluidos As String = cnx.DevolverCAMPO("ClassComplementosPedido", "Select valor From configuracionesauditoria where configuracion like '%ARTICULOS EXCLUIDOS%'")
            ' The excluded ids are appended after a comma to the first list, forming one NOT IN
            ' list.
            If ArticulosExcluidos <> "" Then
                ArticulosExcluidos = "," + ArticulosExcluidos
            End If
            dt = cnx.DataTable("select i.id_articulo, a.nombre, i.minimo_automatico as minimo, i.maximo_automatico as maximo,
i.existencia, ifnull(ar.rango, 1) as rango, CONCAT(IFNULL(u.unidad, 'PIEZA'),' ',IFNULL(ar.rango, '1')) AS unidad
from inventario i inner join articulo a ON i.id_articulo = a.id_articulo
inner join linea l ON a.id_linea = l.id_linea
inner join area are ON l.id_area = are.id_area
left join articulorango ar ON a.id_articulo = ar.id_articulo
left join unidad u ON ar.id_unidad = u.id_unidad
where i.maximo_automatico > 0 and i.maximo_automatico > 0 and i.status = 1 and are.id_sucursalproveedor = " & SucursalProveedor & "
and i.id_articulo not in(" & ArticulosSaboresMexico & ArticulosExcluidos & ");")
            ' One spare row and 17 columns, as in SaboresMexico.
            ReDim Matriz(dt.Rows.Count, 16)
            If dt.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows
                    If ArticulosdelPedido <> Nothing Then
                        If System.Text.RegularExpressions.Regex.IsMatch(ArticulosdelPedido, "(^|\D)" & dr(0).ToString() & "(\D|$)") Then
                            pedido = True
                        Else
                            pedido = False
                        End If
                    Else
                        pedido = False
                    End If

                    ' Same rules as SaboresMexico, except that the Minimos_Maximos result is not
                    ' floored at 0.
                    If Not pedido Then
                        If dr("existencia") > 0 And dr("existencia") < dr("minimo") Then
                            CantMinima = Math.Abs(dr("minimo") - dr("existencia"))
                            Reglas = Minimos_Maximos(CantMinima / dr("rango"), CantMinima, dr("minimo"), dr("existencia"), dr("maximo"), dr("rango"), 0)
                            Multiple = Reglas(0)
                            CantMinima = Reglas(1)
                        Else
                            If dr("existencia") > dr("maximo") Then
                                CantMinima = 0
                                Multiple = 0
                            Else
                                If dr("existencia") = 0 Then
                                    CantMinima = dr("minimo")
                                    Multiple = Math.Ceiling(CantMinima / dr("rango"))

                                    If CantMinima < (Multiple * dr("rango")) Then
                                        CantMinima = (Multiple * dr("rango"))
                                        If (Multiple * dr("rango")) > dr("maximo") Then
                                            CantMinima = dr("maximo")
                                        End If
                                    End If

                                Else
                                    CantMinima = 0
                                    Multiple = 0
                                End If
                            End If
                        End If
                        Matriz(Cont, 0) = IDSucursal
                        Matriz(Cont, 1) = dr("id_articulo")
                        Matriz(Cont, 2) = dr("nombre")
                        Matriz(Cont, 3) = 0
                        Matriz(Cont, 4) = 0
                        Matriz(Cont, 5) = 0
                        Matriz(Cont, 6) = 0
                        Matriz(Cont, 7) = 0
                        Matriz(Cont, 8) = dr("minimo")
                        Matriz(Cont, 9) = 20
                        Matriz(Cont, 10) = dr("rango")
                        Matriz(Cont, 11) = 0
                        Matriz(Cont, 12) = CantMinima
                        Matriz(Cont, 13) = dr("unidad")
                        Matriz(Cont, 14) = Multiple
                        Matriz(Cont, 15) = dr("minimo")
                        Matriz(Cont, 16) = dr("maximo")
                    End If
                    ' Cont advances for every article, so a skipped one leaves an all-Nothing row
                    ' at its position instead of packing the rows.
                    Cont = Cont + 1
                Next
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassComplementosPedido", "getArticulosSinPromedio")
        End Try
        Return Matriz
    End Function
    ''' <summary>
    ''' Builds order rows from pedidoautomatico_manual for supplier 16 when Detergente is set,
    ''' either by today matching the configured weekday or by an earlier call. There is no Try, so
    ''' an empty or non-numeric setting throws to the caller. Otherwise it returns the one-cell
    ''' array.
    ''' </summary>
    Public Function getDetergentes(ByVal SucursalProveedor As Integer)
        Dim Matriz(0, 0) As String
        Dim dtFecha As Date = Date.Now.Date
        Dim weekDOW As String
        Dim dt As DataTable
        Dim cont As Integer = 0
        weekDOW = cnx.DevolverCAMPO("ClassComplementosPedido", "Select valor From configuracionesauditoria where configuracion like '%DIA SURTIDO QUIMICOS%'")
        ' DayOfWeek compares as its number, Sunday 0 through Saturday 6, so a setting of 3 matches
        ' a Wednesday.
        If CDbl(weekDOW) = dtFecha.DayOfWeek Then
            Detergente = True
        End If
        If Detergente And SucursalProveedor = 16 Then
            ' Columns are 0 id, 1 nombre, 2 cantidad, 3 rango, 4 cantidad/rango, 5 that quotient
            ' times rango (the cantidad again) and 6 unidad. The package count is not rounded:
            ' cantidad 10, rango 4 gives 2.5 packages and 10 units.
            dt = cnx.DataTable("select pm.id_articulo,a.nombre,pm.cantidad,ifnull(ar.rango, 1) as rango,
(pm.cantidad/ifnull(ar.rango,1)) as CantidadPedir, ((pm.cantidad/ifnull(ar.rango,1)) * ifnull(ar.rango,1)) as total, CONCAT(IFNULL(u.unidad, 'PIEZA'),' ',IFNULL(ar.rango, '1')) AS unidad
from pedidoautomatico_manual pm
inner join articulo a on pm.id_articulo = a.id_articulo
INNER JOIN linea l ON a.id_linea = l.id_linea
INNER JOIN area are ON l.id_area = are.id_area
left join articulorango ar on a.id_articulo = ar.id_articulo
left join unidad u on ar.id_unidad = u.id_unidad
where pm.status = 1 and id_sucursal = " & IDSucursal & " and are.id_sucursalproveedor = " & SucursalProveedor & ";")
            ReDim Matriz(dt.Rows.Count, 16)
            If dt.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows
                    ' The fixed quantity fills all four daily columns and the min/max slots. The
                    ' total fills cantidadtotal, promedio and _CantidadTotal, and the quotient
                    ' goes to Cantidad.
                    Matriz(cont, 0) = IDSucursal
                    Matriz(cont, 1) = dr(0)
                    Matriz(cont, 2) = dr(1)
                    Matriz(cont, 3) = dr(2)
                    Matriz(cont, 4) = dr(2)
                    Matriz(cont, 5) = dr(2)
                    Matriz(cont, 6) = dr(2)
                    Matriz(cont, 7) = dr(5)
                    Matriz(cont, 8) = dr(5)
                    Matriz(cont, 9) = 20
                    Matriz(cont, 10) = dr(3)
                    Matriz(cont, 11) = 0
                    Matriz(cont, 12) = dr(5)
                    Matriz(cont, 13) = dr(6)
                    Matriz(cont, 14) = dr(4)
                    Matriz(cont, 15) = dr(2)
                    Matriz(cont, 16) = dr(2)
                    cont = cont + 1
                Next
            End If
            ' Cleared only here, after the supplier-16 rows are built.
            Detergente = False
        End If
        Return Matriz
    End Function
    ''' <summary>
    ''' Builds order rows from this branch's pedidoautomatico_manual lines for the supplier whose
    ''' diapedido equals the weekday of FechaRegistroPedido (DayOfWeek, 0 for Sunday). For supplier
    ''' 16, CONSUMIBLE articles subtract today's physical count; everything else orders the stored
    ''' quantity. The layout is the same 17 columns as getDetergentes. A bad date or query error is
    ''' logged and returns what was built, which is the one-cell array if it happens before the
    ''' ReDim.
    ''' </summary>
    Public Function getPedido_Manual(ByVal SucursalProveedor As Integer, ByVal FechaRegistroPedido As String)
        Dim Matriz(0, 0) As String
        Dim dtFecha As Date
        Dim dt As DataTable
        Dim cont As Integer = 0
        Try
            ' Date.Parse follows the current culture; only the weekday of the result is used.
            dtFecha = Date.Parse(FechaRegistroPedido).Date
            If SucursalProveedor = 16 Then
                ' Lines starting with # are MySQL comments, so both UNION parts return the same
                ' seven columns in the same order: id, nombre, cantidad, rango, CantidadPedir,
                ' total, unidad. For CONSUMIBLE, CantidadPedir is CEIL(cantidad/rango −
                ' fisico/rango) floored at 0: cantidad 12, fisico 4, rango 5 gives CEIL(1.6) = 2
                ' packages, 10 units, while fisico 20 gives CEIL(−1.6) = −1, so 0. With no count
                ' today, fisico is 0.
                dt = cnx.DataTable("select pm.id_articulo,a.nombre
#,IFNULL(i.FISICO,0) FISICO
#,(IFNULL(i.FISICO,0)/ifnull(ar.rango,1)) as FISICOCantidadPedir
,pm.cantidad,ifnull(ar.rango, 1) as rango
#,CEIL((pm.cantidad/ifnull(ar.rango,1)) - (IFNULL(i.FISICO,0)/ifnull(ar.rango,1)))
,CASE WHEN CEIL((pm.cantidad/ifnull(ar.rango,1)) - (IFNULL(i.FISICO,0)/ifnull(ar.rango,1))) < 0 THEN 0 ELSE CEIL((pm.cantidad/ifnull(ar.rango,1)) - (IFNULL(i.FISICO,0)/ifnull(ar.rango,1))) END as CantidadPedir
,CASE WHEN CEIL((pm.cantidad/ifnull(ar.rango,1)) - (IFNULL(i.FISICO,0)/ifnull(ar.rango,1))) < 0 THEN 0 ELSE CEIL((pm.cantidad/ifnull(ar.rango,1)) - (IFNULL(i.FISICO,0)/ifnull(ar.rango,1))) END * ifnull(ar.rango,1) as total
, CONCAT(IFNULL(u.unidad, 'PIEZA'),' ',IFNULL(ar.rango, '1')) AS unidad
from pedidoautomatico_manual pm
inner join articulo a on pm.id_articulo = a.id_articulo
LEFT JOIN inventariofisico i on i.ID_ARTICULO = pm.id_articulo AND i.status = 1 AND DATE(i.FECHAALTA) = CURDATE()
left join articulorango ar on a.id_articulo = ar.id_articulo
left join unidad u on ar.id_unidad = u.id_unidad
where pm.status = 1 and pm.id_sucursal = " & IDSucursal & " AND pm.id_sucursalpedido = " & SucursalProveedor & " AND pm.diapedido = " & dtFecha.DayOfWeek & " AND a.IDENTIFICADOR = 'CONSUMIBLE'
UNION ALL
select pm.id_articulo,a.nombre,pm.cantidad,ifnull(ar.rango, 1) as rango,
(pm.cantidad/ifnull(ar.rango,1)) as CantidadPedir, ((pm.cantidad/ifnull(ar.rango,1)) * ifnull(ar.rango,1)) as total, CONCAT(IFNULL(u.unidad, 'PIEZA'),' ',IFNULL(ar.rango, '1')) AS unidad
from pedidoautomatico_manual pm
inner join articulo a on pm.id_articulo = a.id_articulo
left join articulorango ar on a.id_articulo = ar.id_articulo
left join unidad u on ar.id_unidad = u.id_unidad
where pm.status = 1 and pm.id_sucursal = " & IDSucursal & " AND pm.id_sucursalpedido = " & SucursalProveedor & " AND pm.diapedido = " & dtFecha.DayOfWeek & " AND a.IDENTIFICADOR <> 'CONSUMIBLE';")
            Else
                ' For other suppliers the stored quantity is used as is, with no area join and no
                ' CONSUMIBLE split.
                dt = cnx.DataTable("select pm.id_articulo,a.nombre,pm.cantidad,ifnull(ar.rango, 1) as rango,
(pm.cantidad/ifnull(ar.rango,1)) as CantidadPedir, ((pm.cantidad/ifnull(ar.rango,1)) * ifnull(ar.rango,1)) as total, CONCAT(IFNULL(u.unidad, 'PIEZA'),' ',IFNULL(ar.rango, '1')) AS unidad
from pedidoautomatico_manual pm
inner join articulo a on pm.id_articulo = a.id_articulo
left join articulorango ar on a.id_articulo = ar.id_articulo
left join unidad u on ar.id_unidad = u.id_unidad
where pm.status = 1 and pm.id_sucursal = " & IDSucursal & " AND pm.id_sucursalpedido = " & SucursalProveedor & " AND pm.diapedido = " & dtFecha.DayOfWeek)
            End If

            ' Mapped into the same 17 slots as getDetergentes, with packages in Cantidad and units
            ' in _CantidadTotal.
            ReDim Matriz(dt.Rows.Count, 16)
            If dt.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows
                    Matriz(cont, 0) = IDSucursal
                    Matriz(cont, 1) = dr(0)
                    Matriz(cont, 2) = dr(1)
                    Matriz(cont, 3) = dr(2)
                    Matriz(cont, 4) = dr(2)
                    Matriz(cont, 5) = dr(2)
                    Matriz(cont, 6) = dr(2)
                    Matriz(cont, 7) = dr(5)
                    Matriz(cont, 8) = dr(5)
                    Matriz(cont, 9) = 20
                    Matriz(cont, 10) = dr(3)
                    Matriz(cont, 11) = 0
                    Matriz(cont, 12) = dr(5)
                    Matriz(cont, 13) = dr(6)
                    Matriz(cont, 14) = dr(4)
                    Matriz(cont, 15) = dr(2)
                    Matriz(cont, 16) = dr(2)
                    cont = cont + 1
                Next
            End If
            ' Reset only after a successful build; an error skips it.
            PedidoManual = False

        Catch ex As Exception
            cnx.Log(ex.Message, "ClassComplementosPedido", "getPedido_Manual")
        End Try

        Return Matriz
    End Function
    ''' <summary>
    ''' Saves the grid as one automatic order for the supplier through ClassInventario: it creates
    ''' the header with AltaPedido, writes one detail line per article row with AltaPedidoDetalle,
    ''' then clears the grid. NumPedido caps how many active automatic orders may exist today, so
    ''' with the default 0 the method always returns before saving. An open order already present
    ''' today blocks a new one.
    ''' </summary>
    Public Sub savePedidoAutomatico(ByVal Grid As DataGridView, ByVal Enviado As Boolean, ByVal SucursalProveedor As String, ByVal Especial As Integer, ByVal FechaRegistroPedido As String, Optional ByVal NumPedido As Integer = 0)
        Dim IDPedidoSucursal As Integer
        Dim iEnviado As Integer = 0
        Dim MENSAJE As String = ""
        Dim CantidadPedidos As Integer
        Dim ArtDetergentes As Boolean = False
        Dim row As DataGridViewRow
        ' A grid with a single row is treated as empty, and nothing happens.
        If Grid.RowCount - 1 = 0 Then

        Else
            Try
                ' Enviado reaches every detail line as 1 or 0.
                If Enviado Then
                    iEnviado = 1
                End If

                ' Counts today's active automatic orders for the supplier. NumPedido 1 lets the
                ' first order through; once one exists, 1 ≥ 1 returns early and the grid is left
                ' as it is.
                CantidadPedidos = cnx.DevolverCAMPO("ClassComplementosPedido", "Select count(*) from pedidosucursal where automatico = 1 and date(fechaalta) = curdate() and status = 1 and id_sucursalpedido = " & CInt(SucursalProveedor))
                If CantidadPedidos >= NumPedido Then
                    Exit Sub
                End If
                ' Skips creation when today's supplier order is still open (active, unsent,
                ' unfilled and not extra); that case is logged, and the grid is still cleared.
                If Not cnx.devolverRegistro("", "SELECT ID_PEDIDOSUCURSAL,ENVIADO,STATUS,SURTIDO,FECHAALTA FROM pedidosucursal WHERE DATE(FECHAALTA) = DATE(NOW()) AND ID_SUCURSALPEDIDO= " & CInt(SucursalProveedor) & " and status=1 and enviado = 0 and surtido=0 and extra=0;") Then
                    With Inventario
                        .FechaRegistroPedido = FechaRegistroPedido
                        .iID_SUCURSALPEDIDO = SucursalProveedor
                        .Especial = Especial
                        ' A result above 0 is the new order's id, which every detail line carries;
                        ' 0 or less is logged and no lines are written.
                        IDPedidoSucursal = .AltaPedido(1, 0, 1)
                        If IDPedidoSucursal > 0 Then
                            ' Matches the single-row check above, so only grids with article rows
                            ' reach the loop.
                            If Grid.Rows.Count > 1 Then
                                For Each row In Grid.Rows
                                    .iID_PEDIDOSUCURSAL = IDPedidoSucursal
                                    ' Rows whose article id is empty or 0 are skipped.
                                    If row.Cells("ID_ARTICULO").Value = 0 Or row.Cells("ID_ARTICULO").Value = Nothing Then

                                    ElseIf row.Cells("id_articulo").Value = 124 Then
                                        .iID_ARTICULO = row.Cells("id_articulo").Value
                                        ' Empty quantities are written back into the grid as 0
                                        ' before being read, so the saved line and the grid agree.
                                        If row.Cells("Cantidad").Value = Nothing Then
                                            row.Cells("Cantidad").Value = 0

                                        End If
                                        If row.Cells("_CantidadTotal").Value = Nothing Then
                                            row.Cells("_CantidadTotal").Value = 0

                                        End If
                                        ' Cantidad is stored as both the quantity and the
                                        ' suggested quantity, while _CantidadTotal carries the
                                        ' units.
                                        .dCANTIDAD = row.Cells("Cantidad").Value
                                        .sUnidad = row.Cells("unidad").Value
                                        .dCANTIDADSUGERIDA = row.Cells("Cantidad").Value
                                        .dCANTIDADTOTAL = row.Cells("_CantidadTotal").Value
                                        .dRango = row.Cells("rango").Value
                                        .AltaPedidoDetalle(iEnviado)
                                        .iID_ARTICULO = 121
                                        If row.Cells("Cantidad").Value = Nothing Then
                                            row.Cells("Cantidad").Value = 0

                                        End If
                                        If row.Cells("_CantidadTotal").Value = Nothing Then
                                            row.Cells("_CantidadTotal").Value = 0

                                        End If
                                        .dCANTIDAD = row.Cells("Cantidad").Value
                                        .sUnidad = row.Cells("unidad").Value
                                        .dCANTIDADSUGERIDA = row.Cells("Cantidad").Value
                                        .dCANTIDADTOTAL = row.Cells("_CantidadTotal").Value
                                        .dRango = row.Cells("rango").Value
                                        .AltaPedidoDetalle(iEnviado)

                                        ArtDetergentes = True
                                    ElseIf row.Cells("id_articulo").Value <> 121 Then
                                        .iID_ARTICULO = row.Cells("id_articulo").Value
                                        If row.Cells("Cantidad").Value = Nothing Then
                                            row.Cells("Cantidad").Value = 0

                                        End If
                                        If row.Cells("_CantidadTotal").Value = Nothing Then
                                            row.Cells("_CantidadTotal").Value = 0

                                        End If
                                        .dCANTIDAD = row.Cells("Cantidad").Value
                                        .sUnidad = row.Cells("unidad").Value
                                        .dCANTIDADSUGERIDA = row.Cells("Cantidad").Value
                                        .dCANTIDADTOTAL = row.Cells("_CantidadTotal").Value
                                        .dRango = row.Cells("rango").Value
                                        .AltaPedidoDetalle(iEnviado)
                                    End If
                                Next

                            End If
                        Else
                            cnx.Log("Pedido En cero", "", "GuardarPedidoNormal")
                        End If

                    End With
                Else
                    cnx.Log("Ya se ha guardado y enviado el pedido", "ClassComplementosPedido", "savePedidoAutomatico")
                End If
                ' Runs after a save and after the open-order case, but not on the early NumPedido
                ' return or after an error.
                Grid.Rows.Clear()
            Catch ex As MySqlException
                cnx.Log(ex.Message, "ClassComplementosPedido", "savePedidoAutomatico()")
                ' A line that failed after the order was created cancels the whole order, and the
                ' caller is told.
                If IDPedidoSucursal > 0 Then
                    Inventario.CancelarPedido(IDPedidoSucursal)
                End If
                Throw
            Catch ex As Exception
                ' Errors other than MySqlException are only logged: the order header is kept and
                ' nothing is thrown.
                cnx.Log(ex.Message, "ClassComplementosPedido", "savePedidoAutomatico()")
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Returns a new DataGridView with nineteen text columns whose DataPropertyName equals their
    ''' Name, so reader aliases such as cantidad1 to cantidad4, cantidadtotal, promedio, existencia
    ''' and Maximo bind by name. Columns are added only on the first call per instance; later calls
    ''' return a grid with no columns.
    ''' </summary>
    Public Function addColumnasGrid() As DataGridView
        Dim id_sucursal As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim id_articulo As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim nombre As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim cantidad1 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim cantidad2 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim cantidad3 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim cantidad4 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim cantidadtotal As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim promedio As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim porcentaje As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim Unidad As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim rango As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim existencia As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim aumento As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim aumento1 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim _CantidadTotal As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim Cantidad As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim minimo As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim maximo As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim ListDGCols(18) As DataGridViewTextBoxColumn
        Dim dgPedido As New DataGridView
        ' Hidden columns are the ids, nombre, cantidad1, cantidad4, promedio, aumento and
        ' aumento1; the rest are shown.
        id_sucursal.HeaderText = "id_sucursal"
        id_sucursal.DataPropertyName = "id_sucursal"
        id_sucursal.Name = "id_sucursal"
        id_sucursal.Visible = False
        id_articulo.HeaderText = "id_articulo"
        id_articulo.DataPropertyName = "id_articulo"
        id_articulo.Name = "id_articulo"
        id_articulo.Visible = False
        nombre.HeaderText = "nombre"
        nombre.DataPropertyName = "nombre"
        nombre.Name = "nombre"
        nombre.Visible = False
        cantidad1.HeaderText = "cantidad1"
        cantidad1.DataPropertyName = "cantidad1"
        cantidad1.Name = "cantidad1"
        cantidad1.Visible = False
        cantidad2.HeaderText = "cantidad2"
        cantidad2.DataPropertyName = "cantidad2"
        cantidad2.Name = "cantidad2"
        cantidad2.Visible = True
        cantidad3.HeaderText = "cantidad3"
        cantidad3.DataPropertyName = "cantidad3"
        cantidad3.Name = "cantidad3"
        cantidad3.Visible = True
        cantidad4.HeaderText = "cantidad4"
        cantidad4.DataPropertyName = "cantidad4"
        cantidad4.Name = "cantidad4"
        cantidad4.Visible = False
        cantidadtotal.HeaderText = "cantidadtotal"
        cantidadtotal.DataPropertyName = "cantidadtotal"
        cantidadtotal.Name = "cantidadtotal"
        cantidadtotal.Visible = True
        promedio.HeaderText = "promedio"
        promedio.DataPropertyName = "promedio"
        promedio.Name = "promedio"
        promedio.Visible = False
        porcentaje.HeaderText = "porcentaje"
        porcentaje.DataPropertyName = "porcentaje"
        porcentaje.Name = "porcentaje"
        porcentaje.Visible = True
        Unidad.HeaderText = "unidad"
        Unidad.DataPropertyName = "unidad"
        Unidad.Name = "unidad"
        Unidad.Visible = True
        rango.HeaderText = "rango"
        rango.DataPropertyName = "rango"
        rango.Name = "rango"
        rango.Visible = True
        existencia.HeaderText = "existencia"
        existencia.DataPropertyName = "existencia"
        existencia.Name = "existencia"
        existencia.Visible = True
        aumento.HeaderText = "aumento"
        aumento.DataPropertyName = "aumento"
        aumento.Name = "aumento"
        aumento.Visible = False
        aumento1.HeaderText = "aumento1"
        aumento1.DataPropertyName = "aumento1"
        aumento1.Name = "aumento1"
        aumento1.Visible = False
        _CantidadTotal.HeaderText = "_CantidadTotal"
        _CantidadTotal.DataPropertyName = "_CantidadTotal"
        _CantidadTotal.Name = "_CantidadTotal"
        _CantidadTotal.Visible = True
        Cantidad.HeaderText = "Cantidad"
        Cantidad.DataPropertyName = "Cantidad"
        Cantidad.Name = "Cantidad"
        Cantidad.Visible = True
        minimo.HeaderText = "minimo"
        minimo.DataPropertyName = "minimo"
        minimo.Name = "minimo"
        minimo.Visible = True
        maximo.HeaderText = "Maximo"
        maximo.DataPropertyName = "Maximo"
        maximo.Name = "Maximo"
        maximo.Visible = True
        ' The add order (rango, existencia, _CantidadTotal, unidad, Cantidad, minimo, Maximo, then
        ' the two aumento columns) differs from the declaration order. The first seventeen
        ' positions match the column indexes of the matrices built by SaboresMexico,
        ' getArticulosSinPromedio, getDetergentes and getPedido_Manual.
        ListDGCols(0) = id_sucursal
        ListDGCols(1) = id_articulo
        ListDGCols(2) = nombre
        ListDGCols(3) = cantidad1
        ListDGCols(4) = cantidad2
        ListDGCols(5) = cantidad3
        ListDGCols(6) = cantidad4
        ListDGCols(7) = cantidadtotal
        ListDGCols(8) = promedio
        ListDGCols(9) = porcentaje
        ListDGCols(10) = rango
        ListDGCols(11) = existencia
        ListDGCols(12) = _CantidadTotal
        ListDGCols(13) = Unidad
        ListDGCols(14) = Cantidad
        ListDGCols(15) = minimo
        ListDGCols(16) = maximo
        ListDGCols(17) = aumento
        ListDGCols(18) = aumento1
        ' Adds columns only once per instance; a second call returns a bare grid.
        If Not CargadoGrid Then
            For i As Integer = 0 To ListDGCols.Length - 1

                dgPedido.Columns.Add(ListDGCols(i))

            Next
            CargadoGrid = True
        End If
        Return dgPedido
    End Function
    ''' <summary>
    ''' Builds the same nineteen columns in the same order as addColumnasGrid, guarded by its own
    ''' flag CargadoGridEspecial, so each builder fills its columns once per instance, independently
    ''' of the other.
    ''' </summary>
    Public Function addColumnasGridEspecial() As DataGridView
        Dim id_sucursal As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim id_articulo As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim nombre As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim cantidad1 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim cantidad2 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim cantidad3 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim cantidad4 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim cantidadtotal As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim promedio As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim porcentaje As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim Unidad As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim rango As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim existencia As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim aumento As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim aumento1 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim _CantidadTotal As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim Cantidad As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim minimo As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim maximo As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim ListDGCols(18) As DataGridViewTextBoxColumn
        Dim dgPedido As New DataGridView
        id_sucursal.HeaderText = "id_sucursal"
        id_sucursal.DataPropertyName = "id_sucursal"
        id_sucursal.Name = "id_sucursal"
        id_sucursal.Visible = False
        id_articulo.HeaderText = "id_articulo"
        id_articulo.DataPropertyName = "id_articulo"
        id_articulo.Name = "id_articulo"
        id_articulo.Visible = False
        nombre.HeaderText = "nombre"
        nombre.DataPropertyName = "nombre"
        nombre.Name = "nombre"
        nombre.Visible = False
        cantidad1.HeaderText = "cantidad1"
        cantidad1.DataPropertyName = "cantidad1"
        cantidad1.Name = "cantidad1"
        cantidad1.Visible = False
        cantidad2.HeaderText = "cantidad2"
        cantidad2.DataPropertyName = "cantidad2"
        cantidad2.Name = "cantidad2"
        cantidad2.Visible = True
        cantidad3.HeaderText = "cantidad3"
        cantidad3.DataPropertyName = "cantidad3"
        cantidad3.Name = "cantidad3"
        cantidad3.Visible = True
        cantidad4.HeaderText = "cantidad4"
        cantidad4.DataPropertyName = "cantidad4"
        cantidad4.Name = "cantidad4"
        cantidad4.Visible = False
        cantidadtotal.HeaderText = "cantidadtotal"
        cantidadtotal.DataPropertyName = "cantidadtotal"
        cantidadtotal.Name = "cantidadtotal"
        cantidadtotal.Visible = True
        promedio.HeaderText = "promedio"
        promedio.DataPropertyName = "promedio"
        promedio.Name = "promedio"
        promedio.Visible = False
        porcentaje.HeaderText = "porcentaje"
        porcentaje.DataPropertyName = "porcentaje"
        porcentaje.Name = "porcentaje"
        porcentaje.Visible = True
        Unidad.HeaderText = "unidad"
        Unidad.DataPropertyName = "unidad"
        Unidad.Name = "unidad"
        Unidad.Visible = True
        rango.HeaderText = "rango"
        rango.DataPropertyName = "rango"
        rango.Name = "rango"
        rango.Visible = True
        existencia.HeaderText = "existencia"
        existencia.DataPropertyName = "existencia"
        existencia.Name = "existencia"
        existencia.Visible = True
        aumento.HeaderText = "aumento"
        aumento.DataPropertyName = "aumento"
        aumento.Name = "aumento"
        aumento.Visible = False
        aumento1.HeaderText = "aumento1"
        aumento1.DataPropertyName = "aumento1"
        aumento1.Name = "aumento1"
        aumento1.Visible = False
        _CantidadTotal.HeaderText = "_CantidadTotal"
        _CantidadTotal.DataPropertyName = "_CantidadTotal"
        _CantidadTotal.Name = "_CantidadTotal"
        _CantidadTotal.Visible = True
        Cantidad.HeaderText = "Cantidad"
        Cantidad.DataPropertyName = "Cantidad"
        Cantidad.Name = "Cantidad"
        Cantidad.Visible = True
        minimo.HeaderText = "minimo"
        minimo.DataPropertyName = "minimo"
        minimo.Name = "minimo"
        minimo.Visible = True
        maximo.HeaderText = "Maximo"
        maximo.DataPropertyName = "Maximo"
        maximo.Name = "Maximo"
        maximo.Visible = True
        ListDGCols(0) = id_sucursal
        ListDGCols(1) = id_articulo
        ListDGCols(2) = nombre
        ListDGCols(3) = cantidad1
        ListDGCols(4) = cantidad2
        ListDGCols(5) = cantidad3
        ListDGCols(6) = cantidad4
        ListDGCols(7) = cantidadtotal
        ListDGCols(8) = promedio
        ListDGCols(9) = porcentaje
        ListDGCols(10) = rango
        ListDGCols(11) = existencia
        ListDGCols(12) = _CantidadTotal
        ListDGCols(13) = Unidad
        ListDGCols(14) = Cantidad
        ListDGCols(15) = minimo
        ListDGCols(16) = maximo
        ListDGCols(17) = aumento
        ListDGCols(18) = aumento1
        ' Same once-per-instance rule, tracked separately from CargadoGrid.
        If Not CargadoGridEspecial Then
            For i As Integer = 0 To ListDGCols.Length - 1

                dgPedido.Columns.Add(ListDGCols(i))

            Next
            CargadoGridEspecial = True
        End If
        Return dgPedido
    End Function
    ''' <summary>
    ''' Returns a new DataTable with id_articulo as Int32 and promedio, existenciactual,
    ''' cantidadpedido and existenciafinal as strings, but only on the first call per instance;
    ''' after that it returns an empty table with no columns.
    ''' </summary>
    Public Function CargarTableEspecial() As DataTable
        Dim dt As New DataTable
        If Not Cargado Then
            dt.Columns.Add("id_articulo", Type.GetType("System.Int32"))
            dt.Columns.Add("promedio", Type.GetType("System.String"))
            dt.Columns.Add("existenciactual", Type.GetType("System.String"))
            dt.Columns.Add("cantidadpedido", Type.GetType("System.String"))
            dt.Columns.Add("existenciafinal", Type.GetType("System.String"))
            Cargado = True
        End If
        Return dt
    End Function
End Class
