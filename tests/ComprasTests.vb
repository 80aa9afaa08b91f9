Imports System.Reflection

''' <summary>
''' Receiving a warehouse folio, confirming an incoming transfer, a manual transfer in from the second
''' selling branch, the initial inventory and adding an article to the inventory, each opened through
''' its FormPrincipal menu handler against the test database of branch 1 (branch 16 sends). The rows
''' each test writes are removed afterwards.
''' </summary>
Public Class ComprasTests

    ''' <summary>The purchase and transfer menus refuse a day already cut: no register of branch 1 is left cut.</summary>
    Public Sub New()
        ' xUnit creates a new instance for each test, so this setup runs again before every test
        ' in the class.
        Sesion()
        ' Only registers that are both open and cut are changed; all other registers keep their
        ' state.
        Campo("UPDATE caja SET status = 0 WHERE id_sucursal = 1 AND status = 1 AND corte = 1")
    End Sub

    Private Shared Sub Menu(handler As String)
        ' The menu handlers are private instance methods, so reflection finds them by name and
        ' calls them on the default FormPrincipal instance with no sender, as a click would; a
        ' misspelled name makes GetMethod return Nothing and the call throw.
        GetType(FormPrincipal).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Global.WindowsApplication1.My.MyProject.Forms.FormPrincipal, {Nothing, EventArgs.Empty})
    End Sub

    Private Shared Sub Seleccionar(g As DataGridView, columna As String, valor As Object)
        For Each fila As DataGridViewRow In g.Rows
            ' Values are compared as text, so an integer folio matches a cell holding a number or
            ' a string; with duplicates the last match stays current, and with no match the
            ' current cell is left as it was.
            If fila.Cells(columna).Value.ToString = valor.ToString Then g.CurrentCell = fila.Cells(columna)
        Next
    End Sub

    Private Shared Function Listado(g As DataGridView, folio As Integer) As Boolean
        ' Used after a save to check that the folio has dropped out of the pending list.
        Return g.Rows.Cast(Of DataGridViewRow)().Any(Function(r) r.Cells("FOLIO").Value.ToString = folio.ToString)
    End Function

    ''' <summary>
    ''' Runs accion, which opens modal windows (Sesion answers the message boxes). Each window goes
    ''' to the next step whose function gives an action for it; the action runs from the window's
    ''' message queue, outside the timer, because it may itself open windows.
    ''' </summary>
    Private Shared Sub Conducir(accion As Action, ParamArray pasos() As Func(Of Form, Action))
        ' siguiente is shared with the timer callback: it is the index of the next step to match
        ' and, at the end, the number of steps that ran.
        Dim siguiente As Integer = 0
        Mientras(accion, Sub()
                             ' The open windows are copied first because an action can open or
                             ' close windows during the loop.
                             For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                 ' Steps match strictly in order: only pasos(siguiente) is asked,
                                 ' so a window that appears early is passed over until the steps
                                 ' before it have run; windows of exact type Form are skipped and
                                 ' left to the message-box handling.
                                 If siguiente < pasos.Length AndAlso f.Visible AndAlso f.GetType() IsNot GetType(Form) Then
                                     ' A step returns Nothing for a window it does not want, which
                                     ' leaves the counter unchanged so the step is asked again on
                                     ' the next tick.
                                     Dim a As Action = pasos(siguiente)(f)
                                     If a IsNot Nothing Then
                                         ' The counter moves before the action is queued, so a
                                         ' later tick cannot hand the same window to the same step
                                         ' again while its action is still waiting to run.
                                         siguiente += 1
                                         f.BeginInvoke(a)
                                     End If
                                 End If
                             Next
                         End Sub, 100)
        ' Fails when any step never found its window before Mientras returned.
        Assert.Equal(pasos.Length, siguiente)
    End Sub

    Private Shared Function VentaInterna(traspaso As Integer, articulo As Integer, cantidad As Integer) As Integer
        ' A folio sent by branch 16 to branch 1, not yet supplied (surtido = 0); both statements
        ' run in one call and the trailing SELECT LAST_INSERT_ID() returns the new id.
        Dim folio As Integer = CInt(Campo("INSERT INTO ventainterna SET id_sucursal = 16, id_sucursalventa = 1, fechaalta = NOW(), status = 1, surtido = 0, traspaso = " & traspaso & ", detalle = 'PRUEBA', id_usuarioventa = 1, id_usuarioventasucursal = 16; SELECT LAST_INSERT_ID();"))
        ' One line whose cantidad and cantidadtotal are equal, with the article and quantity the
        ' test asserts later.
        Campo("INSERT INTO ventainternadetalle SET id_ventainterna = " & folio & ", id_ventainternasucursal = 16, id_sucursal = 16, id_articulo = " & articulo & ", cantidad = " & cantidad & ", cantidadtotal = " & cantidad & ", status = 1, fechaalta = NOW()")
        Return folio
    End Function

    Private Shared Function Existencia(articulo As Integer) As Decimal
        Return CDec(Campo("SELECT existencia FROM inventario WHERE id_sucursal = 1 AND id_articulo = " & articulo))
    End Function

    ''' <summary>Removes the folio, the purchase received from it and that purchase's movement, and puts the stock back.</summary>
    Private Shared Sub Deshacer(folio As Integer, articulo As Integer, existencia As Decimal)
        ' IFNULL(MAX(...), 0) gives 0 when no purchase was received from the folio, so the deletes
        ' below still form valid SQL and simply match no rows.
        Dim compra As Object = Campo("SELECT IFNULL(MAX(id_comprainterna), 0) FROM comprainterna WHERE id_ventainterna = " & folio & " AND id_ventainternasucursal = 16")
        ' Rows are removed child before parent: movement lines, movement, purchase lines,
        ' purchase, folio lines, folio.
        Campo("DELETE d FROM inventariomovimientodetalle d INNER JOIN inventariomovimiento m ON (m.id_inventariomovimiento = d.id_inventariomovimiento) WHERE m.tabla = 'COMPRAINTERNA' AND m.id_tabla = " & compra)
        Campo("DELETE FROM inventariomovimiento WHERE tabla = 'COMPRAINTERNA' AND id_tabla = " & compra)
        Campo("DELETE FROM comprainternadetalle WHERE id_comprainterna = " & compra)
        Campo("DELETE FROM comprainterna WHERE id_comprainterna = " & compra)
        Campo("DELETE FROM ventainternadetalle WHERE id_ventainterna = " & folio)
        Campo("DELETE FROM ventainterna WHERE id_ventainterna = " & folio)
        ' The stock is set back to the value read before the test rather than reduced by the
        ' received amount, so it is restored even if the amount was wrong.
        Campo("UPDATE inventario SET existencia = " & existencia & " WHERE id_sucursal = 1 AND id_articulo = " & articulo)
    End Sub

    <Fact>
    Public Sub FolioDeAlmacenFirmadoPorElRepartidorEntraAlInventario()
        Dim folio As Integer = VentaInterna(0, 202, 5)
        ' Read after the folio is inserted; creating the folio does not move stock, so the test
        ' expects exactly +5 after receiving it.
        Dim antes As Decimal = Existencia(202)
        ' These flags are written inside the step actions and read once Conducir has returned.
        Dim estaba As Boolean = False, sigueListado As Boolean = True, guardado As Boolean = False
        Try
            ' Steps in order: sign in, pick and load the folio in the list, save the purchase
            ' window, then close the list.
            Conducir(Sub() Menu("tFormConfirmarCompra_Click"),
                     Function(f) If(TypeOf f Is FormFirmasUsuarios, Sub()
                                                                        Dim firma As FormFirmasUsuarios = f
                                                                        firma.txtUsuario.Text = "repartidor"
                                                                        firma.txtPassword.Text = "repartidor"
                                                                        firma.btnAceptar.PerformClick()
                                                                    End Sub, Nothing),
                     Function(f) If(TypeOf f Is FormConfirmarCompra, Sub()
                                                                         Dim g As DataGridView = CType(f, FormConfirmarCompra).DataGridVentas
                                                                         Seleccionar(g, "FOLIO", folio)
                                                                         ' estaba proves the selection really reached the
                                                                         ' folio, since Seleccionar leaves the current row
                                                                         ' unchanged when it finds no match.
                                                                         estaba = g.CurrentRow.Cells("FOLIO").Value.ToString = folio.ToString
                                                                         CType(f, FormConfirmarCompra).TSCargar.PerformClick()
                                                                         ' Read after TSCargar's click has returned; by then
                                                                         ' the received folio must be gone from the list.
                                                                         sigueListado = Listado(g, folio)
                                                                         ' Set only after the click returns, so the closing
                                                                         ' step cannot close the list while this action is
                                                                         ' still using it.
                                                                         guardado = True
                                                                     End Sub, Nothing),
                     Function(f) If(TypeOf f Is FormComprasInterna, Sub() CType(f, FormComprasInterna).TSGuardar.PerformClick(), Nothing),
                     Function(f) If(TypeOf f Is FormConfirmarCompra AndAlso guardado, Sub() f.Close(), Nothing))

            ' After the signature, FormPrincipal.idUser must be "3", the id the test expects for
            ' the repartidor user.
            Assert.Equal("3", Global.WindowsApplication1.My.MyProject.Forms.FormPrincipal.idUser)
            Assert.True(estaba)
            Assert.False(sigueListado)
            Assert.Equal(1, CInt(Campo("SELECT surtido FROM ventainterna WHERE id_ventainterna = " & folio)))
            Assert.Equal(antes + 5, Existencia(202))
            ' The purchase created from the folio must carry the folio's full quantity of 5.
            Assert.Equal(5D, CDec(Campo("SELECT d.cantidadtotal FROM comprainternadetalle d INNER JOIN comprainterna c ON (c.id_comprainterna = d.id_comprainterna) WHERE c.id_ventainterna = " & folio)))
        Finally
            ' Runs even when an assertion fails, so the folio, purchase and stock never leak into
            ' other tests.
            Deshacer(folio, 202, antes)
        End Try
    End Sub

    <Fact>
    Public Sub TraspasoDeEntradaConfirmadoEntraAlInventario()
        ' traspaso = 1 makes this a transfer folio, which the confirmation form lists, here with 3
        ' of article 4.
        Dim folio As Integer = VentaInterna(1, 4, 3)
        Dim antes As Decimal = Existencia(4)
        Dim lineas As Integer = 0, sigueListado As Boolean = True, hecho As Boolean = False
        Try
            Conducir(Sub() Menu("tFormTraspasoEntradaConfirmar_Click"),
                     Function(f) If(TypeOf f Is FormTraspasoEntradaConfirmar, Sub()
                                                                                  Dim t As FormTraspasoEntradaConfirmar = f
                                                                                  Seleccionar(t.DataGridTraspasos, "FOLIO", folio)
                                                                                  ' The detail grid shows the selected transfer's
                                                                                  ' lines; one line is expected, the one VentaInterna
                                                                                  ' wrote.
                                                                                  lineas = t.DataGridCompra.RowCount
                                                                                  t.TSGuardar.PerformClick()
                                                                                  sigueListado = Listado(t.DataGridTraspasos, folio)
                                                                                  hecho = True
                                                                              End Sub, Nothing),
                     Function(f) If(TypeOf f Is FormTraspasoEntradaConfirmar AndAlso hecho, Sub() f.Close(), Nothing))

            Assert.Equal(1, lineas)
            Assert.False(sigueListado)
            Assert.Equal(1, CInt(Campo("SELECT surtido FROM ventainterna WHERE id_ventainterna = " & folio)))
            Assert.Equal(antes + 3, Existencia(4))
            ' Finds the inventory movement of the purchase created from this folio, to check its
            ' type and its line.
            Dim movimiento As Object = Campo("SELECT id_inventariomovimiento FROM inventariomovimiento WHERE tabla = 'COMPRAINTERNA' AND id_tabla = (SELECT id_comprainterna FROM comprainterna WHERE id_ventainterna = " & folio & " AND id_ventainternasucursal = 16)")
            Assert.Equal(2, CInt(Campo("SELECT id_tipomovimientoinventario FROM inventariomovimiento WHERE id_inventariomovimiento = " & movimiento)))
            Assert.Equal(3D, CDec(Campo("SELECT cantidad FROM inventariomovimientodetalle WHERE tabla = 'COMPRAINTERNADETALLE' AND id_articulo = 4 AND id_inventariomovimiento = " & movimiento)))
        Finally
            Deshacer(folio, 4, antes)
        End Try
    End Sub

    <Fact>
    Public Sub TraspasoDeEntradaManualDeOtraSucursalEntraAlInventario()
        Dim antes As Decimal = Existencia(4)
        ' A manual transfer has no folio to find it by, so the new purchase is found later as the
        ' one with an id above this mark.
        Dim ultimo As Object = Campo("SELECT IFNULL(MAX(id_comprainterna), 0) FROM comprainterna")
        Dim origen As Object = Nothing, compra As Object = Nothing, hecho As Boolean = False
        Try
            Conducir(Sub() Menu("tFormTraspasoEntradaManual_Click"),
                     Function(f) If(TypeOf f Is FormTraspasoEntradaManual, Sub()
                                                                               Dim t As FormTraspasoEntradaManual = f
                                                                               origen = t.ComboSucursal.SelectedValue
                                                                               ' The search list BusquedaGrid opened: the article is picked with Enter.
                                                                               t.txtNombreArticulo.Text = "TORTILLAS"
                                                                               Seleccionar(t.DataGridBusquedaCodigo, "NUM", 4)
                                                                               ' OnKeyDown is protected, so reflection raises the
                                                                               ' grid's key handling as a real Enter press would.
                                                                               GetType(DataGridView).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(t.DataGridBusquedaCodigo, {New KeyEventArgs(Keys.Return)})
                                                                               t.txtCantidad.Text = "3"
                                                                               t.btnAgregar.PerformClick()
                                                                               ' Saving opens FormMotivoSucesos, which the next
                                                                               ' step accepts.
                                                                               t.TSGuardar.PerformClick()
                                                                               hecho = True
                                                                           End Sub, Nothing),
                     Function(f) If(TypeOf f Is FormMotivoSucesos, Sub() CType(f, FormMotivoSucesos).btnAceptar.PerformClick(), Nothing),
                     Function(f) If(TypeOf f Is FormTraspasoEntradaManual AndAlso hecho, Sub() f.Close(), Nothing))

            Assert.Equal(2, CInt(origen))
            ' Stays Nothing when no purchase from branch 2 was created; NotNull then fails and the
            ' Finally skips the purchase cleanup.
            compra = Campo("SELECT id_comprainterna FROM comprainterna WHERE id_sucursal = 1 AND id_ventainternasucursal = 2 AND id_comprainterna > " & ultimo)
            Assert.NotNull(compra)
            Assert.Equal(3D, CDec(Campo("SELECT cantidadtotal FROM comprainternadetalle WHERE id_articulo = 4 AND id_comprainterna = " & compra)))
            Assert.Equal(antes + 3, Existencia(4))
            ' The newest event recorded by this form must carry the reason accepted in
            ' FormMotivoSucesos.
            Assert.Equal("RECEPCION DE MERCANCIA", CStr(Campo("SELECT m.motivo FROM sucesos s INNER JOIN sucesos_motivos m ON (m.id_motivo = s.id_motivo) WHERE s.forma = 'FormTraspasoEntradaManual' ORDER BY s.id_suceso DESC LIMIT 1")))
        Finally
            ' The purchase rows are removed only when the purchase was found, but the stock is
            ' always reset.
            If compra IsNot Nothing Then
                Campo("DELETE d FROM inventariomovimientodetalle d INNER JOIN inventariomovimiento m ON (m.id_inventariomovimiento = d.id_inventariomovimiento) WHERE m.tabla = 'COMPRAINTERNA' AND m.id_tabla = " & compra)
                Campo("DELETE FROM inventariomovimiento WHERE tabla = 'COMPRAINTERNA' AND id_tabla = " & compra)
                Campo("DELETE FROM comprainternadetalle WHERE id_comprainterna = " & compra)
                Campo("DELETE FROM comprainterna WHERE id_comprainterna = " & compra)
            End If
            Campo("UPDATE inventario SET existencia = " & antes & " WHERE id_sucursal = 1 AND id_articulo = 4")
        End Try
    End Sub

    <Fact>
    Public Sub InventarioInicialQuedaComoMovimientoYExistencia()
        Dim antes As Decimal = Existencia(202)
        ' The new movement is later found, and removed, as the one with an id above this mark.
        Dim ultimo As Object = Campo("SELECT IFNULL(MAX(id_inventariomovimiento), 0) FROM inventariomovimiento")
        Dim hecho As Boolean = False
        Try
            Conducir(Sub() Menu("tFormMovimientoInventarioEntrada_Click"),
                     Function(f) If(TypeOf f Is FormMovimientoInventarioEntrada, Sub()
                                                                                     Dim m As FormMovimientoInventarioEntrada = f
                                                                                     Seleccionar(m.gridInventario, "ID_ARTICULO", 202)
                                                                                     ' The entered quantity becomes the stock rather than
                                                                                     ' being added to it: with a stock of 10, the cell
                                                                                     ' gets 17, and both the movement line and the stock
                                                                                     ' must then be 17.
                                                                                     m.gridInventario.CurrentRow.Cells("CANTIDAD").Value = antes + 7
                                                                                     m.TSGuardar.PerformClick()
                                                                                     hecho = True
                                                                                 End Sub, Nothing),
                     Function(f) If(TypeOf f Is FormMovimientoInventarioEntrada AndAlso hecho, Sub() f.Close(), Nothing))

            ' Only an active type-8 movement of branch 1 created after the mark counts.
            Dim movimiento As Object = Campo("SELECT id_inventariomovimiento FROM inventariomovimiento WHERE id_sucursal = 1 AND status = 1 AND id_tipomovimientoinventario = 8 AND id_inventariomovimiento > " & ultimo)
            Assert.NotNull(movimiento)
            Assert.Equal(antes + 7, CDec(Campo("SELECT cantidad FROM inventariomovimientodetalle WHERE id_articulo = 202 AND id_inventariomovimiento = " & movimiento)))
            Assert.Equal(antes + 7, Existencia(202))
        Finally
            ' Removes every type-8 movement created after the mark, together with its lines.
            Campo("DELETE d FROM inventariomovimientodetalle d INNER JOIN inventariomovimiento m ON (m.id_inventariomovimiento = d.id_inventariomovimiento) WHERE m.id_tipomovimientoinventario = 8 AND m.id_inventariomovimiento > " & ultimo)
            Campo("DELETE FROM inventariomovimiento WHERE id_tipomovimientoinventario = 8 AND id_inventariomovimiento > " & ultimo)
            Campo("UPDATE inventario SET existencia = " & antes & " WHERE id_sucursal = 1 AND id_articulo = 202")
        End Try
    End Sub

    <Fact>
    Public Sub AltaInventarioDeArticuloBuscado()
        Campo("REPLACE INTO articulo SET id_articulo = 990001, clave = 'T990', nombre = 'ARTICULO PRUEBA ALTA', id_unidad = 2, status = 1")
        ' With no inventory row, the form treats the article as new to the inventory.
        Campo("DELETE FROM inventario WHERE id_articulo = 990001")
        Dim id As String = "", unidad As String = "", hecho As Boolean = False
        Try
            Conducir(Sub() Menu("tFormAltaInventario_Click"),
                     Function(f) If(TypeOf f Is FormAltaInventario, Sub()
                                                                        Dim a As FormAltaInventario = f
                                                                        a.txtNombreArticulo.Text = "PRUEBA ALTA"
                                                                        ' The search list BusquedaGrid opened: its first row is clicked.
                                                                        a.DataGridBusqueda.CurrentCell = a.DataGridBusqueda.Rows(0).Cells(1)
                                                                        ' OnCellClick is protected, so reflection raises it
                                                                        ' for row 0, column 1, which loads the article into
                                                                        ' txtID and txtUnidad.
                                                                        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(a.DataGridBusqueda, {New DataGridViewCellEventArgs(1, 0)})
                                                                        id = a.txtID.Text
                                                                        unidad = a.txtUnidad.Text
                                                                        a.txtReorden.Text = "3"
                                                                        a.txtMinimo.Text = "2"
                                                                        a.txtMaximo.Text = "9"
                                                                        a.TSGuardar.PerformClick()
                                                                        hecho = True
                                                                    End Sub, Nothing),
                     Function(f) If(TypeOf f Is FormAltaInventario AndAlso hecho, Sub() f.Close(), Nothing))

            Assert.Equal("990001", id)
            Assert.Equal("KILO", unidad)
            ' A new inventory row is expected active with zero stock and the entered limits, each
            ' with four decimals.
            Assert.Equal("3.0000 2.0000 9.0000 1 0.0000", Campo("SELECT CONCAT_WS(' ', reorden, minimo, maximo, status, existencia) FROM inventario WHERE id_sucursal = 1 AND id_articulo = 990001"))
        Finally
            Campo("DELETE FROM inventario WHERE id_articulo = 990001")
            Campo("DELETE FROM articulo WHERE id_articulo = 990001")
        End Try
    End Sub

    ''' <summary>
    ''' A supervisor's extra order whose second line has no range (its article's unit was not found)
    ''' is not left half saved: the order is cancelled and the supervisor is told.
    ''' </summary>
    <Fact>
    Public Sub PedidoExtraConUnaLineaFallidaNoQuedaAMedias()
        PedidoExtraQueFallaNoQuedaAMedias(Sub(f)
                                              ' Unlike the first line, this one has blank cells
                                              ' where the first has "1" and "KILO".
                                              f.gridPedido.Rows.Add("202", "POLLO", 1D, "", "", "", "0.0000", f.cmbPedido.SelectedValue, Nothing)
                                              f.TSEnviar.PerformClick()
                                          End Sub)
    End Sub

    ''' <summary>The same when a line can't be written.</summary>
    <Fact>
    Public Sub PedidoExtraConUnaLineaQueNoSeGuardaNoQuedaAMedias()
        PedidoExtraQueFallaNoQuedaAMedias(Sub(f)
                                              ' The rename makes writing the order lines fail, and
                                              ' the Finally restores the table for later tests.
                                              Campo("RENAME TABLE pedidosucursaldetalle TO pedidosucursaldetalle_fuera")
                                              Try
                                                  f.TSEnviar.PerformClick()
                                              Finally
                                                  Campo("RENAME TABLE pedidosucursaldetalle_fuera TO pedidosucursaldetalle")
                                              End Try
                                          End Sub)
    End Sub

    ''' <summary>Opens the supervisor's extra order with a line of tortillas, lets enviar send it, and checks that no order is left and the supervisor is told.</summary>
    Private Sub PedidoExtraQueFallaNoQuedaAMedias(enviar As Action(Of FormExtrasSupervisor))
        ' Orders created during the test are the ones with an id above this mark.
        Dim ultimo As Object = Campo("SELECT IFNULL(MAX(id_pedidosucursal), 0) FROM pedidosucursal")
        ' Emptied so that the final assertion sees only messages raised during this test.
        Mensajes.Clear()
        Dim f As New FormExtrasSupervisor()
        f.Show()
        ' Processes the messages queued by Show before the grid and cmbPedido are used.
        Application.DoEvents()
        ' A complete line of 2 of article 4; the order column takes cmbPedido's selected value.
        f.gridPedido.Rows.Add("4", "TORTILLAS", 2D, "1", "", "KILO", "2.0000", f.cmbPedido.SelectedValue, Nothing)
        enviar(f)
        f.Close()
        ' No active order may remain above the mark, whether none was written or the written one
        ' was cancelled.
        Assert.Equal(0, CInt(Campo("SELECT COUNT(*) FROM pedidosucursal WHERE status = 1 AND id_pedidosucursal > " & ultimo)))
        Assert.Contains(Mensajes, Function(m) m.Contains("NO SE GUARDÓ EL PEDIDO"))
    End Sub

    ''' <summary>An order saved in Pedidos Automaticos whose lines can't be written is cancelled, and the user is told.</summary>
    <Fact>
    Public Sub PedidosAutomaticosConUnaLineaQueNoSeGuardaNoQuedaAMedias()
        Dim ultimo As Object = Campo("SELECT IFNULL(MAX(id_pedidosucursal), 0) FROM pedidosucursal")
        Mensajes.Clear()
        Menu("tFormPedidosAutomatico_Click")
        Application.DoEvents()
        ' Single fails the test if the menu opened no window or more than one.
        Dim f As FormPedidosAutomatico = Application.OpenForms.OfType(Of FormPedidosAutomatico)().Single()
        ' Asks for 2 on the first row so that there is a line to write.
        f.DataGridPedidos.Rows(0).Cells("PEDIDO").Value = 2
        Campo("RENAME TABLE pedidosucursaldetalle TO pedidosucursaldetalle_fuera")
        Try
            f.TSGuardar.PerformClick()
        Finally
            Campo("RENAME TABLE pedidosucursaldetalle_fuera TO pedidosucursaldetalle")
        End Try
        f.Close()
        Assert.Equal(0, CInt(Campo("SELECT COUNT(*) FROM pedidosucursal WHERE status = 1 AND id_pedidosucursal > " & ultimo)))
        Assert.Contains(Mensajes, Function(m) m.Contains("NO SE GUARDÓ EL PEDIDO"))
    End Sub

    ''' <summary>
    ''' The generated automatic order to the warehouse (a sale of REFRESCO a week before gives it its
    ''' line, with the configured raise) whose line can't be written is cancelled, and the one that
    ''' generates it learns that it failed.
    ''' </summary>
    <Fact>
    Public Sub PedidoAutomaticoGeneradoQueNoSeGuardaFallaSinQuedarAMedias()
        Dim ultimo As Object = Campo("SELECT IFNULL(MAX(id_pedidosucursal), 0) FROM pedidosucursal")
        ' A type-12 movement dated six days ago, with a line of 5 of article 202, gives the
        ' generator a sale from a week before.
        Dim movimiento As Object = Campo("INSERT INTO inventariomovimiento SET id_sucursal = 1, id_tipomovimientoinventario = 12, fechaalta = CURDATE() - INTERVAL 6 DAY, status = 1, tabla = 'PRUEBA'; SELECT LAST_INSERT_ID();")
        Campo("INSERT INTO inventariomovimientodetalle SET id_sucursal = 1, id_inventariomovimiento = " & movimiento & ", id_inventariomovimientosucursal = 1, id_articulo = 202, produccion = 0, conversion = 0, cantidad = 5, fechaalta = NOW(), status = 1")
        ' A nonzero raise makes the generator apply the configured raise to the line; the Finally
        ' sets the value back to empty.
        Campo("UPDATE configuracionesauditoria SET valor = '10' WHERE configuracion = 'AUMENTO A PEDIDO AUTOMATICO'")
        Campo("RENAME TABLE pedidosucursaldetalle TO pedidosucursaldetalle_fuera")
        Try
            Dim pedido As New ClassPedido With {.SucursalProveedor = 16, .IDSucursaltmp = 16}
            ' The generator must fail with an exception when it cannot write the line; ThrowsAny
            ' also accepts any exception type derived from Exception.
            Assert.ThrowsAny(Of Exception)(Sub() pedido.setPedidoDetalles(Today.AddDays(1).ToString("yyyy-MM-dd"), True, 0, Now.ToString("yyyy-MM-dd HH:mm:ss"), 1))
        Finally
            Campo("RENAME TABLE pedidosucursaldetalle_fuera TO pedidosucursaldetalle")
            Campo("UPDATE configuracionesauditoria SET valor = '' WHERE configuracion = 'AUMENTO A PEDIDO AUTOMATICO'")
            Campo("DELETE FROM inventariomovimientodetalle WHERE id_inventariomovimiento = " & movimiento)
            Campo("DELETE FROM inventariomovimiento WHERE id_inventariomovimiento = " & movimiento)
        End Try
        ' Checked after the table is restored, since the count query does not use the detail
        ' table.
        Assert.Equal(0, CInt(Campo("SELECT COUNT(*) FROM pedidosucursal WHERE status = 1 AND id_pedidosucursal > " & ultimo)))
    End Sub

    <Fact>
    Public Sub ElSupervisorAbrePedidoPrevioYExtras()
        ' The seeded supervisor's profile, as FormLogin reads it with the user and password on branch 1.
        Dim perfil As Integer = IDPerfil
        ' The global profile is switched to the supervisor's for the menu check and restored in
        ' Finally, so that other tests keep their profile.
        IDPerfil = CInt(Campo("SELECT u.id_perfil FROM usuario u INNER JOIN usuariosucursal i ON (i.id_usuario = u.id_usuario) WHERE u.status = 1 AND i.status = 1 AND i.id_sucursal = 1 AND u.usuario = 'supervisor' AND u.password = MD5('supervisor')"))
        Try
            Menu("PedidoPrevioYExtrasSupervisorToolStripMenuItem_Click")
            Application.DoEvents()
            Dim f As FormExtrasSupervisor = Application.OpenForms.OfType(Of FormExtrasSupervisor)().Single()
            ' With the supervisor's profile, the handler must open the window and leave it
            ' visible.
            Assert.True(f.Visible)
            f.Close()
        Finally
            IDPerfil = perfil
        End Try
    End Sub

    ''' <summary>Today's conversion that produces 4 of POLLO CRUDO adds 4 to its stock in the automatic order (Compras > Pedidos Automaticos).</summary>
    <Fact>
    Public Sub PedidoAutomaticoCuentaUnaVezLaConversionProducida()
        ' The form is opened again on each call so the grid is rebuilt from the database; Single
        ' requires exactly one row for article 6, whose EXISTENCIA is read before the form is
        ' closed.
        Dim leer As Func(Of Decimal) = Function()
                                           Menu("tFormPedidosAutomatico_Click")
                                           Application.DoEvents()
                                           Dim f As FormPedidosAutomatico = Application.OpenForms.OfType(Of FormPedidosAutomatico)().Single()
                                           Dim valor As Decimal = CDec(f.DataGridPedidos.Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells("ID_ARTICULO").Value.ToString = "6").Cells("EXISTENCIA").Value)
                                           f.Close()
                                           Return valor
                                       End Function
        Dim antes As Decimal = leer()
        Dim movimiento As Object = Campo("INSERT INTO inventariomovimiento SET id_sucursal = 1, id_tipomovimientoinventario = 11, fechaalta = NOW(), status = 1, tabla = 'PRUEBA'; SELECT LAST_INSERT_ID();")
        Try
            ' A conversion line (conversion = 1) that produces 4 of article 6 today.
            Campo("INSERT INTO inventariomovimientodetalle SET id_sucursal = 1, id_inventariomovimiento = " & movimiento & ", id_inventariomovimientosucursal = 1, id_articulo = 6, produccion = 0, conversion = 1, cantidad = 4, fechaalta = NOW(), status = 1")
            ' Exactly +4 means the conversion is counted once: with an earlier value of 10 the
            ' grid must show 14, and counting it twice would give 18.
            Assert.Equal(antes + 4, leer())
        Finally
            Campo("DELETE FROM inventariomovimientodetalle WHERE id_inventariomovimiento = " & movimiento)
            Campo("DELETE FROM inventariomovimiento WHERE id_inventariomovimiento = " & movimiento)
        End Try
    End Sub

End Class
