Imports WindowsApplication1.ShowMessage
Imports WindowsApplication1.recursos

Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports Gma.QrCodeNet.Encoding
Imports Gma.QrCodeNet.Encoding.Windows.Forms

Partial Public Class ClassInventario
    'ID TIPO =12 PRODUCCION
    Public Sub ReporteArticulosInventario(ByVal grid As DataGridView, ByVal fechaInventario As String, ByVal sucursal As Integer)
        ' Builds the daily inventory report of one branch for one date. A base query gives one row
        ' per reported article with its opening quantity and physical count. The day's movements
        ' are then added into the Entradas and Salidas cells of the bound grid, and Final and
        ' Diferencia are worked out per row at the end.
        Try
            Dim query As String
            Dim totales As DataTable
            ' Holds the SQL select fragment for the Inicial column; it ends in a comma and a space
            ' because it is spliced between the Nombre and Entradas columns of the base query.
            Dim inicial As String = ""
            totales = New DataTable("inventario")
            Dim compras As DataTable = New DataTable("compras")
            Dim ventas As DataTable = New DataTable("ventasM")
            Dim ventasTurn As DataTable = New DataTable("ventasT")
            Dim ventasC As DataTable = New DataTable("ventasCortesia")
            Dim ventasConsumo As DataTable = New DataTable("ventasConsumo")
            Dim salidas As DataTable = New DataTable("traspasosalida")
            Dim entradas As DataTable = New DataTable("traspasoentrada")
            Dim merma As DataTable = New DataTable("merma")
            Dim recetaAumenta As DataTable = New DataTable("produccionaumenta")
            Dim recetaDisminuye As DataTable = New DataTable("producciondisminuye")
            Dim idc As Integer
            ' Date text of the most recent earlier physical count, read only when neither the
            ' previous day's count nor an opening-inventory movement is found.
            Dim ultimaFecha As String = ""
            Dim rowd As DataRow
            Dim idDataRow As Integer
            Dim drVm As DataRow
            Dim idDataRowVm As Integer
            Dim drVt As DataRow
            Dim idDataRowVt As Integer
            Dim drVco As DataRow
            Dim idDataRowVco As Integer
            Dim drVconsumo As DataRow
            Dim idDataRowVc As Integer
            Dim drTpa As DataRow
            Dim idDataRowTs As Integer
            Dim drTpe As DataRow
            Dim idDataRowTe As Integer
            Dim drme As DataRow
            Dim idDataRowme As Integer
            Dim drod As DataRow
            Dim idDataRowod As Integer
            Dim drdi As DataRow
            Dim idDataRowdi As Integer
            Dim row As DataGridViewRow
            idc = sucursal
            ' The date is pasted inside quoted SQL literals in every query below, so backslashes
            ' and single quotes are doubled first to keep each literal closed where it should be.
            fechaInventario = Replace(Replace(fechaInventario, "\", "\\"), "'", "''")
            totales.Rows.Clear()
            ' These columns only shape the empty table shown when the method leaves early; on the
            ' normal path totales is replaced by the result of the base query and takes its
            ' columns from there.
            If Not totales.Columns.Contains("ID_ARTICULO") Then
                totales.Columns.Add("ID_ARTICULO", System.Type.GetType("System.Int32"))
            End If
            If Not totales.Columns.Contains("NOMBRE") Then
                totales.Columns.Add("NOMBRE", System.Type.GetType("System.String"))
            End If
            If Not totales.Columns.Contains("INICIAL") Then
                totales.Columns.Add("INICIAL", System.Type.GetType("System.Decimal"))
            End If
            If Not totales.Columns.Contains("ENTRADAS") Then
                totales.Columns.Add("ENTRADAS", System.Type.GetType("System.Decimal"))
            End If
            If Not totales.Columns.Contains("SALIDAS") Then
                totales.Columns.Add("SALIDAS", System.Type.GetType("System.Decimal"))
            End If
            compras.Rows.Clear()
            ventas.Rows.Clear()
            ventasTurn.Rows.Clear()
            ventasConsumo.Rows.Clear()
            ventasC.Rows.Clear()
            salidas.Rows.Clear()
            entradas.Rows.Clear()
            merma.Rows.Clear()
            recetaAumenta.Rows.Clear()
            recetaDisminuye.Rows.Clear()

            ' The report needs a cash cut marked corte=1 and status=1 for this date and branch.
            ' When that check fails the user is warned and the grid is bound to the empty totales
            ' table, so no earlier report stays on screen.
            If Not cnx.devolverRegistro("ClassInventario", "Select id_caja from caja where corte=1 and status=1 and date(fechaalta)='" + fechaInventario + "' and id_sucursal='" & idc & "';") Then
                ShowMsg("NO SE HA HECHO EL CORTE DEL DÍA " + fechaInventario, ShowMsgImage.Alert)
                grid.DataSource = totales
                Exit Sub
            End If

            ' Opening quantity, first choice: if the branch has an active physical count on the
            ' day before, Inicial is each article's summed fisico for that day, truncated to four
            ' decimals, or 0 for articles not counted.
            If cnx.devolverRegistro("classinventario", "select * from inventariofisico where date(fechaalta) = date(date_add('" + fechaInventario + "', interval -1 day)) and id_sucursal='" & idc & "' and status=1 limit 1;") Then
                inicial = " @inicial := ifnull((select if(sum(fisico) is null,0,truncate(sum(fisico),4)) from inventariofisico where id_articulo=a.id_articulo and  date(fechaalta)= date(date_add('" + fechaInventario + "', interval -1 day)) and status=1 and id_sucursal='" & idc & "' ),0) as Inicial, "
            Else
                ' Second choice: an active movement on the report date itself whose type has
                ' inventarioinicial=1; Inicial is then the article's summed detail quantity of
                ' that movement type.
                If cnx.devolverRegistro("classinventario", "select * from inventariomovimiento where date(fechaalta) = date('" + fechaInventario + "') and  id_sucursal='" & idc & "' and status=1  and id_tipomovimientoinventario=(select id_tipomovimientoinventario from tipomovimientoinventario where  inventarioinicial=1 and status=1 limit 0,1);") Then
                    inicial = " @inicial := ifnull((select if(sum(imd.cantidad) is null,0,truncate(sum(imd.cantidad),4)) from inventariomovimiento im  inner join inventariomovimientodetalle imd on (im.id_inventariomovimiento = imd.id_inventariomovimiento and im.id_sucursal=imd.id_sucursal)  where date(im.fechaalta) = date('" + fechaInventario + "') and im.id_sucursal='" & idc & "' and im.status=1 and imd.status=1  and im.id_tipomovimientoinventario=(select id_tipomovimientoinventario from tipomovimientoinventario where inventarioinicial=1 and status=1 limit 0,1)  and id_articulo=a.id_articulo),0) as Inicial, "

                Else
                    ' Third choice: the latest active physical count dated before the report date.
                    ' It may lie several days back, unlike the first choice, which only looks at
                    ' the exact previous day.
                    ultimaFecha = cnx.DevolverCAMPO("ClassInventario", "select max(date(fechaalta)) from inventariofisico where id_sucursal='" & idc & "' and status=1 and date(fechaalta) < date('" & fechaInventario & "');")
                    ' A blank result is taken as no earlier count at all, so the last branch fixes
                    ' Inicial at 0 for every article.
                    If Trim(ultimaFecha).Length > 0 Then
                        inicial = " @INICIAL := if((select if(sum(fisico) is null,0,truncate(sum(fisico),4)) from inventariofisico where id_articulo=a.id_articulo and  date(fechaalta)='" + ultimaFecha + "' AND STATUS=1 AND ID_SUCURSAL='" & idc & "' ) is null,0,(select if(sum(fisico) is null,0,truncate(sum(fisico),4)) from inventariofisico where id_articulo=a.id_articulo and  date(fechaalta)= '" + ultimaFecha + "' AND STATUS=1 AND ID_SUCURSAL='" & idc & "' )) AS Inicial, "
                    Else

                        inicial = "@INICIAL := 0 as Inicial, "
                    End If
                End If
            End If

            If Trim(inicial) <> "" Then

                ' Base query: one row per article that has an active inventario row in this
                ' branch, is active, and is flagged reporte=1 in articuloinventariosucursal,
                ' ordered by clave. Entradas, Salidas, Final and diferencia start at 0.0 so the
                ' loops below can add to them. fisico sums the counts whose fechaalta falls inside
                ' the report day, from its midnight up to but not including the next one. Grouping
                ' by id_articulo keeps one row per article even if the joins repeat it.
                totales = cnx.DataTable("select a.id_articulo, a.nombre as Nombre, " & inicial & " @entradas := 0.0 as Entradas, " & " @salidas := 0.0 as Salidas, " & " @final := 0.0 as Final, " & " @fisico := (select ifnull(sum(fisico),0)  from inventariofisico fi where fi.id_sucursal='" & idc & "'  and fi.status=1 and fi.id_articulo = a.id_articulo  and fi.fechaalta >= date('" & fechaInventario & "')  and fi.fechaalta < date_add(date('" & fechaInventario & "'), interval 1 day)) as fisico, " & " @diferencia :=  0.0 as diferencia " & " from inventario i " & " inner join articulo a on (a.id_articulo = i.id_articulo)  " & " inner join articuloinventariosucursal ai on (ai.id_articulo=a.id_articulo and ai.id_sucursalinventario=i.id_sucursal) " & " where i.id_sucursal = '" & idc & "' and i.status = 1 and a.status = 1 " & " and ai.status=1 and ai.reporte=1 " & " group by i.id_articulo order by a.clave asc;")

                'todas las compras realizadas
                compras = cnx.DataTable("select imd.id_articulo,ifnull(sum(imd.cantidad),0) as cantidad from inventariomovimiento im inner join inventariomovimientodetalle imd on (im.id_inventariomovimiento = imd.ID_INVENTARIOMOVIMIENTO and im.id_sucursal = imd.ID_INVENTARIOMOVIMIENTOSUCURSAL) where im.id_sucursal = '" & idc & "' and (im.id_tipomovimientoinventario = 16  or im.id_tipomovimientoinventario = 18) and date(im.fechaalta)=date('" & fechaInventario & "') and imd.status=1 and im.status=1 group by imd.id_articulo;")
                'todas las ventas de mostrador
                ventas = cnx.DataTable("select imd.id_articulo, ifnull(sum(imd.cantidad),0)  as cantidad from inventariomovimiento im " & " inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal)" & " inner join venta v on (v.id_venta=im.ID_TABLA and v.id_sucursal=im.id_sucursal and im.tabla='VENTA')" & " where im.id_sucursal = '" & idc & "' and im.status = 1 and imd.status = 1 and im.id_tipomovimientoinventario = 15 and date(im.fechaalta) = date('" & fechaInventario & "') and v.id_tipoventa=1 and v.status=1 group by imd.id_articulo;")
                'todas las ventas turno
                ventasTurn = cnx.DataTable("select imd.id_articulo, ifnull(sum(imd.cantidad),0)  as cantidad from inventariomovimiento im " & " inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal)" & " inner join venta v on (v.id_venta=im.ID_TABLA and v.id_sucursal=im.id_sucursal and im.tabla='VENTA')" & " where im.id_sucursal = '" & idc & "' and im.status = 1 and imd.status = 1 and im.id_tipomovimientoinventario = 15 and date(im.fechaalta) = date('" & fechaInventario & "') and v.id_tipoventa=2 and v.status=1 group by imd.id_articulo;")
                'todas las ventas de CONSUMO 
                ventasConsumo = cnx.DataTable("select imd.id_articulo, ifnull(sum(imd.cantidad),0)  as cantidad from inventariomovimiento im " & " inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal)" & " inner join venta v on (v.id_venta=im.ID_TABLA and v.id_sucursal=im.id_sucursal and im.tabla='VENTA')" & " where im.id_sucursal = '" & idc & "' and im.status = 1 and imd.status = 1 and im.id_tipomovimientoinventario = 15 and date(im.fechaalta) = date('" & fechaInventario & "') and v.id_tipoventa=3 and v.status=1 group by imd.id_articulo;")
                'todas las ventas de Islas
                'todas las ventas de barriles Ya que "islas" cuenta como un tipo de venta. pero en el inventario sirve para el control del barril es por eso que se consulta de esta manera. 
                'no se contabiliza la extra
                ventasC = cnx.DataTable("select imd.id_articulo, ifnull(sum(imd.cantidad),0)  as cantidad from inventariomovimiento im " & " inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal)" & " inner join venta v on (v.id_venta=im.ID_TABLA and v.id_sucursal=im.id_sucursal and im.tabla='VENTA')" & " where im.id_sucursal = '" & idc & "' and im.status = 1 and imd.status = 1 and im.id_tipomovimientoinventario = 15 and date(im.fechaalta) = date('" & fechaInventario & "') and v.id_tipoventa=6 and v.status=1 group by imd.id_articulo;")

                'todas las entradas a sucursal
                entradas = cnx.DataTable("select imd.id_articulo,ifnull(sum(imd.cantidad),0)  as cantidad from inventariomovimiento im" & " inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal)" & " where im.id_sucursal = '" & idc & "' And im.status = 1 And imd.status = 1 And im.id_tipomovimientoinventario = 2 and date(im.fechaalta)=date('" & fechaInventario & "') group by imd.id_articulo;")
                'todas las salidas de sucursal
                salidas = cnx.DataTable("select imd.id_articulo,ifnull(sum(imd.cantidad),0)  as cantidad from inventariomovimiento im " & " inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal) " & " where im.id_sucursal = '" & idc & "' and im.status = 1 and imd.status = 1 and im.id_tipomovimientoinventario =1 and date(im.fechaalta) =date('" & fechaInventario & "') group by imd.id_articulo;")
                'todas las mermas de la sucursal
                merma = cnx.DataTable("select imd.id_articulo,ifnull(sum(imd.cantidad),0) as cantidad " & "  from inventariomovimiento im" & " inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal)" & " where im.id_sucursal = '" & idc & "' and im.status = 1 and imd.status = 1 and im.id_tipomovimientoinventario =10 and date(im.fechaalta) = date('" & fechaInventario & "') group by imd.id_articulo;")
                'la produccion de la sucursal
                recetaAumenta = cnx.DataTable("select imd.id_articulo,ifnull(sum(imd.cantidad),0)  as cantidad " & " from inventariomovimiento im" & " inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal) " & " where im.id_sucursal = '" & idc & "' and im.status = 1 and imd.status = 1 and imd.produccion = 1 and im.id_tipomovimientoinventario =12  and date(im.fechaalta)=date('" & fechaInventario & "') group by imd.id_articulo;")
                'los articulos que se descuentan por la produccion
                recetaDisminuye = cnx.DataTable("select imd.id_articulo,ifnull(sum(imd.cantidad),0)  as cantidad " & " from inventariomovimiento im" & " inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento = im.id_inventariomovimiento and imd.id_inventariomovimientosucursal = im.id_sucursal) " & " where im.id_sucursal = '" & idc & "' and im.status = 1 and imd.status = 1 and imd.produccion = 0 and im.id_tipomovimientoinventario =12  and date(im.fechaalta)=date('" & fechaInventario & "') group by imd.id_articulo;")

                ' The grid is bound before the loops because they find each article's row and
                ' accumulate quantities through the grid cells, which write back into totales.
                grid.DataSource = totales
                'Compras
                For Each rowd In compras.Rows
                    ' A negative position means the article has no row in the report, for example
                    ' because the base query left it out for not being flagged reporte=1; its
                    ' quantity is then dropped.
                    idDataRow = funciones.regresarPosicion(rowd("id_articulo"), "id_articulo", grid)
                    If idDataRow >= 0 Then
                        ' Several sources can add to the same cell: an article with both a
                        ' purchase and a type 2 entry on the same day gets both amounts in
                        ' Entradas.
                        grid.Item("Entradas", idDataRow).Value += rowd("cantidad")
                    End If
                Next
                ' Counter sales go to Salidas, like every other sale type.
                For Each drVm In ventas.rows
                    idDataRowVm = funciones.regresarPosicion(drVm("id_articulo"), "id_articulo", grid)
                    If idDataRowVm >= 0 Then
                        grid.Item("Salidas", idDataRowVm).Value += drVm("cantidad")
                    End If
                Next
                'Ventas de turno
                For Each drVt In ventasTurn.rows
                    idDataRowVt = funciones.regresarPosicion(drVt("id_articulo"), "id_articulo", grid)
                    If idDataRowVt >= 0 Then
                        grid.Item("Salidas", idDataRowVt).Value += drVt("cantidad")
                    End If
                Next
                'Ventas de CONSUMO
                For Each drVconsumo In ventasConsumo.Rows
                    idDataRowVc = funciones.regresarPosicion(drVconsumo("id_articulo"), "id_articulo", grid)
                    If idDataRowVc >= 0 Then
                        grid.Item("Salidas", idDataRowVc).Value += drVconsumo("cantidad")
                    End If
                Next
                'Ventas de Islas
                For Each drVco In ventasC.Rows
                    idDataRowVco = funciones.regresarPosicion(drVco("id_articulo"), "id_articulo", grid)
                    If idDataRowVco >= 0 Then
                        grid.Item("Salidas", idDataRowVco).Value += drVco("cantidad")
                    End If
                Next
                ' Branch entries and exits come after the sales; the order of the loops does not
                ' change the result, since each one only adds to a cell.
                For Each drTpe In entradas.Rows
                    idDataRowTe = funciones.regresarPosicion(drTpe("id_articulo"), "id_articulo", grid)
                    If idDataRowTe >= 0 Then
                        grid.Item("Entradas", idDataRowTe).Value += drTpe("cantidad")
                    End If
                Next
                For Each drTpa In salidas.Rows
                    idDataRowTs = funciones.regresarPosicion(drTpa("id_articulo"), "id_articulo", grid)
                    If idDataRowTs >= 0 Then
                        grid.Item("Salidas", idDataRowTs).Value += drTpa("cantidad")
                    End If
                Next
                ' Merma is added to Salidas in the same way as sales.
                For Each drme In merma.Rows
                    idDataRowme = funciones.regresarPosicion(drme("id_articulo"), "id_articulo", grid)
                    If idDataRowme >= 0 Then
                        grid.Item("Salidas", idDataRowme).Value += drme("cantidad")
                    End If
                Next
                For Each drod In recetaAumenta.Rows
                    idDataRowod = funciones.regresarPosicion(drod("id_articulo"), "id_articulo", grid)
                    If idDataRowod >= 0 Then
                        grid.Item("Entradas", idDataRowod).Value += drod("cantidad")
                    End If
                Next
                For Each drdi In recetaDisminuye.Rows
                    idDataRowdi = funciones.regresarPosicion(drdi("id_articulo"), "id_articulo", grid)
                    If idDataRowdi >= 0 Then
                        grid.Item("Salidas", idDataRowdi).Value += drdi("cantidad")
                    End If
                Next

                ' Runs after every source has been added. Example: Inicial 10, compras 5 and
                ' produced 2 give Entradas 7; counter sales 3 and merma 1 give Salidas 4; Final is
                ' 10 + 7 - 4 = 13.
                For Each row In grid.Rows
                    row.Cells("Final").Value = (row.Cells("Inicial").Value + row.Cells("Entradas").Value) - row.Cells("Salidas").Value
                    ' Diferencia compares the day's physical count with the computed stock: with
                    ' fisico 12 and the Final of 13 from the example above, it is -1, one unit
                    ' short.
                    row.Cells("Diferencia").Value = row.Cells("fisico").Value - row.Cells("final").Value
                Next

                ' Column 0 holds id_articulo and is hidden, and column 1, the article name, gets a
                ' minimum width; both are set only when the report has rows.
                With grid
                    If .RowCount > 0 Then
                        .Columns(0).Visible = False
                        .Columns(1).MinimumWidth = 250
                    End If
                End With
            Else
                grid.DataSource = totales
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassInventario", "ReporteArticulosInventario()")
            ShowMsg("EL REPORTE DE INVENTARIO ESTÁ INCOMPLETO: " + ex.Message, ShowMsgImage.Alert)
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassInventario", "ReporteArticulosInventario()")
            ShowMsg("EL REPORTE DE INVENTARIO ESTÁ INCOMPLETO: " + ex.Message, ShowMsgImage.Alert)
        End Try
    End Sub
End Class
