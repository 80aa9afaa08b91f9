' Builds a per-branch cost-of-sales report for a chosen date range and shows it in a grid that can
' be exported to Excel. LlenarGrid runs from the search button and reads the branch selected by
' IDSucursal. For each matching row it runs separate scalar queries for opening inventory,
' internal sales plus branch-supplier purchases, transfers in, transfers out and closing
' inventory, all valued through the price subquery built by PreciosHasta. It combines these into a
' consumed cost and divides that by the period's sales to give a cost percentage. The grid must
' hold rows before the Excel export does anything.
Imports DevComponents.DotNetBar


Public Class FormDeterminacionCostoporSucursal
#Region "Variables"
    ''' <summary>
    ''' Shared helper used for every query, for logging errors and for disconnecting after a
    ''' failure.
    ''' </summary>
    Dim cnx As New ClassConexion
    ''' <summary>
    ''' Supplies the MySQL date conversion used for every date literal, and the Excel export.
    ''' </summary>
    Dim funciones As New ClassFunciones
    Dim TipoMovimientoDataTable As New DataTable
#End Region
#Region "Procedimientos"
    ''' <summary>
    ''' Rebuilds the grid from scratch on each call. The dates from DateInicio and DateFin are
    ''' turned into MySQL literals once and reused in every query. The range is inclusive at both
    ''' ends because each query uses between on date(fechaalta).
    ''' </summary>
    Private Sub LlenarGrid()
        Dim sucursal As New DataTable("sucursales")
        Dim fechafin As String
        Dim fechainicio As String
        Dim inventarioinicialquery As String = ""
        Dim return_string As String = ""
        ' Per-branch amounts, all Decimal so currency sums and the final ratio avoid
        ' floating-point rounding.
        Dim inventarioinicial, traspasosalidatotal, traspasoentradatotal, traspasoventas, baseinventariofinal, costoinventariofinal, ventastotales, costo As Decimal
        Dim nombre_sucursal_venta As String
        Try
            fechainicio = funciones.ConvertirFechaaMysql(DateInicio.Value)
            fechafin = funciones.ConvertirFechaaMysql(DateFin.Value)

            ' Cleared before querying, so a search that fails leaves the grid empty or holding
            ' only the branches processed before the error.
            Me.DataGridCosto.Rows.Clear()
            ' Only an active branch flagged for sales is read; if none matches, the loop does not
            ' run and the grid stays empty.
            sucursal = cnx.DataTable("select id_sucursal,nombre from sucursal where " & _
                                           "id_sucursal = '" & IDSucursal & "' and " & _
                                           "venta=1 and status=1;")
            For Each fila As DataRow In sucursal.Rows

                ' Opening inventory is the active physical count dated the day before the start
                ' date. It is valued at the latest purchase prices on or before that day, only
                ' article type 1 is counted, and a missing price counts as zero.
                If cnx.devolverRegistro(Me.Name, "select id_inventariofisico from inventariofisico where status=1 and id_sucursal='" & fila.Item(0) & "' and date(fechaalta)=date(date_add('" & fechainicio & "', interval -1 day)) limit 1;") Then
                    inventarioinicialquery = "select sum(ifnull(i.fisico,0) * ifnull(c.preciounitario,0)) as total from inventariofisico i inner join articulo a on " & _
                                    "a.id_articulo=i.id_articulo " & _
                                    "left join " & PreciosHasta("date(date_add('" & fechainicio & "', interval -1 day))") & " " & _
                                    "as c on c.id_articulo=a.id_articulo " & _
                                    "where i.id_sucursal='" & fila.Item(0) & "' " & _
                                    "and date(i.fechaalta)=date(date_add('" & fechainicio & "', " & _
                                    "interval -1 day)) and i.status=1 and a.id_tipoarticulo=1;"
                Else
                    Dim ultimoinventario As String = ""
                    ' Falls back to a count dated exactly two days before the start.
                    ' max(fechaalta) picks the latest entry on that day, and its date is converted
                    ' back to a MySQL literal for the match below. Prices are still taken as of
                    ' the day before the start.
                    ultimoinventario = cnx.DevolverCAMPO(Me.Name, "select max(fechaalta) from inventariofisico where " & _
                                                         "id_sucursal='" & fila.Item(0) & "' and " & _
                                                         "status=1 and " & _
                                                         "date(fechaalta) = date(date_add('" & fechainicio & "', interval -2 day)) limit 1;")
                    If Trim(ultimoinventario).Length > 0 Then
                        inventarioinicialquery = "select  sum(ifnull(i.fisico,0) * ifnull(c.preciounitario,0)) as total from inventariofisico i inner join articulo a on " & _
                        "a.id_articulo=i.id_articulo " & _
                        "left join " & PreciosHasta("date(date_add('" & fechainicio & "', interval -1 day))") & " " & _
                        "as c on c.id_articulo=a.id_articulo " & _
                        "where i.id_sucursal='" & fila.Item(0) & "' " & _
                        "and date(i.fechaalta)='" & funciones.ConvertirFechaaMysql(ultimoinventario) & "' " & _
                        "and i.status=1 and a.id_tipoarticulo=1;"
                    Else
                        ' With no count on either day, the opening inventory is a constant zero
                        ' rather than an error.
                        inventarioinicialquery = "select 0 as inventarioinicial;"
                    End If

                End If


                ' Reset for every branch, so a query that returns nothing yields zero instead of
                ' the previous branch's value.
                inventarioinicial = 0
                traspasoventas = 0
                traspasoentradatotal = 0
                traspasosalidatotal = 0
                baseinventariofinal = 0
                costoinventariofinal = 0
                ventastotales = 0
                costo = 0
                nombre_sucursal_venta = fila.Item(1)
                return_string = cnx.DevolverCAMPO(Me.Name, inventarioinicialquery)
                ' Each scalar result is converted only when non-blank; a blank result leaves the
                ' zero set above.
                If Trim(return_string).Length > 0 Then inventarioinicial = CDec(return_string)
                ' Adds two parts, each wrapped in ifnull so either can be missing. The first is
                ' internal sales made by this branch that are not transfers, valued at purchase
                ' prices as of the end date. The second is purchases in the range from suppliers
                ' flagged as both branch suppliers and supplies, valued at their own recorded unit
                ' price.
                return_string = cnx.DevolverCAMPO(Me.Name, "select ifnull(sum(vd.cantidadtotal* ifnull(c.preciounitario,0)),0) + " & _
                                    "ifnull((select sum(cd.cantidadtotal*cd.preciounitario) as cantidad from compra c  " & _
                                    "inner join compradetalle cd on cd.id_compra=c.id_compra and " & _
                                    "cd.id_comprasucursal=c.id_sucursal inner join proveedor p on p.id_proveedor=c.id_proveedor " & _
                                    "where c.status = 1 And cd.status = 1 and p.status=1 and " & _
                                    "p.proveedorsucursal=1 and p.insumo=1 and" & _
                                   " date(c.fechaalta) between '" & fechainicio & "' and '" & fechafin & "' and c.id_sucursal='" & fila.Item(0) & "'),0) " & _
                                    "from ventainterna v  " & _
                                    "inner join ventainternadetalle vd on vd.id_ventainterna = v.id_ventainterna " & _
                                    "and vd.id_ventainternasucursal=v.id_sucursal " & _
                                    "inner join articulo a on a.id_articulo=vd.id_articulo " & _
                                    "left join " & PreciosHasta("'" & fechafin & "'") & " as c on c.id_articulo=a.id_articulo " & _
                                    "where date(v.fechaalta) between '" & fechainicio & "' and '" & fechafin & "'  " & _
                                    "and v.id_sucursalventa='" & fila.Item(0) & "' and a.ID_TIPOARTICULO=1 and v.status=1 and vd.status=1 AND v.traspaso = 0;")
                If Trim(return_string).Length > 0 Then traspasoventas = CDec(return_string)
                ' Transfers into the branch are inventory movements of the active transfer type
                ' with operation 1. They are restricted to the article type flagged for costing
                ' and valued at prices as of the end date.
                return_string = cnx.DevolverCAMPO(Me.Name, "select sum(imd.CANTIDAD* ifnull(c.preciounitario,0)) as entrada from inventariomovimiento im inner join " & _
                                                          "inventariomovimientodetalle imd on " & _
                                                          "(imd.ID_INVENTARIOMOVIMIENTO = im.ID_INVENTARIOMOVIMIENTO and " & _
                                                          "imd.ID_INVENTARIOMOVIMIENTOsucursal=im.id_sucursal) inner join " & _
                                                          "articulo a on (a.id_articulo=imd.id_articulo) " & _
                                                          "left join " & PreciosHasta("'" & fechafin & "'") & " as c on c.id_articulo=a.id_articulo " & _
                                                          "where im.id_sucursal='" & fila.Item(0) & "' and " & _
                                                          "date(im.fechaalta) between '" & fechainicio & "' and '" & fechafin & "' " & _
                                                          "and im.status=1 and imd.status=1  and " & _
                                                          "im.ID_TIPOMOVIMIENTOINVENTARIO=(select ID_TIPOMOVIMIENTOINVENTARIO from " & _
                                                          "tipomovimientoinventario where traspaso=1 and TIPOOPERACION=1 and status=1 limit 1) " & _
                                                          "and a.ID_TIPOARTICULO=(select id_tipoarticulo from tipoarticulo where costo=1 and status=1 limit 1);")
                If Trim(return_string).Length > 0 Then traspasoentradatotal = CDec(return_string)
                ' Same valuation as the transfers in, but for the transfer type with operation 2;
                ' the result is subtracted below.
                return_string = cnx.DevolverCAMPO(Me.Name, "select sum(imd.CANTIDAD* ifnull(c.preciounitario,0)) as salida from inventariomovimiento im inner join " & _
                                                           "inventariomovimientodetalle imd on " & _
                                                           "(imd.ID_INVENTARIOMOVIMIENTO = im.ID_INVENTARIOMOVIMIENTO and " & _
                                                           "imd.ID_INVENTARIOMOVIMIENTOsucursal=im.id_sucursal) inner join " & _
                                                           "articulo a on (a.id_articulo=imd.id_articulo) " & _
                                                           "left join " & PreciosHasta("'" & fechafin & "'") & " as c on c.id_articulo=a.id_articulo " & _
                                                           "where im.id_sucursal='" & fila.Item(0) & "' and " & _
                                                           "date(im.fechaalta) between '" & fechainicio & "' and '" & fechafin & "' " & _
                                                           "and im.status=1 and imd.status=1  and " & _
                                                           "im.ID_TIPOMOVIMIENTOINVENTARIO=(select ID_TIPOMOVIMIENTOINVENTARIO from " & _
                                                           "tipomovimientoinventario where traspaso=1 and TIPOOPERACION=2 and status=1 limit 1) " & _
                                                           "and a.ID_TIPOARTICULO=(select id_tipoarticulo from tipoarticulo where costo=1 and status=1 limit 1);")
                If Trim(return_string).Length > 0 Then traspasosalidatotal = CDec(return_string)
                ' Closing inventory is the active physical count dated exactly on the end date.
                ' Unlike the opening inventory, there is no fallback to an earlier day.
                return_string = cnx.DevolverCAMPO(Me.Name, "select sum(i.fisico * ifnull(c.preciounitario,0)) as costo from inventariofisico i " & _
                                                           "inner join articulo a on " & _
                                                           "a.id_articulo=i.id_articulo " & _
                                                           "left join " & PreciosHasta("'" & fechafin & "'") & " as c on c.id_articulo=a.id_articulo " & _
                                                           "where i.id_sucursal='" & fila.Item(0) & "' " & _
                                                           "and date(i.fechaalta)='" & fechafin & "' and i.status=1 and a.id_tipoarticulo=1;")
                If Trim(return_string).Length > 0 Then baseinventariofinal = CDec(return_string)


                ' Consumed cost is opening plus incoming minus outgoing and closing. For example,
                ' 1,000 opening, 500 sales, 200 in, 100 out and 600 closing give 1,000 + 500 + 200
                ' - 100 - 600 = 1,000. When outgoing and closing are both zero, the cost stays at
                ' zero.
                If (traspasosalidatotal + baseinventariofinal) > 0 Then
                    costoinventariofinal = (inventarioinicial + traspasoventas + traspasoentradatotal) - (traspasosalidatotal + baseinventariofinal)
                End If

                ' With the checkbox ticked, the payment totals are divided by 1.10, so 1,100 of
                ' payments reports 1,000 in sales. Both branches exclude the sale type flagged as
                ' courtesy.
                If ChkIva.Checked Then
                    return_string = cnx.DevolverCAMPO(Me.Name, "select ifnull(sum(importereal),0)/1.10 as ventas from venta v " & _
                                                         "inner join ventadetallepago vd on vd.id_venta=v.id_venta and " & _
                                                         "vd.id_ventasucursal=v.id_sucursal where v.id_sucursal='" & fila.Item(0) & "' and date(v.fechaalta) " & _
                                                         "between '" & fechainicio & "' and '" & fechafin & "' " & _
                                                         "and v.status=1 and vd.status=1 and v.id_tipoventa <> (select id_tipoventa from tipoventa where status=1 and cortesia=1 limit 0,1);")
                Else
                    return_string = cnx.DevolverCAMPO(Me.Name, "select ifnull(sum(importereal),0) as ventas from venta v " & _
                                                         "inner join ventadetallepago vd on vd.id_venta=v.id_venta and " & _
                                                         "vd.id_ventasucursal=v.id_sucursal where v.id_sucursal='" & fila.Item(0) & "' and date(v.fechaalta) " & _
                                                         "between '" & fechainicio & "' and '" & fechafin & "' " & _
                                                         "and v.status=1 and vd.status=1 and v.id_tipoventa <> (select id_tipoventa from tipoventa where status=1 and cortesia=1 limit 0,1);")
                End If

                If Trim(return_string).Length > 0 Then ventastotales = CDec(return_string)
                ' The ratio is computed only when sales are positive, which avoids division by
                ' zero. With 1,000 cost and 4,000 sales it is 0.25, which the percent format shows
                ' as 25.00%.
                If ventastotales > 0 Then costo = costoinventariofinal / ventastotales

                ' Values are passed in the grid's column order: branch name, the five inventory
                ' amounts, consumed cost, sales and the percentage. The amounts become formatted
                ' text, so the grid and its Excel export hold strings rather than numbers.
                DataGridCosto.Rows.Add(nombre_sucursal_venta, Format(inventarioinicial, "$#,#0.00"), Format(traspasoventas, "$#,#0.00"), Format(traspasoentradatotal, "$#,#0.00"), Format(traspasosalidatotal, "$#,#0.00"), Format(baseinventariofinal, "$#,#0.00"), Format(costoinventariofinal, "$#,#0.00"), Format(ventastotales, "$#,#0.00"), Format(costo, "#0.00%"))
            Next


            'La siguientes lineas son para cambiar el formato a las filas del grid (blanco y azul)
            With Me.DataGridCosto
                'si hay filas
                If .Rows.Count > 0 Then
                    'color cuando la fila es par
                    .RowsDefaultCellStyle.BackColor = Color.LightBlue
                    'color cuando la fila es impar
                    .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
                End If
            End With

        Catch ex As Exception
            ' An error from any query ends the whole search. The connection is closed and the
            ' message is logged with the form and method name; nothing is shown to the user.
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "LlenarGrid")
        End Try
    End Sub

#End Region
#Region "Botones"

    Private Sub TSSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        LlenarGrid()
    End Sub

    Private Sub TSExcel_Click(sender As Object, e As EventArgs) Handles TSExcel.Click
        ' Export runs only when the grid has rows, reporting progress through the progress bar and
        ' percentage label.
        If DataGridCosto.Rows.Count > 0 Then funciones.GuardarExcel(ProgressBarAreas, Me.DataGridCosto, lblPorcentaje)
    End Sub

    Private Sub ToolStrip_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip.ItemClicked

    End Sub
#End Region

    ''' <summary>
    ''' Escape closes the form, the same as the exit button.
    ''' </summary>
    Private Sub FormDeterminacionCostoporSucursal_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    ''' <summary>The latest active purchase price of each article dated on or before fechaLimite
    ''' (an SQL date expression), as a table to join on id_articulo.</summary>
    Private Function PreciosHasta(fechaLimite As String) As String
        ' Groups the active price rows dated up to the limit by article, and for each one picks
        ' the unit price of the most recent row through a correlated subquery. The limit is
        ' spliced in as raw SQL, so callers pass either a quoted date literal or a date
        ' expression. Articles with no price on or before the limit have no row here, so the left
        ' joins above give null, which the queries treat as zero.
        Return "(SELECT ids.id_articulo, (SELECT p.preciounitario FROM compraprecioarticulo p " & _
            "where p.status=1 and p.id_articulo=ids.id_articulo " & _
            "and date(p.fechaalta) <= " & fechaLimite & " " & _
            "order by p.fechaalta desc limit 1) as preciounitario FROM compraprecioarticulo ids where ids.status=1 " & _
            "and date(ids.fechaalta) <= " & fechaLimite & " " & _
            "group by ids.id_articulo)"
    End Function

End Class
