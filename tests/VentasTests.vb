' The counter sale (FormVentaNew) driven through its own buttons and charged through the payment
' forms (FormSeleccionTipoPago, FormPagoVenta), against the seeded database. Needs MariaDB
' (db/setup.sh) and a display (Xvfb).
Public Class VentasTests

    ''' <summary>Branch 1 with an open cash box and shift of today, and no physical inventory taken today.</summary>
    Private Shared Sub CajaAbierta()
        Sesion()
        ' Disables today's type-8 movements of branch 1, so one left by an earlier test does not
        ' block the sale screens.
        Campo("UPDATE inventariomovimiento SET status=0 WHERE id_tipomovimientoinventario=8 AND DATE(fechaalta)=CURDATE() AND id_sucursal=1")
        Campo("INSERT INTO caja SET id_sucursal=1, corte=0, status=1, fechaalta=NOW(), id_usuario=1, id_usuariosucursal=1")
        ' The new box is read back as the highest id right after the insert. The shift below is
        ' tied to it.
        IDCaja = CInt(Campo("SELECT MAX(id_caja) FROM caja"))
        IDCajaSuc = 1
        Campo("INSERT INTO cajaturno SET id_sucursal=1, status=1, finturno=0, fechaalta=NOW(), id_caja=" & IDCaja & ", id_cajasucursal=1, id_usuario=1, id_usuariosucursal=1")
        ' The shift is read back the same way; the program's globals now point at a box and shift
        ' open today.
        ID_TURNO = CInt(Campo("SELECT MAX(id_cajaturno) FROM cajaturno"))
        ID_TURNOSUCURSAL = 1
        Monto_Caja = CDec(Campo("SELECT caja FROM usuario WHERE id_usuario=1"))   ' the cash limit FormLogin keeps
    End Sub

    ''' <summary>The program's own counter sale window (F1), shown and empty.</summary>
    Private Shared Function Mostrador() As FormVentaNew
        ' The project's default instance is used, so every test gets the same form object.
        ' Limpiar(False) empties whatever an earlier test left on it.
        Dim f As FormVentaNew = Global.WindowsApplication1.My.MyProject.Forms.FormVentaNew
        f.Show()
        f.Limpiar(False)
        ' Lets the handlers raised by showing the form run before buttons are tapped.
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Taps the button whose text is texto in the article panel (a family, then an article).</summary>
    Private Shared Sub Tocar(f As FormVentaNew, texto As String)
        Tocar(f.panelArticulos, texto)
    End Sub

    Private Shared Sub Tocar(f As FormVentaTelefonoNew, texto As String)
        Tocar(f.PanelArticulos, texto)
    End Sub

    Private Shared Sub Tocar(panel As Panel, texto As String)
        ' First throws if no button in the panel has that text, so a family must be tapped before
        ' one of its articles.
        panel.Controls.OfType(Of Button)().First(Function(b) b.Text = texto).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs accion, which opens modal windows: each open window of a type in pasos gets its step
    ''' once, queued on its own message loop, while Pruebas answers the message boxes.
    ''' </summary>
    Private Shared Sub Conducir(accion As Action, ParamArray pasos() As Tuple(Of Type, Action(Of Form)))
        ' Steps are keyed by window type, so each type is driven once per action even if it opens
        ' again. If a step closes a window that reopens, nothing drives it the second time.
        Dim hechos As New HashSet(Of Type)
        Mientras(accion, Sub()
                             For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                 For Each p In pasos
                                     ' BeginInvoke queues the step on the window's own message
                                     ' loop, so it runs inside the modal loop, not in the timer
                                     ' callback. The Visible check waits until the window is
                                     ' actually shown.
                                     If f.GetType() Is p.Item1 AndAlso f.Visible AndAlso hechos.Add(p.Item1) Then f.BeginInvoke(p.Item2, f)
                                 Next
                             Next
                         End Sub, 500)
    End Sub

    ''' <summary>Whether the last charge opened the withdrawal window (FormCajaRetiro); it is cancelled.</summary>
    Private Shared retiroAbierto As Boolean

    ''' <summary>Saves the order on screen for later with boton, paying efectivo in cash on FormPagoVenta.</summary>
    Private Shared Sub Guardar(boton As Button, efectivo As String)
        Conducir(Sub() boton.PerformClick(),
                 Tuple.Create(GetType(FormSeleccionTipoPago), New Action(Of Form)(Sub(s) CType(s, FormSeleccionTipoPago).btnEfectivo.PerformClick())),
                 Tuple.Create(GetType(FormPagoVenta), New Action(Of Form)(Sub(p)
                                                                              Dim pago As FormPagoVenta = CType(p, FormPagoVenta)
                                                                              pago.txtEfectivo.Text = efectivo
                                                                              pago.btnEfectivo.PerformClick()
                                                                              pago.btnGuardar.PerformClick()
                                                                              ' When the save is refused the payment window stays
                                                                              ' open. Backing out of both windows ends the modal
                                                                              ' chain, so Guardar returns and the test can check
                                                                              ' what was, or was not, saved.
                                                                              If pago.Visible Then               ' not saved: back to the sale
                                                                                  pago.btnRegresar.PerformClick()
                                                                                  Global.WindowsApplication1.My.MyProject.Forms.FormSeleccionTipoPago.btnRegresar.PerformClick()
                                                                              End If
                                                                          End Sub)))
    End Sub

    ''' <summary>
    ''' Charges the sale on screen as the cashier does: Cobrar, then the payment type button of
    ''' FormSeleccionTipoPago, then pago on FormPagoVenta. Returns the new sale's folio.
    ''' </summary>
    Private Shared Function Cobrar(f As FormVentaNew, tipo As Func(Of FormSeleccionTipoPago, Button), pago As Action(Of FormPagoVenta)) As Long
        ' Both sale windows go through the same charge flow, passing their own closing, charge and
        ' sale-list controls.
        Return Cobrar(f.btnPagar, f.btnCobrar, f.DataGridVenta, tipo, pago)
    End Function

    Private Shared Function Cobrar(f As FormVentaTelefonoNew, tipo As Func(Of FormSeleccionTipoPago, Button), pago As Action(Of FormPagoVenta)) As Long
        Return Cobrar(f.btnPagar, f.btnCobrar, f.DataGridVenta, tipo, pago)
    End Function

    Private Shared Function Cobrar(pagar As Button, boton As Button, lista As DataGridView, tipo As Func(Of FormSeleccionTipoPago, Button), pago As Action(Of FormPagoVenta)) As Long
        ' The new sale is recognised by the highest id growing. IFNULL gives 0 on an empty table,
        ' so the first sale still counts as new.
        Dim antes As Long = CLng(Campo("SELECT IFNULL(MAX(id_venta),0) FROM venta"))
        ' Opens the closing panel, where the charge button lives, before the modal windows are
        ' driven.
        pagar.PerformClick()
        retiroAbierto = False
        ' The withdrawal window is answered with Cancel and noted, so a cash limit reached mid-run
        ' does not stall the charge.
        Conducir(Sub() boton.PerformClick(),
                 Tuple.Create(GetType(FormSeleccionTipoPago), New Action(Of Form)(Sub(s) tipo(CType(s, FormSeleccionTipoPago)).PerformClick())),
                 Tuple.Create(GetType(FormPagoVenta), New Action(Of Form)(Sub(p) pago(CType(p, FormPagoVenta)))),
                 Tuple.Create(GetType(FormCajaRetiro), New Action(Of Form)(Sub(r)
                                                                               retiroAbierto = True
                                                                               CType(r, FormCajaRetiro).btnCancelar.PerformClick()
                                                                           End Sub)))
        Dim venta As Long = CLng(Campo("SELECT IFNULL(MAX(id_venta),0) FROM venta"))
        ' If no sale appeared, the failure text joins the messages the program showed, which says
        ' why.
        Assert.True(venta > antes, String.Join(" | ", Mensajes))
        Assert.Equal(0, lista.RowCount)      ' Limpiar ran after the charge
        Return venta
    End Function

    <Fact>
    Public Sub VentaMostradorEnEfectivo()
        CajaAbierta()
        Dim f As FormVentaNew = Mostrador()
        Tocar(f, "POLLOS")
        Tocar(f, "MEDIO POLLO")
        Tocar(f, "MEDIO POLLO")
        ' Back to the families so the drinks family can be tapped.
        f.btnInicio.PerformClick()
        Tocar(f, "BEBIDAS")
        Tocar(f, "REFRESCO 600 ML")
        ' Two halves and one soda: the card sale shows a half at 80.00, so 2 × 80.00 + 25.00 =
        ' 185.00.
        Assert.Equal("185.00", f.txtTotalVenta.Text)

        Dim venta As Long = Cobrar(f, Function(s) s.btnEfectivo, Sub(p)
                                                                      ' The amount handed over is typed, applied with the
                                                                      ' cash button, then charged.
                                                                      p.txtEfectivo.Text = "500"
                                                                      p.btnEfectivo.PerformClick()
                                                                      p.btnCobrar.PerformClick()
                                                                  End Sub)

        ' The sale keeps the total charged and the cash handed over; the 315.00 of change is not
        ' among these columns.
        Assert.Equal("1|185.00|500.00", CStr(Campo("SELECT CONCAT_WS('|', status, pagototal, efectivo) FROM venta WHERE id_venta=" & venta)))
        Assert.False(retiroAbierto)      ' the shift's cash is under the seeded cashier's limit
        ' Lines come as quantity|article pairs joined by commas in article order: two of article 2
        ' and one of article 202.
        Assert.Equal("2.0000|2,1.0000|202", CStr(Campo("SELECT GROUP_CONCAT(cantidad, '|', id_articulo ORDER BY id_articulo) FROM ventadetalle WHERE id_venta=" & venta)))
        ' The cash row keeps what was handed over and, as its real amount, the sale total.
        Assert.Equal("1|500.00|185.00", CStr(Campo("SELECT GROUP_CONCAT(id_tipopagoventa, '|', importe, '|', importereal) FROM ventadetallepago WHERE id_venta=" & venta)))
        ' The inventory movement written for this sale carries the same lines as the sale.
        Assert.Equal("2.0000|2,1.0000|202", CStr(Campo("SELECT GROUP_CONCAT(d.cantidad, '|', d.id_articulo ORDER BY d.id_articulo) FROM inventariomovimiento m JOIN inventariomovimientodetalle d ON d.id_inventariomovimiento=m.id_inventariomovimiento WHERE m.tabla='VENTA' AND m.id_tabla=" & venta)))
    End Sub

    <Fact>
    Public Sub VentaMostradorConTarjetaPorPinPad()
        CajaAbierta()
        ' A folder unique to this test receives the tickets, so files from other tests never mix
        ' in. It is named through TICKETS_DIR and unset in Finally.
        Dim tickets As String = IO.Path.Combine(IO.Path.GetTempPath(), "tickets-" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("TICKETS_DIR", tickets)
        ' Turns both pin pad settings on for this sale. They are turned off again in Finally even
        ' if the charge fails.
        Campo("UPDATE configuracionesauditoria SET valor='1' WHERE configuracion IN ('USA PINPAD', 'AMBIENTE PINPAD')")
        Dim venta As Long
        Try
            Dim f As FormVentaNew = Mostrador()
            Tocar(f, "POLLOS")
            Tocar(f, "MEDIO POLLO")
            ' Tarjeta puts the whole total on card; the operation number is typed from the terminal.
            venta = Cobrar(f, Function(s) s.btnTarjeta, Sub(p)
                                                            p.txtOperacion.Text = "123456"
                                                            p.btnCobrar.PerformClick()
                                                        End Sub)
        Finally
            Campo("UPDATE configuracionesauditoria SET valor='0' WHERE configuracion IN ('USA PINPAD', 'AMBIENTE PINPAD')")
            Environment.SetEnvironmentVariable("TICKETS_DIR", Nothing)
        End Try

        ' The card row holds exactly the total, 80.00 for one half, both as amount and as real
        ' amount.
        Assert.Equal("2|80.00|80.00", CStr(Campo("SELECT GROUP_CONCAT(id_tipopagoventa, '|', importe, '|', importereal) FROM ventadetallepago WHERE id_venta=" & venta)))
        ' The pin pad operation leaves exactly one log row tied to the sale.
        Assert.Equal(1L, CLng(Campo("SELECT COUNT(*) FROM logpinpad WHERE id_venta=" & venta)))
        Assert.Equal(1L, CLng(Campo("SELECT COUNT(*) FROM inventariomovimiento WHERE tabla='VENTA' AND id_tabla=" & venta)))
        ' Single requires that exactly one ticket file was written.
        Dim ticket As String = IO.File.ReadAllText(IO.Directory.GetFiles(tickets).Single())
        Assert.Contains("REPORT CrystalReportTicketVenta", ticket)
        ' Ticket fields are separated by "|", so matching the whole field avoids hitting a longer
        ' number.
        Assert.Contains("|totalpago=80.00|", ticket)
        Assert.Contains("articulo=MEDIO POLLO", ticket)
    End Sub

    <Fact>
    Public Sub TicketDeVentaDeMasDeMilPesosLlevaSuSubtotal()
        CajaAbierta()
        Dim tickets As String = IO.Path.Combine(IO.Path.GetTempPath(), "tickets-" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("TICKETS_DIR", tickets)
        Try
            Dim f As FormVentaNew = Mostrador()
            Tocar(f, "POLLOS")
            ' Thirteen halves make 13 × 80.00 = 1040.00, over a thousand. The 1100 handed over
            ' covers it.
            For i As Integer = 1 To 13
                Tocar(f, "MEDIO POLLO")
            Next
            Cobrar(f, Function(s) s.btnEfectivo, Sub(p)
                                                     p.txtEfectivo.Text = "1100"
                                                     p.btnEfectivo.PerformClick()
                                                     p.btnCobrar.PerformClick()
                                                 End Sub)
        Finally
            Environment.SetEnvironmentVariable("TICKETS_DIR", Nothing)
        End Try
        Dim ticket As String = IO.File.ReadAllText(IO.Directory.GetFiles(tickets).First())
        ' Captures the text between "|subtotal=" and the next "|". It is parsed with the invariant
        ' culture so "1040.00" reads the same whatever the machine's culture.
        Dim subtotal As String = Text.RegularExpressions.Regex.Match(ticket, "\|subtotal=([^|]*)\|").Groups(1).Value
        Assert.Equal(1040D, Decimal.Parse(subtotal, Globalization.CultureInfo.InvariantCulture))
    End Sub

    <Fact>
    Public Sub VentaPendienteSeGuardaYSeCobraDesdePendientes()
        CajaAbierta()
        ' The highest pending folio before saving, so the new order is recognised by a higher one.
        Dim antes As Long = CLng(Campo("SELECT IFNULL(MAX(id_venta),0) FROM ventatmp"))
        Dim f As FormVentaNew = Mostrador()
        Tocar(f, "POLLOS")
        Tocar(f, "TORTILLAS")
        ' The pick-up and prepaid check boxes are on the closing panel, which this button opens.
        f.btnPagar.PerformClick()
        f.checkPasoporel.Checked = True          ' the customer picks it up: only a name is needed
        f.checkTodoPagado.Checked = True         ' and pays it in full when ordering
        f.txtCliente.Text = "JUAN PRUEBA"
        Guardar(f.btnGuardar, "20")
        Dim folio As Long = CLng(Campo("SELECT IFNULL(MAX(id_venta),0) FROM ventatmp WHERE id_sucursal=1"))
        Assert.True(folio > antes, String.Join(" | ", Mensajes))
        ' The saved order is for pick-up and prepaid, not yet charged, with one line of article 4.
        Assert.Equal("1|1|0|1.0000|4", CStr(Campo("SELECT CONCAT_WS('|', t.pasoporel, t.todopagado, t.cobrado, d.cantidad, d.id_articulo) FROM ventatmp t JOIN ventatmpdetalle d ON d.id_venta=t.id_venta AND d.id_ventasucursal=t.id_sucursal WHERE t.id_sucursal=1 AND t.id_venta=" & folio)))
        Assert.Equal(0, f.DataGridVenta.RowCount)

        ' Recalled from the pending list, it is charged like any sale and leaves the list.
        f.btnPendientes.PerformClick()
        ' Pending buttons are named folio-branch; folio 57 of branch 1 would be "57-1".
        f.panelMuestraVentasPendientes.Controls.OfType(Of Button)().First(Function(b) b.Name = folio & "-1").PerformClick()
        Application.DoEvents()
        Assert.Equal(CStr(folio), f.lblD_Venta.Text)
        ' The recalled order brings back its total of 20.00 for the one article.
        Assert.Equal("20.00", f.txtTotalVenta.Text)
        ' A recalled order is not changed: Agrega refuses on its first line.
        Dim avisos As Integer = Mensajes.Count
        f.btnAgrega.PerformClick()
        Assert.Contains(Mensajes.Skip(avisos), Function(m) m.Contains("NO TIENE PERMISO DE MODIFICAR LA VENTA"))
        Dim venta As Long = Cobrar(f, Function(s) s.btnEfectivo, Sub(p)
                                                                     p.txtEfectivo.Text = "20"
                                                                     p.btnEfectivo.PerformClick()
                                                                     p.btnCobrar.PerformClick()
                                                                 End Sub)
        ' The charged sale has the recalled order's single line and keeps its prepaid mark.
        Assert.Equal("1.0000|4", CStr(Campo("SELECT GROUP_CONCAT(cantidad, '|', id_articulo) FROM ventadetalle WHERE id_venta=" & venta)))
        Assert.Equal(1, CInt(Campo("SELECT todopagado FROM venta WHERE id_venta=" & venta)))
        ' Charging marks the pending order as charged, which takes it off the list.
        Assert.Equal(1, CInt(Campo("SELECT cobrado FROM ventatmp WHERE id_sucursal=1 AND id_venta=" & folio)))
    End Sub

    <Fact>
    Public Sub PendienteDeOtraSucursalCobradoConTarjetaPasaSuPagoATarjeta()
        CajaAbierta()
        Dim f As FormVentaNew = Mostrador()
        Tocar(f, "POLLOS")
        Tocar(f, "TORTILLAS")
        f.btnPagar.PerformClick()
        f.checkPasoporel.Checked = True
        f.txtCliente.Text = "ANA NORTE"
        Guardar(f.btnGuardar, "20")
        Dim folio As Long = CLng(Campo("SELECT IFNULL(MAX(id_venta),0) FROM ventatmp WHERE id_sucursal=1"))
        ' Branch 2 took the order, and its cash payment, and sent it here to be picked up.
        Campo("UPDATE ventatmp SET id_sucursal=2 WHERE id_venta=" & folio & "; UPDATE ventatmpdetalle SET id_sucursal=2, id_ventasucursal=2 WHERE id_venta=" & folio & "; UPDATE ventatmpdetallepago SET id_sucursal=2, id_ventatmpsucursal=2 WHERE id_ventatmp=" & folio)
        f.btnPendientes.PerformClick()
        f.panelMuestraVentasPendientes.Controls.OfType(Of Button)().First(Function(b) b.Name = folio & "-2").PerformClick()
        Application.DoEvents()
        ' Paid by card on pickup: the order's payment row says so.
        Cobrar(f, Function(s) s.btnTarjeta, Sub(p)
                                               p.txtOperacion.Text = "123456"
                                               p.btnCobrar.PerformClick()
                                           End Sub)
        ' The payment row saved in cash now reads as a card payment for the same 20.00.
        Assert.Equal("2|PAGO CON TARJETA|20.00", CStr(Campo("SELECT CONCAT_WS('|', id_tipopagoventa, detalle, importe) FROM ventatmpdetallepago WHERE id_sucursal=2 AND id_ventatmp=" & folio)))
    End Sub

    <Fact>
    Public Sub PendienteQueNoSeGuardaLoDice()
        CajaAbierta()
        Dim f As FormVentaNew = Mostrador()
        Tocar(f, "POLLOS")
        Tocar(f, "TORTILLAS")
        f.btnPagar.PerformClick()
        f.checkPasoporel.Checked = True
        f.txtCliente.Text = "LUIS SINHORA"
        ' With no hour the save is refused; the order must not be written and a message must say
        ' so.
        f.txtHora.Text = ""                      ' no agreed time, and the hour box left empty
        Dim avisos As Integer = Mensajes.Count
        Guardar(f.btnGuardar, "20")
        ' Looked up by the alias typed above, since no folio exists when the save fails.
        Assert.Equal(0L, CLng(Campo("SELECT COUNT(*) FROM ventatmp WHERE alias_cliente='LUIS SINHORA'")))
        Assert.Contains(Mensajes.Skip(avisos), Function(m) m.Contains("NO SE PUDO GUARDAR LA VENTA PENDIENTE"))
    End Sub

    <Fact>
    Public Sub TarjetaDePuntosSeConsultaConSuSucursal()
        Sesion()
        ' "77" plus the time to the millisecond makes a card number unique to this run.
        Dim numero As String = "77" & DateTime.Now.ToString("HHmmssfff")
        Campo("INSERT INTO cliente SET id_sucursal=1, id_clienteremoto=0, nombre='LUZ', apellido='PUNTOS', status=1, fechaalta=NOW()")
        ' The card is given a fixed registration date, which the consultation must show as its
        ' date.
        Campo("INSERT INTO tarjetapuntos SET id_sucursal=1, numero='" & numero & "', saldo=35, status=1, fechaalta='2024-03-10 09:30:00', id_clientesucursal=1, id_cliente=(SELECT MAX(id_cliente) FROM cliente)")
        Dim f As FormVentaNew = Mostrador()
        f.btnPuntos.PerformClick()
        f.txtNumTarjeta.Text = numero
        f.btnConsultaPuntos.PerformClick()
        Assert.Equal(New Date(2024, 3, 10), f.fechaAltaPuntos.Value.Date)
        ' The card's branch 1 is shown by name, which the seeded database gives as MATRIZ.
        Assert.Equal("MATRIZ", f.txtSucursalPuntos.Text)
    End Sub

    ''' <summary>Loads a new points card of branch 1 into the sale's card box, as typing it and leaving the box does.</summary>
    Private Shared Sub ConTarjeta(f As FormVentaNew)
        movTarjeta = 3                       ' the daily card movements FormLogin reads from configuraciones
        ' The number is unique per run; leaving the box must load this card, shown by its id
        ' filling in.
        Dim numero As String = "7" & DateTime.Now.ToString("HHmmssff")
        Campo("INSERT INTO cliente SET id_sucursal=1, id_clienteremoto=0, nombre='RAUL', apellido='TARJETA', status=1, fechaalta=NOW()")
        Campo("INSERT INTO tarjetapuntos SET id_sucursal=1, numero='" & numero & "', saldo=10, status=1, fechaalta=NOW(), id_clientesucursal=1, id_cliente=(SELECT MAX(id_cliente) FROM cliente)")
        f.txtTarjetaPuntos.Text = numero
        Evento(f, "txtTarjetaPuntos_Leave")
        Assert.NotEqual("", f.lbIDTarjeta.Text)
    End Sub

    <Fact>
    Public Sub ConsumoSeIniciaTrasQuitarLaTarjetaDePuntos()
        CajaAbierta()
        Dim f As FormVentaNew = Mostrador()
        ConTarjeta(f)
        ' A card is not allowed in a staff meal: the first press drops it, the second starts the meal.
        f.btnConsumos.PerformClick()
        f.btnConsumos.PerformClick()
        ' The title shows the staff-meal screen opened after the card was dropped.
        Assert.Equal("PRODUCTOS DE CONSUMO", f.lbTitulo.Text)
    End Sub

    <Fact>
    Public Sub PromocionSoloTarjetaVencidaNoSeOfreceConTarjeta()
        CajaAbierta()
        Dim nombre As String = "VENCIDA " & DateTime.Now.ToString("HHmmssfff")
        ' A card-only promotion linked to articles whose date range is already over. IFNULL gives
        ' it id 1 if the table is empty.
        Campo("INSERT INTO promocion (id_promocion, nombre, solotarjeta, ligadoarticulo, fechainicio, fechafin, status) SELECT IFNULL(MAX(id_promocion),0)+1, '" & nombre & "', 1, 1, '2020-01-01', '2020-01-31', 1 FROM promocion")
        ' The promotion is enabled for branch 1, so only its expiry can keep it off the panel.
        Campo("INSERT INTO promocionsucursal SET id_sucursal=1, status=1, id_promocion=(SELECT MAX(id_promocion) FROM promocion)")
        Dim f As FormVentaNew = Mostrador()
        Tocar(f, "POLLOS")
        Tocar(f, "MEDIO POLLO")
        ConTarjeta(f)
        f.btnPromociones.PerformClick()
        ' The promotion name carries the time, so no other promotion can match or hide a failure.
        Assert.DoesNotContain(f.panelArticulos.Controls.OfType(Of Button)(), Function(b) b.Text = nombre)
    End Sub

    <Fact>
    Public Sub CortesiaDeArticuloSinPrecioEnDosPromocionesSeAgrega()
        CajaAbierta()
        ' The article has no price of its own and sits in two promotions; the voucher is not a gift.
        Campo("INSERT INTO articulo SET nombre='SALSA CORTESIA', precioventa=0, puntos=0, compuesto=0, status=1, venta=1")
        Dim idArticulo As String = CStr(Campo("SELECT MAX(id_articulo) FROM articulo"))
        For Each precio As String In {"15", "20"}
            ' Two promotions with the same article at 15 and 20; each takes the highest id plus
            ' one.
            Campo("INSERT INTO promocion (id_promocion, nombre, precio, status) SELECT MAX(id_promocion)+1, 'SALSA', " & precio & ", 1 FROM promocion")
            Campo("INSERT INTO promociondetalle SET id_promocion=(SELECT MAX(id_promocion) FROM promocion), id_articulo=" & idArticulo & ", cantidad=1, status=1")
        Next
        Dim codigo As String = DateTime.Now.ToString("HHmmssfff")
        ' The voucher is neither exchanged nor a gift. Its code is the time of day, unique per
        ' run.
        Campo("INSERT INTO cortesia (id_cortesia, id_sucursal, codigo, id_articulo, cantidad, status, canjeado, id_usuarioautoriza, id_usuarioautorizasucursal) SELECT IFNULL(MAX(id_cortesia),0)+1, 1, '" & codigo & "', " & idArticulo & ", 1, 1, 0, 1, (SELECT id_sucursal FROM usuario WHERE id_usuario=1) FROM cortesia")
        Campo("INSERT INTO cortesiasucursal SET id_cortesia=(SELECT MAX(id_cortesia) FROM cortesia), id_cortesiasuc=1, id_sucursal=1, status=1")
        Dim f As FormVentaNew = Mostrador()
        ' The folio typed is "1" followed by the voucher code.
        f.txtFolioCortesia.Text = "1" & codigo
        Evento(f, "txtFolioCortesia_KeyDown", New KeyEventArgs(Keys.Return))
        ' Passes when the sale list has a row for the article, with cell and id compared as text.
        Assert.Contains(f.DataGridVenta.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells("ID_ARTICULO").Value) = idArticulo)
    End Sub

    ''' <summary>A customer of colony 1 with a new phone number (returned in numero); returns the customer's id.</summary>
    Private Shared Function ClienteConTelefono(nombre As String, apellido As String, ByRef numero As String) As Long
        ' "55" plus the time to the millisecond makes a phone number no earlier customer has.
        numero = "55" & DateTime.Now.ToString("HHmmssfff")
        Campo("INSERT INTO telefono SET id_sucursal=1, telefono='" & numero & "', status=1, fechaalta=NOW()")
        ' The customer takes the phone just inserted and colony 1, whose delivery cost prices the
        ' service line.
        Campo("INSERT INTO cliente SET id_sucursal=1, id_clienteremoto=0, nombre='" & nombre & "', apellido='" & apellido & "', calle='JUAREZ', numero='12', id_colonia=1, id_coloniasucursal=1, status=1, fechaalta=NOW(), id_telefonosucursal=1, id_telefono=(SELECT MAX(id_telefono) FROM telefono)")
        Return CLng(Campo("SELECT MAX(id_cliente) FROM cliente"))
    End Function

    ''' <summary>The phone sale window (F2) with a delivery order of half a chicken on screen.</summary>
    Private Shared Function PedidoADomicilio() As FormVentaTelefonoNew
        ' The default instance is shared by every phone test, so each leaves it cleared or
        ' disposed.
        Dim f As FormVentaTelefonoNew = Global.WindowsApplication1.My.MyProject.Forms.FormVentaTelefonoNew
        f.Show()
        Application.DoEvents()
        f.cmbPlataformas.SelectedValue = 1                 ' DOMICILIO
        Tocar(f, "POLLOS")
        Tocar(f, "MEDIO POLLO")
        Return f
    End Function

    <Fact>
    Public Sub VentaTelefonoClienteBuscadoPorNumero()
        CajaAbierta()
        Dim numero As String = Nothing
        Dim idCliente As Long = ClienteConTelefono("ANA", "TELEFONO", numero)
        Campo("UPDATE configuracionesauditoria SET valor='0' WHERE id_configuracionesauditoria=23")   ' no other phone window open
        Dim tickets As String = IO.Path.Combine(IO.Path.GetTempPath(), "tickets-" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("TICKETS_DIR", tickets)
        Dim venta As Long
        Try
            Dim f As FormVentaTelefonoNew = PedidoADomicilio()
            ' In the closing panel the operator types the number and leaves the box: the customer is looked up.
            f.btnPagar.PerformClick()
            ' The window is activated first so the focus moves below take effect. Moving focus
            ' from the phone box to the extension box runs the lookup, as the operator's Tab
            ' would.
            f.Activate()
            Application.DoEvents()
            f.txtTelefono.Focus()
            f.txtTelefono.Text = numero
            f.txtExtension.Focus()
            Application.DoEvents()
            Assert.Equal(CStr(idCliente), f.lbIDCliente.Text)
            Assert.Equal("ANA", f.txtNombre.Text)
            venta = Cobrar(f, Function(s) s.btnEfectivo, Sub(p)
                                                             p.txtEfectivo.Text = "100"
                                                             p.btnEfectivo.PerformClick()
                                                             p.btnCobrar.PerformClick()
                                                         End Sub)
        Finally
            Environment.SetEnvironmentVariable("TICKETS_DIR", Nothing)
            Campo("UPDATE configuracionesauditoria SET valor='0' WHERE id_configuracionesauditoria=23")
        End Try

        ' A phone sale (type 2) tied to the customer found by the number, for one half at 80.00.
        Assert.Equal("2|" & idCliente & "|80.00", CStr(Campo("SELECT CONCAT_WS('|', id_tipoventa, id_cliente, pagototal) FROM venta WHERE id_venta=" & venta)))
        Assert.Equal("1.0000|2", CStr(Campo("SELECT GROUP_CONCAT(cantidad, '|', id_articulo) FROM ventadetalle WHERE id_venta=" & venta)))
        ' Cash row: 100 handed over, 80.00 as the real amount.
        Assert.Equal("1|100.00|80.00", CStr(Campo("SELECT GROUP_CONCAT(id_tipopagoventa, '|', importe, '|', importereal) FROM ventadetallepago WHERE id_venta=" & venta)))
        Assert.Equal("1", CStr(Campo("SELECT GROUP_CONCAT(status) FROM tiempo WHERE id_sucursal=1 AND id_venta=" & venta)))   ' what FormTiempos lists once bagged
        ' The phone sale's ticket is printed twice.
        Dim ticket As String = IO.File.ReadAllText(IO.Directory.GetFiles(tickets).First())
        ' Both copies land in the test's own folder, so two files mean the ticket was printed
        ' twice.
        Assert.Equal(2, IO.Directory.GetFiles(tickets).Length)
        Assert.Contains("REPORT CrystalReportTicketTelefono", ticket)
        ' The ticket carries the customer's full name and the phone typed.
        Assert.Contains("nombre=ANA TELEFONO|telefono=" & numero & "|", ticket)
        Assert.Contains("articulo=MEDIO POLLO", ticket)
    End Sub

    <Fact>
    Public Sub VentaTelefonoADomicilioSeGuardaConSuServicio()
        CajaAbierta()
        Dim numero As String = Nothing
        Dim idCliente As Long = ClienteConTelefono("LUIS", "DOMICILIO", numero)
        Dim antes As Long = CLng(Campo("SELECT IFNULL(MAX(id_venta),0) FROM ventatmp"))
        Campo("UPDATE configuracionesauditoria SET valor='0' WHERE id_configuracionesauditoria=23")
        Try
            Dim f As FormVentaTelefonoNew = PedidoADomicilio()
            ' The operator types the number and presses Enter: the customer and the colony's price are looked up.
            f.btnPagar.PerformClick()
            f.txtTelefono.Text = numero
            ' The Enter key is sent through the handler by name, as a KeyPress from the keyboard
            ' would be.
            Evento(f, "txtTelefono_KeyPress", New KeyPressEventArgs(ChrW(Keys.Return)))
            Application.DoEvents()
            Assert.Equal(CStr(idCliente), f.lbIDCliente.Text)
            ' The delivery line is priced at the customer's colony (colonia.costoenvio).
            Tocar(f, "SERVICIO A DOMICILIO")
            Tocar(f, "SERVICIO A DOMICILIO")
            ' One half plus the delivery: 80.00 + 30.00 = 110.00.
            Assert.Equal("110.00", f.txtTotalVenta.Text)
            ' Saved as a pending order with 200 in cash, rather than charged.
            Guardar(f.btnPendiente, "200")
        Finally
            Campo("UPDATE configuracionesauditoria SET valor='0' WHERE id_configuracionesauditoria=23")
        End Try

        ' The new folio is found by the customer's id, which is unique to this run.
        Dim folio As Long = CLng(Campo("SELECT IFNULL(MAX(id_venta),0) FROM ventatmp WHERE id_sucursal=1 AND id_cliente=" & idCliente))
        Assert.True(folio > antes, String.Join(" | ", Mensajes))
        ' Ordered by article: the half (article 2) at 80.00, then the delivery line (article 1311)
        ' at 30.00.
        Assert.Equal("1.0000|2|80.00,1.0000|1311|30.00", CStr(Campo("SELECT GROUP_CONCAT(cantidad, '|', id_articulo, '|', costo ORDER BY id_articulo) FROM ventatmpdetalle WHERE id_ventasucursal=1 AND id_venta=" & folio)))
    End Sub

    <Fact>
    Public Sub PedidoTelefonicoQueNoSeGuardaLoDice()
        CajaAbierta()
        Dim numero As String = Nothing
        Dim idCliente As Long = ClienteConTelefono("EVA", "SINHORA", numero)
        Campo("UPDATE configuracionesauditoria SET valor='0' WHERE id_configuracionesauditoria=23")
        Dim avisos As Integer = Mensajes.Count
        Dim f As FormVentaTelefonoNew = PedidoADomicilio()
        Try
            f.btnPagar.PerformClick()
            f.txtTelefono.Text = numero
            Evento(f, "txtTelefono_KeyPress", New KeyPressEventArgs(ChrW(Keys.Return)))
            Application.DoEvents()
            Tocar(f, "SERVICIO A DOMICILIO")
            Tocar(f, "SERVICIO A DOMICILIO")
            ' Emptied after the lookup, which may have filled the hour, so the save is refused.
            f.txtHora.Text = ""                      ' the hour box left empty
            Guardar(f.btnPendiente, "200")
        Finally
            f.Dispose()                              ' the unsaved order stays on screen
            Campo("UPDATE configuracionesauditoria SET valor='0' WHERE id_configuracionesauditoria=23")
        End Try
        ' The customer is new to this run, so no pending order may exist under their id.
        Assert.Equal(0L, CLng(Campo("SELECT COUNT(*) FROM ventatmp WHERE id_cliente=" & idCliente)))
        Assert.Contains(Mensajes.Skip(avisos), Function(m) m.Contains("NO SE PUDO GUARDAR LA VENTA PENDIENTE"))
    End Sub

    <Fact>
    Public Sub VentaTelefonoEncuentraAlClienteLocalDeUnTelefonoCompartidoConLaApp()
        CajaAbierta()
        Dim numero As String = "56" & DateTime.Now.ToString("HHmmssfff")
        Campo("INSERT INTO telefono SET id_sucursal=1, telefono='" & numero & "', status=1, fechaalta=NOW()")
        ' An app customer (id_clienteremoto) came first with the same phone; the operator serves the local one.
        For Each c As String In {"id_clienteremoto=9, nombre='APP'", "id_clienteremoto=0, nombre='EVA'"}
            Campo("INSERT INTO cliente SET id_sucursal=1, " & c & ", calle='JUAREZ', numero='12', id_colonia=1, id_coloniasucursal=1, status=1, fechaalta=NOW(), id_telefonosucursal=1, id_telefono=(SELECT MAX(id_telefono) FROM telefono)")
        Next
        ' The local customer was inserted last, so it holds the highest id and is the one the
        ' lookup must return.
        Dim idCliente As Long = CLng(Campo("SELECT MAX(id_cliente) FROM cliente"))
        Campo("UPDATE configuracionesauditoria SET valor='0' WHERE id_configuracionesauditoria=23")
        Dim f As FormVentaTelefonoNew = PedidoADomicilio()
        f.btnPagar.PerformClick()
        f.txtTelefono.Text = numero
        Evento(f, "txtTelefono_KeyPress", New KeyPressEventArgs(ChrW(Keys.Return)))
        Application.DoEvents()
        Assert.Equal(CStr(idCliente), f.lbIDCliente.Text)
        Assert.Equal("EVA", f.txtNombre.Text)
        ' Clears the shared default window so the next phone test starts empty.
        f.Limpiar(False)
    End Sub

    <Fact>
    Public Sub VentaTelefonoSeLimpiaSinOperativosDeEventoConfigurados()
        CajaAbierta()
        ' The current value is kept so it can be restored in Finally after being blanked for this
        ' test.
        Dim operativos As String = CStr(Campo("SELECT valor FROM configuracionesauditoria WHERE configuracion='OPERATIVOS PARA EVENTO'"))
        Campo("UPDATE configuracionesauditoria SET valor='' WHERE configuracion='OPERATIVOS PARA EVENTO'")
        Try
            Dim f As FormVentaTelefonoNew = PedidoADomicilio()
            f.btnLimpiar.PerformClick()          ' the message box is answered Yes
            Assert.Equal(0, f.DataGridVenta.RowCount)
            ' The screen is ready for the next order: pending orders keep refreshing and it is not prepaid.
            Assert.True(f.TimerCreaPendientes.Enabled)
            Assert.True(f.timerPendientes.Enabled)
            Assert.False(f.checkTodoPagado.Checked)
        Finally
            Campo("UPDATE configuracionesauditoria SET valor='" & operativos & "' WHERE configuracion='OPERATIVOS PARA EVENTO'")
        End Try
    End Sub

End Class
