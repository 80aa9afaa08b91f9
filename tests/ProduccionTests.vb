Imports System.Reflection

''' <summary>
''' Users, attendance, production, fryers, service orders, branch configuration and reports,
''' each through its form's own methods against the test database (db/setup.sh) under Xvfb.
''' </summary>
Public Class ProduccionTests

    ''' <summary>
    ''' Each test instance sets the shared session globals for the administrator on branch 1 and,
    ''' once per thread, starts the message-box watchdog. The forms below therefore find their
    ''' globals set, and any dialog they raise is answered instead of blocking the run.
    ''' </summary>
    Public Sub New()
        Sesion()
    End Sub

    ''' <summary>Runs the form's own (private) handler or method.</summary>
    Private Shared Function Llamar(f As Object, metodo As String, ParamArray args() As Object) As Object
        ' Looks the name up among public and non-public instance methods of the runtime type, then
        ' invokes it. The arguments must match the target's parameters in number and type. An
        ' exception thrown inside the target comes back wrapped in a TargetInvocationException. A
        ' name that is not found gives Nothing, so Invoke then fails.
        Return f.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(f, args)
    End Function

    Private Shared Function Abrir(Of T As {Form, New})() As T
        Dim f As New T
        ' Show runs the form's Load. DoEvents then pumps what Show queued, such as Shown, so the
        ' form is settled before the test writes to its controls. The caller owns the returned
        ' form and disposes it through Using.
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Function Registros() As Long
        Return CLng(Campo("SELECT COUNT(*) FROM log"))
    End Function

    <Fact>
    Public Sub AltaDeUsuarioGuardaUsuarioYSuSucursal()
        ' The user name carries the time down to the millisecond, so no earlier run has left a row
        ' with it and the lookup below can only match this insert.
        Dim nombre As String = "p29" & Now.ToString("HHmmssfff")
        Using f As FormAltaUsuarios = Abrir(Of FormAltaUsuarios)()
            f.txtNombre.Text = "LUIS"
            f.txtApellido.Text = "SOTO"
            f.txtUsuario.Text = nombre
            f.txtPassword.Text = "uno"
            f.txtConfirmar.Text = "uno"
            ' PerformClick raises the toolbar item's Click as a user click would. The form's own
            ' save therefore runs, and the Using block disposes the form afterwards.
            f.TSInsertar.PerformClick()
        End Using
        ' A hit needs the MD5 of the typed password and profile 2, so a match proves the form
        ' hashed the password and assigned that profile. Campo returns Nothing when no row
        ' matches, which is what NotNull checks.
        Dim id As Object = Campo("SELECT id_usuario FROM usuario WHERE usuario = '" & nombre & "' AND password = MD5('uno') AND id_perfil = 2")
        Assert.NotNull(id)
        ' The id is concatenated as its string form. Exactly one active link of the new user to
        ' branch 1 is expected, not zero and not a duplicate.
        Assert.Equal(1L, CLng(Campo("SELECT COUNT(*) FROM usuariosucursal WHERE id_sucursal = 1 AND status = 1 AND id_usuario = " & id)))
    End Sub

    <Fact>
    Public Sub ProduccionSumaElProductoYDescuentaSusCompuestos()
        ' Both stocks are read before the run, so the assertions compare against differences and
        ' hold whatever stock earlier tests left behind.
        Dim pollo As Decimal = CDec(Campo("SELECT existencia FROM inventario WHERE id_articulo = 1 AND id_sucursal = 1"))
        Dim compuesto As Decimal = CDec(Campo("SELECT existencia FROM inventario WHERE id_articulo = 6 AND id_sucursal = 1"))
        Using f As FormProduccion = Abrir(Of FormProduccion)()
            f.lblIDCompuesto.Text = "1"
            f.txtCantidad.Text = "2"
            ' The composite's check runs with id 1 already in the label, and only then does Alta
            ' save, in the same order the form takes.
            Llamar(f, "ComprobarCompuestos")
            Llamar(f, "Alta")
        End Using
        ' With quantity 2, product 1 rises by 2 and article 6 falls by 2. For example, stocks of
        ' 10 and 5 become 12 and 3, so each unit produced consumes one unit of article 6.
        Assert.Equal(pollo + 2, CDec(Campo("SELECT existencia FROM inventario WHERE id_articulo = 1 AND id_sucursal = 1")))
        Assert.Equal(compuesto - 2, CDec(Campo("SELECT existencia FROM inventario WHERE id_articulo = 6 AND id_sucursal = 1")))
    End Sub

    <Fact>
    Public Sub ProduccionConCantidadVaciaProduceUno()
        Dim pollo As Decimal = CDec(Campo("SELECT existencia FROM inventario WHERE id_articulo = 1 AND id_sucursal = 1"))
        Using f As FormProduccion = Abrir(Of FormProduccion)()
            f.lblIDCompuesto.Text = "1"
            Llamar(f, "ComprobarCompuestos")
            ' The quantity is cleared after the check. The assertion below then expects Alta to
            ' produce a single unit, for example 10 becoming 11.
            f.txtCantidad.Text = ""
            Llamar(f, "Alta")
        End Using
        Assert.Equal(pollo + 1, CDec(Campo("SELECT existencia FROM inventario WHERE id_articulo = 1 AND id_sucursal = 1")))
    End Sub

    <Fact>
    Public Sub NivelesDeProduccionRestaLaMerma()
        ' Ctrl+A on the main window opens the levels; the search lists the products that have one.
        Dim principal As FormPrincipal = Global.WindowsApplication1.My.MyProject.Forms.FormPrincipal
        ' The key handler is invoked directly, with the main form as sender and Ctrl+A as the key
        ' data, as the form's KeyDown would receive it.
        Llamar(principal, "FormPrincipal_KeyDown", principal, New KeyEventArgs(Keys.Control Or Keys.A))
        ' My.Forms hands back the project's default instance of the form and creates it on first
        ' access.
        Dim f As FormNivelesProduccion = Global.WindowsApplication1.My.MyProject.Forms.FormNivelesProduccion
        Application.DoEvents()
        f.txtProducto.Text = "POLLO"
        ' The search result is looked up by its exact name. First throws when no row holds it,
        ' which fails the test at this point.
        Dim fila As DataGridViewRow = f.DataGridBusquedaCodigo.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("nombre").Value) = "POLLO ENTERO")
        f.DataGridBusquedaCodigo.CurrentCell = fila.Cells("nombre")
        ' The grid's protected OnCellClick is raised through reflection, so the CellClick event
        ' reaches the form's handler with this row and column. CurrentCell is set first so that
        ' code reading the current row sees the same one.
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.DataGridBusquedaCodigo, {New DataGridViewCellEventArgs(fila.Cells("nombre").ColumnIndex, fila.Index)})
        Dim id As String = f.lblIdNivelesProduccion.Text
        ' Filtering on article 1 as well ties the level the pick put in the label to the chosen
        ' product.
        Dim antes As Decimal = CDec(Campo("SELECT cantidad FROM nivelesproduccion WHERE id_articulo = 1 AND id_nivelesproduccion = " & id))
        f.txtCantidad.Text = "3"
        ' With the waste option chosen, adding subtracts: a level of 10 becomes 7 after the 3
        ' typed above.
        f.rbMerma.Checked = True
        f.btnAgregar.PerformClick()
        ' The default instance is closed, not disposed, which matches how it was obtained.
        f.Close()
        Assert.Equal(antes - 3D, CDec(Campo("SELECT cantidad FROM nivelesproduccion WHERE id_nivelesproduccion = " & id)))
        ' The level is set back to its earlier amount so the next run starts from the same
        ' quantity.
        Campo("UPDATE nivelesproduccion SET cantidad = " & antes & " WHERE id_nivelesproduccion = " & id)
    End Sub

    <Fact>
    Public Sub PronosticoDeHorneadoMuestraLoDeHoy()
        ' The new id is the current maximum plus one, or 1 when the table is empty through IFNULL.
        ' The inner table is aliased so the subquery reads it as its own source.
        Campo("INSERT INTO articulopronosticos SET id_articulopronosticos = (SELECT IFNULL(MAX(id_articulopronosticos), 0) + 1 FROM articulopronosticos ap), id_sucursal = 1, id_articulo = 1, disponible = 12, fechaalta = NOW(), status = 1")
        ' A fresh instance is used rather than the default one, and Using disposes it at the end.
        Using f As New FormPrincipal
            Llamar(f, "TSHorneados_Click", Nothing, EventArgs.Empty)
            ' Some row must name the main branch with exactly 12 available, the amount inserted
            ' above.
            Assert.Contains(f.dgvProyeccionSucursales.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("SUCURSAL").Value) = "MATRIZ" AndAlso CDec(r.Cells("DISPONIBLE").Value) = 12D)
            ' The first branch's name is drawn: its cell holds pixels of the black text.
            Dim g As DataGridView = f.dgvProyeccionSucursales
            ' Selected cells draw their text in the selection colours. Clearing the selection
            ' keeps the first row in its normal colours, so dark text can be told from the
            ' background.
            g.ClearSelection()
            ' The last argument clips the rectangle to the part of the cell on screen. It is in
            ' grid client coordinates, the same space DrawToBitmap uses at offset 0,0.
            Dim celda As Drawing.Rectangle = g.GetCellDisplayRectangle(g.Columns("SUCURSAL").Index, 0, True)
            Using imagen As New Drawing.Bitmap(g.Width, g.Height)
                g.DrawToBitmap(imagen, New Drawing.Rectangle(0, 0, g.Width, g.Height))
                ' Every pixel of the cell is scanned, and one with brightness under 0.2 counts as
                ' drawn text. A blank white cell has brightness 1, so it fails.
                Assert.True(Enumerable.Range(celda.Left, celda.Width).Any(Function(x) Enumerable.Range(celda.Top, celda.Height).Any(Function(y) imagen.GetPixel(x, y).GetBrightness() < 0.2)))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ReporteDeArticulosBuscaAlAbrirseOtraVez()
        ' The menu shows the program's one instance as a dialog each time. Each time an article is
        ' picked from its list with Enter, and the next one typed over it opens the list again, in
        ' front (the screen shows its selected first line) and enabled, and the picked id is dropped.
        Dim f As FormReporteMovimientoArticulosSucursal = Global.WindowsApplication1.My.MyProject.Forms.FormReporteMovimientoArticulosSucursal
        ' Each pass adds one entry of the form "picked id|id after retyping|list in front and
        ' enabled".
        Dim listas As New List(Of String)
        For vez As Integer = 1 To 2
            ' ShowDialog blocks in its own modal loop, so the checks run from Mientras's timer
            ' inside that loop. The tick does nothing until the dialog is visible.
            Mientras(Sub() f.ShowDialog(), Sub()
                                              If Not f.Visible Then Exit Sub
                                              f.txtArticulo.Text = "POLLO"
                                              ' Enter is sent through the grid's protected
                                              ' OnKeyDown, so the grid's KeyDown handler picks the
                                              ' current row.
                                              Llamar(f.DataGridView1, "OnKeyDown", New KeyEventArgs(Keys.Return))
                                              ' The picked id is kept before the new text is
                                              ' typed, because the retyping is expected to clear
                                              ' it.
                                              Dim elegido As String = f.lbIDArticulo.Text
                                              f.txtArticulo.Text = "REF"
                                              ' FindForm returns whichever window contains the
                                              ' grid. Both the enabled test and the hiding below
                                              ' act on that window.
                                              Dim lista As Form = f.DataGridView1.FindForm()
                                              lista.Refresh()
                                              ' Refresh paints synchronously, and DoEvents flushes
                                              ' any remaining messages, so the screen shows the
                                              ' current state before a pixel is copied from it.
                                              Application.DoEvents()
                                              ' The cell at column 1, row 0 is taken in screen
                                              ' coordinates, because CopyFromScreen reads the real
                                              ' screen and not the control.
                                              Dim celda As Drawing.Rectangle = f.DataGridView1.RectangleToScreen(f.DataGridView1.GetCellDisplayRectangle(1, 0, False))
                                              Using pantalla As New Drawing.Bitmap(1, 1)
                                                  ' A single pixel is copied from 2 pixels inside the
                                                  ' cell's corner, clear of the grid line.
                                                  Drawing.Graphics.FromImage(pantalla).CopyFromScreen(celda.Left + 2, celda.Top + 2, 0, 0, New Drawing.Size(1, 1))
                                                  ' The value is True only if the window is enabled
                                                  ' and the pixel matches the selection back colour.
                                                  ' ARGB integers are compared because Color equality
                                                  ' also compares whether a colour is named.
                                                  listas.Add(elegido & "|" & f.lbIDArticulo.Text & "|" & (lista.Enabled AndAlso pantalla.GetPixel(0, 0).ToArgb() = f.DataGridView1.DefaultCellStyle.SelectionBackColor.ToArgb()))
                                              End Using
                                              ' The list is hidden and the dialog closed through
                                              ' its exit item, so ShowDialog returns, Mientras
                                              ' disposes its timer, and the second pass starts.
                                              lista.Visible = False
                                              f.TSSalir.PerformClick()
                                          End Sub)
        Next
        ' Both passes must pick article 2, clear the id on retyping, and show the list enabled
        ' with its first row selected.
        Assert.Equal({"2||True", "2||True"}, listas)
    End Sub

    <Fact>
    Public Sub FreidoraSeDaDeAltaYSeConsultaConSusFechas()
        Dim id As Integer
        Using f As FormFreidoras = Abrir(Of FormFreidoras)()
            ' The size combo's index 1 is expected to be saved as MEDIANA, which the lookup below
            ' filters on.
            f.cmbFreidora.SelectedIndex = 1
            f.txtPedirLatas.Value = 3
            f.txtDiasParaPedir.Value = 4
            f.TSInsertar.PerformClick()
            ' MAX takes the newest match, since earlier runs leave fryers with the same values.
            id = CInt(Campo("SELECT MAX(id_freidora) FROM freidoras WHERE id_sucursal = 1 AND tamano = 'MEDIANA' AND numero_latas_pedir = 3"))
            ' The next order date is today plus the 4 days entered, so day 10 gives day 14.
            Assert.Equal(Today.AddDays(4), CDate(Campo("SELECT fechaproximopedido FROM freidoras WHERE id_freidora = " & id)))
        End Using
        ' Fixed past dates, four days apart, are written so the consult must show the stored
        ' values rather than values worked out from today.
        Campo("UPDATE freidoras SET fechaultimopedido = '2001-03-10', fechaproximopedido = '2001-03-14' WHERE id_freidora = " & id)
        Using f As FormConsultarFreidora = Abrir(Of FormConsultarFreidora)()
            ' The hidden label carries the id that buscarFreidora reads.
            f.lblFreidoraOculta.Text = CStr(id)
            Llamar(f, "buscarFreidora")
            Assert.Equal(New Date(2001, 3, 14), f.dtpProximoPedido.Value.Date)
            Assert.Equal(4D, f.txtDiasParaPedir.Value)
        End Using
        ' Status 0 takes the fryer out of the queries on status = 1, such as the lowest-id lookups
        ' of the next tests.
        Campo("UPDATE freidoras SET status = 0 WHERE id_freidora = " & id)
    End Sub

    <Fact>
    Public Sub FreidoraSembradaSeConfiguraYSeGuarda()
        ' This is the lowest active id on branch 1. The test changes that fryer and restores it in
        ' Finally.
        Dim id As Integer = CInt(Campo("SELECT MIN(id_freidora) FROM freidoras WHERE status = 1 AND id_sucursal = 1"))
        Dim fechas As String = CStr(Campo("SELECT CONCAT_WS('|', fechaultimopedido, fechaproximopedido) FROM freidoras WHERE id_freidora = " & id))
        Try
            Using f As FormConsultarFreidora = Abrir(Of FormConsultarFreidora)()
                ' The fryer is picked from the search list, which copies it back as it closes.
                Mientras(Sub() f.btnBuscar.PerformClick(),
                         Sub()
                             ' ToList takes a snapshot, because closing a form changes
                             ' Application.OpenForms while it is being walked.
                             For Each c As FormConsultaArticulos In Application.OpenForms.OfType(Of FormConsultaArticulos)().Where(Function(x) x.Visible).ToList()
                                 c.DataGridProveedores.ClearSelection()
                                 ' The row whose first cell holds the id is selected. First throws
                                 ' if the list does not show it.
                                 c.DataGridProveedores.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells(0).Value) = id).Selected = True
                                 c.Close()
                             Next
                         End Sub)
                ' The seeded fryer is expected to have 7 days between orders, and the save button
                ' must be visible once it is loaded.
                Assert.Equal(7D, f.txtDiasParaPedir.Value)
                Assert.True(f.TSGuardar.Visible)
                f.txtPedirLatas.Value = 2
                f.TSGuardar.PerformClick()
            End Using
            ' The saved row must read cans 2, days 7, and the same dates as before, so saving
            ' leaves the dates untouched.
            Assert.Equal("2|7|" & fechas, CStr(Campo("SELECT CONCAT_WS('|', numero_latas_pedir, diasparapedido, fechaultimopedido, fechaproximopedido) FROM freidoras WHERE id_freidora = " & id)))
        Finally
            ' The number of cans goes back to 1 whatever the outcome, so other tests see the
            ' seeded value.
            Campo("UPDATE freidoras SET numero_latas_pedir = 1 WHERE id_freidora = " & id)
        End Try
    End Sub

    <Fact>
    Public Sub AcidezSeGuardaYSaleEnElReporte()
        Dim id As Integer = CInt(Campo("SELECT MIN(id_freidora) FROM freidoras WHERE status = 1 AND id_sucursal = 1"))
        Using f As FormAcidezFreidora = Abrir(Of FormAcidezFreidora)()
            ' The form holds one box per fryer, named with its id. Find searches nested
            ' containers, and Single throws unless exactly one box matches.
            f.Controls.Find("txtFreidora_" & id, True).Single().Text = "2.5"
            f.TSGuardar.PerformClick()
        End Using
        ' The newest history row by id is the one this save wrote.
        Assert.Equal(2.5D, CDec(Campo("SELECT acidez FROM historial_acidez WHERE id_freidora = " & id & " ORDER BY id_historial_acidez DESC LIMIT 1")))
        Using f As FormReporteAcidez = Abrir(Of FormReporteAcidez)()
            ' The search starts today, and the last grid row is read as today's entry.
            f.dtInicial.Value = Today
            f.btnBuscar.PerformClick()
            ' The column is named after the fryer. The reading of 2.5 is expected as the text
            ' "2.5000".
            Assert.Equal("2.5000", CStr(f.gridInformacion.Rows(f.gridInformacion.RowCount - 1).Cells("FREIDORA #" & id).Value))
        End Using
    End Sub

    <Fact>
    Public Sub CadaReporteConsultaSinError()
        ' Each report form type is mapped to the name of the handler that runs its query.
        Dim reportes As New Dictionary(Of Type, String) From {
            {GetType(FormReporteVentaPaquetes), "TSBuscar_Click"}, {GetType(FormReporteMovimientoArticulosSucursal), "TSBuscar_Click"},
            {GetType(FormReporteMovInventario), "btnBuscar_Click"}, {GetType(FormReporteCompensacionesSucursal), "TSBuscar_Click"},
            {GetType(FormDeterminacionCostoporSucursal), "btnBuscar_Click"},
            {GetType(FormReporteTraspasos), "btnBuscar_Click"}, {GetType(FormReporteComprasArticulos), "btnBuscar_Click"},
            {GetType(FormProyeccionesVentaSucursal), "TSGenerar_Click"}, {GetType(FormProyeccionVentas), "TSGenerar_Click"},
            {GetType(FormReportePaquetesOperativos), "TSImprimir_Click"}}
        ' This is the highest log id before the loop, or 0 on an empty log. Any row above it was
        ' written while these reports ran.
        Dim desde As Long = CLng(Campo("SELECT IFNULL(MAX(id_log), 0) FROM log"))
        For Each r In reportes
            ' Activator needs a public parameterless constructor on each type, and Using disposes
            ' each form in turn.
            Using f As Form = CType(Activator.CreateInstance(r.Key), Form)
                f.Show()
                Application.DoEvents()
                ' Two reports get the inputs their query needs: an article id for one, and an
                ' event name with a start date of yesterday for the other.
                If TypeOf f Is FormReporteMovimientoArticulosSucursal Then CType(f, FormReporteMovimientoArticulosSucursal).lbIDArticulo.Text = "1"
                If TypeOf f Is FormReportePaquetesOperativos Then
                    CType(f, FormReportePaquetesOperativos).txtNombreEvento.Text = "EVENTO"
                    CType(f, FormReportePaquetesOperativos).dtpFechaInicio.Value = Today.AddDays(-1)
                End If
                ' The number of messages already answered is recorded, so only those raised by
                ' this report are checked.
                Dim avisos As Integer = Mensajes.Count
                ' Every handler takes a sender and EventArgs, so Nothing and EventArgs.Empty fit
                ' all of them.
                Llamar(f, r.Value, Nothing, EventArgs.Empty)
                ' DoEvents lets the watchdog answer any box still open.
                Application.DoEvents()
                ' Each new message must begin with "No hay registros" or "IMPRESION EXITOSA".
                ' Assert.All passes when there are none.
                Assert.All(Mensajes.Skip(avisos), Sub(m) Assert.Matches("^(No hay registros|IMPRESION EXITOSA)", m))
                ' Putting the form name on both sides makes a failure show which form logged, and
                ' zero log rows are expected.
                Assert.Equal(r.Key.Name & " 0", r.Key.Name & " " & CStr(Campo("SELECT COUNT(*) FROM log WHERE id_log > " & desde & " AND forma = '" & r.Key.Name & "'")))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub PaquetesOperativosImprimeElTicketDeComision()
        ' One counter sale paid in cash, a year back: the cut is checked only for today, and no other test sells then.
        Dim dia As String = Today.AddYears(-1).ToString("yyyy-MM-dd") & " 12:00:00"
        ' The LEFT JOINs let the multi-table DELETE remove every sale of that day, even one with
        ' no lines or payments. That leaves the sale inserted below as the only one.
        Campo("DELETE v, vd, vdp FROM venta v LEFT JOIN ventadetalle vd ON vd.id_venta = v.id_venta LEFT JOIN ventadetallepago vdp ON vdp.id_venta = v.id_venta WHERE DATE(v.fechaalta) = DATE('" & dia & "')")
        ' The INSERT returns no result set, so ExecuteScalar yields the SELECT's id of the new
        ' sale.
        Dim folio As Long = CLng(Campo("INSERT INTO venta SET id_sucursal=1, id_tipoventa=1, alias_cliente='PRUEBA', fechaalta='" & dia & "', status=1, todopagado=0, id_usuario=1, id_usuariosucursal=1; SELECT LAST_INSERT_ID();"))
        ' Two units at 49.5 make 99, the cash payment recorded next.
        Campo("INSERT INTO ventadetalle SET id_venta=" & folio & ", id_ventasucursal=1, id_sucursal=1, id_articulo=2, cantidad=2, costo=49.5, status=1, fechaalta='" & dia & "'")
        Campo("INSERT INTO ventadetallepago SET id_venta=" & folio & ", id_ventasucursal=1, id_sucursal=1, id_tipopagoventa=1, importereal=99, status=1, fechaalta='" & dia & "'")
        ' The global branch name is used as the event text that the ticket shows.
        nSucursalCompleto = "MATRIZ"
        ' A new directory per run makes this test's ticket the only file there, which Single below
        ' requires.
        Dim tickets As String = IO.Path.Combine(IO.Path.GetTempPath(), "tickets-" & Guid.NewGuid().ToString("N"))
        ' The variable is read while the print runs, and it is cleared in Finally so later prints
        ' go back to the default directory.
        Environment.SetEnvironmentVariable("TICKETS_DIR", tickets)
        Try
            Using f As FormReportePaquetesOperativos = Abrir(Of FormReportePaquetesOperativos)()
                ' The one-day range a year back covers only the sale inserted above.
                f.dtpFechaInicio.Value = Today.AddYears(-1)
                f.dtpFechaFin.Value = Today.AddYears(-1)
                f.TSImprimir.PerformClick()
            End Using
        Finally
            Environment.SetEnvironmentVariable("TICKETS_DIR", Nothing)
        End Try
        ' It prints only on the machine's default printer (install.sh makes one).
        Dim ticket As String = IO.File.ReadAllText(IO.Directory.GetFiles(tickets).Single())
        Assert.Contains("REPORT CRTicketComisionSucursal", ticket)
        Assert.Contains("TEXT txtEvento=MATRIZ", ticket)
        Assert.Contains("TEXT txtTotalVenta=99.00", ticket)
        ' The commission of 9.9 on 99 in sales is one tenth.
        Assert.Contains("TEXT txtTotalComisionSinRefresco=9.9", ticket)
        ' Quantity 2, one counter sale, and a cash payment are expected on a single row.
        Assert.Contains("ROW TIPOVENTA=MOSTRADOR|TIPOPAGO=EFECTIVO|CANTIDADPAQUETES=2.0000|TOTALVENTA=99.00", ticket)
    End Sub

    <Fact>
    Public Sub ExportarAExcelEscribeLasCeldasDelReporte()
        ' A new file name per run keeps this export from meeting an earlier one.
        Dim archivo As String = IO.Path.Combine(IO.Path.GetTempPath(), "costo_" & Guid.NewGuid().ToString("N") & ".xlsx")
        Using f As FormDeterminacionCostoporSucursal = Abrir(Of FormDeterminacionCostoporSucursal)()
            f.btnBuscar.PerformClick()
            ' The export is checked only against a grid that the search has filled.
            Assert.True(f.DataGridCosto.RowCount > 0)
            ' Call is needed to invoke a method directly on a New expression.
            Call New ClassFunciones().GridAExcel(f.DataGridCosto, f.ProgressBarAreas, archivo, f.lblPorcentaje)
            ' The file is read as text lines, one per grid row after a header line.
            Dim lineas() As String = IO.File.ReadAllLines(archivo)
            Assert.Equal(f.DataGridCosto.RowCount + 1, lineas.Length)
            ' The header is the column names joined by tabs, in grid order.
            Assert.Equal(String.Join(vbTab, f.DataGridCosto.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.Name)), lineas(0))
            ' The first data line starts with the first cell of row 0 followed by a tab.
            Assert.StartsWith(CStr(f.DataGridCosto.Rows(0).Cells(0).Value) & vbTab, lineas(1))
        End Using
        IO.File.Delete(archivo)
    End Sub

End Class
