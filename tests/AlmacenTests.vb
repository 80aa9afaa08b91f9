Imports System.Text.RegularExpressions

''' <summary>
''' The warehouse jobs of branch 1 through the forms' own methods against the test database:
''' supplier purchase, orders to the warehouse, transfer out, waste and physical inventory. Tickets
''' go to a folder of their own (TICKETS_DIR), read back by Ticket.
''' </summary>
Public Class AlmacenTests

    ''' <summary>
    ''' Lives under the system temp path and is shared by every test in the class; the constructor
    ''' deletes it before each test, so Ticket only ever reads what the running test printed.
    ''' </summary>
    Private Shared ReadOnly Tickets As String = IO.Path.Combine(IO.Path.GetTempPath(), "almacen-tickets")

    ''' <summary>
    ''' xUnit builds a fresh instance for each Fact, so this runs before every test: it opens the
    ''' session, fixes cash box 1 of branch 1 and empties the ticket folder.
    ''' </summary>
    Public Sub New()
        Sesion()
        IDCaja = 1
        IDCajaSuc = 1
        ' The old folder is removed before TICKETS_DIR is pointed at it again, so a ticket left by
        ' an earlier test can't raise a count such as the two purchase reports expected in
        ' CompraAProveedorEntraAlInventarioComoGastoDeCaja.
        If IO.Directory.Exists(Tickets) Then IO.Directory.Delete(Tickets, True)
        Environment.SetEnvironmentVariable("TICKETS_DIR", Tickets)
    End Sub

    ''' <summary>The text of every ticket printed so far, in order.</summary>
    Private Shared Function Ticket() As String
        ' Before anything is printed the folder doesn't exist yet, and GetFiles would throw, so an
        ' empty string is returned and Contains checks simply fail.
        If Not IO.Directory.Exists(Tickets) Then Return ""
        ' Files are sorted by their full path, so the order follows the file names; their contents
        ' are joined with LF, which is why Regex.Matches can count reports across several tickets.
        Return String.Join(vbLf, IO.Directory.GetFiles(Tickets).OrderBy(Function(x) x).Select(Function(x) IO.File.ReadAllText(x)))
    End Function

    Private Shared Function Existencia(articulo As Integer) As Decimal
        ' Always reads branch 1; each test takes this value before acting and restores it in
        ' Finally, so its assertions are relative (for example antes + 3) and don't depend on the
        ' starting stock.
        Return CDec(Campo("SELECT existencia FROM inventario WHERE id_sucursal = 1 AND id_articulo = " & articulo))
    End Function

    ''' <summary>Picks the item as the user does, which raises SelectionChangeCommitted.</summary>
    Private Shared Sub Elegir(combo As ComboBox, valor As Object)
        ' On its own this raises only SelectedValueChanged and SelectedIndexChanged;
        ' SelectionChangeCommitted fires only on a user's pick.
        combo.SelectedValue = valor
        ' OnSelectionChangeCommitted is protected, so it is reached by reflection to run the
        ' form's handler exactly as a real pick would.
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(combo, {EventArgs.Empty})
    End Sub

    ''' <summary>While it runs, each dialog of that type that opens is closed with that button.</summary>
    Private Shared Function Responder(tipo As Type, boton As String) As Timer
        ' A Windows Forms timer ticks on the UI thread through the message loop, so it keeps
        ' firing every 200 ms even while a modal dialog's own loop runs inside the code under
        ' test.
        Dim reloj As New Timer With {.Interval = 200}
        AddHandler reloj.Tick, Sub()
                                   ' The list is copied first because clicking a button can close
                                   ' a form and change OpenForms during the loop.
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       ' Only the exact type matches, not subclasses, and only
                                       ' visible instances; Find searches nested controls and
                                       ' takes the first hit, so a missing button name throws an
                                       ' out-of-range error on that tick.
                                       If f.GetType() Is tipo AndAlso f.Visible Then CType(f.Controls.Find(boton, True)(0), Button).PerformClick()
                                   Next
                               End Sub
        reloj.Start()
        ' The caller owns the timer and disposes of it in its Using block, which stops it, so
        ' later tests aren't answered by a leftover timer.
        Return reloj
    End Function

    ''' <summary>While it runs, FormAutorizacionesSimples is answered with that user when it opens.</summary>
    Private Shared Function Autorizar(usuario As String) As Timer
        Dim reloj As New Timer With {.Interval = 200}
        AddHandler reloj.Tick, Sub()
                                   ' Unlike Responder, OfType also matches subclasses of
                                   ' FormAutorizacionesSimples.
                                   For Each a In Application.OpenForms.OfType(Of FormAutorizacionesSimples)().Where(Function(x) x.Visible).ToList()
                                       ' Only the user name is filled in; no password is typed
                                       ' before accepting.
                                       a.txtUsuario.Text = usuario
                                       a.btnAceptar.PerformClick()
                                   Next
                               End Sub
        reloj.Start()
        Return reloj
    End Function

    ''' <summary>Types in the search box and picks that article from its list with Enter, as the user does.</summary>
    Private Shared Sub Buscar(texto As TextBox, lista As DataGridView, nombre As String, articulo As Integer)
        texto.Text = nombre
        ' The row is found by the article id in column 0, and First throws if the typed text left
        ' no such row, so the test stops there; the current cell is placed in column 1.
        lista.CurrentCell = lista.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells(0).Value) = articulo).Cells(1)
        ' OnKeyDown is protected, so it is invoked by reflection with Return to run the grid's
        ' KeyDown handling as a real Enter would.
        GetType(DataGridView).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lista, {New KeyEventArgs(Keys.Return)})
    End Sub

    <Fact>
    Public Sub CompraAProveedorEntraAlInventarioComoGastoDeCaja()
        ' A cash shift for box 1 is opened first, because the purchase is paid as a cash expense
        ' and needs a shift to post to.
        Campo("INSERT INTO cajaturno SET id_sucursal=1, status=1, finturno=0, fechaalta=NOW(), id_caja=1, id_cajasucursal=1, id_usuario=1, id_usuariosucursal=1, punteroinicial=0, punteroinicialntb=0")
        ' Right after the insert, the highest id is taken to be the new shift.
        Dim turno As Object = Campo("SELECT MAX(id_cajaturno) FROM cajaturno")
        Dim antes As Decimal = Existencia(202)
        ' IFNULL gives 0 on an empty table, so the later "id_compra > ultima" filter still finds
        ' the new purchase and skips any older NOTA-31 left by an aborted run.
        Dim ultima As Object = Campo("SELECT IFNULL(MAX(id_compra), 0) FROM compra")
        Try
            Using f As New FormCompraProveedor
                f.Show()
                Application.DoEvents()
                Dim g As DataGridView = f.DataGridCompraProveedor
                Elegir(f.ComboProveedor, 1)
                ' Picking supplier 1 is expected to tick the expense box by itself.
                Assert.True(f.checkGasto.Checked)
                ' The quantity goes through BeginEdit, the editing control and EndEdit, so the
                ' grid's editing events run as they do when the user types.
                g.CurrentCell = g.Rows(0).Cells("CANTIDAD")
                g.BeginEdit(True)
                g.EditingControl.Text = "3"
                g.EndEdit()
                f.txtFolioCompra.Text = "NOTA-31"
                f.TSGuardar.PerformClick()
            End Using
            Dim compra As Object = Campo("SELECT id_compra FROM compra WHERE folio = 'NOTA-31' AND id_compra > " & ultima)
            Assert.NotNull(compra)
            Assert.Equal(antes + 3, Existencia(202))
            ' 3 units for 36.00 means a unit cost of 12 for article 202 from supplier 1; the next
            ' test relies on the same price, 100 × 12 = 1200.
            Assert.Equal("3.0000|36.00", CStr(Campo("SELECT CONCAT_WS('|', cantidadtotal, importe) FROM compradetalle WHERE id_compra = " & compra)))
            Assert.Equal("16|3.0000", CStr(Campo("SELECT CONCAT_WS('|', m.id_tipomovimientoinventario, d.cantidad) FROM inventariomovimiento m INNER JOIN inventariomovimientodetalle d ON (d.id_inventariomovimiento = m.id_inventariomovimiento) WHERE m.tabla = 'COMPRA' AND m.id_tabla = " & compra)))
            ' The cash movement is reached through compra.factura, which the test expects to hold
            ' the cash movement's id; it must be for 36.
            Assert.Equal("36.0000", CStr(Campo("SELECT cantidad FROM cajamovimiento WHERE id_tipomovimientocaja = 5 AND id_movimientocaja = (SELECT factura FROM compra WHERE id_compra = " & compra & ")")))
            ' One purchase is expected to print the purchase ticket report twice.
            Assert.Equal(2, Regex.Matches(Ticket(), "REPORT CrystalReportTicketCompraProveedor").Count)
            Assert.Contains("ARTICULO=REFRESCO 600 ML", Ticket())
            Assert.Contains("FOLIO=NOTA-31", Ticket())
        Finally
            ' Cleanup runs even when an assertion fails; it deletes by folio, so leftovers from
            ' earlier aborted runs go too, and stock is set back to the reading taken before.
            Campo("DELETE FROM compradetalle WHERE id_compra IN (SELECT id_compra FROM compra WHERE folio = 'NOTA-31')")
            Campo("DELETE FROM compra WHERE folio = 'NOTA-31'")
            Campo("UPDATE inventario SET existencia = " & antes & " WHERE id_sucursal = 1 AND id_articulo = 202")
            Campo("DELETE FROM cajaturno WHERE id_cajaturno = " & turno)
        End Try
    End Sub

    <Fact>
    Public Sub CompraDeMilesRetiraElTotalYSoloSumaALaSucursal()
        Campo("INSERT INTO cajaturno SET id_sucursal=1, status=1, finturno=0, fechaalta=NOW(), id_caja=1, id_cajasucursal=1, id_usuario=1, id_usuariosucursal=1, punteroinicial=0, punteroinicialntb=0")
        Dim turno As Object = Campo("SELECT MAX(id_cajaturno) FROM cajaturno")
        Dim antes As Decimal = Existencia(202)
        ' Branch 2 gets 50 of the same article, so the test can show that the purchase adds only
        ' to branch 1.
        Campo("INSERT INTO inventario SET id_sucursal = 2, id_articulo = 202, existencia = 50, status = 1")
        Try
            Using f As New FormCompraProveedor
                f.Show()
                Application.DoEvents()
                Dim g As DataGridView = f.DataGridCompraProveedor
                Elegir(f.ComboProveedor, 1)
                g.CurrentCell = g.Rows(0).Cells("CANTIDAD")
                g.BeginEdit(True)
                g.EditingControl.Text = "100"
                g.EndEdit()
                f.txtFolioCompra.Text = "NOTA-32"
                f.TSGuardar.PerformClick()
            End Using
            ' 100 × 12 = 1200.0000: the whole total is taken out of the cash in a single movement.
            Assert.Equal("1200.0000", CStr(Campo("SELECT cantidad FROM cajamovimiento WHERE id_tipomovimientocaja = 5 AND id_movimientocaja = (SELECT factura FROM compra WHERE folio = 'NOTA-32')")))
            Assert.Equal(antes + 100, Existencia(202))
            ' Branch 2 must still hold exactly the 50 it was given.
            Assert.Equal(50D, CDec(Campo("SELECT existencia FROM inventario WHERE id_sucursal = 2 AND id_articulo = 202")))
        Finally
            Campo("DELETE FROM compradetalle WHERE id_compra IN (SELECT id_compra FROM compra WHERE folio = 'NOTA-32')")
            Campo("DELETE FROM compra WHERE folio = 'NOTA-32'")
            Campo("UPDATE inventario SET existencia = " & antes & " WHERE id_sucursal = 1 AND id_articulo = 202")
            Campo("DELETE FROM inventario WHERE id_sucursal = 2 AND id_articulo = 202")
            ' The shift's cash movements are deleted before the shift itself.
            Campo("DELETE FROM cajamovimiento WHERE id_cajaturno = " & turno)
            Campo("DELETE FROM cajaturno WHERE id_cajaturno = " & turno)
        End Try
    End Sub

    <Fact>
    Public Sub PedidoAlAlmacenSeEnviaYLaPlantaLoConfirma()
        ' Today's order lines of branch 1 are deleted before their headers, because the lines are
        ' found by joining them to those headers; this way the form starts with a fresh order.
        Campo("DELETE d FROM pedidosucursaldetalle d INNER JOIN pedidosucursal p ON (p.id_pedidosucursal = d.id_pedidosucursal) WHERE p.id_sucursal = 1 AND DATE(p.fechaalta) = CURDATE()")
        Campo("DELETE FROM pedidosucursal WHERE id_sucursal = 1 AND DATE(fechaalta) = CURDATE()")
        ' Cleared so the Contains check below only sees messages shown during this test.
        Mensajes.Clear()
        Try
            Using f As New FormPedidos
                f.Show()
                Application.DoEvents()
                ' The form is expected to preselect branch 16 as the order's destination.
                Assert.Equal(16, CInt(f.ComboPedidos.SelectedValue))
                ' ID_ARTICULO is compared as text.
                Dim fila As DataGridViewRow = f.DataGridPedidos.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("ID_ARTICULO").Value) = "202")
                fila.Cells("PEDIDO").Value = 4
                f.TSEnviar.PerformClick()
                ' Once the order is sent, the Send button is hidden.
                Assert.False(f.TSEnviar.Visible)
                ' The order must be stored as sent, not extra, to branch 16 and dated today; only
                ' one such row can exist because today's orders were deleted first.
                Dim folio As Object = Campo("SELECT id_pedidosucursal FROM pedidosucursal WHERE id_sucursal = 1 AND enviado = 1 AND extra = 0 AND id_sucursalpedido = 16 AND DATE(fechaalta) = CURDATE()")
                ' 4 units, the line marked as sent, and a total of 4.00.
                Assert.Equal("4.0000|1|4.00", CStr(Campo("SELECT CONCAT_WS('|', cantidad, enviado, total) FROM pedidosucursaldetalle WHERE id_articulo = 202 AND id_pedidosucursal = " & folio)))
                ' The plant's database holds what it received.
                Campo("INSERT INTO lannenexadministrativo.pedidosucursal SELECT * FROM pedidosucursal WHERE id_pedidosucursal = " & folio)
                ' Verification looks for the folio in lannenexadministrativo, which was filled
                ' just before, and is expected to report it as received.
                f.TSVerificar.PerformClick()
                Assert.Contains("FOLIO: " & folio & " PEDIDO A ALMACEN PLANTA", String.Join(" ", Mensajes))
            End Using
        Finally
            ' Only the plant's copy is removed here; branch 1's own rows for today are deleted at
            ' the start of the order tests.
            Campo("DELETE FROM lannenexadministrativo.pedidosucursal WHERE id_sucursal = 1")
        End Try
    End Sub

    <Fact>
    Public Sub TraspasoDeSalidaAPlantaDescuentaInventarioEImprime()
        Dim antes As Decimal = Existencia(202)
        Dim ultimo As Object = Campo("SELECT IFNULL(MAX(id_ventainterna), 0) FROM ventainterna")
        Try
            ' The timer answers the reason dialog that the save opens by pressing btnAceptar; both
            ' the form and the timer are disposed at End Using.
            Using f As New FormVentasInternas, motivo As Timer = Responder(GetType(FormMotivoSucesos), "btnAceptar")
                f.Show()
                Application.DoEvents()
                Assert.Equal(16, CInt(f.ComboSucursal.SelectedValue))
                ' These fields are set as the article search would leave them, and MostrarUnidad
                ' loads the unit, so the search dialog never has to open.
                f.BusquedaArt = True
                f.txtNombreArticulo.Text = "REFRESCO 600 ML"
                f.lblIDArticulo.Text = "202"
                f.MostrarUnidad(202)
                f.txtCantidad.Text = "2"
                f.btnAgregar.PerformClick()
                Assert.Equal(1, f.DataGridVentas.RowCount)
                f.TSGuardar.PerformClick()
            End Using
            ' Only a new transfer counts: it must go from branch 1 to branch 16, with traspaso = 1
            ' and status = 1, and have an id above the old maximum.
            Dim folio As Object = Campo("SELECT id_ventainterna FROM ventainterna WHERE id_sucursal = 1 AND id_sucursalventa = 16 AND traspaso = 1 AND status = 1 AND id_ventainterna > " & ultimo)
            Assert.NotNull(folio)
            ' The 2 units leave branch 1's stock.
            Assert.Equal(antes - 2, Existencia(202))
            Assert.Equal("1|2.0000", CStr(Campo("SELECT CONCAT_WS('|', m.id_tipomovimientoinventario, d.cantidad) FROM inventariomovimiento m INNER JOIN inventariomovimientodetalle d ON (d.id_inventariomovimiento = m.id_inventariomovimiento) WHERE m.tabla = 'VENTAINTERNA' AND m.id_tabla = " & folio)))
            Assert.Contains("PARAM TRASPASO=TRASPASO SALIDA", Ticket())
            ' The printed line shows the quantity with three decimals.
            Assert.Contains("CANTIDAD=2.000|ARTICULO=REFRESCO 600 ML", Ticket())
        Finally
            Campo("UPDATE inventario SET existencia = " & antes & " WHERE id_sucursal = 1 AND id_articulo = 202")
        End Try
    End Sub

    ''' <summary>A transfer out whose second line can't be written is cancelled, the first line's stock comes back and the user is told.</summary>
    <Fact>
    Public Sub TraspasoDeSalidaConUnaLineaQueNoSeGuardaNoQuedaAMedias()
        Dim antes As Decimal = Existencia(202)
        Dim ultimo As Object = Campo("SELECT IFNULL(MAX(id_ventainterna), 0) FROM ventainterna")
        Mensajes.Clear()
        ' The trigger fails only rows for article 4, so the first grid line (202) is written and
        ' the second is refused, which makes the save fail halfway through.
        Campo("CREATE TRIGGER falla_linea BEFORE INSERT ON ventainternadetalle FOR EACH ROW IF NEW.id_articulo = 4 THEN SIGNAL SQLSTATE '45000'; END IF")
        Try
            Using f As New FormVentasInternas, motivo As Timer = Responder(GetType(FormMotivoSucesos), "btnAceptar")
                f.Show()
                Application.DoEvents()
                ' Rows are added straight into the grid, in its column order, without going
                ' through the article search.
                f.DataGridVentas.Rows.Add("202", "REFRESCO 600 ML", 2D, "PIEZA")
                f.DataGridVentas.Rows.Add("4", "TORTILLAS", 1D, "KILO")
                f.TSGuardar.PerformClick()
            End Using
            ' Stock returns to the starting value: the 2 units taken by the first line are put
            ' back.
            Assert.Equal(antes, Existencia(202))
            ' Nothing newer than the old maximum may stay active: a header or an inventory
            ' movement with status 1 would make the count nonzero.
            Assert.Equal(0, CInt(Campo("SELECT COUNT(*) FROM ventainterna v INNER JOIN inventariomovimiento m ON (m.tabla = 'VENTAINTERNA' AND m.id_tabla = v.id_ventainterna) WHERE (v.status = 1 OR m.status = 1) AND v.id_ventainterna > " & ultimo)))
            Assert.Contains(Mensajes, Function(m) m.Contains("NO SE GUARDÓ EL TRASPASO"))
        Finally
            ' Dropped in Finally; if it stayed, every later insert of article 4 into this table
            ' would fail.
            Campo("DROP TRIGGER falla_linea")
            Campo("UPDATE inventario SET existencia = " & antes & " WHERE id_sucursal = 1 AND id_articulo = 202")
        End Try
    End Sub

    ''' <summary>The same for a manual transfer in: it is cancelled, the first line's stock is taken back and the user is told.</summary>
    <Fact>
    Public Sub TraspasoDeEntradaManualConUnaLineaQueNoSeGuardaNoQuedaAMedias()
        Dim antes As Decimal = Existencia(202)
        Dim ultimo As Object = Campo("SELECT IFNULL(MAX(id_comprainterna), 0) FROM comprainterna")
        Mensajes.Clear()
        ' Same trigger, on the incoming-transfer line table.
        Campo("CREATE TRIGGER falla_linea BEFORE INSERT ON comprainternadetalle FOR EACH ROW IF NEW.id_articulo = 4 THEN SIGNAL SQLSTATE '45000'; END IF")
        Try
            Using f As New FormTraspasoEntradaManual, motivo As Timer = Responder(GetType(FormMotivoSucesos), "btnAceptar")
                f.Show()
                Application.DoEvents()
                ' The cells follow the grid's column order.
                f.DataGridCompra.Rows.Add("202", "REFRESCO 600 ML", 2D, "PIEZA", 24D, 12D)
                f.DataGridCompra.Rows.Add("4", "TORTILLAS", 1D, "KILO", 10D, 10D)
                f.TSGuardar.PerformClick()
            End Using
            Assert.Equal(antes, Existencia(202))
            Assert.Equal(0, CInt(Campo("SELECT COUNT(*) FROM comprainterna c INNER JOIN inventariomovimiento m ON (m.tabla = 'COMPRAINTERNA' AND m.id_tabla = c.id_comprainterna) WHERE (c.status = 1 OR m.status = 1) AND c.id_comprainterna > " & ultimo)))
            Assert.Contains(Mensajes, Function(m) m.Contains("ERROR AL GUARDAR EL TRASPASO DE ENTRADA"))
        Finally
            Campo("DROP TRIGGER falla_linea")
            Campo("UPDATE inventario SET existencia = " & antes & " WHERE id_sucursal = 1 AND id_articulo = 202")
        End Try
    End Sub

    ' A transfer's folio typed in the ID box and loaded with F1 shows its header and its lines.
    <Fact>
    Public Sub TraspasoSeCargaPorFolioConF1()
        ' A transfer header and one line are written directly, so the test loads data that the
        ' form did not create.
        Campo("INSERT INTO ventainterna SET id_sucursal = 1, id_sucursalventa = 16, detalle = 'CARGA CON F1', fechaalta = NOW(), traspaso = 1, status = 1, surtido = 0")
        Dim folio As Object = Campo("SELECT MAX(id_ventainterna) FROM ventainterna")
        Campo("INSERT INTO ventainternadetalle SET id_sucursal = 1, id_ventainterna = " & folio & ", id_articulo = 202, cantidad = 3, cantidadtotal = 3, fechaalta = NOW(), status = 1")
        Try
            Using f As New FormVentasInternas
                f.Show()
                Application.DoEvents()
                f.txtID.Text = folio.ToString()
                ' F1 pressed in the ID box with the folio typed is expected to fill the details
                ' text and one grid row.
                Evento(f, "txtID_KeyDown", New KeyEventArgs(Keys.F1))
                Assert.Equal("CARGA CON F1", f.txtDetalles.Text)
                Assert.Equal(1, f.DataGridVentas.RowCount)
            End Using
        Finally
            Campo("DELETE FROM ventainternadetalle WHERE id_ventainterna = " & folio)
            Campo("DELETE FROM ventainterna WHERE id_ventainterna = " & folio)
        End Try
    End Sub

    <Fact>
    Public Sub MermaAutorizadaDescuentaInventarioEImprime()
        Dim antes As Decimal = Existencia(202)
        Dim ultimo As Object = Campo("SELECT IFNULL(MAX(id_inventariomovimiento), 0) FROM inventariomovimiento")
        ' The article search (BusquedaGrid, Forma 13) fills the program's default instance.
        Dim f As FormMermaSucursal = Global.WindowsApplication1.My.MyProject.Forms.FormMermaSucursal
        ' The default instance is never disposed, only closed in Finally, which is why it isn't in
        ' a Using block.
        Try
            Using autoriza As Timer = Autorizar("admin")
                f.Show()
                Application.DoEvents()
                Buscar(f.txtNombreArticulo, f.DataGridBusquedaCodigo, "REFRESCO", 202)
                ' Pressing Enter in the search list put the chosen article's id into the label.
                Assert.Equal("202", f.lblIDArticulo.Text)
                f.txtCantidad.Text = "3"
                f.btnAgregar.PerformClick()
                f.TSGuardar.PerformClick()
                Assert.True(f.Enabled)      ' the authorisation window gave the program back
                Assert.Equal(1, f.DataGridMermaDia.RowCount)
                ' Prints the day's waste ticket, which is read back from the ticket folder below.
                f.ToolStripImprimir.PerformClick()
            End Using
            ' Waste is stored as an inventory movement of type 10 for branch 1, with an id above
            ' the one read before.
            Dim folio As Object = Campo("SELECT id_inventariomovimiento FROM inventariomovimiento WHERE id_sucursal = 1 AND id_tipomovimientoinventario = 10 AND id_inventariomovimiento > " & ultimo)
            Assert.NotNull(folio)
            Assert.Equal(antes - 3, Existencia(202))
            ' The single line holds article 202 and the 3 units.
            Assert.Equal("202|3.0000", CStr(Campo("SELECT CONCAT_WS('|', id_articulo, cantidad) FROM inventariomovimientodetalle WHERE id_inventariomovimiento = " & folio)))
            Assert.Contains("REPORT MermaSucursal_Ticket", Ticket())
            Assert.Contains("ARTICULO=REFRESCO 600 ML|CANTIDADMERMA=3", Ticket())
        Finally
            f.Close()
            ' Every type 10 movement is set to status 0, not only this one, so no active waste is
            ' left for other tests such as MermaDeOtraSucursalNoCuentaComoLaDelDia.
            Campo("UPDATE inventariomovimiento SET status = 0 WHERE id_tipomovimientoinventario = 10")
            Campo("UPDATE inventario SET existencia = " & antes & " WHERE id_sucursal = 1 AND id_articulo = 202")
        End Try
    End Sub

    <Fact>
    Public Sub MermaCanceladaVuelveSoloAlInventarioDeLaSucursal()
        Dim antes As Decimal = Existencia(202)
        Dim ultimo As Object = Campo("SELECT IFNULL(MAX(id_inventariomovimiento), 0) FROM inventariomovimiento")
        ' The same article in another branch's stock.
        Campo("INSERT INTO inventario SET id_articulo = 202, id_sucursal = 2, existencia = 40, status = 1, fechaalta = NOW()")
        ' The highest id is taken to be the branch 2 row just inserted.
        Dim otra As Object = Campo("SELECT MAX(id_inventario) FROM inventario")
        Dim f As FormMermaSucursal = Global.WindowsApplication1.My.MyProject.Forms.FormMermaSucursal
        Try
            Using autoriza As Timer = Autorizar("admin")
                f.Show()
                Application.DoEvents()
                Buscar(f.txtNombreArticulo, f.DataGridBusquedaCodigo, "REFRESCO", 202)
                f.txtCantidad.Text = "3"
                f.btnAgregar.PerformClick()
                f.TSGuardar.PerformClick()
            End Using
            Assert.Equal(antes - 3, Existencia(202))
            ' Delete on the day's line cancels it and puts the 3 back.
            Dim folio As Object = Campo("SELECT id_inventariomovimiento FROM inventariomovimiento WHERE id_sucursal = 1 AND id_tipomovimientoinventario = 10 AND id_inventariomovimiento > " & ultimo)
            ' The day's grid row with this folio is made current, because Delete acts on the
            ' current row.
            f.DataGridMermaDia.CurrentCell = f.DataGridMermaDia.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("FOLIO").Value) = CInt(folio)).Cells("FOLIO")
            Evento(f, "DataGridMermaDia_KeyDown", New KeyEventArgs(Keys.Delete))
            ' 3 taken and 3 put back: branch 1 is back at its starting stock.
            Assert.Equal(antes, Existencia(202))
            ' The cancellation must not touch branch 2's 40.
            Assert.Equal(40D, CDec(Campo("SELECT existencia FROM inventario WHERE id_inventario = " & otra)))
        Finally
            f.Close()
            Campo("DELETE FROM inventario WHERE id_inventario = " & otra)
            Campo("UPDATE inventariomovimiento SET status = 0 WHERE id_tipomovimientoinventario = 10")
            Campo("UPDATE inventario SET existencia = " & antes & " WHERE id_sucursal = 1 AND id_articulo = 202")
        End Try
    End Sub

    <Fact>
    Public Sub InventarioFisicoGuardaLoContado()
        ' Today's counts for branch 1 are removed, so the row checked at the end is the one this
        ' test saves.
        Campo("DELETE FROM inventariofisico WHERE id_sucursal = 1 AND DATE(fechaalta) = CURDATE()")
        ' The cost column holds "$0.00" and is read back with CDec, which takes "$" only where it is
        ' the culture's currency symbol, as on the branches' Mexican Windows.
        Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' The previous culture is restored in Finally, so other tests keep their own.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-MX")
        Try
            Using f As New FormMovimientoInventarioSalida
                f.Show()
                Application.DoEvents()
                ' The row of the article whose CLAVE is 6.
                Dim fila As DataGridViewRow = f.gridInventarioFisico.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells("CLAVE").Value) = 6)
                ' Typed as text; under es-MX the decimal separator is '.', so it reads as 97.5.
                fila.Cells("FISICO").Value = "97.5"
                f.TSGuardar.PerformClick()
                ' Saving a count enables sending.
                Assert.True(f.TSEnviar.Enabled)
                ' The save starts the main window's waiting splash on a worker; it ends on its own.
                Dim principal As FormPrincipal = Global.WindowsApplication1.My.MyProject.Forms.FormPrincipal
                ' DoEvents keeps pumping until the BackgroundWorker finishes, so its completion
                ' runs on the UI thread before the dates are checked.
                While principal.bgwEspera.IsBusy
                    Application.DoEvents()
                End While
                ' Sending first works out the order dates from the branch's supply days: each day
                ' supplies, so the one order is for tomorrow, and nothing is logged.
                Dim desde As Object = Campo("SELECT IFNULL(MAX(id_log), 0) FROM log")
                ' NumPedidos is private, so it is invoked by reflection; it returns the order
                ' dates as strings, and the first one is parsed with CDate under es-MX.
                Dim fechas As String() = CType(GetType(FormMovimientoInventarioSalida).GetMethod("NumPedidos", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing), String())
                Assert.Equal(Today.AddDays(1), CDate(fechas(0)))
                ' No log row from NumPedidos may appear after the maximum id read before the call.
                Assert.Equal(0L, CLng(Campo("SELECT COUNT(*) FROM log WHERE procedimiento = 'NumPedidos' AND id_log > " & desde)))
            End Using
            ' The count is stored as both captura and fisico (97.5) with enviado = 0: it is saved
            ' but not yet sent.
            Assert.Equal("97.5000|97.5000|0", CStr(Campo("SELECT CONCAT_WS('|', captura, fisico, enviado) FROM inventariofisico WHERE id_sucursal = 1 AND id_articulo = 6 AND status = 1 AND DATE(fechaalta) = CURDATE()")))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
            Campo("DELETE FROM inventariofisico WHERE id_sucursal = 1 AND DATE(fechaalta) = CURDATE()")
        End Try
    End Sub

    <Fact>
    Public Sub MermaDeOtraSucursalNoCuentaComoLaDelDia()
        ' Branch 1 records its waste today; branch 2 has none of its own.
        Campo("INSERT INTO inventariomovimiento SET id_tipomovimientoinventario = 10, fechaalta = NOW(), id_sucursal = 1, id_usuario = 1, id_usuariosucursal = 1, status = 1, tabla = 'MERMA', id_tabla = 0, detalles = ''")
        ' Its id is kept so that Finally deletes only this row.
        Dim id As Object = Campo("SELECT MAX(id_inventariomovimiento) FROM inventariomovimiento WHERE id_sucursal = 1")
        ' As branch 2, ValidarEnvioMerma must not count branch 1's waste; the branch is set back
        ' to 1 in Finally.
        IDSucursal = 2
        Try
            Assert.False(New FormPrincipal().ValidarEnvioMerma())
        Finally
            IDSucursal = 1
            Campo("DELETE FROM inventariomovimiento WHERE id_sucursal = 1 AND id_inventariomovimiento = " & id)
        End Try
    End Sub

    <Fact>
    Public Sub PedidoAlAlmacenSeGuardaAunqueOtraSucursalTengaElSuyoAbierto()
        Campo("DELETE d FROM pedidosucursaldetalle d INNER JOIN pedidosucursal p ON (p.id_pedidosucursal = d.id_pedidosucursal) WHERE p.id_sucursal = 1 AND DATE(p.fechaalta) = CURDATE()")
        Campo("DELETE FROM pedidosucursal WHERE id_sucursal = 1 AND DATE(fechaalta) = CURDATE()")
        ' Branch 2 has an order still open and unsent to the same destination, 16.
        Campo("INSERT INTO pedidosucursal SET id_sucursal = 2, id_sucursalpedido = 16, fechaalta = NOW(), status = 1, enviado = 0, surtido = 0, extra = 0")
        Dim otra As Object = Campo("SELECT MAX(id_pedidosucursal) FROM pedidosucursal WHERE id_sucursal = 2")
        Try
            Using f As New FormPedidos
                f.Show()
                Application.DoEvents()
                f.DataGridPedidos.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("ID_ARTICULO").Value) = "202").Cells("PEDIDO").Value = 4
                ' Save, not Send: branch 1's order must be stored even though another branch's
                ' order is open.
                f.TSGuardar.PerformClick()
            End Using
            Assert.Equal("4.0000", CStr(Campo("SELECT d.cantidad FROM pedidosucursaldetalle d INNER JOIN pedidosucursal p ON (p.id_pedidosucursal = d.id_pedidosucursal) WHERE p.id_sucursal = 1 AND p.id_sucursalpedido = 16 AND DATE(p.fechaalta) = CURDATE() AND d.id_articulo = 202")))
        Finally
            Campo("DELETE FROM pedidosucursal WHERE id_pedidosucursal = " & otra)
            Campo("DELETE d FROM pedidosucursaldetalle d INNER JOIN pedidosucursal p ON (p.id_pedidosucursal = d.id_pedidosucursal) WHERE p.id_sucursal = 1 AND DATE(p.fechaalta) = CURDATE()")
            Campo("DELETE FROM pedidosucursal WHERE id_sucursal = 1 AND DATE(fechaalta) = CURDATE()")
        End Try
    End Sub

End Class
