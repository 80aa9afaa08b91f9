' Builds a per-article daily inventory report for one sucursal and one date and binds it to a
' DataGridView. ReporteInventarioAnterior first requires a closed caja for that day, then picks
' the source of the opening quantity and loads the article list with zeroed movement columns. It
' then runs one grouped query per movement kind and writes each quantity into the grid cell of the
' matching id_articulo. Last, it computes the totals, the expected closing quantity and its
' difference from the physical count. Database errors and other exceptions are logged through cnx
' and shown as a message instead of being raised.
Imports WindowsApplication1.ShowMessage
Imports MySql.Data.MySqlClient
Partial Public Class ClassInventario
    'declaracion del objeto de conversio

    Public Sub ReporteInventarioAnterior(ByVal grid As DataGridView, ByVal fechaInventario As String, ByVal sucursal As Integer, Optional ByVal tipoInventario As String = "", Optional tipoArticulo As String = "")
        ' Holds only the SQL fragment that yields the Inicial column. The branches below fill it,
        ' and it is spliced into the main select between Nombre and Compras.
        Dim query As String = ""
        ' The inventario table is the one bound to the grid. Each of the other tables receives
        ' id_articulo and cantidad pairs from one grouped movement query.
        Dim tablaInventario As New DataTable("inventario")
        Dim tablaCompras As New DataTable("compras")
        Dim tablaVentasM As New DataTable("ventasM")
        Dim tablaVentasT As New DataTable("ventasT")
        Dim tablaVentasCortesia As New DataTable("ventasCortesia")
        Dim tablaVentasConsumo As New DataTable("ventasConsumo")
        Dim tablaTraspasosSalida As New DataTable("traspasosalida")
        Dim tablaTraspasosEntrada As New DataTable("traspasoentrada")
        Dim tablaMerma As New DataTable("merma")
        Dim tablaProduccionAumenta As New DataTable("produccionaumenta")
        Dim tablaProduccionDisminuye As New DataTable("producciondisminuye")
        Dim tipoI As String = ""
        Dim tipoA As String = ""
        ' Every query below filters on sucAnterior, converted with CStr, so the whole report
        ' covers one sucursal.
        Dim sucAnterior = sucursal
        Try

            ' The columns added here give the grid a visible schema when the method returns early
            ' for a missing corte. After that point the table is replaced by the result of the
            ' main select.
            tablaInventario.Rows.Clear()
            If Not tablaInventario.Columns.Contains("ID_ARTICULO") Then
                tablaInventario.Columns.Add("ID_ARTICULO", Type.GetType("System.Int32"))
            End If
            If Not tablaInventario.Columns.Contains("CODIGO") Then
                tablaInventario.Columns.Add("CODIGO", Type.GetType("System.String"))
            End If
            If Not tablaInventario.Columns.Contains("NOMBRE") Then
                tablaInventario.Columns.Add("NOMBRE", Type.GetType("System.String"))
            End If
            If Not tablaInventario.Columns.Contains("INICIAL") Then
                tablaInventario.Columns.Add("INICIAL", Type.GetType("System.Decimal"))
            End If
            If Not tablaInventario.Columns.Contains("COMPRAS") Then
                tablaInventario.Columns.Add("COMPRAS", Type.GetType("System.Decimal"))
            End If
            If Not tablaInventario.Columns.Contains("TRASPASOENTRADA") Then
                tablaInventario.Columns.Add("TRASPASOENTRADA", Type.GetType("System.Decimal"))
            End If
            If Not tablaInventario.Columns.Contains("MOSTRADOR") Then
                tablaInventario.Columns.Add("MOSTRADOR", Type.GetType("System.Decimal"))
            End If
            If Not tablaInventario.Columns.Contains("TELEFONO") Then
                tablaInventario.Columns.Add("TELEFONO", Type.GetType("System.Decimal"))
            End If
            If Not tablaInventario.Columns.Contains("TOTALVENTAS") Then
                tablaInventario.Columns.Add("TOTALVENTAS", Type.GetType("System.Decimal"))
            End If
            If Not tablaInventario.Columns.Contains("CONSUMO") Then
                tablaInventario.Columns.Add("CONSUMO", Type.GetType("System.Decimal"))
            End If
            If Not tablaInventario.Columns.Contains("CORTESIA") Then
                tablaInventario.Columns.Add("CORTESIA", Type.GetType("System.Decimal"))
            End If
            If Not tablaInventario.Columns.Contains("TRASPASOSALIDA") Then
                tablaInventario.Columns.Add("TRASPASOSALIDA", Type.GetType("System.Decimal"))
            End If
            If Not tablaInventario.Columns.Contains("MERMA") Then
                tablaInventario.Columns.Add("MERMA", Type.GetType("System.Decimal"))
            End If
            If Not tablaInventario.Columns.Contains("PRODUCCIONAUMENTA") Then
                tablaInventario.Columns.Add("PRODUCCIONAUMENTA", Type.GetType("System.Decimal"))
            End If
            If Not tablaInventario.Columns.Contains("PRODUCCIONDISMINUYE") Then
                tablaInventario.Columns.Add("PRODUCCIONDISMINUYE", Type.GetType("System.Decimal"))
            End If
            tablaCompras.Rows.Clear()
            tablaVentasM.Rows.Clear()
            tablaVentasT.Rows.Clear()
            tablaVentasConsumo.Rows.Clear()
            tablaVentasCortesia.Rows.Clear()
            tablaTraspasosSalida.Rows.Clear()
            tablaTraspasosEntrada.Rows.Clear()
            tablaMerma.Rows.Clear()
            tablaProduccionAumenta.Rows.Clear()
            tablaProduccionDisminuye.Rows.Clear()

            If fechaInventario IsNot Nothing Then fechaInventario = MySqlHelper.EscapeString(fechaInventario)
            ' The report continues only if the check finds a caja with corte=1 and status=1 whose
            ' fechaalta falls on the report day in this sucursal. Otherwise the user is told the
            ' corte is missing and the grid is bound to the empty table.
            If Not cnx.devolverRegistro("ClassInventario", "Select id_caja from caja where corte=1 and status=1 and date(fechaalta)='" + fechaInventario + "' and id_sucursal='" + CStr(sucAnterior) + "';") Then
                ShowMessage.ShowMsg("NO SE HA HECHO EL CORTE DEL DÍA " + fechaInventario, ShowMsgImage.Alert)
                grid.DataSource = tablaInventario
                Return
            End If

            ' The optional filters become extra AND clauses on the articulo alias a. A blank or
            ' whitespace-only argument adds no clause, so the report then covers every active
            ' article in the sucursal inventory.
            If Trim(tipoInventario).Length > 0 Then
                tipoI = " and a.id_tipoinventario = '" + MySqlHelper.EscapeString(tipoInventario) + "' "
            Else
                tipoI = ""
            End If
            If Trim(tipoArticulo).Length > 0 Then
                tipoA = " and a.id_tipoarticulo = '" + MySqlHelper.EscapeString(tipoArticulo) + "' "
            Else
                tipoA = ""
            End If
            ' The opening quantity has a fixed priority. A physical count dated the day before
            ' wins. Next comes a movement of the type flagged inventarioinicial=1 on the report
            ' day. Next comes the most recent physical count before the report day, and if none
            ' exists the opening quantity is 0.
            If cnx.devolverRegistro("classinventario", "select * from inventariofisico where date(fechaalta) = date(date_add('" + fechaInventario + "', interval -1 day)) and id_sucursal='" + CStr(sucAnterior) + "' and status=1;") Then
                ' The assignment with := returns the assigned value, so the column takes the
                ' summed count. Sums are truncated to 4 decimals, for example 12.34567 becomes
                ' 12.3456, and an article with no count row gets 0 through ifnull.
                query = " @inicial := ifnull((select if(sum(fisico) is null,0,truncate(sum(fisico),4)) from inventariofisico where id_articulo=a.id_articulo and " &
                        " date(fechaalta)= date(date_add('" + fechaInventario + "', interval -1 day)) and status=1 and id_sucursal='" + CStr(sucAnterior) + "' ),0) as Inicial, "
            Else
                ' "limit 0,1" keeps only the first tipomovimientoinventario with
                ' inventarioinicial=1 and status=1, so only one movement type counts as an initial
                ' load.
                If (cnx.devolverRegistro("classinventario", "select * from inventariomovimiento where date(fechaalta) = date('" + fechaInventario + "') and  id_sucursal='" + CStr(sucAnterior) + "' and status=1 " &
                                         " and id_tipomovimientoinventario=(select id_tipomovimientoinventario from tipomovimientoinventario where  inventarioinicial=1 and status=1 limit 0,1);")) Then
                    ' Adds the detail quantities of those initial-load movements for the article
                    ' on the report day. Header and detail must both have status=1, and they are
                    ' matched on both the movement id and the sucursal.
                    query = " @inicial := ifnull((select if(sum(imd.cantidad) is null,0,truncate(sum(imd.cantidad),4)) from inventariomovimiento im " &
                            " inner join inventariomovimientodetalle imd on (im.id_inventariomovimiento = imd.id_inventariomovimiento and im.id_sucursal=imd.id_sucursal) " &
                            " where date(im.fechaalta) = date('" + fechaInventario + "') and im.id_sucursal='" + CStr(sucAnterior) + "' and im.status=1 and imd.status=1 " &
                            " and im.id_tipomovimientoinventario=(select id_tipomovimientoinventario from tipomovimientoinventario where " &
                            "inventarioinicial=1 and status=1 limit 0,1) " &
                            " and id_articulo=a.id_articulo),0) as Inicial, "
                Else

                    ' Looks for the latest day before the report date that has an active physical
                    ' count. For example, if the last counts were three and five days earlier, the
                    ' one three days earlier is used.
                    Dim result As String = cnx.DevolverCAMPO("ClassInventario", "select max(date(fechaalta)) from inventariofisico where id_sucursal='" + CStr(sucAnterior) + "' and status=1 and date(fechaalta) < date('" + fechaInventario + "');")
                    ' An empty result means no earlier count exists, and the opening quantity
                    ' falls through to the constant 0.
                    If Trim(result).Length > 0 Then
                        ' Sums the article's counts on that found day, truncated to 4 decimals. An
                        ' article with no count row on that day gets 0.
                        query = " @INICIAL := if((select if(sum(fisico) is null,0,truncate(sum(fisico),4)) from inventariofisico where id_articulo=a.id_articulo and " &
                                " date(fechaalta)='" & result + "' AND STATUS=1 AND ID_SUCURSAL='" + CStr(sucAnterior) + "' ) is null,0,(select if(sum(fisico) is null,0,truncate(sum(fisico),4)) from inventariofisico where id_articulo=a.id_articulo and " &
                                " date(fechaalta)= '" & result + "' AND STATUS=1 AND ID_SUCURSAL='" + CStr(sucAnterior) + "' ))" & " AS Inicial, "
                    Else
                        query = "@INICIAL := 0 as Inicial, "
                    End If
                End If
            End If

            If Trim(query) <> "" Then
                ' Every movement column starts as a 0.0 placeholder that the loops below fill.
                ' Articles with no movement of a kind keep 0, which the totals need. Fisico sums
                ' the counts stamped from midnight of the report day up to, but not including,
                ' midnight of the next day. The selected column order puts id_articulo at index 0,
                ' Codigo at 1 and Nombre at 2, and the formatting at the end depends on that
                ' order.
                tablaInventario = cnx.DataTable("select a.id_articulo, a.clave as Codigo, a.nombre as Nombre, " &
                                                      query &
                                                      " @compras := 0.0 as Compras, " &
                                                      " @traspasoentrada := 0.0 as TraspasoEntrada, " &
                                                      " @TotalDisponible := 0.0 as TotalDisponible, " &
                                                      " @ventasM := 0.0 as Mostrador, " &
                                                      " @ventasT := 0.0 as Telefono, " &
                                                      " @TotalVentas := 0.0 as TotalVentas, " &
                                                      " @Consumo := 0.0 as Consumo, " &
                                                      " @Cortesia := 0.0 as Cortesia, " &
                                                      " @traspasosalida := 0.0 as TraspasoSalida, " &
                                                      " @merma := 0.0 as Merma, " &
                                                      " @produccionaumenta := 0.0 as ProduccionAumenta, " &
                                                      " @producciondisminuye := 0.0 as ProduccionDisminuye, " &
                       " @final := 0.0 as Final, " &
                       " @fisico := (select ifnull(sum(fisico),0)  from inventariofisico fi where fi.id_sucursal='" + CStr(sucAnterior) + "' " &
                                                                                       " and fi.status=1 and fi.id_articulo = a.id_articulo  and fi.fechaalta >= date('" + fechaInventario + "') " &
                       " and fi.fechaalta < date_add(date('" + fechaInventario + "'), interval 1 day)) as fisico, " &
                        " @diferencia :=  0.0 as diferencia " &
                       " from inventario i  inner join articulo a on (a.id_articulo = i.id_articulo)  " &
                       " left join familia f on (f.id_familia = a.id_familia) " &
                       " where i.id_sucursal = '" + CStr(sucAnterior) + "' and i.status = 1 and a.status = 1 " + tipoI + tipoA &
                       " group by i.id_articulo order by a.clave asc;")

                ' Compras adds up detail quantities of movement types 16 and 18 on the report day,
                ' grouped so that each article appears at most once. The join pairs the header
                ' sucursal with imd.ID_INVENTARIOMOVIMIENTOSUCURSAL.
                tablaCompras = cnx.DataTable("select imd.id_articulo,ifnull(sum(imd.cantidad),0) as cantidad" &
                                              " from inventariomovimiento im" &
                                              " inner join inventariomovimientodetalle imd on (im.id_inventariomovimiento = imd.ID_INVENTARIOMOVIMIENTO and im.id_sucursal = imd.ID_INVENTARIOMOVIMIENTOSUCURSAL)" &
                                              " where im.id_sucursal = '" + CStr(sucAnterior) + "' and (im.id_tipomovimientoinventario = 16  or im.id_tipomovimientoinventario = 18) and date(im.fechaalta)=date('" + fechaInventario + "') and imd.status=1 and im.status=1" &
                                              " group by imd.id_articulo;")
                ' This query and the next three are identical except for v.id_tipoventa: 1 feeds
                ' Mostrador, 2 feeds Telefono, 3 feeds Consumo and 6 feeds Cortesia. Only type-15
                ' movements whose tabla is 'VENTA' and whose linked venta has status=1 are
                ' counted.
                tablaVentasM = cnx.DataTable("select imd.id_articulo, ifnull(sum(imd.cantidad),0)  as cantidad" &
                                " from inventariomovimiento im " &
                                " inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal)" &
                                " inner join venta v on (v.id_venta=im.ID_TABLA and v.id_sucursal=im.id_sucursal and im.tabla='VENTA')" &
                               " where im.id_sucursal = '" + CStr(sucAnterior) + "' and im.status = 1 and imd.status = 1 and im.id_tipomovimientoinventario = 15 and date(im.fechaalta) = date('" + fechaInventario + "') and v.id_tipoventa=1 and v.status=1" &
                               " group by imd.id_articulo;")
                ' Same query as Mostrador, restricted to v.id_tipoventa=2.
                tablaVentasT = cnx.DataTable("select imd.id_articulo, ifnull(sum(imd.cantidad),0)  as cantidad" &
                                " from inventariomovimiento im " &
                                " inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal)" &
                                " inner join venta v on (v.id_venta=im.ID_TABLA and v.id_sucursal=im.id_sucursal and im.tabla='VENTA')" &
                                " where im.id_sucursal = '" + CStr(sucAnterior) + "' and im.status = 1 and imd.status = 1 and im.id_tipomovimientoinventario = 15 and date(im.fechaalta) = date('" + fechaInventario + "') and v.id_tipoventa=2 and v.status=1" &
                                " group by imd.id_articulo;")
                ' Same query as Mostrador, restricted to v.id_tipoventa=3.
                tablaVentasConsumo = cnx.DataTable("select imd.id_articulo, ifnull(sum(imd.cantidad),0)  as cantidad" &
                               " from inventariomovimiento im " &
                               " inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal)" &
                               " inner join venta v on (v.id_venta=im.ID_TABLA and v.id_sucursal=im.id_sucursal and im.tabla='VENTA')" &
                               " where im.id_sucursal = '" + CStr(sucAnterior) + "' and im.status = 1 and imd.status = 1 and im.id_tipomovimientoinventario = 15 and date(im.fechaalta) = date('" + fechaInventario + "') and v.id_tipoventa=3 and v.status=1" &
                               " group by imd.id_articulo;")
                ' Same query as Mostrador, restricted to v.id_tipoventa=6.
                tablaVentasCortesia = cnx.DataTable("select imd.id_articulo, ifnull(sum(imd.cantidad),0)  as cantidad" &
                               " from inventariomovimiento im " &
                               " inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal)" &
                               " inner join venta v on (v.id_venta=im.ID_TABLA and v.id_sucursal=im.id_sucursal and im.tabla='VENTA')" &
                               " where im.id_sucursal = '" + CStr(sucAnterior) + "' and im.status = 1 and imd.status = 1 and im.id_tipomovimientoinventario = 15 and date(im.fechaalta) = date('" + fechaInventario + "') and v.id_tipoventa=6 and v.status=1" &
                               " group by imd.id_articulo;")
                ' TraspasoEntrada sums movement type 2 and TraspasoSalida sums type 1. Neither
                ' query joins venta or checks a detail flag.
                tablaTraspasosEntrada = cnx.DataTable("select imd.id_articulo,ifnull(sum(imd.cantidad),0)  as cantidad" &
                  " from inventariomovimiento im" &
                  " inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal)" &
                  " where im.id_sucursal = '" + CStr(sucAnterior) + "' And im.status = 1 And imd.status = 1 And im.id_tipomovimientoinventario = 2 and date(im.fechaalta)=date('" + fechaInventario + "')" &
                  " group by imd.id_articulo;")
                tablaTraspasosSalida = cnx.DataTable("select imd.id_articulo,ifnull(sum(imd.cantidad),0)  as cantidad" &
                 " from inventariomovimiento im " &
                 " inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal) " &
                 " where im.id_sucursal = '" + CStr(sucAnterior) + "' and im.status = 1 and imd.status = 1 and im.id_tipomovimientoinventario =1 and date(im.fechaalta) =date('" + fechaInventario + "')" &
                 " group by imd.id_articulo;")
                ' Merma sums movement type 10 for the report day.
                tablaMerma = cnx.DataTable("select imd.id_articulo,ifnull(sum(imd.cantidad),0) as cantidad  " &
                               " from inventariomovimiento im" &
                               " inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal)" &
                               " where im.id_sucursal = '" + CStr(sucAnterior) + "' and im.status = 1 and imd.status = 1 and im.id_tipomovimientoinventario =10 and date(im.fechaalta) = date('" + fechaInventario + "')" &
                               " group by imd.id_articulo;")
                ' Movement type 12 is split by the detail flag: rows with imd.produccion = 1 feed
                ' ProduccionAumenta here, and rows with 0 feed ProduccionDisminuye below.
                tablaProduccionAumenta = cnx.DataTable("select imd.id_articulo,ifnull(sum(imd.cantidad),0)  as cantidad " &
                           " from inventariomovimiento im" &
                           " inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal) " &
                           " where im.id_sucursal = '" + CStr(sucAnterior) + "' and im.status = 1 and imd.status = 1 and imd.produccion = 1 and im.id_tipomovimientoinventario =12 " &
                           " and date(im.fechaalta)=date('" + fechaInventario + "') group by imd.id_articulo;")
                tablaProduccionDisminuye = cnx.DataTable("select imd.id_articulo,ifnull(sum(imd.cantidad),0)  as cantidad " &
                         " from inventariomovimiento im" &
                         " inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal) " &
                         " where im.id_sucursal = '" + CStr(sucAnterior) + "' and im.status = 1 and imd.status = 1 and imd.produccion = 0 and im.id_tipomovimientoinventario =12 " &
                         " and date(im.fechaalta)=date('" + fechaInventario + "') group by imd.id_articulo;")

                ' The grid must be bound before the loops, because each loop finds its target row
                ' by searching the grid's id_articulo column rather than the DataTable.
                grid.DataSource = tablaInventario


                ' Each movement row overwrites the zero placeholder of its article. Because every
                ' query groups by id_articulo, no article is written twice for the same column.
                For Each fila As DataRow In tablaCompras.Rows
                    Dim pos As Integer = funciones.regresarPosicion(CStr(fila("id_articulo")), "id_articulo", grid)
                    ' A negative position means the article is not in the grid, for example when
                    ' it was left out by the type filters or its status. Its movement is then
                    ' ignored.
                    If pos >= 0 Then
                        grid.Item("Compras", pos).Value = fila("cantidad")
                    End If
                Next
                For Each fila As DataRow In tablaVentasM.Rows
                    Dim pos As Integer = funciones.regresarPosicion(CStr(fila("id_articulo")), "id_articulo", grid)
                    If pos >= 0 Then
                        grid.Item("Mostrador", pos).Value = fila("cantidad")
                    End If
                Next
                For Each fila As DataRow In tablaVentasT.Rows
                    Dim pos As Integer = funciones.regresarPosicion(CStr(fila("id_articulo")), "id_articulo", grid)
                    If pos >= 0 Then
                        grid.Item("Telefono", pos).Value = fila("cantidad")
                    End If
                Next
                For Each fila As DataRow In tablaVentasConsumo.Rows
                    Dim pos As Integer = funciones.regresarPosicion(CStr(fila("id_articulo")), "id_articulo", grid)
                    If pos >= 0 Then
                        grid.Item("Consumo", pos).Value = fila("cantidad")
                    End If
                Next

                For Each fila As DataRow In tablaVentasCortesia.Rows
                    Dim pos As Integer = funciones.regresarPosicion(CStr(fila("id_articulo")), "id_articulo", grid)
                    If pos >= 0 Then
                        grid.Item("Cortesia", pos).Value = fila("cantidad")
                    End If
                Next

                For Each fila As DataRow In tablaTraspasosEntrada.Rows
                    Dim pos As Integer = funciones.regresarPosicion(CStr(fila("id_articulo")), "id_articulo", grid)
                    If pos >= 0 Then
                        grid.Item("TraspasoEntrada", pos).Value = fila("cantidad")
                    End If
                Next
                For Each fila As DataRow In tablaTraspasosSalida.Rows
                    Dim pos As Integer = funciones.regresarPosicion(CStr(fila("id_articulo")), "id_articulo", grid)
                    If pos >= 0 Then
                        grid.Item("TraspasoSalida", pos).Value = fila("cantidad")
                    End If
                Next

                For Each fila As DataRow In tablaMerma.Rows
                    Dim pos As Integer = funciones.regresarPosicion(CStr(fila("id_articulo")), "id_articulo", grid)
                    If pos >= 0 Then
                        grid.Item("Merma", pos).Value = fila("cantidad")
                    End If
                Next
                For Each fila As DataRow In tablaProduccionAumenta.Rows
                    Dim pos As Integer = funciones.regresarPosicion(CStr(fila("id_articulo")), "id_articulo", grid)
                    If pos >= 0 Then
                        grid.Item("ProduccionAumenta", pos).Value = fila("cantidad")
                    End If
                Next

                For Each fila As DataRow In tablaProduccionDisminuye.Rows
                    Dim pos As Integer = funciones.regresarPosicion(CStr(fila("id_articulo")), "id_articulo", grid)
                    If pos >= 0 Then
                        grid.Item("ProduccionDisminuye", pos).Value = fila("cantidad")
                    End If
                Next
                ' Example of the formulas: with Inicial 10, Compras 5 and TraspasoEntrada 2,
                ' TotalDisponible is 17. With Mostrador 3 and Telefono 1, TotalVentas is 4. Adding
                ' Consumo 1, Cortesia 0, TraspasoSalida 2 and Merma 1 gives outflows of 8, and
                ' ProduccionAumenta 3 with ProduccionDisminuye 1 then gives Final 17 - 8 + 3 - 1 =
                ' 11. A fisico of 10 gives diferencia -1.
                For Each fila As DataGridViewRow In grid.Rows
                    ' Cell values are Object, so the sums are resolved at run time from the
                    ' decimal values the queries returned.
                    fila.Cells("TotalDisponible").Value = fila.Cells("Inicial").Value + fila.Cells("Compras").Value + fila.Cells("TraspasoEntrada").Value
                    fila.Cells("TotalVentas").Value = fila.Cells("Mostrador").Value + fila.Cells("Telefono").Value
                    ' Final repeats the opening-plus-entries sum rather than reading
                    ' TotalDisponible. DataGridView column names are matched without regard to
                    ' case, so "final" and "inicial" reach the Final and Inicial columns.
                    fila.Cells("final").Value = fila.Cells("inicial").Value + fila.Cells("compras").Value + fila.Cells("traspasoentrada").Value - (fila.Cells("TotalVentas").Value + fila.Cells("Consumo").Value + fila.Cells("Cortesia").Value + fila.Cells("traspasosalida").Value + fila.Cells("merma").Value) + fila.Cells("produccionaumenta").Value - fila.Cells("producciondisminuye").Value
                    ' Diferencia is the physical count minus the expected closing quantity, so a
                    ' negative value means fewer units were counted than expected.
                    fila.Cells("diferencia").Value = fila.Cells("fisico").Value - fila.Cells("final").Value
                Next
                With grid
                    ' The formatting is skipped on an empty grid, because Rows(0) would not exist.
                    If .RowCount > 0 Then
                        ' Column 0 is id_articulo and is hidden from the user, but the lookups
                        ' above still search it by name.
                        .Columns(0).Visible = False
                        ' Column 2 is Nombre, widened so that article names stay readable.
                        .Columns(2).MinimumWidth = 250
                        .RowsDefaultCellStyle.BackColor = Color.LightBlue
                        .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
                        ' The current cell is placed on Codigo, column 1, because a DataGridView
                        ' refuses a hidden cell as its current cell.
                        grid.CurrentCell = grid.Rows(0).Cells(1)
                    End If
                End With
            Else
                grid.DataSource = tablaInventario
                Exit Sub
            End If
        Catch ex As MySqlException
            ' A database error is logged under this method's name and the user sees a generic
            ' alert. Values already written to the grid stay in place.
            cnx.Log(ex.Message, "ClassInventario", "ReporteInventarioAnterior()")
            ShowMessage.ShowMsg("NO SE PUDO GENERAR EL REPORTE DE INVENTARIO COMPLETO", ShowMsgImage.Alert)
        Catch ex As Exception
            ' Any other exception takes the same path: it is logged and shown with the same
            ' message, so the caller never sees the exception.
            cnx.Log(ex.Message, "ClassInventario", "ReporteInventarioAnterior()")
            ShowMessage.ShowMsg("NO SE PUDO GENERAR EL REPORTE DE INVENTARIO COMPLETO", ShowMsgImage.Alert)
        End Try
    End Sub

End Class
