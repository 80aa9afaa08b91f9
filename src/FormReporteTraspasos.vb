' Builds a report of stock transfers between branches for a chosen date range and shows it in one
' of two grids, picked by radio button. Detailed mode binds DataGridTraspaso straight to a query
' over ventainterna rows flagged as transfers. General mode fills gridConcentrado row by row, in
' two passes over the branch list: outbound movements (type 1), then inbound (type 2), grouped per
' article and valued at the latest purchase price. A hidden code column on each row sets its
' colour and marks summary rows. Double-clicking an article row opens a detail panel and locks the
' rest of the form until Escape or pSalir closes it.
Imports MySql.Data.MySqlClient

Public Class FormReporteTraspasos
    ''' <summary>
    ''' Shared query helper used for grid binding, readers, combo filling and error logging; the
    ''' general report calls its Desconecta after every per-branch reader.
    ''' </summary>
    Private cnx As New ClassConexion
    Private funciones As New ClassFunciones

    ''' <summary>
    ''' Fills the detailed grid with one row per active transfer sale (traspaso=1, status=1). The
    ''' articulos column is a comma-separated list built by group_concat of "name quantity" pairs
    ''' from the detail lines of the same sale and branch.
    ''' </summary>
    Private Sub MostrarTraspaso()
        Try
            Dim f1 As String = ""
            Dim f2 As String = ""
            Dim Filtro As String = "" 'filtro con el que buscare las ventas
            ' Converts both picker texts to the date format that the MySQL string below expects.
            ' Both ends are compared through date(), so the first and last days are included.
            f1 = funciones.ConvertirFechaaMysql(Me.DateFecha.Text)
            f2 = funciones.ConvertirFechaaMysql(Me.DateFechaFin.Text)

            ' A SelectedValue above zero narrows the query to that branch; zero or less leaves it
            ' over all branches. The combo is loaded in Shown with only the branch IDSucursal.
            If Me.ComboSucursal.SelectedValue > 0 Then
                Filtro = " and vi.id_sucursal = " & Me.ComboSucursal.SelectedValue & " "
            Else
                Filtro = ""
            End If
            ' date_add with interval 0 day leaves f2 unchanged, so the upper bound is exactly the
            ' end date. The result is sorted by sending branch name, then by date.
            DataGridTraspaso.DataSource = cnx.DataTable(" select " +
                                                         "vi.fechaalta as fecha ,s.nombre as sucursal,st.nombre as recibe," +
                                                         "detalle, " +
                                                         " (select group_concat(concat(nombre, ' ' , cantidadtotal))   " +
                                                         "from ventainternadetalle vid " +
                                                         " inner join articulo a on (vid.id_articulo = a.id_articulo) where  vid.id_ventainterna = vi.id_ventainterna and vi.id_sucursal = vid.id_sucursal) as articulos " +
                                                         " from ventainterna vi " +
                                                         " inner join sucursal s on (s.id_sucursal = vi.id_sucursal) " +
                                                         " inner join sucursal st on (st.id_sucursal=vi.id_sucursalventa) " +
                                                         " where traspaso=1 and vi.status=1 and date(vi.fechaalta) between date('" & f1 & "') and date_add(date('" & f2 & "'), interval 0 day) " & Filtro &
                                                         " order by s.nombre,vi.fechaalta; ")
            ' An empty result replaces the grid with a text notice; otherwise the notice is
            ' cleared.
            If DataGridTraspaso.RowCount > 0 Then
                Me.lblTraspasos.Text = ""
            Else
                Me.lblTraspasos.Text = "No hay traspasos en ese rango de fechas."
            End If
            ' Applies alternating row colours after binding, because binding replaces the rows.
            funciones.AlternarColoresGrid(DataGridTraspaso)

        Catch ex As MySql.Data.MySqlClient.MySqlException
            ' Only MySQL errors are caught and logged here; any other exception leaves this
            ' method.
            cnx.Log(ex.Message, Me.Name, "MostrarTraspaso")
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the form first appears: hides the detail panel, defaults to general mode, loads
    ''' the branch combo and clears the detailed grid.
    ''' </summary>
    Private Sub FormReporteTraspasos_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        panelDetalles.Visible = False
        rbGeneral.Checked = True
        ' The combo only gets the branch IDSucursal, and only if that branch is active (status=1)
        ' and has venta=1; otherwise it stays empty.
        cnx.LlenarCombo("select id_sucursal,nombre from sucursal where id_sucursal = '" & IDSucursal & "' and status=1 and venta=1;", ComboSucursal, "nombre", "id_sucursal")
        DataGridTraspaso.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Checks the range, then runs the report for the selected mode and shows only the grid that
    ''' mode fills.
    ''' </summary>
    Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
        'validar fechas
        If DateFechaFin.Value.Date < DateFecha.Value.Date Then
            ' The end date is earlier than the start date, so the user is alerted, focus returns
            ' to the start picker and nothing is queried. Equal dates are accepted and give a
            ' one-day report.
            ShowMessage.ShowMsg("SELECCIONE CORRECTAMENTE LAS FECHAS POR FAVOR", ShowMsgImage.Alert)
            DateFecha.Focus()
            Exit Sub
        End If

        ' Each mode fills only its own grid, so the hidden grid keeps whatever it held from an
        ' earlier search.
        If rbGeneral.Checked = True Then
            gridConcentrado.Visible = True
            DataGridTraspaso.Visible = False
            MostrarTraspasosGral()
        ElseIf rbDetallado.Checked = True Then
            gridConcentrado.Visible = False
            DataGridTraspaso.Visible = True
            MostrarTraspaso()
        End If

    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Close()
    End Sub

    ''' <summary>
    ''' Exports the grid that matches the currently checked radio button, and only when that grid
    ''' has rows, reporting progress through ProgressBarAreas and lblPorcentaje.
    ''' </summary>
    Private Sub TSExcel_Click(sender As Object, e As EventArgs) Handles TSExcel.Click
        If rbDetallado.Checked = True Then
            If DataGridTraspaso.Rows.Count > 0 Then
                funciones.GuardarExcel(ProgressBarAreas, DataGridTraspaso, lblPorcentaje)
            End If
        ElseIf rbGeneral.Checked = True Then
            If gridConcentrado.Rows.Count > 0 Then
                funciones.GuardarExcel(ProgressBarAreas, gridConcentrado, lblPorcentaje)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the general report. Each added row has ten values: type, branch, article, quantity,
    ''' unit price, formatted amount, colour code, then branch id, article id and movement type.
    ''' Colour codes: 0 outbound article, 1 inbound article, 2 outbound branch subtotal, 3 inbound
    ''' branch subtotal, 4 grand total, -1 blank separator. Summary rows pass 0 for the three ids,
    ''' which the double-click handler uses to skip them.
    ''' </summary>
    Public Sub MostrarTraspasosGral()
        'cargar sucursales
        Dim rs As MySqlDataReader = Nothing

        Dim totalSucT As Decimal = 0
        Dim GranTotalT As Decimal = 0

        Dim precio As Decimal = 0
        Dim cantidadT As Decimal = 0
        Dim fecha1 As String = ""
        Dim fecha2 As String = ""
        Dim filtros As String = ""

        Dim sucursales As DataTable = New DataTable("sucursales")
        Try
            ' The grid is cleared so that repeated searches do not append to old rows.
            gridConcentrado.Rows.Clear()
            sucursales.Rows.Clear()

            ' With no branch selected (value 0 or less), every active selling branch is reported;
            ' otherwise only the selected branch, provided it is still active and selling.
            If ComboSucursal.SelectedValue <= 0 Then
                sucursales = cnx.DataTable("select id_sucursal,nombre from sucursal where venta=1 and status=1;")
            Else
                sucursales = cnx.DataTable("select id_sucursal,nombre from sucursal where venta=1 and status=1 and id_sucursal='" & ComboSucursal.SelectedValue & "';")
            End If

            fecha1 = funciones.ConvertirFechaaMysql(DateFecha.Text)
            fecha2 = funciones.ConvertirFechaaMysql(DateFechaFin.Text)


            If ComboSucursal.SelectedValue > 0 Then
                filtros = " and i.id_sucursal = '" & ComboSucursal.SelectedValue & "' "
            Else
                filtros = ""
            End If

            ' First pass: outbound transfers (movement type 1), one query per branch. totalSucT
            ' collects that branch's value and GranTotalT the sum over all branches.
            GranTotalT = 0
            For Each dr As DataRow In sucursales.Rows
                totalSucT = 0

                ' INICIO TRASPASOS SALIDA NORMAL AGRUPADO POR ARTICULO//
                rs = cnx.consulta("select t.tipo as traspaso, s.nombre, a.nombre," +
                                                     "if(mod(sum(imd.cantidad),1) > 0,truncate(sum(imd.cantidad),3),truncate(sum(imd.cantidad),0)) as cantidad, " +
                                                     "ifnull((select ifnull(preciounitario,0) from compraprecioarticulo where id_articulo=a.id_articulo and date(fechaalta) <= '" + fecha2 + "' and status=1 order by fechaalta desc limit 1),0) as precio," +
                                                     "i.id_sucursal,imd.id_articulo, " +
                                                     "i.id_tipomovimientoinventario " +
                                                     "from inventariomovimiento i " +
                                                     "inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento=i.id_inventariomovimiento " +
                                                     "and imd.id_inventariomovimientosucursal=i.id_sucursal) " +
                                                     "left join inventariomovimientodetalleprecio imdp on " +
                                                     "(imdp.ID_INVENTARIOMOVIMIENTODETALLE=imd.id_inventariomovimientodetalle and imdp.id_inventariomovimientodetallesucursal=imd.id_sucursal) " +
                                                     "inner join articulo a on (a.id_articulo = imd.id_Articulo) " +
                                                     "inner join sucursal s on (s.id_sucursal = i.id_sucursal) " +
                                                     "inner join tipomovimientoinventario t on (t.id_tipomovimientoinventario=i.id_tipomovimientoinventario) " +
                                                     "where i.ID_TIPOMOVIMIENTOINVENTARIO = 1 And i.status = 1 And imd.status = 1 " +
                                                     "and  date(i.fechaalta) between date('" & fecha1 & "') and date_add(date('" & fecha2 & "'), interval 0 day) " +
                                                     "and i.id_sucursal= '" & dr(0) & "' " +
                                                     "group by i.ID_TIPOMOVIMIENTOINVENTARIO,i.id_sucursal,a.id_articulo;")

                ' Branches with no matching movements add no rows and no subtotal line.
                If rs.HasRows Then
                    Do While rs.Read() = True
                        'Se ingresan los datos a la grilla
                        If rs.GetValue(3) IsNot DBNull.Value Then
                            cantidadT = rs.GetValue(3)
                        Else
                            cantidadT = 0
                        End If

                        If rs.GetValue(4) IsNot DBNull.Value Then
                            precio = rs.GetValue(4)
                        Else
                            precio = 0
                        End If

                        ' The amount column holds a formatted string with thousands separators and
                        ' two decimals: 1500 units at 2 gives "3,000.00", and 2.5 units at 40
                        ' gives "100.00". The totals are summed from the raw Decimal product, not
                        ' from this text.
                        gridConcentrado.Rows.Add(rs.GetValue(0), rs.GetValue(1), rs.GetValue(2), cantidadT, precio, Format((cantidadT * precio), "##,##0.00"), 0, rs.GetValue(5), rs.GetValue(6), rs.GetValue(7))
                        totalSucT += (cantidadT * precio)
                    Loop

                    'SUCURSAL TRASPADOS DE SALIDA
                    If gridConcentrado.Rows.Count > 0 Then
                        ' Branch subtotal row with code 2. It is reached only after at least one
                        ' article row was added, so the count check always passes here.
                        gridConcentrado.Rows.Add(Nothing, Nothing, "TOTAL " & dr(1), Nothing, Nothing, Format(totalSucT, "##,##0.00"), 2, 0, 0, 0)
                    End If
                End If

                ' Closes the reader and disconnects once per branch, before the next branch's
                ' query is issued.
                rs.Close()

                cnx.Desconecta()

                ' FIN TRASPASOS SALIDA  NORMAL AGRUPADO POR ARTICULO//

                GranTotalT += totalSucT
            Next

            'TOTAL GENERAL TRASPADOS DE SALIDA
            If gridConcentrado.Rows.Count > 0 Then
                ' A blank separator (code -1, painted white) and the outbound grand total (code 4,
                ' gold), added only when the first pass produced rows.
                gridConcentrado.Rows.Add(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, -1, 0, 0, 0)
                gridConcentrado.Rows.Add(Nothing, Nothing, "TOTAL TRASPADOS DE SALIDA: $ ", Nothing, Nothing, Format(GranTotalT, "##,##0.00"), 4, 0, 0, 0)
            End If


            'SEGUNDA PARTE DEL REPORTE CONCENTRADO
            If gridConcentrado.Rows.Count > 0 Then
                ' Separates the inbound section from the outbound one, again only when there is
                ' already content.
                gridConcentrado.Rows.Add(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, -1, 0, 0, 0)
            End If

            ' Second pass: inbound transfers (movement type 2). The grand total is reset so that
            ' each section reports its own sum.
            GranTotalT = 0
            For Each dr As DataRow In sucursales.Rows
                totalSucT = 0

                ' INICIO TRASPASOS ENTRADA NORMAL AGRUPADO POR ARTICULO//
                rs = cnx.consulta("select t.tipo as traspaso, s.nombre, a.nombre," +
                                                     "if(mod(sum(imd.cantidad),1) > 0,truncate(sum(imd.cantidad),3),truncate(sum(imd.cantidad),0)) as cantidad, " +
                                                     "ifnull((select ifnull(preciounitario,0) from compraprecioarticulo where id_articulo=a.id_articulo and date(fechaalta) <= '" + fecha2 + "' and status=1 order by fechaalta desc limit 1),0) as precio," +
                                                     "i.id_sucursal,imd.id_articulo, " +
                                                     "i.id_tipomovimientoinventario " +
                                                     "from inventariomovimiento i " +
                                                     "inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento=i.id_inventariomovimiento and imd.id_inventariomovimientosucursal=i.id_sucursal) " +
                                                     "left join inventariomovimientodetalleprecio imdp on " +
                                                     "(imdp.ID_INVENTARIOMOVIMIENTODETALLE=imd.id_inventariomovimientodetalle and imdp.id_inventariomovimientodetallesucursal=imd.id_sucursal) " +
                                                     "inner join articulo a on (a.id_articulo = imd.id_Articulo) " +
                                                     "inner join sucursal s on (s.id_sucursal = i.id_sucursal) " +
                                                     "inner join tipomovimientoinventario t on (t.id_tipomovimientoinventario=i.id_tipomovimientoinventario) " +
                                                     "where i.ID_TIPOMOVIMIENTOINVENTARIO = 2 And i.status = 1 And imd.status = 1 " +
                                                     "and  date(i.fechaalta) between date('" & fecha1 & "') and date_add(date('" & fecha2 & "'), interval 0 day) " +
                                                     "and i.id_sucursal='" & dr(0) & "' " +
                                                     "group by i.ID_TIPOMOVIMIENTOINVENTARIO,i.id_sucursal,a.id_articulo;")

                If rs.HasRows Then
                    Do While rs.Read() = True
                        'Se ingresan los datos a la grilla
                        If rs.GetValue(3) IsNot DBNull.Value Then
                            cantidadT = rs.GetValue(3)
                        Else
                            cantidadT = 0
                        End If

                        If rs.GetValue(4) IsNot DBNull.Value Then
                            precio = rs.GetValue(4)
                        Else
                            precio = 0
                        End If

                        ' Inbound article rows carry colour code 1.
                        gridConcentrado.Rows.Add(rs.GetValue(0), rs.GetValue(1), rs.GetValue(2), cantidadT, precio, Format((cantidadT * precio), "##,##0.00"), 1, rs.GetValue(5), rs.GetValue(6), rs.GetValue(7))
                        totalSucT += (cantidadT * precio)
                    Loop

                    'SUCURSAL TRASPADOS DE ENTRADA
                    If gridConcentrado.Rows.Count > 0 Then
                        ' Inbound branch subtotal with code 3.
                        gridConcentrado.Rows.Add(Nothing, Nothing, "TOTAL " & dr(1), Nothing, Nothing, Format(totalSucT, "##,##0.00"), 3, 0, 0, 0)
                    End If
                End If

                ' Same per-branch close and disconnect as in the first pass.
                rs.Close()

                cnx.Desconecta()

                ' FIN TRASPASOS ENTRADA  NORMAL AGRUPADO POR ARTICULO//

                GranTotalT += totalSucT
            Next

            'TOTAL GENERAL TRASPADOS DE ENTRADA
            If gridConcentrado.Rows.Count > 0 Then
                ' This check uses the whole grid, so if only outbound rows exist, an inbound grand
                ' total of 0.00 is still appended.
                gridConcentrado.Rows.Add(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, -1, 0, 0, 0)
                gridConcentrado.Rows.Add(Nothing, Nothing, "TOTAL TRASPADOS DE ENTRADA: $ ", Nothing, Nothing, Format(GranTotalT, "##,##0.00"), 4, 0, 0, 0)

            End If


            ' The notice shows only when neither pass added anything.
            If gridConcentrado.RowCount > 0 Then
                Me.lblTraspasos.Text = ""
            Else
                Me.lblTraspasos.Text = "No hay traspasos en ese rango de fechas."
            End If

            ' Colouring runs once, after every row, including separators and totals, has been
            ' added.
            pintarGrid()

        Catch ex As Exception
            ' Any exception is logged; rows added before the failure stay in the grid and are not
            ' coloured.
            cnx.Log(ex.Message, Me.Name, "MostrarTraspasosGral()")
        End Try
    End Sub


    ''' <summary>
    ''' Colours each general-report row from its colores code: light blue/light green for
    ''' outbound/inbound article lines, dark blue/forest green with white text for branch subtotals,
    ''' gold for grand totals, and white for -1 or any other value.
    ''' </summary>
    Private Sub pintarGrid()
        Try
            If gridConcentrado.Rows.Count > 0 Then

                For Each row As DataGridViewRow In gridConcentrado.Rows

                    ' The cell value is an Object compared with integers under late binding, so
                    ' the codes written by MostrarTraspasosGral must stay numeric.
                    Dim identificador As Object = row.Cells("colores").Value
                    If identificador = 0 Then ' TRASPASO SALIDA SUCURSAL
                        row.DefaultCellStyle.BackColor = Color.LightBlue
                        row.DefaultCellStyle.ForeColor = Color.Black
                    ElseIf identificador = 1 Then ' TRASPASO ENTRADA SUCURSAL
                        row.DefaultCellStyle.BackColor = Color.LightGreen
                        row.DefaultCellStyle.ForeColor = Color.Black
                    ElseIf identificador = 2 Then ' INFORMACION GENERAL TRASPASO SALIDA
                        row.DefaultCellStyle.BackColor = Color.DarkBlue
                        row.DefaultCellStyle.ForeColor = Color.White
                    ElseIf identificador = 3 Then ' INFORMACION GENERAL TRASPASO ENTRADA
                        row.DefaultCellStyle.BackColor = Color.ForestGreen
                        row.DefaultCellStyle.ForeColor = Color.White
                    ElseIf identificador = 4 Then ' TOTALES GENERALES DE TRASPASOS
                        row.DefaultCellStyle.BackColor = Color.Gold
                        row.DefaultCellStyle.ForeColor = Color.Black
                    Else
                        row.DefaultCellStyle.BackColor = Color.White
                        row.DefaultCellStyle.ForeColor = Color.Black
                    End If

                Next
            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "MostrarTraspasosGral()")
        End Try
    End Sub


    ''' <summary>
    ''' Opens the detail panel for an article row of the general report, listing each individual
    ''' movement line behind that grouped row.
    ''' </summary>
    Private Sub gridConcentrado_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridConcentrado.CellDoubleClick
        Try
            'validaciones traspaso salida de sucursal
            If e.RowIndex = -1 Then Exit Sub


            If gridConcentrado.Rows.Count > 0 Then
                ' Subtotal, total and separator rows were added with branch id 0, so
                ' double-clicking them does nothing.
                If gridConcentrado.Item("ID_SUCURSAL", e.RowIndex).Value <> 0 Then
                    If gridConcentrado.Item("ID_TIPOMOVIMIENTOINVENTARIO", e.RowIndex).Value = 1 Then
                        lbDetalles.Text = "Detalles de Traspasos de Salida."
                        ' Outbound detail: the destination branch is found by joining the
                        ' movement's id_tabla to ventainterna and reading its id_sucursalventa.
                        ' The date range comes from the pickers' Value and is inclusive on both
                        ' ends.
                        gridDetalles.DataSource = cnx.DataTable("select imd.cantidad as traspaso," +
                                                                "s.nombre as salida," +
                                                                "s2.nombre as entrada," +
                                                                "a.nombre as producto, " +
                                                                "i.fechaalta as fechatraspaso " +
                                                                "from inventariomovimiento i " +
                                                                "inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento=i.id_inventariomovimiento and imd.id_inventariomovimientosucursal=i.id_sucursal) " +
                                                                "inner join articulo a on (a.id_articulo=imd.id_articulo) " +
                                                                "inner join ventainterna v on (v.id_ventainterna=i.id_tabla and v.id_sucursal=i.id_sucursal) " +
                                                                "inner join sucursal s on (s.id_sucursal=i.id_sucursal) " +
                                                                "inner join sucursal s2 on (s2.id_sucursal =v.id_sucursalventa) " +
                                                                "inner join tipomovimientoinventario t on (t.id_tipomovimientoinventario=i.id_Tipomovimientoinventario) " +
                                                                "where i.id_tipomovimientoinventario=1 " +
                                                                "and date(i.fechaalta) between '" + funciones.ConvertirFechaaMysql((DateFecha.Value)) + "' " +
                                                                "and '" + funciones.ConvertirFechaaMysql((DateFechaFin.Value)) + "' " +
                                                                "and imd.id_articulo='" & gridConcentrado.Item("ID_ARTICULO", e.RowIndex).Value & "' " +
                                                                "and i.id_sucursal='" & gridConcentrado.Item("ID_SUCURSAL", e.RowIndex).Value & "' " +
                                                                "and i.status=1 and imd.status=1;")
                    ElseIf gridConcentrado.Item("ID_TIPOMOVIMIENTOINVENTARIO", e.RowIndex).Value = 2 Then
                        lbDetalles.Text = "Detalles de Traspasos de Entrada."
                        ' Inbound detail: the sending branch comes from
                        ' comprainterna.id_ventainternasucursal, joined through the movement's
                        ' id_tabla, so salida and entrada swap roles compared with the outbound
                        ' query.
                        gridDetalles.DataSource = cnx.DataTable("select imd.cantidad as traspaso," +
                                                                "s2.nombre as salida," +
                                                                "s.nombre as entrada," +
                                                                "a.nombre as producto, " +
                                                                "i.fechaalta as fechatraspaso " +
                                                                "from inventariomovimiento i " +
                                                                "inner join inventariomovimientodetalle imd on (imd.id_inventariomovimiento=i.id_inventariomovimiento and imd.id_inventariomovimientosucursal=i.id_sucursal) " +
                                                                "inner join articulo a on (a.id_articulo=imd.id_articulo) " +
                                                                "inner join comprainterna c on (c.id_comprainterna=i.id_tabla and c.id_sucursal=i.id_sucursal) " +
                                                                "inner join sucursal s on (s.id_sucursal=i.id_sucursal) " +
                                                                "inner join sucursal s2 on (s2.id_sucursal =c.id_ventainternasucursal) " +
                                                                "inner join tipomovimientoinventario t on (t.id_tipomovimientoinventario=i.id_Tipomovimientoinventario) " +
                                                                "where i.id_tipomovimientoinventario=2 " +
                                                                "and date(i.fechaalta) between '" + funciones.ConvertirFechaaMysql((DateFecha.Value)) + "' " +
                                                                "and '" + funciones.ConvertirFechaaMysql((DateFechaFin.Value)) + "' " +
                                                                "and imd.id_articulo='" & gridConcentrado.Item("ID_ARTICULO", e.RowIndex).Value & "' " +
                                                                "and i.id_sucursal='" & gridConcentrado.Item("ID_SUCURSAL", e.RowIndex).Value & "' " +
                                                                "and i.status=1 and imd.status=1;")
                    End If
                    ' Disables the menu, criteria and both grids while enabling the panel, so only
                    ' the panel can be used until it is closed.
                    desblokearElementos(False)
                    funciones.AlternarColoresGrid(gridDetalles)

                    ' The panel is centred before it is shown, so it appears already in place.
                    funciones.Centrar(panelDetalles)

                    panelDetalles.Visible = True
                End If

            End If

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "gridConcentrado_CellDoubleClick")
        End Try
    End Sub

    ''' <summary>
    ''' Escape first closes an open detail panel and unlocks the form; only when no panel is open
    ''' does it trigger the exit button, which closes the form.
    ''' </summary>
    Private Sub FormReporteTraspasos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                If panelDetalles.Visible = True Then
                    panelDetalles.Visible = False
                    desblokearElementos(True)
                    ' Leaving the Select here stops the same key press from also closing the form.
                    Exit Select
                End If
                TSSalir.PerformClick()
        End Select
    End Sub

    ''' <summary>
    ''' True restores the main controls and disables the detail panel; False does the reverse.
    ''' Returns False if setting any Enabled property throws, though the callers here ignore the
    ''' result.
    ''' </summary>
    Function desblokearElementos(blokear As Boolean) As Boolean
        Try
            panelDetalles.Enabled = Not blokear
            TSMenu.Enabled = blokear
            groupCriterios.Enabled = blokear
            DataGridTraspaso.Enabled = blokear
            gridConcentrado.Enabled = blokear
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Panel close button: unlocks the main controls before hiding the panel, in the same way as
    ''' the Escape path.
    ''' </summary>
    Private Sub pSalir_Click(sender As Object, e As EventArgs) Handles pSalir.Click
        desblokearElementos(True)
        panelDetalles.Visible = False
    End Sub
End Class
