' Builds a one-day stock reconciliation for one branch and date. It picks an opening quantity per
' article, sums the day's stock movements by kind and loads them into the grid. It then copies the
' counted quantities from a second grid and computes the expected closing stock and the
' counted-minus-expected difference. All queries go through cnx, and each movement table is merged
' into the grid by the row index that funciones.regresarPosicion finds, so the grid must be bound
' before those merges. The method returns the distinct lines with a negative difference and
' publishes a table of articles off by at least one unit to
' FormMovimientoInventarioSalida.DTListaArticulosDif.
Imports MySql.Data.MySqlClient
Partial Public Class ClassInventario
    ''' <summary>
    ''' grid receives the computed report, and gridInvFisico supplies counted quantities through its
    ''' CLAVE and FISICO cells. fechaInventario is a date string that MySQL's date() must accept.
    ''' sucursal selects the branch in every query.
    ''' </summary>
    Function ReporteInventarioFisicoEnGuardar(grid As DataGridView, gridInvFisico As DataGridView, fechaInventario As String, sucursal As Integer) As ArrayList
        Dim nombreArticulo As String, linea As String = ""
        Dim dtInventario As New DataTable("inventario"), dtCompras As New DataTable("compras")
        Dim dtVentasM As New DataTable("ventasM"), dtVentasT As New DataTable("ventasT")
        Dim dtVentasCortesia As New DataTable("ventasCortesia"), dtVentasConsumo As New DataTable("ventasConsumo")
        Dim dtTraspasoSalida As New DataTable("traspasosalida"), dtTraspasoEntrada As New DataTable("traspasoentrada")
        Dim dtMerma As New DataTable("merma"), dtProduccionAumenta As New DataTable("produccionaumenta"), dtProduccionDisminuye As New DataTable("producciondisminuye")
        Dim tablainventarioinicial As String = ""
        Dim sucursales As Integer
        ' Collects each distinct LINEA value whose row ends with a negative difference; it is the
        ' return value, even when an exception cuts the work short.
        Dim LineasDif As New ArrayList
        ' Holds the latest earlier date with an active physical count, used only when neither the
        ' previous day's count nor an opening-stock movement exists.
        Dim fechaUltima As String = ""
        Dim i As Integer
        ' Articles whose absolute difference is at least one unit, with their name and difference;
        ' it is handed to the salida form after the Try, whatever happened inside it.
        Dim listaArticulosDif As New DataTable()
        Try
            sucursales = sucursal
            ' The date is spliced into every SQL string below, so it is escaped once here; Nothing
            ' becomes an empty string instead of failing.
            fechaInventario = MySqlHelper.EscapeString(If(fechaInventario, ""))
            LineasDif.Clear()

            'busqueda del fisico del dia anterior.
            dtInventario.Rows.Clear()
            ' Gives dtInventario a schema while it is still the locally created table; once the
            ' opening-stock expression is built, the query result below replaces this table and
            ' the added columns with it.
            If Not dtInventario.Columns.Contains("ID_ARTICULO") Then
                dtInventario.Columns.Add("ID_ARTICULO", Type.GetType("System.Int32"))
            End If
            If Not dtInventario.Columns.Contains("CODIGO") Then
                dtInventario.Columns.Add("CLAVE", Type.GetType("System.String"))
            End If
            If Not dtInventario.Columns.Contains("NOMBRE") Then
                dtInventario.Columns.Add("NOMBRE", Type.GetType("System.String"))
            End If
            If Not dtInventario.Columns.Contains("INICIAL") Then
                dtInventario.Columns.Add("COSTO", Type.GetType("System.Decimal"))
            End If
            If Not dtInventario.Columns.Contains("COMPRAS") Then
                dtInventario.Columns.Add("ID_TIPO", Type.GetType("System.Decimal"))
            End If
            If Not dtInventario.Columns.Contains("TRASPASOENTRADA") Then
                dtInventario.Columns.Add("TRASPASOENTRADA", Type.GetType("System.Decimal"))
            End If
            If Not dtInventario.Columns.Contains("MOSTRADOR") Then
                dtInventario.Columns.Add("MOSTRADOR", Type.GetType("System.Decimal"))
            End If
            If Not dtInventario.Columns.Contains("TELEFONO") Then
                dtInventario.Columns.Add("TELEFONO", Type.GetType("System.Decimal"))
            End If
            If Not dtInventario.Columns.Contains("TOTALVENTAS") Then
                dtInventario.Columns.Add("TOTALVENTAS", Type.GetType("System.Decimal"))
            End If
            If Not dtInventario.Columns.Contains("CONSUMO") Then
                dtInventario.Columns.Add("CONSUMO", Type.GetType("System.Decimal"))
            End If
            If Not dtInventario.Columns.Contains("CORTESIA") Then
                dtInventario.Columns.Add("CORTESIA", Type.GetType("System.Decimal"))
            End If
            If Not dtInventario.Columns.Contains("TRASPASOSALIDA") Then
                dtInventario.Columns.Add("TRASPASOSALIDA", Type.GetType("System.Decimal"))
            End If
            If Not dtInventario.Columns.Contains("MERMA") Then
                dtInventario.Columns.Add("MERMA", Type.GetType("System.Decimal"))
            End If
            If Not dtInventario.Columns.Contains("PRODUCCIONAUMENTA") Then
                dtInventario.Columns.Add("PRODUCCIONAUMENTA", Type.GetType("System.Decimal"))
            End If
            If Not dtInventario.Columns.Contains("PRODUCCIONDISMINUYE") Then
                dtInventario.Columns.Add("PRODUCCIONDISMINUYE", Type.GetType("System.Decimal"))
            End If
            If Not dtInventario.Columns.Contains("LINEA") Then
                dtInventario.Columns.Add("LINEA", Type.GetType("System.String"))
            End If
            ' These tables were just created empty; each is replaced by the matching movement
            ' query below.
            dtCompras.Rows.Clear()
            dtVentasM.Rows.Clear()
            dtVentasT.Rows.Clear()
            dtVentasConsumo.Rows.Clear()
            dtVentasCortesia.Rows.Clear()
            dtTraspasoSalida.Rows.Clear()
            dtTraspasoEntrada.Rows.Clear()
            dtMerma.Rows.Clear()
            dtProduccionAumenta.Rows.Clear()
            dtProduccionDisminuye.Rows.Clear()
            'busqueda del dato inicial...
            If cnx.devolverRegistro("classinventario", "select * from inventariofisico where date(fechaalta) = date(date_add('" & fechaInventario & "', interval -1 day)) and id_sucursal='" & sucursales & "' and status=1;") = True Then
                ' This fragment goes inside the main article query, so a.id_articulo binds to that
                ' query's article alias. The per-article count is summed, cut to four decimals,
                ' and forced to 0 for articles that were not counted that day.
                tablainventarioinicial = " @inicial := ifnull((select if(sum(fisico) is null,0,truncate(sum(fisico),4)) from inventariofisico where id_articulo=a.id_articulo and  date(fechaalta)= date(date_add('" & fechaInventario & "', interval -1 day)) and status=1 and id_sucursal='" & sucursales & "' ),0) as Inicial, "
            Else
                ' Second choice: an active movement on fechaInventario itself whose type is the
                ' first active movement type flagged inventarioinicial=1. Its detail quantities
                ' become the opening stock.
                If cnx.devolverRegistro("classinventario", "select * from inventariomovimiento where date(fechaalta) = date('" & fechaInventario & "') and  id_sucursal='" & sucursales & "' and status=1  and id_tipomovimientoinventario=(select id_tipomovimientoinventario from tipomovimientoinventario where  inventarioinicial=1 and status=1 limit 0,1);") = True Then
                    tablainventarioinicial = " @inicial := ifnull((select if(sum(imd.cantidad) is null,0,truncate(sum(imd.cantidad),4)) from inventariomovimiento im  inner join inventariomovimientodetalle imd on (im.id_inventariomovimiento = imd.id_inventariomovimiento and im.id_sucursal=imd.id_sucursal)  where date(im.fechaalta) = date('" & fechaInventario & "') and im.id_sucursal='" & sucursales & "' and im.status=1 and imd.status=1  and im.id_tipomovimientoinventario=(select id_tipomovimientoinventario from tipomovimientoinventario where inventarioinicial=1 and status=1 limit 0,1)  and id_articulo=a.id_articulo),0) as Inicial, "
                Else
                    ' Third choice: the most recent active count before fechaInventario. Trim
                    ' turns a Nothing result into an empty string, so no earlier count falls
                    ' through to the zero case.
                    fechaUltima = cnx.DevolverCAMPO("ClassInventario", "select max(date(fechaalta)) from inventariofisico where id_sucursal='" & sucursales & "' and status=1 and date(fechaalta) < date('" & fechaInventario & "');")
                    If Trim(fechaUltima).Length > 0 Then
                        ' Same per-article sum as the previous-day case but pinned to fechaUltima;
                        ' the outer if returns 0 when the subquery yields null, so uncounted
                        ' articles open at zero.
                        tablainventarioinicial = " @INICIAL := if((select if(sum(fisico) is null,0,truncate(sum(fisico),4)) from inventariofisico where id_articulo=a.id_articulo and  date(fechaalta)='" & fechaUltima & "' AND STATUS=1 AND ID_SUCURSAL='" & sucursales & "' ) is null,0,(select if(sum(fisico) is null,0,truncate(sum(fisico),4)) from inventariofisico where id_articulo=a.id_articulo and  date(fechaalta)= '" & fechaUltima & "' AND STATUS=1 AND ID_SUCURSAL='" & sucursales & "' )) AS Inicial, "
                    Else
                        ' No source found, so every article opens at 0 and the final figure
                        ' depends only on the day's movements.
                        tablainventarioinicial = "@INICIAL := 0 as Inicial, "
                    End If
                End If
            End If
            If Trim(tablainventarioinicial) <> "" Then

                ' Returns one row per article that is stocked in the branch, active and has
                ' cobro=1, ordered by code. The @variable := 0.0 columns are placeholders for the
                ' movement and result values written in later. The line comes from the article, or
                ' from its family when the article has none; the inner join drops articles whose
                ' line cannot be resolved.
                dtInventario = cnx.DataTable("select a.id_articulo, a.clave as Codigo, a.nombre as Nombre, " & tablainventarioinicial & " @compras := 0.0 as Compras,  @traspasoentrada := 0.0 as TraspasoEntrada,  @TotalDisponible := 0.0 as TotalDisponible,  @ventasM := 0.0 as Mostrador,  @ventasT := 0.0 as Telefono,  @TotalVentas := 0.0 as TotalVentas,  @Consumo := 0.0 as Consumo,  @Cortesia := 0.0 as Cortesia,  @traspasosalida := 0.0 as TraspasoSalida,  @merma := 0.0 as Merma,  @produccionaumenta := 0.0 as ProduccionAumenta,  @producciondisminuye := 0.0 as ProduccionDisminuye,  @final := 0.0 as Final,  @fisico := 0.0 as fisico,  @diferencia :=  0.0 as diferencia,  l.linea  from inventario i  inner join articulo a on (a.id_articulo = i.id_articulo)   left join familia f on (f.id_familia = a.id_familia)  inner join linea l on (if(a.id_linea is null,f.id_linea,a.id_linea) = l.id_linea)  where i.id_sucursal = '" & sucursales & "' and i.status = 1 and a.status = 1 and a.cobro=1  group by i.id_articulo order by a.clave asc;")
                ' Each movement query sums detail quantities per article for this branch and day,
                ' counting only active headers and details. Here movement types 16 and 18 both
                ' feed the Compras column.
                dtCompras = cnx.DataTable("select imd.id_articulo,ifnull(sum(imd.cantidad),0) as cantidad from inventariomovimiento im inner join inventariomovimientodetalle imd on (im.id_inventariomovimiento = imd.ID_INVENTARIOMOVIMIENTO and im.id_sucursal = imd.ID_INVENTARIOMOVIMIENTOSUCURSAL) where im.id_sucursal = '" & sucursales & "' and (im.id_tipomovimientoinventario = 16  or im.id_tipomovimientoinventario = 18) and date(im.fechaalta)=date('" & fechaInventario & "') and imd.status=1 and im.status=1 group by imd.id_articulo;")
                ' Movement type 15 rows are tied to their sale through tabla='VENTA' and id_tabla.
                ' The sale's id_tipoventa decides the column: 1 Mostrador, 2 Telefono, 3 Consumo,
                ' 6 Cortesia.
                dtVentasM = cnx.DataTable("select imd.id_articulo, ifnull(sum(imd.cantidad),0)  as cantidad from inventariomovimiento im  inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal) inner join venta v on (v.id_venta=im.ID_TABLA and v.id_sucursal=im.id_sucursal and im.tabla='VENTA') where im.id_sucursal = '" & sucursales & "' and im.status = 1 and imd.status = 1 and im.id_tipomovimientoinventario = 15 and date(im.fechaalta) = date('" & fechaInventario & "') and v.id_tipoventa=1 and v.status=1 group by imd.id_articulo;")
                dtVentasT = cnx.DataTable("select imd.id_articulo, ifnull(sum(imd.cantidad),0)  as cantidad from inventariomovimiento im  inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal) inner join venta v on (v.id_venta=im.ID_TABLA and v.id_sucursal=im.id_sucursal and im.tabla='VENTA') where im.id_sucursal = '" & sucursales & "' and im.status = 1 and imd.status = 1 and im.id_tipomovimientoinventario = 15 and date(im.fechaalta) = date('" & fechaInventario & "') and v.id_tipoventa=2 and v.status=1 group by imd.id_articulo;")
                dtVentasConsumo = cnx.DataTable("select imd.id_articulo, ifnull(sum(imd.cantidad),0)  as cantidad from inventariomovimiento im  inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal) inner join venta v on (v.id_venta=im.ID_TABLA and v.id_sucursal=im.id_sucursal and im.tabla='VENTA') where im.id_sucursal = '" & sucursales & "' and im.status = 1 and imd.status = 1 and im.id_tipomovimientoinventario = 15 and date(im.fechaalta) = date('" & fechaInventario & "') and v.id_tipoventa=3 and v.status=1 group by imd.id_articulo;")
                dtVentasCortesia = cnx.DataTable("select imd.id_articulo, ifnull(sum(imd.cantidad),0)  as cantidad from inventariomovimiento im  inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal) inner join venta v on (v.id_venta=im.ID_TABLA and v.id_sucursal=im.id_sucursal and im.tabla='VENTA') where im.id_sucursal = '" & sucursales & "' and im.status = 1 and imd.status = 1 and im.id_tipomovimientoinventario = 15 and date(im.fechaalta) = date('" & fechaInventario & "') and v.id_tipoventa=6 and v.status=1 group by imd.id_articulo;")
                ' Movement type 2 feeds TraspasoEntrada, type 1 TraspasoSalida and type 10 Merma.
                dtTraspasoEntrada = cnx.DataTable("select imd.id_articulo,ifnull(sum(imd.cantidad),0)  as cantidad from inventariomovimiento im inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal) where im.id_sucursal = '" & sucursales & "' And im.status = 1 And imd.status = 1 And im.id_tipomovimientoinventario = 2 and date(im.fechaalta)=date('" & fechaInventario & "') group by imd.id_articulo;")
                dtTraspasoSalida = cnx.DataTable("select imd.id_articulo,ifnull(sum(imd.cantidad),0)  as cantidad from inventariomovimiento im  inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal)  where im.id_sucursal = '" & sucursales & "' and im.status = 1 and imd.status = 1 and im.id_tipomovimientoinventario =1 and date(im.fechaalta) =date('" & fechaInventario & "') group by imd.id_articulo;")
                dtMerma = cnx.DataTable("select imd.id_articulo,ifnull(sum(imd.cantidad),0) as cantidad   from inventariomovimiento im inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal) where im.id_sucursal = '" & sucursales & "' and im.status = 1 and imd.status = 1 and im.id_tipomovimientoinventario =10 and date(im.fechaalta) = date('" & fechaInventario & "') group by imd.id_articulo;")
                ' Type 12 is split on the detail's produccion flag: 1 adds to stock
                ' (ProduccionAumenta), 0 removes it (ProduccionDisminuye).
                dtProduccionAumenta = cnx.DataTable("select imd.id_articulo,ifnull(sum(imd.cantidad),0)  as cantidad  from inventariomovimiento im inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal)  where im.id_sucursal = '" & sucursales & "' and im.status = 1 and imd.status = 1 and imd.produccion = 1 and im.id_tipomovimientoinventario =12  and date(im.fechaalta)=date('" & fechaInventario & "') group by imd.id_articulo;")
                dtProduccionDisminuye = cnx.DataTable("select imd.id_articulo,ifnull(sum(imd.cantidad),0)  as cantidad  from inventariomovimiento im inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal)  where im.id_sucursal = '" & sucursales & "' and im.status = 1 and imd.status = 1 and imd.produccion = 0 and im.id_tipomovimientoinventario =12  and date(im.fechaalta)=date('" & fechaInventario & "') group by imd.id_articulo;")


                ' Copies each counted quantity onto the article whose ID_ARTICULO equals the
                ' counted row's CLAVE cell, stopping at the first match. Articles missing from the
                ' count keep fisico at 0.0, so their whole expected stock shows up as a negative
                ' difference.
                For Each FilaFisicoInv As DataGridViewRow In gridInvFisico.Rows
                    For Each FilaInv As DataRow In dtInventario.Rows
                        If FilaInv.Item("ID_ARTICULO") = FilaFisicoInv.Cells("CLAVE").Value Then
                            FilaInv.Item("FISICO") = FilaFisicoInv.Cells("FISICO").Value
                            Exit For
                        End If

                    Next
                Next
                ' The grid is bound here because the merges below locate rows and write values
                ' through grid cells rather than through dtInventario.
                grid.DataSource = dtInventario


                For Each Fila As DataRow In dtCompras.Rows
                    ' regresarPosicion gives the grid row whose id_articulo matches; a negative
                    ' result means the article is not in the report (for example, cobro is not 1),
                    ' and its quantity is dropped.
                    i = funciones.regresarPosicion(Fila.Item("id_articulo"), "id_articulo", grid)
                    If i >= 0 Then grid.Item("Compras", i).Value = Fila.Item("cantidad")
                Next
                For Each Fila As DataRow In dtVentasM.Rows
                    i = funciones.regresarPosicion(Fila.Item("id_articulo"), "id_articulo", grid)
                    If i >= 0 Then grid.Item("Mostrador", i).Value = Fila.Item("cantidad")
                Next
                For Each Fila As DataRow In dtVentasT.Rows
                    i = funciones.regresarPosicion(Fila.Item("id_articulo"), "id_articulo", grid)
                    If i >= 0 Then grid.Item("Telefono", i).Value = Fila.Item("cantidad")
                Next
                For Each Fila As DataRow In dtVentasConsumo.Rows
                    i = funciones.regresarPosicion(Fila.Item("id_articulo"), "id_articulo", grid)
                    If i >= 0 Then grid.Item("Consumo", i).Value = Fila.Item("cantidad")
                Next
                For Each Fila As DataRow In dtVentasCortesia.Rows
                    i = funciones.regresarPosicion(Fila.Item("id_articulo"), "id_articulo", grid)
                    If i >= 0 Then grid.Item("Cortesia", i).Value = Fila.Item("cantidad")
                Next
                For Each Fila As DataRow In dtTraspasoEntrada.Rows
                    i = funciones.regresarPosicion(Fila.Item("id_articulo"), "id_articulo", grid)
                    If i >= 0 Then grid.Item("TraspasoEntrada", i).Value = Fila.Item("cantidad")
                Next
                For Each Fila As DataRow In dtTraspasoSalida.Rows
                    i = funciones.regresarPosicion(Fila.Item("id_articulo"), "id_articulo", grid)
                    If i >= 0 Then grid.Item("TraspasoSalida", i).Value = Fila.Item("cantidad")
                Next
                For Each Fila As DataRow In dtMerma.Rows
                    i = funciones.regresarPosicion(Fila.Item("id_articulo"), "id_articulo", grid)
                    If i >= 0 Then grid.Item("Merma", i).Value = Fila.Item("cantidad")
                Next
                For Each Fila As DataRow In dtProduccionAumenta.Rows
                    i = funciones.regresarPosicion(Fila.Item("id_articulo"), "id_articulo", grid)
                    If i >= 0 Then grid.Item("ProduccionAumenta", i).Value = Fila.Item("cantidad")
                Next
                For Each Fila As DataRow In dtProduccionDisminuye.Rows
                    i = funciones.regresarPosicion(Fila.Item("id_articulo"), "id_articulo", grid)
                    If i >= 0 Then grid.Item("ProduccionDisminuye", i).Value = Fila.Item("cantidad")
                Next


                ' Values are Objects combined by late binding. TotalVentas has to be written
                ' before final, because final reads it back from the cell.
                For Each Fila As DataGridViewRow In grid.Rows
                    ' Stock available is opening + purchases + incoming transfers; for example 10
                    ' + 5 + 2 = 17.
                    Fila.Cells("TotalDisponible").Value = ((Fila.Cells("Inicial").Value + Fila.Cells("Compras").Value) + Fila.Cells("TraspasoEntrada").Value)
                    ' Only counter and phone sales count as TotalVentas; consumption and courtesy
                    ' are subtracted separately in final.
                    Fila.Cells("TotalVentas").Value = (Fila.Cells("Mostrador").Value + Fila.Cells("Telefono").Value)
                    ' final = available − (TotalVentas + Consumo + Cortesia + TraspasoSalida +
                    ' Merma) + ProduccionAumenta − ProduccionDisminuye. For example, with 17
                    ' available, sales 3+1=4, consumption 1, courtesy 0, outgoing 2, waste 1 and
                    ' production +3/−0, final = 17 − 8 + 3 = 12.
                    Fila.Cells("final").Value = ((((Fila.Cells("inicial").Value + Fila.Cells("compras").Value) + Fila.Cells("traspasoentrada").Value) - ((((Fila.Cells("TotalVentas").Value + Fila.Cells("Consumo").Value) + Fila.Cells("Cortesia").Value) + Fila.Cells("traspasosalida").Value) + Fila.Cells("merma").Value)) + Fila.Cells("produccionaumenta").Value) - Fila.Cells("producciondisminuye").Value
                    ' A positive value means more was counted than expected; counting 11 against a
                    ' final of 12 gives −1.
                    Fila.Cells("diferencia").Value = Fila.Cells("fisico").Value - Fila.Cells("final").Value
                Next

            Else
                grid.DataSource = dtInventario
            End If

            ' Columns are added without a type, so they hold values as strings.
            listaArticulosDif.Columns.Add("ID")
            listaArticulosDif.Columns.Add("Dato")
            listaArticulosDif.Columns.Add("Diferencia")
            If grid.RowCount > 0 Then
                For Each filas As DataGridViewRow In grid.Rows
                    ' Any negative difference, however small, marks the row's line; IndexOf keeps
                    ' each line once. A row at −0.5 adds its line but does not reach the list
                    ' below.
                    If filas.Cells("diferencia").Value < 0 Then
                        linea = filas.Cells("linea").Value
                        If LineasDif.IndexOf(linea) = -1 Then
                            LineasDif.Add(linea)
                        End If
                    End If
                    ' Only differences of at least one unit either way are listed; +1.2 is listed
                    ' without marking its line, and −1 does both.
                    If Math.Abs(filas.Cells("diferencia").Value) >= 1 Then

                        ' Looks up the name with one query per listed row, keyed on the first grid
                        ' cell, which is id_articulo in the main query's column order.
                        nombreArticulo = cnx.DevolverCAMPO("ClassInventario", "select nombre from articulo where id_articulo = " & filas.Cells(0).Value)
                        listaArticulosDif.Rows.Add(filas.Cells("id_articulo").Value, nombreArticulo, filas.Cells("diferencia").Value)
                    End If
                Next
            End If
        Catch msex As MySqlException
            ' Errors are only logged; execution continues to the hand-off below, so callers may
            ' get partial results with no sign of failure.
            cnx.Log(msex.Message, "ClassInventario", "ReporteInventarioFisicoEnGuardar")
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassInventario", "ReporteInventarioFisicoEnGuardar")
        End Try
        ' Runs after the Try, so the form always receives a table, empty or partly filled if an
        ' exception stopped the loop.
        FormMovimientoInventarioSalida.DTListaArticulosDif = listaArticulosDif
        ' Returns only the line names; the per-article detail reaches the caller solely through
        ' the form property set above.
        Return LineasDif
    End Function

End Class
