' Prints package and commission tickets through Crystal Reports, with a layout chosen by the
' 'OPERATIVO COMO REPARTIDOR' setting in configuracionesauditoria. When that setting is anything
' other than "0", it prints two tickets for the start date: packages per delivery user at a tiered
' price, then the day's commission with package counts per article. When the setting is "0", it
' prints one branch ticket covering the start-to-end range. sbLimpiar prepares the form for the
' current mode. sbImprimir validates the input, queries through cnx, fills each ticket's text
' objects and data source, shows the ticket in FormReporte's viewer, prints it and resets the
' form.
Imports System.Drawing.Printing

Public Class FormReportePaquetesOperativos
    Dim cnx As New ClassConexion
    Dim funciones As New ClassFunciones
    ''' <summary>
    ''' Public so other code can reach it; here it only supplies the cash-cut check in sbImprimir.
    ''' </summary>
    Public venta As New ClassVenta

    ''' <summary>
    ''' Runs when the form is shown and after a successful print. Both pickers go back to today, and
    ''' the config is read again so the label and text box match the current mode.
    ''' </summary>
    Private Sub sbLimpiar()
        Try
            dtpFechaInicio.Value = Date.Now
            dtpFechaFin.Value = Date.Now

            Dim OperativoRepartidor = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';")

            ' Any stored value other than the exact string "0" means event mode. In branch mode
            ' the box is locked and filled with nSucursalCompleto, so the empty-name check in
            ' sbImprimir passes without typing.
            If OperativoRepartidor <> "0" Then
                lblEvento.Text = "NOMBRE EVENTO:"
                txtNombreEvento.Enabled = True
            Else
                lblEvento.Text = "NOMBRE SUCURSAL:"
                txtNombreEvento.Enabled = False
                txtNombreEvento.Text = nSucursalCompleto
            End If
        Catch ex As Exception
            cnx.Log(ex.ToString, Me.Name, "sbLimpiar")
        End Try
    End Sub

    Private Sub sbImprimir()
        Try
            ' Checked before any query or report is created, so an empty name costs nothing.
            If txtNombreEvento.Text = "" Then
                ShowMessage.ShowMsg("ESCRIBA UN NOMBRE DE EVENTO", ShowMsgImage.Info, "Puro Pollo")
                Exit Sub
            End If

            ' The cash-cut check only runs when the start date is today; earlier dates print
            ' without it.
            If dtpFechaInicio.Value.Date = Date.Now.Date Then
                If Not venta.cajaTieneCorte(Me.Name) Then
                    ShowMessage.ShowMsg("NO SE HA REALIZADO EL CORTE DEL DÍA " & fecha & ", VERIFIQUE POR FAVOR...", ShowMsgImage.Security)
                    Exit Sub
                End If
            End If

            Dim printer As String = ""
            Dim dt As New DataTable With {.TableName = "dtPaquetesOperativos"}
            Dim dtDetalle As New DataTable
            Dim doc As New PrintDocument
            ' A new PrintDocument reports the default printer. If that name is blank, each ticket
            ' is still assigned to the viewer but PrintToPrinter is skipped.
            printer = doc.PrinterSettings.PrinterName
            ' The mode is read again here rather than taken from the label, so it follows the
            ' config even if the setting changed after sbLimpiar ran.
            Dim OperativoRepartidor = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';")

            If OperativoRepartidor <> "0" Then
                Dim _FOLIOSF As New CRTicketPaqueteOperativos

                CType(_FOLIOSF.ReportDefinition.ReportObjects("txtUsuario"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Usuario
                CType(_FOLIOSF.ReportDefinition.ReportObjects("txtFechaBusqueda"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = UCase(Format(dtpFechaInicio.Value, "dddd, dd MMMM 'del' yyyy"))
                CType(_FOLIOSF.ReportDefinition.ReportObjects("txtFechaImpresion"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = UCase(Format(Date.Now, "dddd, dd MMMM 'del' yyyy"))

                ' Only the start date is used. Each delivery user's daily package total picks a
                ' rate: below 20 uses the under-20 price, and 20 or more uses the other. For
                ' example, 15 packages at 10 give Total 150, while exactly 20 packages already use
                ' the higher tier. Rows with no delivery user are excluded.
                dt = cnx.DataTable("SET @PrecioMenos20 = (SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'PRECIO PAGO PAQUETE MENOS DE 20');
SET @PrecioMayor20 = (SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'PRECIO PAGO PAQUETE MAYOR DE 20');

SELECT CONCAT(u.Nombre,' ',u.apellido) Nombre, SUM(vd.cantidad) TotalPaquetes, 
CASE WHEN SUM(vd.cantidad) < 20 THEN @PrecioMenos20 ELSE @PrecioMayor20 END Precio, 
CASE WHEN SUM(vd.cantidad) < 20 THEN SUM(vd.cantidad) * @PrecioMenos20 ELSE SUM(vd.cantidad) * @PrecioMayor20 END Total
FROM tiempo t
INNER JOIN venta v ON v.id_venta = t.id_venta AND v.id_sucursal = t.id_sucursal
INNER JOIN ventadetalle vd ON vd.id_venta = v.id_venta AND vd.id_sucursal = v.id_sucursal
INNER JOIN usuario u ON u.id_usuario = t.ID_USUARIOREPARTIDOR
WHERE DATE(t.fechaalta) = '" & funciones.ConvertirFechaaMysql(dtpFechaInicio.Value) & "' AND t.status = 1 AND v.status = 1 AND v.ID_TIPOVENTA IN (1,2) AND NOT t.ID_USUARIOREPARTIDOR IS NULL
GROUP BY t.ID_USUARIOREPARTIDOR;")

                _FOLIOSF.SetDataSource(dt)

                FormReporte.CrystalReportViewer1.ReportSource = _FOLIOSF
                If Trim(printer).Length > 0 Then
                    _FOLIOSF.PrintOptions.PrinterName = printer
                    ' One copy, uncollated; start and end pages of 0 send every page.
                    _FOLIOSF.PrintToPrinter(1, False, 0, 0)
                End If

                _FOLIOSF.Refresh()
                _FOLIOSF.Dispose()
                _FOLIOSF.Close()

                Dim _FOLIOSF2 As New CRTicketComisionEvento

                CType(_FOLIOSF2.ReportDefinition.ReportObjects("txtUsuario"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Usuario
                ' The commission is the rounded day total of IMPORTEREAL times the percentage over
                ' 100. For example, a total of 1000 at a setting of 5 gives Porcentajecomision
                ' "5%" and ComisionSinRefresco 50.00. Text after '#' is a MySQL comment, so all
                ' payment types are summed.
                dt = cnx.DataTable("SET @refresco = IFNULL((SELECT SUM(costo * cantidad)
FROM ventadetalle
where id_articulo = 202 and status = 1 and DATE(FECHAALTA) = '" & funciones.ConvertirFechaaMysql(dtpFechaInicio.Value) & "'),0);

SET @Porcentajecomision = (SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'PORCENTAJE DE COMISION PAGO EVENTO');

SELECT TotalVenta, @refresco TotalRefresco, ROUND((TotalVenta),2) TotalVentaSinRefresco, CONCAT(@Porcentajecomision,'%') Porcentajecomision
,ROUND((TotalVenta) * (@Porcentajecomision/100),2) ComisionSinRefresco
FROM (
SELECT IFNULL(SUM(vdp.IMPORTEREAL),0) TotalVenta
FROM venta v
INNER JOIN ventadetallepago vdp ON vdp.id_venta = v.id_venta and vdp.id_sucursal = v.id_sucursal
WHERE DATE(v.FECHAALTA) = '" & funciones.ConvertirFechaaMysql(dtpFechaInicio.Value) & "' AND v.STATUS = 1 AND v.ID_TIPOVENTA IN (1,2) ) T;#AND vdp.id_tipopagoventa = 1")
                ' With no row, the method leaves before the second ticket, the success message and
                ' the reset.
                If dt.Rows.Count = 0 Then
                    Exit Sub
                End If
                CType(_FOLIOSF2.ReportDefinition.ReportObjects("txtFecha"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = UCase(Format(dtpFechaInicio.Value, "dddd, dd MMMM 'del' yyyy"))
                CType(_FOLIOSF2.ReportDefinition.ReportObjects("txtEvento"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = txtNombreEvento.Text
                ' The header values come from this one-row query, while the ticket's table rows
                ' come from the per-article query set as data source below.
                CType(_FOLIOSF2.ReportDefinition.ReportObjects("txtTotalVenta"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = dt.Rows(0)("TotalVentaSinRefresco")
                CType(_FOLIOSF2.ReportDefinition.ReportObjects("txtPorcComision"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = dt.Rows(0)("Porcentajecomision")
                CType(_FOLIOSF2.ReportDefinition.ReportObjects("txtTotalComisionSinRefresco"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = dt.Rows(0)("ComisionSinRefresco")

                dt.TableName = "dtPaquetesevento"
                ' Package counts per article for the same day and sale types, grouped by article
                ' id, become the second ticket's detail rows.
                dt = cnx.DataTable("SELECT a.Nombre, SUM(vd.CANTIDAD) TotalPaquetes
FROM venta v
INNER JOIN ventadetalle vd ON vd.id_venta = v.ID_VENTA AND vd.ID_SUCURSAL = v.ID_SUCURSAL
INNER JOIN articulo a ON a.id_articulo = vd.ID_ARTICULO
WHERE v.status = 1 AND vd.status = 1 AND DATE(v.FECHAALTA) = '" & funciones.ConvertirFechaaMysql(dtpFechaInicio.Value) & "' AND v.ID_TIPOVENTA IN (1,2)
GROUP BY vd.ID_ARTICULO;")
                _FOLIOSF2.SetDataSource(dt)

                FormReporte.CrystalReportViewer1.ReportSource = _FOLIOSF2
                If Trim(printer).Length > 0 Then
                    _FOLIOSF2.PrintOptions.PrinterName = printer
                    _FOLIOSF2.PrintToPrinter(1, False, 0, 0)
                End If

                _FOLIOSF2.Refresh()
                _FOLIOSF2.Dispose()
                _FOLIOSF2.Close()
            Else
                ' Branch mode uses the whole start-to-end range, with both dates inclusive through
                ' DATE(...) BETWEEN.
                Dim _FOLIOSF As New CRTicketComisionSucursal

                CType(_FOLIOSF.ReportDefinition.ReportObjects("txtUsuario"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = Usuario
                ' Sales with payment type 1 and type 2 are totalled separately, and IFNULL turns
                ' an empty range into 0. For example, 300 and 200 give TotalVenta 500, and a
                ' setting of 10 gives Comision 50.00 and "10%". @CantidadTicket counts the
                ' qualifying sales in the range.
                dt = cnx.DataTable("SET @CantidadTicket = (SELECT COUNT(ID_VENTA) FROM venta WHERE DATE(FECHAALTA) BETWEEN '" & funciones.ConvertirFechaaMysql(dtpFechaInicio.Value) & "' AND '" & funciones.ConvertirFechaaMysql(dtpFechaFin.Value) & "' AND STATUS = 1 AND ID_TIPOVENTA IN (1,2));

SET @Porcentajecomision = (SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'PORCENTAJE DE COMISION PAGO EVENTO');

SELECT ROUND((IFNULL(TotalVentaEF,0)),2) TotalVentaEF, ROUND((IFNULL(TotalVentaTa,0)),2) TotalVentaTA, ROUND((IFNULL(TotalVentaEF,0)+IFNULL(TotalVentaTa,0)),2) TotalVenta, CONCAT(@Porcentajecomision,'%') Porcentajecomision
,ROUND((IFNULL(TotalVentaEF,0)+IFNULL(TotalVentaTa,0)) * (@Porcentajecomision/100),2) Comision, @CantidadTicket CantidadTicket
FROM (
SELECT SUM(CASE WHEN vdp.ID_TIPOPAGOVENTA = 1 THEN vdp.IMPORTEREAL ELSE 0 END)  TotalVentaEF
,SUM(CASE WHEN vdp.ID_TIPOPAGOVENTA = 2 THEN vdp.IMPORTEREAL ELSE 0 END)  TotalVentaTA
FROM venta v
INNER JOIN ventadetallepago vdp ON vdp.id_venta = v.id_venta and vdp.id_sucursal = v.id_sucursal
WHERE DATE(v.FECHAALTA) BETWEEN '" & funciones.ConvertirFechaaMysql(dtpFechaInicio.Value) & "' AND '" & funciones.ConvertirFechaaMysql(dtpFechaFin.Value) & "' AND v.STATUS = 1 AND v.ID_TIPOVENTA IN (1,2)) T;")


                ' Detail rows group the period by sale type and payment type. The inner query
                ' first sums item quantities per sale, and that sum feeds CANTIDADPAQUETES. Unlike
                ' the header query, this one has no ID_TIPOVENTA filter.
                dtDetalle = cnx.DataTable("SELECT tv.TIPO TIPOVENTA, tpv.TIPO TIPOPAGO
,SUM(vd.CANTIDADPAQUETES) CANTIDADPAQUETES
,SUM(VDP.IMPORTEREAL) TOTALVENTA
FROM venta v 
INNER JOIN (SELECT v.ID_VENTA, v.ID_SUCURSAL, SUM(vd.CANTIDAD) CANTIDADPAQUETES
			FROM VENTA v
			INNER JOIN ventadetalle vd ON vd.ID_VENTA = v.ID_VENTA AND vd.ID_SUCURSAL = v.ID_SUCURSAL
			WHERE DATE(v.FECHAALTA) BETWEEN '" & funciones.ConvertirFechaaMysql(dtpFechaInicio.Value) & "' AND '" & funciones.ConvertirFechaaMysql(dtpFechaFin.Value) & "' AND v.STATUS = 1 #AND vd.STATUS = 1
			GROUP BY v.ID_VENTA, v.ID_SUCURSAL) vd ON vd.ID_VENTA = v.ID_VENTA AND vd.ID_SUCURSAL = v.ID_SUCURSAL
INNER JOIN tipoventa tv ON tv.ID_TIPOVENTA = v.ID_TIPOVENTA
INNER JOIN ventadetallepago vdp ON vdp.ID_VENTA = V.ID_VENTA AND vdp.ID_SUCURSAL = v.ID_SUCURSAL
INNER JOIN tipopagoventa tpv ON tpv.ID_TIPOPAGOVENTA = vdp.ID_TIPOPAGOVENTA
WHERE DATE(v.FECHAALTA) BETWEEN '" & funciones.ConvertirFechaaMysql(dtpFechaInicio.Value) & "' AND '" & funciones.ConvertirFechaaMysql(dtpFechaFin.Value) & "' AND v.STATUS = 1 #AND vd.STATUS = 1
GROUP BY tv.ID_TIPOVENTA, tpv.ID_TIPOPAGOVENTA;")

                ' Or evaluates both tests. If either table is empty, the ticket is released and
                ' the method exits without the success message.
                If dt.Rows.Count = 0 Or dtDetalle.Rows.Count = 0 Then
                    _FOLIOSF.Close()
                    _FOLIOSF.Dispose()
                    Exit Sub
                End If

                CType(_FOLIOSF.ReportDefinition.ReportObjects("txtFechaIni"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = UCase(Format(dtpFechaInicio.Value, "dddd, dd MMMM 'del' yyyy"))
                CType(_FOLIOSF.ReportDefinition.ReportObjects("txtFechaFin"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = UCase(Format(dtpFechaFin.Value, "dddd, dd MMMM 'del' yyyy"))
                CType(_FOLIOSF.ReportDefinition.ReportObjects("txtEvento"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = txtNombreEvento.Text
                CType(_FOLIOSF.ReportDefinition.ReportObjects("txtTotalVentaEF"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = dt.Rows(0)("TotalVentaEF")
                CType(_FOLIOSF.ReportDefinition.ReportObjects("txtTotalVentaTA"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = dt.Rows(0)("TotalVentaTA")
                CType(_FOLIOSF.ReportDefinition.ReportObjects("txtTotalVenta"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = dt.Rows(0)("TotalVenta")
                CType(_FOLIOSF.ReportDefinition.ReportObjects("txtTotalTicketVta"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = dt.Rows(0)("CantidadTicket")
                CType(_FOLIOSF.ReportDefinition.ReportObjects("txtPorcComision"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = dt.Rows(0)("Porcentajecomision")
                CType(_FOLIOSF.ReportDefinition.ReportObjects("txtTotalComisionSinRefresco"), CrystalDecisions.CrystalReports.Engine.TextObject).Text = dt.Rows(0)("Comision")

                ' The table is renamed before SetDataSource so it carries the name the detail data
                ' source uses.
                dtDetalle.TableName = "dtPaquetesOperativosDetalle"
                _FOLIOSF.SetDataSource(dtDetalle)

                ' The text objects above were set before this point, so the viewer and the printer
                ' get the same filled ticket.
                FormReporte.CrystalReportViewer1.ReportSource = _FOLIOSF
                If Trim(printer).Length > 0 Then
                    _FOLIOSF.PrintOptions.PrinterName = printer
                    _FOLIOSF.PrintToPrinter(1, False, 0, 0)
                End If

                _FOLIOSF.Refresh()
                _FOLIOSF.Dispose()
                _FOLIOSF.Close()
            End If

            ' Reached only when no early exit happened, so a failed or empty run keeps the user's
            ' dates and name.
            ShowMessage.ShowMsg("IMPRESION EXITOSA.", ShowMsgImage.Info, "Puro Pollo")
            sbLimpiar()
        Catch ex As Exception
            ' Errors are logged with the method name and are not shown to the user, so a failure
            ' in the middle can leave nothing printed and no message.
            cnx.Log(ex.ToString, Me.Name, "sbImprimir")
        End Try
    End Sub

    ''' <summary>
    ''' Sets up dates and mode each time the form is shown.
    ''' </summary>
    Private Sub FormReportePaquetesOperativos_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        sbLimpiar()
    End Sub

    ''' <summary>
    ''' The toolbar button is the only entry point to printing.
    ''' </summary>
    Private Sub TSImprimir_Click(sender As Object, e As EventArgs) Handles TSImprimir.Click
        sbImprimir()
    End Sub

    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub
End Class
