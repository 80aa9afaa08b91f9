' Builds a one-day stock reconciliation for one branch in the given grid: opening stock, each kind
' of movement, the computed final stock, and its difference from that day's physical count. It
' first chooses where opening stock comes from. A branch flagged for perpetual inventory uses an
' opening-inventory movement from one or two days earlier; any other branch uses an earlier
' physical count or a same-day opening movement. That choice goes into one article query whose
' result is bound to the grid. Per-article totals for each movement type are then written into the
' grid's rows, and each row's totals and difference are computed after all of them are in. Finally
' it fills two tables assigned to FormMovimientoInventarioSalida and returns the lines that hold
' short articles.
Imports MySql.Data.MySqlClient
Partial Public Class ClassInventario

    ''' <summary>
    ''' grid receives the report and is written cell by cell, so the caller sees the results in
    ''' place. fechaInventario is text that MySQL's DATE() must accept as a date. sucursal selects
    ''' the branch in every query.
    ''' </summary>
    Public Function ReporteInventarioFisico(ByVal grid As DataGridView, ByVal fechaInventario As String, ByVal sucursal As Integer) As ArrayList

        Dim nombreArticulo As String
        Dim joinStr As String = ""
        Dim inicial As String = ""
        Dim inventarioperpetuo As String = ""
        Dim inventario As DataTable = New DataTable("inventario")
        Dim compras As DataTable = New DataTable("compras")
        Dim ventasM As DataTable = New DataTable("ventasM")
        Dim ventasT As DataTable = New DataTable("ventasT")
        Dim ventasCortesia As DataTable = New DataTable("ventasCortesia")
        Dim ventasConsumo As DataTable = New DataTable("ventasConsumo")
        Dim traspasoSalida As DataTable = New DataTable("traspasosalida")
        Dim traspasoEntrada As DataTable = New DataTable("traspasoentrada")
        Dim merma As DataTable = New DataTable("merma")
        Dim produccionAumenta As DataTable = New DataTable("produccionaumenta")
        Dim produccionDisminuye As DataTable = New DataTable("producciondisminuye")
        Dim ajusteResta As DataTable = New DataTable("ajusteresta")
        Dim ajusteSuma As DataTable = New DataTable("ajustesuma")
        Dim dato As String = ""
        Dim linea As String = ""

        ' Holds each line name at most once, and only for articles whose counted stock is below
        ' the computed final. It is returned to the caller.
        Dim lineas As ArrayList = New ArrayList

        ' Gets one row per article whose difference is not zero, with its name, so it holds both
        ' shortages and surpluses.
        Dim listaArticulos As DataTable = New DataTable
        ' Its columns are created without a type, so DataTable makes them string columns and the
        ' ids and final quantities are stored as text.
        Dim inventarioFinal As DataTable = New DataTable
        Dim fila As DataGridViewRow

        Try
            Dim idSucursal As Integer = sucursal

            ' The date is concatenated straight into every SQL string below, so quotes and other
            ' special characters are escaped first. A Nothing date is left as it is.
            If fechaInventario IsNot Nothing Then
                fechaInventario = MySqlHelper.EscapeString(fechaInventario)
            End If

            lineas.Clear()
            inventario.Rows.Clear()
            inventarioperpetuo = cnx.DevolverCAMPO("ClassInventario", "SELECT invperpetuo FROM sucursal WHERE id_sucursal = " & idSucursal)
            ' The main path below replaces this table with the report query's result, so the
            ' grid's columns there come from that query's SELECT aliases, not from these
            ' additions.
            If Not (inventario.Columns.Contains("ID_ARTICULO")) Then
                inventario.Columns.Add("ID_ARTICULO", Type.GetType("System.Int32"))
            End If
            If Not (inventario.Columns.Contains("CODIGO")) Then
                inventario.Columns.Add("CLAVE", Type.GetType("System.String"))
            End If
            If Not (inventario.Columns.Contains("NOMBRE")) Then
                inventario.Columns.Add("NOMBRE", Type.GetType("System.String"))
            End If
            If Not (inventario.Columns.Contains("INICIAL")) Then
                inventario.Columns.Add("COSTO", Type.GetType("System.Decimal"))
            End If
            If Not (inventario.Columns.Contains("COMPRAS")) Then
                inventario.Columns.Add("ID_TIPO", Type.GetType("System.Decimal"))
            End If
            If Not (inventario.Columns.Contains("TRASPASOENTRADA")) Then
                inventario.Columns.Add("TRASPASOENTRADA", Type.GetType("System.Decimal"))
            End If
            If Not (inventario.Columns.Contains("AJUSTESUMA")) Then
                inventario.Columns.Add("AJUSTESUMA", Type.GetType("System.Decimal"))
            End If
            If Not (inventario.Columns.Contains("MOSTRADOR")) Then
                inventario.Columns.Add("MOSTRADOR", Type.GetType("System.Decimal"))
            End If
            If Not (inventario.Columns.Contains("TELEFONO")) Then
                inventario.Columns.Add("TELEFONO", Type.GetType("System.Decimal"))
            End If
            If Not (inventario.Columns.Contains("TOTALVENTAS")) Then
                inventario.Columns.Add("TOTALVENTAS", Type.GetType("System.Decimal"))
            End If
            If Not (inventario.Columns.Contains("CONSUMO")) Then
                inventario.Columns.Add("CONSUMO", Type.GetType("System.Decimal"))
            End If
            If Not (inventario.Columns.Contains("CORTESIA")) Then
                inventario.Columns.Add("CORTESIA", Type.GetType("System.Decimal"))
            End If
            If Not (inventario.Columns.Contains("TRASPASOSALIDA")) Then
                inventario.Columns.Add("TRASPASOSALIDA", Type.GetType("System.Decimal"))
            End If
            If Not (inventario.Columns.Contains("AJUSTERESTA")) Then
                inventario.Columns.Add("AJUSTERESTA", Type.GetType("System.Decimal"))
            End If
            If Not (inventario.Columns.Contains("MERMA")) Then
                inventario.Columns.Add("MERMA", Type.GetType("System.Decimal"))
            End If
            If Not (inventario.Columns.Contains("PRODUCCIONAUMENTA")) Then
                inventario.Columns.Add("PRODUCCIONAUMENTA", Type.GetType("System.Decimal"))
            End If
            If Not (inventario.Columns.Contains("PRODUCCIONDISMINUYE")) Then
                inventario.Columns.Add("PRODUCCIONDISMINUYE", Type.GetType("System.Decimal"))
            End If
            If Not (inventario.Columns.Contains("LINEA")) Then
                inventario.Columns.Add("LINEA", Type.GetType("System.String"))
            End If
            compras.Rows.Clear()
            ventasM.Rows.Clear()
            ventasT.Rows.Clear()
            ventasConsumo.Rows.Clear()
            ventasCortesia.Rows.Clear()
            traspasoSalida.Rows.Clear()
            traspasoEntrada.Rows.Clear()
            merma.Rows.Clear()
            produccionAumenta.Rows.Clear()
            produccionDisminuye.Rows.Clear()

            ' Only the exact text "1" from the branch row selects the perpetual rules. Any other
            ' returned text falls to the physical-count rules.
            If inventarioperpetuo = "1" Then
                ' On the perpetual path, the first choice is an active opening-inventory movement,
                ' meaning the first active movement type flagged inventarioinicial = 1, dated the
                ' day before the report (D − 1). The query result decides whether that day is
                ' used.
                If cnx.devolverRegistro("ClassInventario", "SELECT * FROM inventariomovimiento WHERE DATE(fechaalta) = DATE(DATE_ADD('" & fechaInventario & "', INTERVAL -1 DAY)) AND id_sucursal = '" & idSucursal & "' AND status = 1 AND id_tipomovimientoinventario = (SELECT id_tipomovimientoinventario FROM tipomovimientoinventario WHERE inventarioinicial = 1 AND status = 1 LIMIT 0,1);") Then
                    ' Inicial reads the joined alias T. IFNULL gives 0 to articles that have no
                    ' detail row in that movement.
                    inicial = " @inicial := IFNULL(T.cantidad,0) as Inicial, "
                    ' The derived table lists each article's quantity from the opening movement,
                    ' with NULL turned into 0 and the rest truncated to 4 decimals, for example
                    ' 2.123456 → 2.1234. Because it is a LEFT JOIN, articles missing from it still
                    ' appear in the report.
                    joinStr = " LEFT JOIN (SELECT imd.ID_ARTICULO, IF(imd.cantidad IS NULL, 0, TRUNCATE(imd.cantidad, 4)) AS cantidad " &
                        " FROM inventariomovimiento im " &
                        " INNER JOIN inventariomovimientodetalle imd ON (im.id_inventariomovimiento = imd.id_inventariomovimiento AND im.id_sucursal = imd.id_sucursal) " &
                        " WHERE DATE(im.fechaalta) = DATE(DATE_ADD('" & fechaInventario & "', INTERVAL - 1 DAY)) AND im.id_sucursal = '" & idSucursal & "' AND im.status = 1 AND imd.status = 1 " &
                        " AND im.id_tipomovimientoinventario = (SELECT id_tipomovimientoinventario FROM tipomovimientoinventario WHERE inventarioinicial = 1 AND status = 1 LIMIT 0 , 1) " &
                        " ) T ON T.id_articulo = a.ID_ARTICULO "
                ElseIf cnx.devolverRegistro("ClassInventario", "SELECT * FROM inventariomovimiento WHERE DATE(fechaalta) = DATE(DATE_ADD('" & fechaInventario & "', INTERVAL -2 DAY)) AND id_sucursal = '" & idSucursal & "' AND status = 1 AND id_tipomovimientoinventario = (SELECT id_tipomovimientoinventario FROM tipomovimientoinventario WHERE inventarioinicial = 1 AND status = 1 LIMIT 0,1);") Then
                    ' This fallback runs when day D − 1 has no opening movement. It looks at D − 2
                    ' and builds the same expression and join for that day.
                    inicial = " @inicial := IFNULL(T.cantidad,0) as Inicial, "
                    joinStr = " LEFT JOIN (SELECT imd.ID_ARTICULO, IF(imd.cantidad IS NULL, 0, TRUNCATE(imd.cantidad, 4)) AS cantidad " &
                       " FROM inventariomovimiento im " &
                       " INNER JOIN inventariomovimientodetalle imd ON (im.id_inventariomovimiento = imd.id_inventariomovimiento AND im.id_sucursal = imd.id_sucursal) " &
                       " WHERE DATE(im.fechaalta) = DATE(DATE_ADD('" & fechaInventario & "', INTERVAL - 2 DAY)) AND im.id_sucursal = '" & idSucursal & "' AND im.status = 1 AND imd.status = 1 " &
                       " AND im.id_tipomovimientoinventario = (SELECT id_tipomovimientoinventario FROM tipomovimientoinventario WHERE inventarioinicial = 1 AND status = 1 LIMIT 0 , 1) " &
                       " ) T ON T.id_articulo = a.ID_ARTICULO "
                Else
                    ' With no opening movement on D − 1 or D − 2, every article starts at 0 and no
                    ' join is added.
                    inicial = "@INICIAL := 0 as Inicial, "
                    joinStr = ""
                End If
            Else
                ' On the non-perpetual path, an active physical count dated the day before the
                ' report takes priority.
                If cnx.devolverRegistro("classinventario", "select * from inventariofisico where date(fechaalta) = date(date_add('" & fechaInventario & "', interval -1 day)) and id_sucursal='" & idSucursal & "' and status=1;") Then
                    ' A correlated subquery sums every active count row for the article on D − 1,
                    ' so several count entries for one article add up, for example 3 + 2 → 5. An
                    ' article with no rows gets 0.
                    inicial = " @inicial := ifnull((select if(sum(fisico) is null,0,truncate(sum(fisico),4)) from inventariofisico where id_articulo=a.id_articulo and  date(fechaalta)= date(date_add('" & fechaInventario _
                                & "', interval -1 day)) and status=1 and id_sucursal='" & idSucursal & "' ),0) as Inicial, "
                    joinStr = ""
                Else
                    ' Without a count on D − 1, an opening-inventory movement dated on the report
                    ' day itself (not the day before) is used.
                    If cnx.devolverRegistro("classinventario", "select * from inventariomovimiento where date(fechaalta) = date('" & fechaInventario & "') and  id_sucursal='" & idSucursal & "' and status=1  and " &
                      "id_tipomovimientoinventario=(select id_tipomovimientoinventario from tipomovimientoinventario " &
                      "where  inventarioinicial=1 and status=1 limit 0,1);") Then
                        ' Sums the detail quantities of that same-day opening movement for each
                        ' article, truncated to 4 decimals, or 0 when the article has no detail
                        ' row.
                        inicial = " @inicial := ifnull((select if(sum(imd.cantidad) is null,0,truncate(sum(imd.cantidad),4)) from inventariomovimiento im  inner join inventariomovimientodetalle imd on (im.id_inventariomovimiento = imd.id_inventariomovimiento and im.id_sucursal=imd.id_sucursal)  where date(im.fechaalta) = date('" & fechaInventario & "') and im.id_sucursal='" & idSucursal & "' and im.status=1 and imd.status=1  and im.id_tipomovimientoinventario=(select id_tipomovimientoinventario from tipomovimientoinventario where inventarioinicial=1 and status=1 limit 0,1)  and id_articulo=a.id_articulo),0) as Inicial, "
                        joinStr = ""
                    Else

                        ' As a last resort, takes the latest date of any active count that falls
                        ' strictly before the report day, however far back it is.
                        dato = cnx.DevolverCAMPO("ClassInventario", "select max(date(fechaalta)) from inventariofisico where id_sucursal='" & idSucursal & "' and status=1 and date(fechaalta) < date('" & fechaInventario & "');")
                        ' Only a non-blank date is used. Otherwise opening stock is 0 for every
                        ' article.
                        If Trim(dato).Length > 0 Then
                            ' The same sum subquery appears both in the null test and as the
                            ' value. Its inner IF already turns a missing sum into 0, so an
                            ' article with no count on that date gets 0.
                            inicial = " @INICIAL := if((select if(sum(fisico) is null,0,truncate(sum(fisico),4)) from inventariofisico where id_articulo=a.id_articulo and  date(fechaalta)='" & dato & "' AND STATUS=1 AND ID_SUCURSAL='" & idSucursal & "' ) is null,0,(select if(sum(fisico) is null,0,truncate(sum(fisico),4)) from inventariofisico where id_articulo=a.id_articulo and  date(fechaalta)= '" & dato & "' AND STATUS=1 AND ID_SUCURSAL='" & idSucursal & "' )) AS Inicial, "
                        Else
                            inicial = "@INICIAL := 0 as Inicial, "
                        End If
                        joinStr = ""
                    End If
                End If
            End If

            If Trim(inicial) <> "" Then
                ' Returns one row per active article stocked in the branch with cobro = 1, grouped
                ' by article and ordered by name. The line comes from the article itself, or from
                ' its family when the article has none, and the inner join drops articles whose
                ' line cannot be resolved. The 0.0 columns are placeholders that the loops and the
                ' calculation below overwrite. fisico sums that day's counts over the half-open
                ' range [D, D + 1). The aliases become the grid column names used later.
                inventario = cnx.DataTable("select a.id_articulo, a.clave as Codigo, a.nombre as Nombre, " &
                "" & inicial & " " &
                "@compras := 0.0 as Compras,  " &
                "@traspasoentrada := 0.0 as TraspasoEntrada,  " &
                "@ajustesuma := 0.0 as AjusteSuma,  " &
                "@TotalDisponible := 0.0 as TotalDisponible,  " &
                "@ventasM := 0.0 as Mostrador,  " &
                "@ventasT := 0.0 as Telefono,  " &
                "@TotalVentas := 0.0 as TotalVentas,  " &
                "@Consumo := 0.0 as Consumo,  " &
                "@Cortesia := 0.0 as Cortesia,  " &
                "@traspasosalida := 0.0 as TraspasoSalida,  " &
                "@ajusteresta := 0.0 as AjusteResta,  " &
                "@merma := 0.0 as Merma,  " &
                "@produccionaumenta := 0.0 as ProduccionAumenta,  " &
                "@producciondisminuye := 0.0 as ProduccionDisminuye,  " &
                "@final := 0.0 as Final,  " &
                "@fisico := (select ifnull(sum(fisico),0)  " &
                "from inventariofisico fi " &
                "where fi.id_sucursal='" & idSucursal & "' " &
                " and fi.status=1 and " &
                "fi.id_articulo = a.id_articulo  " &
                "and fi.fechaalta >= date('" & fechaInventario & "')  " &
                "and fi.fechaalta < date_add(date('" & fechaInventario & "'), interval 1 day)) as fisico,  " &
                "@diferencia :=  0.0 as diferencia,  " &
                "l.linea  " &
                "from inventario i  " &
                "inner join articulo a on (a.id_articulo = i.id_articulo)  " &
                " left join familia f on (f.id_familia = a.id_familia) " &
                " inner join linea l on (if(a.id_linea is null,f.id_linea,a.id_linea) = l.id_linea) " & joinStr &
                " where i.id_sucursal = '" & idSucursal & "' and i.status = 1 and a.status = 1 and a.cobro=1 " &
                " group by i.id_articulo order by a.nombre asc;")

                ' Compras adds movement types 16 and 18 on the report day. Like every query below,
                ' it groups by article, so each grid cell is written at most once per table.
                compras = cnx.DataTable("select imd.id_articulo,ifnull(sum(imd.cantidad),0) as cantidad " &
                "from inventariomovimiento im inner join inventariomovimientodetalle imd on (im.id_inventariomovimiento = imd.ID_INVENTARIOMOVIMIENTO and im.id_sucursal = imd.ID_INVENTARIOMOVIMIENTOSUCURSAL) where im.id_sucursal = '" & idSucursal & "' and (im.id_tipomovimientoinventario = 16 " &
                " or im.id_tipomovimientoinventario = 18) and date(im.fechaalta)=date('" & fechaInventario & "') and imd.status=1 and im.status=1 group by imd.id_articulo;")

                ' Sales are type-15 movements tied to a venta row through im.tabla = 'VENTA' and
                ' ID_TABLA. Only sales with status 1 count. Sale type 1 fills Mostrador.
                ventasM = cnx.DataTable("select imd.id_articulo, ifnull(sum(imd.cantidad),0)  as cantidad from inventariomovimiento im " &
                 " inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal)" &
                 " inner join venta v on (v.id_venta=im.ID_TABLA and v.id_sucursal=im.id_sucursal and im.tabla='VENTA')" &
                " where im.id_sucursal = '" & idSucursal & "' and im.status = 1 and imd.status = 1 and im.id_tipomovimientoinventario = 15 and date(im.fechaalta) = date('" & fechaInventario & "') and v.id_tipoventa=1 and v.status=1 group by imd.id_articulo;")

                ' Same sales join with sale type 2, which fills Telefono.
                ventasT = cnx.DataTable("select imd.id_articulo, ifnull(sum(imd.cantidad),0)  as cantidad from inventariomovimiento im " &
                " inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal)" &
                " inner join venta v on (v.id_venta=im.ID_TABLA and v.id_sucursal=im.id_sucursal and im.tabla='VENTA')" &
                " where im.id_sucursal = '" & idSucursal & "' and im.status = 1 and imd.status = 1 and im.id_tipomovimientoinventario = 15 and date(im.fechaalta) = date('" & fechaInventario & "') and v.id_tipoventa=2 and v.status=1 group by imd.id_articulo;")

                ' Same sales join with sale type 3, which fills Consumo.
                ventasConsumo = cnx.DataTable("select imd.id_articulo, ifnull(sum(imd.cantidad),0)  as cantidad from inventariomovimiento im " &
                " inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal)" &
                " inner join venta v on (v.id_venta=im.ID_TABLA and v.id_sucursal=im.id_sucursal and im.tabla='VENTA')" &
                " where im.id_sucursal = '" & idSucursal & "' and im.status = 1 and imd.status = 1 and im.id_tipomovimientoinventario = 15 and date(im.fechaalta) = date('" & fechaInventario & "') and v.id_tipoventa=3 and v.status=1 group by imd.id_articulo;")

                ' Same sales join with sale type 6, which fills Cortesia.
                ventasCortesia = cnx.DataTable("select imd.id_articulo, ifnull(sum(imd.cantidad),0)  as cantidad from inventariomovimiento im " &
                " inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal)" &
                " inner join venta v on (v.id_venta=im.ID_TABLA and v.id_sucursal=im.id_sucursal and im.tabla='VENTA')" &
                " where im.id_sucursal = '" & idSucursal & "' and im.status = 1 and imd.status = 1 and im.id_tipomovimientoinventario = 15 and date(im.fechaalta) = date('" & fechaInventario & "') and v.id_tipoventa=6 and v.status=1 group by imd.id_articulo;")

                ' Movement type 2 fills TraspasoEntrada.
                traspasoEntrada = cnx.DataTable("select imd.id_articulo,ifnull(sum(imd.cantidad),0)  as cantidad " &
                "from inventariomovimiento im inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal)" &
                " where im.id_sucursal = '" & idSucursal & "' And im.status = 1 And imd.status = 1 And im.id_tipomovimientoinventario = 2 and date(im.fechaalta)=date('" & fechaInventario & "') group by imd.id_articulo;")

                ' Movement type 1 fills TraspasoSalida.
                traspasoSalida = cnx.DataTable("select imd.id_articulo,ifnull(sum(imd.cantidad),0)  as cantidad from inventariomovimiento im  " &
                "inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal) " &
                " where im.id_sucursal = '" & idSucursal & "' and im.status = 1 and imd.status = 1 and im.id_tipomovimientoinventario =1 and date(im.fechaalta) =date('" & fechaInventario & "') group by imd.id_articulo;")

                ' Movement type 10 fills Merma.
                merma = cnx.DataTable("select imd.id_articulo,ifnull(sum(imd.cantidad),0) as cantidad   " &
                "from inventariomovimiento im inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal) " &
                "where im.id_sucursal = '" & idSucursal & "' and im.status = 1 and imd.status = 1 and im.id_tipomovimientoinventario =10 and date(im.fechaalta) = date('" & fechaInventario & "') group by imd.id_articulo;")

                ' Movement type 12 is split by the detail's produccion flag. Details with
                ' produccion = 1 add to stock through ProduccionAumenta.
                produccionAumenta = cnx.DataTable("select imd.id_articulo,ifnull(sum(imd.cantidad),0)  as cantidad " &
                " from inventariomovimiento im inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal) " &
                " where im.id_sucursal = '" & idSucursal & "' and im.status = 1 and imd.status = 1 and imd.produccion = 1 and im.id_tipomovimientoinventario =12 " &
                " and date(im.fechaalta)=date('" & fechaInventario & "') group by imd.id_articulo;")

                ' Details of the same type 12 with produccion = 0 reduce stock through
                ' ProduccionDisminuye.
                produccionDisminuye = cnx.DataTable("select imd.id_articulo,ifnull(sum(imd.cantidad),0)  as cantidad " &
                " from inventariomovimiento im inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal) " &
                " where im.id_sucursal = '" & idSucursal & "' and im.status = 1 and imd.status = 1 and imd.produccion = 0 and im.id_tipomovimientoinventario =12 " &
                " and date(im.fechaalta)=date('" & fechaInventario & "') group by imd.id_articulo;")

                ' Movement type 14 fills AjusteSuma.
                ajusteSuma = cnx.DataTable("select imd.id_articulo,ifnull(sum(imd.cantidad),0) as cantidad from inventariomovimiento im inner join inventariomovimientodetalle imd on (im.id_inventariomovimiento = imd.ID_INVENTARIOMOVIMIENTO and im.id_sucursal = imd.ID_INVENTARIOMOVIMIENTOSUCURSAL) where im.id_sucursal = '" & idSucursal & "' and im.id_tipomovimientoinventario = 14 and date(im.fechaalta)=date('" & fechaInventario & "') and imd.status=1 and im.status=1 group by imd.id_articulo;")

                ' Movement type 17 fills AjusteResta.
                ajusteResta = cnx.DataTable("select imd.id_articulo,ifnull(sum(imd.cantidad),0) as cantidad from inventariomovimiento im inner join inventariomovimientodetalle imd on (im.id_inventariomovimiento = imd.ID_INVENTARIOMOVIMIENTO and im.id_sucursal = imd.ID_INVENTARIOMOVIMIENTOSUCURSAL)" &
                            " where im.id_sucursal = '" & idSucursal & "' and im.id_tipomovimientoinventario = 17 and date(im.fechaalta)=date('" & fechaInventario & "') and imd.status=1 and im.status=1 group by imd.id_articulo;")
                ' The grid must be bound before the loops below, because they find rows by
                ' searching the grid and write through grid.Item(column, row).
                grid.DataSource = inventario

                For Each row As DataRow In compras.Rows
                    ' funciones.regresarPosicion is given the article id, the id_articulo column
                    ' and the grid. Only a position of 0 or more is written, so movement totals
                    ' for articles missing from the report query are dropped.
                    Dim pos As Integer = funciones.regresarPosicion(row("id_articulo"), "id_articulo", grid)
                    If pos >= 0 Then
                        ' Overwrites the 0.0 placeholder with the day's total for this article.
                        grid.Item("Compras", pos).Value = row("cantidad")
                    End If
                Next

                For Each row As DataRow In ventasM.Rows
                    Dim pos As Integer = funciones.regresarPosicion(row("id_articulo"), "id_articulo", grid)
                    If pos >= 0 Then
                        grid.Item("Mostrador", pos).Value = row("cantidad")
                    End If
                Next

                For Each row As DataRow In ventasT.Rows
                    Dim pos As Integer = funciones.regresarPosicion(row("id_articulo"), "id_articulo", grid)
                    If pos >= 0 Then
                        grid.Item("Telefono", pos).Value = row("cantidad")
                    End If
                Next

                For Each row As DataRow In ventasConsumo.Rows
                    Dim pos As Integer = funciones.regresarPosicion(row("id_articulo"), "id_articulo", grid)
                    If pos >= 0 Then
                        grid.Item("Consumo", pos).Value = row("cantidad")
                    End If
                Next

                For Each row As DataRow In ventasCortesia.Rows
                    Dim pos As Integer = funciones.regresarPosicion(row("id_articulo"), "id_articulo", grid)
                    If pos >= 0 Then
                        grid.Item("Cortesia", pos).Value = row("cantidad")
                    End If
                Next

                For Each row As DataRow In traspasoEntrada.Rows
                    Dim pos As Integer = funciones.regresarPosicion(row("id_articulo"), "id_articulo", grid)
                    If pos >= 0 Then
                        grid.Item("TraspasoEntrada", pos).Value = row("cantidad")
                    End If
                Next

                For Each row As DataRow In traspasoSalida.Rows
                    Dim pos As Integer = funciones.regresarPosicion(row("id_articulo"), "id_articulo", grid)
                    If pos >= 0 Then
                        grid.Item("TraspasoSalida", pos).Value = row("cantidad")
                    End If
                Next

                For Each row As DataRow In merma.Rows
                    Dim pos As Integer = funciones.regresarPosicion(row("id_articulo"), "id_articulo", grid)
                    If pos >= 0 Then
                        grid.Item("Merma", pos).Value = row("cantidad")
                    End If
                Next

                For Each row As DataRow In produccionAumenta.Rows
                    Dim pos As Integer = funciones.regresarPosicion(row("id_articulo"), "id_articulo", grid)
                    If pos >= 0 Then
                        grid.Item("ProduccionAumenta", pos).Value = row("cantidad")
                    End If
                Next

                For Each row As DataRow In produccionDisminuye.Rows
                    Dim pos As Integer = funciones.regresarPosicion(row("id_articulo"), "id_articulo", grid)
                    If pos >= 0 Then
                        grid.Item("ProduccionDisminuye", pos).Value = row("cantidad")
                    End If
                Next

                For Each row As DataRow In ajusteSuma.Rows
                    Dim pos As Integer = funciones.regresarPosicion(row("id_articulo"), "id_articulo", grid)
                    If pos >= 0 Then
                        grid.Item("AjusteSuma", pos).Value = row("cantidad")
                    End If
                Next

                For Each row As DataRow In ajusteResta.Rows
                    Dim pos As Integer = funciones.regresarPosicion(row("id_articulo"), "id_articulo", grid)
                    If pos >= 0 Then
                        grid.Item("AjusteResta", pos).Value = row("cantidad")
                    End If
                Next

                inventarioFinal.Columns.Add("id_articulo")
                inventarioFinal.Columns.Add("cantidad")

                ' Runs only after every movement column is filled. The cell values are Objects, so
                ' the arithmetic below is late-bound on whatever numeric values the cells hold.
                For Each fila In grid.Rows
                    ' Opening stock plus every incoming movement.
                    fila.Cells("TotalDisponible").Value = fila.Cells("Inicial").Value + fila.Cells("Compras").Value + fila.Cells("TraspasoEntrada").Value + fila.Cells("AjusteSuma").Value
                    ' Only counter and phone sales make up TotalVentas. Consumo and Cortesia stay
                    ' out of it and are subtracted separately in the final figure.
                    fila.Cells("TotalVentas").Value = fila.Cells("Mostrador").Value + fila.Cells("Telefono").Value
                    ' Worked example: Inicial 10, Compras 5, TraspasoEntrada 0 and AjusteSuma 1
                    ' make 16. Ventas 6 (4 + 2), Consumo 1, Cortesia 0, TraspasoSalida 2, Merma 1
                    ' and AjusteResta 0 take away 10. ProduccionAumenta 3 and ProduccionDisminuye
                    ' 0 then give 16 − 10 + 3 = 9.
                    fila.Cells("final").Value = fila.Cells("Inicial").Value + fila.Cells("Compras").Value + fila.Cells("TraspasoEntrada").Value + fila.Cells("AjusteSuma").Value - _
                      (fila.Cells("TotalVentas").Value + fila.Cells("Consumo").Value + fila.Cells("Cortesia").Value + fila.Cells("traspasosalida").Value + fila.Cells("merma").Value + fila.Cells("AjusteResta").Value) + fila.Cells("produccionaumenta").Value - fila.Cells("producciondisminuye").Value
                    ' A negative value means the count is below the computed stock. Continuing the
                    ' example, fisico 8 − final 9 = −1. An article not counted that day has fisico
                    ' 0, so any positive final shows up as a shortage.
                    fila.Cells("diferencia").Value = fila.Cells("fisico").Value - fila.Cells("final").Value

                    ' One row per grid row, pairing the article id with its computed final stock.
                    inventarioFinal.Rows.Add(fila.Cells("id_articulo").Value, fila.Cells("final").Value)

                Next
            Else

                grid.DataSource = inventario

            End If

            ' se crea tabla con faltantes
            ' se crea columnas para controlar los datos que se van a mostrar como diferencia
            ' se llena la nueva tabla
            listaArticulos.Columns.Add("ID")
            listaArticulos.Columns.Add("Dato")
            listaArticulos.Columns.Add("Diferencia")

            If grid.RowCount > 0 Then
                For Each filita As DataGridViewRow In grid.Rows
                    ' Only shortages contribute a line name.
                    If filita.Cells("diferencia").Value < 0 Then
                        linea = filita.Cells("linea").Value
                        ' IndexOf keeps the list distinct, so two short articles in the same line
                        ' add that line only once.
                        If lineas.IndexOf(linea) = -1 Then
                            lineas.Add(linea)
                        End If

                    End If

                    ' Both shortages and surpluses are listed. A difference of exactly 0 is left
                    ' out.
                    If Math.Abs(filita.Cells("diferencia").Value) > 0 Then

                        ' The name is fetched with one extra query per listed article, keyed on
                        ' the first cell, which holds the report query's first column,
                        ' a.id_articulo.
                        nombreArticulo = cnx.DevolverCAMPO("ClassInventario", "select nombre from articulo where id_articulo = " & filita.Cells(0).Value)

                        listaArticulos.Rows.Add(filita.Cells("id_articulo").Value, nombreArticulo, filita.Cells("diferencia").Value)

                    End If

                Next
            End If

        Catch ex As MySqlException
            ' Errors are logged and passed on to the caller, so nothing below runs after a
            ' failure.
            cnx.Log(ex.Message + " " + ex.ToString, "ClassInventario", "ReporteInventarioFisico()")
            Throw
        Catch exp As Exception
            cnx.Log(exp.Message + " " + exp.ToString, "ClassInventario", "ReporteInventarioFisico()")
            Throw
        End Try

        ' Runs only when the report was built, so the form's tables are replaced with complete
        ' ones.
        FormMovimientoInventarioSalida.DTListaArticulos = listaArticulos
        FormMovimientoInventarioSalida.DTIventarioFinal = inventarioFinal

        ' Empty when no article is short.
        ReporteInventarioFisico = lineas
    End Function
End Class
