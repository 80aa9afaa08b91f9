' Builds a sales report of units sold per article for one branch (IDSucursal) and a date range,
' and shows it in DataGridAnalisisVenta. LlenarGrid first looks in CAJA for open cash records in
' the range and, if any exist, lists their dates instead of building the report. Otherwise it runs
' three SELECT texts in turn: plain articles, then non-linked promotions, then linked promotions.
' Each text is built by its own function from the same date pickers, measure-type filter and
' sale-type filter. Rows with a positive quantity are appended, then summed into a final TOTALES
' row. Changing any filter or date empties the grid, so the rows shown and exported always match
' the current filters.
Imports MySql.Data.MySqlClient

Public Class FormReporteVentaPaquetes

    ''' <summary>
    ''' Every cnx.consulta here hands back an open MySqlDataReader; LlenarGrid closes it and calls
    ''' Desconecta before starting the next query.
    ''' </summary>
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    Dim dVentaTotalSuma As Decimal
    ''' <summary>
    ''' Running sum of the grid's CANTIDAD column, rebuilt from zero on each LlenarGrid so repeated
    ''' searches never accumulate.
    ''' </summary>
    Dim dTotal As Decimal

    Private Sub TSSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub FormReporteVentaPaquetes_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        With DataGridAnalisisVenta
            .RowsDefaultCellStyle.BackColor = Color.LightBlue
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        End With
        dTotal = 0
        ' Both combos use the table id as value and the tipo text as display; these ids are what
        ' the filter fragments put into the SQL.
        cnx.LlenarCombo("select ID_TIPOMEDIDAARTICULO,tipo from tipomedidaarticulo where status=1;", cmbMedidas, "tipo", "id_tipomedidaarticulo")
        cnx.LlenarCombo("SELECT id_tipoventa,tipo FROM tipoventa where status=1 order by tipo asc;", cmbTipoVenta, "tipo", "id_tipoventa")
        cmbMedidas.SelectedValue = 0
        cmbTipoVenta.SelectedValue = 0
        ' Starting with both "all" boxes checked means the first search applies neither the
        ' measure-type nor the sale-type filter.
        checkTodos.Checked = True
        CheckTVentas.Checked = True
    End Sub

    ''' <summary>
    ''' Returns one row per active article with PRECIOVENTA&gt;0 and a CANTIDAD column. CANTIDAD
    ''' takes all units sold of that article in the range. From that it subtracts the units sold
    ''' under a promotion and the units of other articles that name it as ID_ARTICULOPROMO. It then
    ''' adds back those other-article units whose promotion has LIGADOARTICULO=1. Example: 10 sold,
    ''' 3 under a promotion, 2 other-article lines pointing to it, 2 of those linked: 10-3-2+2 = 7.
    ''' </summary>
    Private Function MostrarConcentrado(Optional ByVal PorDinero As Boolean = False) As String

        Dim sSQL As String = ""
        Dim auxcamapos = ""
        Dim camposDLL = ""
        Dim camposDLL3 = ""
        Dim auxWhere = ""
        Dim dVentas = ""
        Dim auxtipoventa = ""

        Dim decimalesporpiezas = "TRUNCATE"
        Dim porpiezas As Integer = 0

        ' Both ends are converted to MySQL date text and reused in every subquery; the range is
        ' DATE(start) up to DATE_ADD(DATE(end), 1 day), so sales at any time on the end day are
        ' included.
        Dim auxfechaminimacorte As String = funciones.ConvertirFechaaMysql(DateTimeFecha.Text)
        Dim auxfechamaximacorte As String = funciones.ConvertirFechaaMysql(DateTimeFechafin.Text)

        If PorDinero Then
            dVentas = "TRUNCATE(sum(vd.CANTIDAD*vd.COSTO),2)"
            camposDLL = "TRUNCATE(sum(vd2.CANTIDAD*vd2.COSTO),2)"
            camposDLL3 = " TRUNCATE(sum(vd2.CANTIDAD*(select COSTO FROM ventadetalle vd3 where vd3.ID_SUCURSAL = vd2.id_sucursal and vd3.ID_VENTA = vd.ID_VENTA and vd3.ID_ARTICULO = vd2.ID_ARTICULOPROMO)),2) "

            porpiezas = 2
            decimalesporpiezas = "FORMAT"
        Else
            dVentas = "TRUNCATE(sum(vd.CANTIDAD),0)"
            camposDLL = "TRUNCATE(sum(vd2.CANTIDAD),0)"
            camposDLL3 = "TRUNCATE(sum(vd2.CANTIDAD),0)"


        End If

        If checkTodos.Checked Then
            auxWhere = ""
        Else
            ' Unchecking checkTodos restricts the outer article list to the combo's measure type;
            ' the value is inserted as a quoted literal.
            auxWhere = " and a.id_tipomedidaarticulo='" & cmbMedidas.SelectedValue & "' "
        End If

        If CheckTVentas.Checked Then
            auxtipoventa = ""
        Else
            ' The fragment refers to alias v, and every subquery below joins venta as v, so the
            ' same text can be appended to each of them.
            auxtipoventa = " and v.id_tipoventa='" & cmbTipoVenta.SelectedValue & "' "
        End If

        ' Each promotion term is wrapped in ifnull(...,0), so an article with no promotion sales
        ' keeps its plain count. If the article has no sales at all, the outer sum is NULL, and
        ' LlenarGrid turns that into 0 and drops the row.
        auxcamapos = auxcamapos & ", (select TRUNCATE(sum(vd.CANTIDAD),0)  -     " &
                     "ifnull((select TRUNCATE(sum(vd2.CANTIDAD),0)  from ventadetalle vd2 inner join venta v on (vd2.id_venta=v.id_venta and vd2.id_ventasucursal=v.id_sucursal)  where vd2.status=1 and vd2.ID_ARTICULO=vd.ID_ARTICULO  AND vd2.FECHAALTA between DATE('" & auxfechaminimacorte & "') and DATE_ADD(DATE('" & auxfechamaximacorte & "'), INTERVAL 1 DAY)  and vd2.id_sucursal='" & IDSucursal & "' AND ID_PROMOCION IS NOT NULL " & auxtipoventa & "),0) -    " &
                     "ifnull((select TRUNCATE(sum(vd2.CANTIDAD),0)  from ventadetalle vd2 inner join venta v on (vd2.id_venta=v.id_venta and vd2.id_ventasucursal=v.id_sucursal)  where vd2.status=1 and vd2.ID_ARTICULOPROMO=vd.ID_ARTICULO AND vd2.ID_ARTICULOPROMO <> vd2.ID_ARTICULO  AND vd2.FECHAALTA between DATE('" & auxfechaminimacorte & "') and DATE_ADD(DATE('" & auxfechamaximacorte & "'), INTERVAL 1 DAY)  and vd2.id_sucursal='" & IDSucursal & "' AND ID_PROMOCION IS NOT NULL " & auxtipoventa & "),0) +   " &
                      "ifnull((select TRUNCATE(sum(vd2.CANTIDAD),0)  from ventadetalle vd2 inner join venta v on (vd2.id_venta=v.id_venta and vd2.id_ventasucursal=v.id_sucursal)  inner join promocion p on (p.id_promocion=vd2.ID_PROMOCION)  where vd2.status=1 and vd2.ID_ARTICULOPROMO=vd.ID_ARTICULO  AND vd2.ID_ARTICULOPROMO <> vd2.ID_ARTICULO  AND vd2.FECHAALTA between DATE('" & auxfechaminimacorte & "') and DATE_ADD(DATE('" & auxfechamaximacorte & "'), INTERVAL 1 DAY)  and vd2.id_sucursal='" & IDSucursal & "' AND vd2.ID_PROMOCION IS NOT NULL and LIGADOARTICULO=1 " & auxtipoventa & "),0)  " &
                      "from ventadetalle vd inner join venta v on (vd.id_venta=v.id_venta and vd.id_ventasucursal=v.id_sucursal)  where vd.status=1 and vd.ID_ARTICULO=a.ID_ARTICULO AND  vd.FECHAALTA between DATE('" & auxfechaminimacorte & "') and DATE_ADD(DATE('" & auxfechamaximacorte & "'), INTERVAL 1 DAY)  and vd.id_sucursal='" & IDSucursal & "' " & auxtipoventa & " ) as 'CANTIDAD' "


        sSQL = " SELECT CLAVE,NOMBRE AS ARTICULO " & auxcamapos & " from articulo a where status=1 /*AND VENTA=1*/ AND PRECIOVENTA>0 /*AND COMPUESTO=1 AND PRODUCCION=0*/ " & auxWhere & " ORDER BY NOMBRE; "

        Return sSQL
    End Function

    ''' <summary>
    ''' Returns one row per article, non-linked promotion applied to it (promocionaplica) and
    ''' promotion detail article. The row is labelled "article name + promotion name". TOTAL counts
    ''' units of the detail article sold under that promotion whose ID_ARTICULOPROMO is the applied
    ''' article, in the same range, branch and sale type.
    ''' </summary>
    Private Function MostrarConcentradoPromocion(Optional ByVal PorDinero As Boolean = False) As String

        Dim auxcamapos = ""

        Dim auxfechainicio As String = ""

        Dim sSQLTABLA As String = ""
        Dim SucursalTable As New DataTable("SucursalTable")
        Dim codigo_barras_completo As String = ""
        Dim auxfechamaximacorte As String = ""
        Dim auxSumas As String = ""

        Dim auxwhere = ""

        Dim campoMonetario = ""
        Dim auxtipoventa = ""

        Dim decimalesporpiezas = "TRUNCATE"
        Dim porpiezas As Integer = 0

        If PorDinero Then
            campoMonetario = " if(apromo.id_articulo = a.id_Articulo, vd.costo ,aPromo.PRECIOVENTA  + vd.costo) * "
            decimalesporpiezas = "FORMAT"
            porpiezas = 2
        Else
            campoMonetario = " "
        End If

        auxfechainicio = funciones.ConvertirFechaaMysql(DateTimeFecha.Text)
        auxfechamaximacorte = funciones.ConvertirFechaaMysql(DateTimeFechafin.Text)


        If checkTodos.Checked Then
            auxwhere = ""
        Else
            auxwhere = " and a.id_tipomedidaarticulo='" & cmbMedidas.SelectedValue & "' "
        End If

        If CheckTVentas.Checked Then
            auxtipoventa = ""
        Else
            auxtipoventa = " and v.id_tipoventa='" & cmbTipoVenta.SelectedValue & "' "
        End If


        ' TOTAL is column 2 of the result, the same position LlenarGrid reads for the
        ' plain-article query, so both sets land in the grid's quantity column.
        auxcamapos = auxcamapos & "ifnull((select format(SUM(cantidad),0)  from ventadetalle vd2  inner join venta v on (vd2.id_venta=v.id_venta and vd2.id_ventasucursal=v.id_sucursal) " &
                    " where vd2.id_sucursal='" & IDSucursal & "' and vd2.id_articulo = pd.id_articulo " & auxtipoventa & " and vd2.ID_ARTICULOPROMO = a.id_articulo " &
                    " and vd2.status=1 and vd2.ID_PROMOCION = p.id_promocion and vd2.FECHAALTA " &
                    " between DATE('" & auxfechainicio & "') and DATE_ADD(DATE('" & auxfechamaximacorte & "'), INTERVAL 1 DAY)),0)  as TOTAL "

        Dim DELTOTAL = If(codigo_barras_completo.Length > 0, " + ", "")

        ' Only promotions with ligadoarticulo=0 and STATUS=1 are listed; the measure filter
        ' applies to the article the promotion is attached to.
        sSQLTABLA = " SELECT  A.CLAVE,concat(a.nombre,' ',p.nombre) as ARTICULO , " & auxcamapos & " from articulo a " &
                     " inner join promocionaplica pa on (pa.id_articulo = a.id_Articulo) " &
                     "  inner join promocion p on (pa.id_promocion = p.id_promocion) " &
                     "   inner join promociondetalle pd on (pd.id_promocion=p.ID_PROMOCION) " &
                     "  where ligadoarticulo=0 and p.STATUS=1 " & auxwhere & " order by articulo; "

        Return sSQLTABLA
    End Function

    ''' <summary>
    ''' Returns rows for linked promotions (ligadoarticulo=1): each article in an active promotion's
    ''' detail, labelled with the promotion name only. TOTAL is the units of that article sold under
    ''' that promotion in the range, for the branch and sale-type filter.
    ''' </summary>
    Private Function MostrarConcetradoPromocionLigado() As String

        Dim auxfechainicio As String = ""
        Dim auxfechamaximacorte As String = ""
        Dim auxcamapos = ""

        Dim auxwhere = ""
        Dim auxtipoventa = ""

        auxfechainicio = funciones.ConvertirFechaaMysql(DateTimeFecha.Text)
        auxfechamaximacorte = funciones.ConvertirFechaaMysql(DateTimeFechafin.Text)


        If checkTodos.Checked Then
            auxwhere = ""
        Else
            auxwhere = " and a.id_tipomedidaarticulo='" & cmbMedidas.SelectedValue & "' "
        End If

        If CheckTVentas.Checked Then
            auxtipoventa = ""
        Else
            auxtipoventa = " and v.id_tipoventa='" & cmbTipoVenta.SelectedValue & "' "
        End If

        Dim sSQL As String = "select A.CLAVE,p.nombre,   " &
                                "ifnull((select TRUNCATE(sum(vd2.CANTIDAD),0)   " &
                                "from ventadetalle vd2   " &
                                "inner join venta v on (vd2.id_venta=v.id_venta and vd2.id_ventasucursal=v.id_sucursal)  where vd2.id_sucursal='" & IDSucursal & "' And vd2.id_articulo = pd.id_articulo " & auxtipoventa & " and vd2.status=1 AND vd2.id_promocion=p.id_promocion AND VD2.ID_PROMOCION IS NOT NULL  and   vd2.FECHAALTA between DATE('" & auxfechainicio & "') and DATE_ADD(DATE('" & auxfechamaximacorte & "'), INTERVAL 1 DAY)),0) as TOTAL " &
                                " from articulo a  " &
                                "inner join promociondetalle pd on (pd.id_articulo=a.id_articulo)  " &
                                "inner join promocion p on (pd.id_promocion = p.id_promocion) " &
                                " where ligadoarticulo=1 and p.STATUS=1 " & auxwhere & "  /*group by pd.ID_ARTICULO*/; "


        Return sSQL


    End Function


    ''' <summary>
    ''' PorDinero is passed only to the first two queries; the linked-promotion query always counts
    ''' units. The search button calls this with the default False.
    ''' </summary>
    Private Sub LlenarGrid(Optional ByVal PorDinero As Boolean = False)
        Dim EU_TotalTotal_VE As Decimal = 0
        Dim auxfechainicio As String = ""
        Dim auxfechamaximacorte As String = ""
        Dim nomcorte = ""

        Try
            auxfechainicio = funciones.ConvertirFechaaMysql(DateTimeFecha.Text)
            auxfechamaximacorte = funciones.ConvertirFechaaMysql(DateTimeFechafin.Text)

            ' Any CAJA record of this branch in the range with CORTE=0 and status=1 blocks the
            ' report and sends control to the message branch below.
            If Not cnx.devolverRegistro(Me.Name, "select id_caja from CAJA where ID_SUCURSAL=" & IDSucursal & " and FECHAALTA between date('" & auxfechainicio & "') and DATE_ADD(DATE('" & auxfechamaximacorte & "'), INTERVAL 1 DAY) AND CORTE=0 and status=1 /*AND FECHACORTE IS NOT NULL*/;") Then

                lblCorte.Text = ""
                ' The grid is emptied once here; the three result sets are then appended in order:
                ' plain articles, non-linked promotions, linked promotions.
                DataGridAnalisisVenta.Rows.Clear()
                Dim dr As MySqlDataReader

                dr = cnx.consulta(MostrarConcentrado(PorDinero))

                If dr.HasRows Then

                    Do While dr.Read

                        ' Column 2 is the quantity in all three queries; NULL is read as 0, and
                        ' only values above 0 reach the grid, so unsold or net-negative articles
                        ' are left out.
                        If (dr.GetValue(2) Is DBNull.Value) Then

                            EU_TotalTotal_VE = 0
                        Else
                            EU_TotalTotal_VE = CDec(dr.GetValue(2))
                        End If


                        If EU_TotalTotal_VE > 0 Then
                            DataGridAnalisisVenta.Rows.Add(dr.GetValue(0), dr.GetValue(1), EU_TotalTotal_VE)
                        End If

                    Loop
                End If
                ' The reader is closed and the connection released before the next query is issued
                ' on the same cnx.
                dr.Close()
                cnx.Desconecta()

                dr = cnx.consulta(MostrarConcentradoPromocion(PorDinero))

                If dr.HasRows Then

                    Do While dr.Read

                        If (dr.GetValue(2) Is DBNull.Value) Then

                            EU_TotalTotal_VE = 0
                        Else
                            EU_TotalTotal_VE = CDec(dr.GetValue(2))
                        End If


                        If EU_TotalTotal_VE > 0 Then
                            DataGridAnalisisVenta.Rows.Add(dr.GetValue(0), dr.GetValue(1), EU_TotalTotal_VE)
                        End If

                    Loop
                End If
                dr.Close()
                cnx.Desconecta()

                dr = cnx.consulta(MostrarConcetradoPromocionLigado())

                If dr.HasRows Then

                    Do While dr.Read

                        If (dr.GetValue(2) Is DBNull.Value) Then

                            EU_TotalTotal_VE = 0
                        Else
                            EU_TotalTotal_VE = CDec(dr.GetValue(2))
                        End If


                        If EU_TotalTotal_VE > 0 Then
                            DataGridAnalisisVenta.Rows.Add(dr.GetValue(0), dr.GetValue(1), EU_TotalTotal_VE)
                        End If

                    Loop
                End If
                dr.Close()
                cnx.Desconecta()


                dTotal = 0

                ' Sums the grid column named CANTIDAD across every row added so far; this runs
                ' before the TOTALES row is added, so the total does not count itself.
                For Each row As DataGridViewRow In DataGridAnalisisVenta.Rows
                    dTotal += row.Cells("CANTIDAD").Value
                Next

                If PorDinero Then
                    ' Money mode formats the total with two decimals and thousands grouping; unit
                    ' mode adds the raw decimal.
                    DataGridAnalisisVenta.Rows.Add("", "TOTALES", Format(dTotal, "##,####0.00"))
                Else
                    DataGridAnalisisVenta.Rows.Add("", "TOTALES", dTotal)

                End If
            Else
                ' Collects the dates of the open cash records as dd-mm-yyyy, joined by commas, to
                ' list in the label.
                nomcorte = cnx.DevolverCAMPO(Me.Name, "select group_concat(date_format(fechaalta,'%d-%m-%Y')) from CAJA " &
                                                           " where ID_SUCURSAL=" & IDSucursal & " and " &
                                                           " FECHAALTA between date('" & auxfechainicio & "') and DATE_ADD(DATE('" & auxfechamaximacorte & "'), INTERVAL 1 DAY) " &
                                                           " AND CORTE=0 and status=1 /*AND FECHACORTE IS NOT NULL*/;")

                lblCorte.Text = "NO SE HA HECHO EL CORTE DE CAJA DE LOS DÍAS: " & nomcorte & ""
                DataGridAnalisisVenta.Rows.Clear()
            End If

        Catch ex As Exception
            ' Any failure is only logged; the grid keeps whatever rows were added before the
            ' exception.
            cnx.Log(ex.Message, Me.Name, "LlenarGrid")
        End Try
    End Sub

    Private Sub TSExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSExcel.Click
        ' Export runs only when the grid has rows, passing the progress bar and label for the
        ' export routine to update.
        If DataGridAnalisisVenta.RowCount > 0 Then
            Me.funciones.GuardarExcel(Me.ProgressBarAreas, Me.DataGridAnalisisVenta, Me.lblPorcentaje)
        End If
    End Sub

    Private Sub FormReporteVentaPaquetes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form through the same handler as the exit button; F1 searches only
        ' while TSBuscar is visible and enabled.
        If e.KeyValue = Keys.Escape Then
            TSSalir_Click(sender, e)
        ElseIf (e.KeyCode = Keys.F1) Then
            If Me.TSBuscar.Visible = True And Me.TSBuscar.Enabled = True Then TSBuscar_Click(sender, e)
        End If
    End Sub


    ''' <summary>
    ''' Picking a measure type unchecks "all", so the next search applies that filter, and the grid
    ''' is cleared because its rows no longer match.
    ''' </summary>
    Private Sub cmbMedidas_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMedidas.SelectionChangeCommitted
        checkTodos.Checked = False
        DataGridAnalisisVenta.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Same rule for the sale type: a committed choice switches the filter on and clears the stale
    ''' rows.
    ''' </summary>
    Private Sub cmbTipoVenta_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipoVenta.SelectionChangeCommitted
        CheckTVentas.Checked = False
        DataGridAnalisisVenta.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Only checking the box resets the combo to 0 and clears the grid; unchecking leaves the
    ''' current selection and rows as they are.
    ''' </summary>
    Private Sub checkTodos_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkTodos.CheckStateChanged
        If checkTodos.Checked = True Then
            cmbMedidas.SelectedValue = 0
            DataGridAnalisisVenta.Rows.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Checking "all sale types" resets the sale-type combo to 0 and clears the grid.
    ''' </summary>
    Private Sub CheckTVentas_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckTVentas.CheckStateChanged
        If CheckTVentas.Checked = True Then
            cmbTipoVenta.SelectedValue = 0
            DataGridAnalisisVenta.Rows.Clear()
        End If
    End Sub

    ''' <summary>
    ''' A new start date clears the grid so an export never shows rows from the previous range.
    ''' </summary>
    Private Sub DateTimeFecha_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimeFecha.ValueChanged
        DataGridAnalisisVenta.Rows.Clear()
    End Sub

    ''' <summary>
    ''' A new end date clears the grid as well.
    ''' </summary>
    Private Sub DateTimeFechafin_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimeFechafin.ValueChanged
        DataGridAnalisisVenta.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Builds the report in unit mode.
    ''' </summary>
    Private Sub TSBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBuscar.Click
        Call LlenarGrid()
    End Sub
End Class
