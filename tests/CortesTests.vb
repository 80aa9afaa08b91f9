''' <summary>
''' The cash box jobs of the existing forms: opening the box and shift, the shift cut, the final day
''' cut, ticket cancellation, the last withdrawal, the virtual cut sheet, shortages, the hand-over to
''' valores, the audit, collecting a driver's cash, changing a driver sale's payment and paying per
''' event, each through the form's own methods against the seeded database (db/setup.sh). Message
''' boxes are answered by Pruebas; the authorisation and withdrawal dialogs by the tests themselves.
''' The forms read dd/mm/yyyy dates, so the run needs the program's culture (LANG=es_MX.UTF-8).
''' </summary>
Public Class CortesTests
    Implements IDisposable

    ''' <summary>Waits for the main window's waiting splash, which the cuts start on a worker, to end before the next job.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Processing messages on this thread lets the worker's completion be handled. The loop
        ' only ends once IsBusy turns false, so a hung worker keeps it waiting.
        While Global.WindowsApplication1.My.MyProject.Forms.FormPrincipal.bgwEspera.IsBusy
            Application.DoEvents()
        End While
    End Sub

    ''' <summary>Closes every open shift and register of branch 1, so that a job starts on a fresh day.</summary>
    Private Shared Sub CerrarDia()
        ' Ends every open shift and closes every open register of branch 1, so the rows a test
        ' inserts next are the only open ones.
        Campo("UPDATE cajaturno SET finturno=1 WHERE finturno=0 AND id_sucursal=1")
        Campo("UPDATE caja SET status=0 WHERE id_sucursal=1 AND status=1")
    End Sub

    ''' <summary>Today's register and a shift of the admin, with a float of 500, as FormCajaInicio leaves them.</summary>
    Private Shared Sub AbrirTurno()
        Sesion()
        CerrarDia()
        ' Sales left at status 3 by earlier tests go to 0, so the pending-cancellation list starts
        ' without them.
        Campo("UPDATE venta SET status=0 WHERE status=3 AND id_sucursal=1")
        ' Deactivates branch 1's delivery times so that earlier deliveries do not add to a
        ' driver's balance.
        Campo("UPDATE tiempo SET status=0 WHERE id_sucursal=1")
        ' The register is opened by user 1 and authorised by user 1, with a float of 500.
        Campo("INSERT INTO caja SET fechaalta=NOW(), id_usuario=1, id_usuariosucursal=1, id_autoriza=1, id_autorizasucursal=1, cajainicio=500, id_sucursal=1, status=1, corte=0")
        ' The new register is taken to be the highest ID and stored in IDCaja and IDCajaSuc. The
        ' later forms and queries use these values as the current register.
        IDCaja = CInt(Campo("SELECT MAX(id_caja) FROM caja"))
        IDCajaSuc = 1
        ' The shift hangs on that register and starts with the same 500 as punteroinicial, with
        ' punteroinicialntb at 0.
        Campo("INSERT INTO cajaturno SET id_sucursal=1, status=1, finturno=0, fechaalta=NOW(), id_caja=" & IDCaja & ", id_cajasucursal=1, id_usuario=1, id_usuariosucursal=1, punteroinicial=500, punteroinicialntb=0")
        ' ID_TURNO and ID_TURNOSUCURSAL then name this shift for the forms and for the tests'
        ' queries.
        ID_TURNO = CInt(Campo("SELECT MAX(id_cajaturno) FROM cajaturno"))
        ID_TURNOSUCURSAL = 1
    End Sub

    ''' <summary>A sale of the open shift, paid with tipopago (1 cash, 2 card), as CobrarVenta records it.</summary>
    Private Shared Function Vender(tipoventa As Integer, importe As Decimal, Optional tipopago As Integer = 1) As Integer
        ' The sale is tied to IDCaja and ID_TURNO, so AbrirTurno must have run first. Type 1 is
        ' the counter sale the tests later see as MOSTRADOR.
        Campo("INSERT INTO venta SET id_sucursal=1, id_tipoventa=" & tipoventa & ", alias_cliente='PRUEBA', fechaalta=NOW(), status=1, todopagado=0, notebajes=0, id_usuario=1, id_usuariosucursal=1, id_caja=" & IDCaja & ", id_cajasucursal=1, id_cajaturno=" & ID_TURNO & ", id_cajaturnosucursal=1")
        Dim id As Integer = CInt(Campo("SELECT MAX(id_venta) FROM venta"))
        ' A single payment row carries the whole amount, with the given payment type.
        Campo("INSERT INTO ventadetallepago SET id_venta=" & id & ", id_ventasucursal=1, id_sucursal=1, id_tipopagoventa=" & tipopago & ", importereal=" & importe & ", status=1, fechaalta=NOW()")
        ' Two halves of chicken (article 2) leave stock through the sale's movement.
        Campo("INSERT INTO ventadetalle SET id_venta=" & id & ", id_ventasucursal=1, id_sucursal=1, id_articulo=2, cantidad=2, costo=80, status=1, fechaalta=NOW()")
        ' Movement type 15 is linked to the sale through tabla VENTA and id_tabla. Its detail
        ' takes the highest movement ID, which holds only if nothing else inserts a movement at
        ' the same time.
        Campo("INSERT INTO inventariomovimiento SET id_sucursal=1, id_tipomovimientoinventario=15, tabla='VENTA', id_tabla=" & id & ", fechaalta=NOW(), id_usuario=1, id_usuariosucursal=1, status=1")
        Campo("INSERT INTO inventariomovimientodetalle SET id_sucursal=1, id_inventariomovimiento=(SELECT MAX(id_inventariomovimiento) FROM inventariomovimiento), id_inventariomovimientosucursal=1, id_articulo=2, cantidad=2, fechaalta=NOW(), status=1")
        Return id
    End Function

    ''' <summary>A phone sale of the seeded driver (user 3), paid in cash, bagged, gone out and back, as FormTiempoRegreso leaves it.</summary>
    Private Shared Function VenderDomicilio(importe As Decimal) As Integer
        ' Sale type 2 is the phone sale. pagototal and armado then record it as fully paid and
        ' bagged.
        Dim id As Integer = Vender(2, importe)
        Campo("UPDATE venta SET pagototal=" & importe & ", armado=1 WHERE id_venta=" & id)
        ' Departure and return times are set to now and the driver is user 3 of branch 1, so the
        ' tests expect the 200 to appear as that driver's balance.
        Campo("INSERT INTO tiempo SET id_sucursal=1, id_venta=" & id & ", id_ventasucursal=1, bolsa=1, status=1, fechaalta=NOW(), horaventa=CURTIME(), horasalida=CURTIME(), horavuelta=CURTIME(), id_usuariorepartidor=3, id_usuariorepartidorsucursal=1")
        Return id
    End Function

    <Fact>
    Public Sub InicioDeCajaAbreCajaTurnoYPideLlaveAlPinpad()
        Sesion()
        CerrarDia()
        ' With USA PINPAD at 1, opening the register is expected to log a pinpad request under
        ' FormCajaInicio. The Finally block puts the setting back to 0.
        Campo("UPDATE configuracionesauditoria SET valor='1' WHERE configuracion='USA PINPAD'")
        Try
            Dim f As New FormCajaInicio()
            f.Show()
            Application.DoEvents()
            ' The cashier and the coordinator each authorise through their own button before the
            ' amount is accepted.
            Autorizar("CAJERO", "cajero", Sub() f.btnCajero.PerformClick())
            Autorizar("ADMIN", "admin", Sub() f.btnCoordinador.PerformClick())
            ' The amount is typed with a thousands separator. The stored 1500.00 shows it is
            ' parsed under the program's es_MX culture.
            f.txtInicioCaja.Text = "1,500.00"
            f.TSAceptar.PerformClick()
            Assert.False(f.Visible)
            ' The register's float and the shift's initial pointer are both expected as 1500.00,
            ' with the shift still open. The join also checks that the form left this register and
            ' shift in IDCaja and ID_TURNO.
            Assert.Equal("1500.00|1500.00|0", CStr(Campo("SELECT concat_ws('|', c.cajainicio, t.punteroinicial, t.finturno) FROM caja c JOIN cajaturno t ON t.id_caja=c.id_caja WHERE t.id_cajaturno=" & ID_TURNO & " AND c.id_caja=" & IDCaja)))
            ' The opening amount is expected as a cash movement of type 6 on the new shift.
            Assert.Equal(1500D, CDec(Campo("SELECT cantidad FROM cajamovimiento WHERE id_tipomovimientocaja=6 AND id_cajaturno=" & ID_TURNO)))
            Assert.True(CLng(Campo("SELECT COUNT(*) FROM logpinpad WHERE forma='FormCajaInicio' AND date(fechaalta)=curdate()")) > 0)
        Finally
            Campo("UPDATE configuracionesauditoria SET valor='0' WHERE configuracion='USA PINPAD'")
        End Try
    End Sub

    <Fact>
    Public Sub CorteDeTurnoGuardaUltimoRetiroYCierraLote()
        AbrirTurno()
        Vender(1, 300D)
        Campo("UPDATE configuracionesauditoria SET valor='1' WHERE configuracion='USA PINPAD'")
        ' The branch's float is set to 500. Both this and the pinpad setting are reset in Finally.
        Campo("UPDATE sucursal SET puntero=500 WHERE id_sucursal=1")
        Try
            Dim f As New FormCorteParcial()
            f.Show()
            Application.DoEvents()
            ' The terminal operation number is expected to end up in cajaturno.operacion_terminal.
            f.txtOperacion.Text = "4711"
            ' An authorised save is expected to show the float-count panel rather than end the
            ' shift at once.
            Autorizar("ADMIN", "admin", Sub() f.TSGuardar.PerformClick())
            Assert.True(f.pnlPuntero.Visible)
            ' 500 of float stays in the box (sucursal.puntero); the rest is the last withdrawal.
            f.dgvDenominaciones.Rows(1).Cells(2).Value = 1
            f.dgvDenominaciones.Rows(2).Cells(2).Value = 1
            f.dgvDenominaciones.Rows(3).Cells(2).Value = 1
            f.txtTotalPuntero.Text = "800.00"
            f.btnAceptarPuntero.PerformClick()
            Assert.Equal(300D, CDec(f.lbCantidad.Text))
            ' The agreement phrase has to be typed before the withdrawal button takes effect.
            f.txtRespuesta.Text = "ESTOY DE ACUERDO"
            f.btnRetiro.PerformClick()

            ' The shift is expected to end with 300 withdrawn against 300 in the system, a
            ' difference of 0.00, and operation 4711.
            Assert.Equal("1|300.00|300.00|0.00|4711", CStr(Campo("SELECT concat_ws('|', finturno, totalretiros, totalsistema, diferencia, operacion_terminal) FROM cajaturno WHERE id_cajaturno=" & ID_TURNO)))
            Assert.Equal(300D, CDec(Campo("SELECT cantidad FROM cajamovimiento WHERE id_tipomovimientocaja=1 AND id_cajaturno=" & ID_TURNO)))
            ' puntero keeps the whole 800 counted, float included.
            Assert.Equal(800D, CDec(Campo("SELECT total FROM puntero WHERE id_cajaturno=" & ID_TURNO)))
            ' Ending the shift with the pinpad setting on is expected to log a request under
            ' FormCorteParcial.
            Assert.True(CLng(Campo("SELECT COUNT(*) FROM logpinpad WHERE forma='FormCorteParcial' AND date(fechaalta)=curdate()")) > 0)
            f.Close()
        Finally
            Campo("UPDATE configuracionesauditoria SET valor='0' WHERE configuracion='USA PINPAD'")
            Campo("UPDATE sucursal SET puntero=0 WHERE id_sucursal=1")
        End Try
    End Sub

    <Fact>
    Public Sub CorteDeTurnoNoCuentaDosVecesLosGastos()
        AbrirTurno()
        Vender(1, 300D)
        ' An expense of 50 paid from the box (movement 5) is already among the shift's withdrawals.
        Campo("INSERT INTO cajamovimiento SET id_sucursal=1, id_tipomovimientocaja=5, id_tipoventa=1, cantidad=50, fechaalta=NOW(), status=1, id_caja=" & IDCaja & ", id_cajasucursal=1, id_cajaturno=" & ID_TURNO & ", id_cajaturnosucursal=1, id_usuario=1, id_usuariosucursal=1")
        Campo("UPDATE sucursal SET puntero=500 WHERE id_sucursal=1")
        Try
            Dim f As New FormCorteParcial()
            f.Show()
            Application.DoEvents()
            f.txtOperacion.Text = "4712"
            Autorizar("ADMIN", "admin", Sub() f.TSGuardar.PerformClick())
            f.dgvDenominaciones.Rows(1).Cells(2).Value = 1
            f.dgvDenominaciones.Rows(2).Cells(2).Value = 1
            ' Rows 1, 2 and 4 with a total of 750 leave 250 over the 500 float. Together with the
            ' 50 already withdrawn as an expense, that makes the 300 sold.
            f.dgvDenominaciones.Rows(4).Cells(2).Value = 1
            f.txtTotalPuntero.Text = "750.00"
            f.btnAceptarPuntero.PerformClick()
            f.txtRespuesta.Text = "ESTOY DE ACUERDO"
            f.btnRetiro.PerformClick()
            ' Withdrawals stay at 300 and the difference at 0.00, so the 50 expense is counted
            ' once. Counted twice, it would show as 350.
            Assert.Equal("1|300.00|300.00|0.00", CStr(Campo("SELECT concat_ws('|', finturno, totalretiros, totalsistema, diferencia) FROM cajaturno WHERE id_cajaturno=" & ID_TURNO)))
            f.Close()
        Finally
            Campo("UPDATE sucursal SET puntero=0 WHERE id_sucursal=1")
        End Try
    End Sub

    <Fact>
    Public Sub CorteDelDiaCierraLaCajaYCortaElInventario()
        AbrirTurno()
        Vender(1, 250D)
        ' The shift is closed as a shift cut would leave it: 250 in the system and 250 withdrawn.
        Campo("UPDATE cajaturno SET finturno=1, horafinturno=NOW(), totalsistema=250, totalretiros=250 WHERE id_cajaturno=" & ID_TURNO)
        ' Older cuts are deactivated, so the status=1 lookups below find only the cut made here.
        Campo("UPDATE corte SET status=0 WHERE id_sucursal=1")
        ' Internal sales marked as supplied and a sent physical count give the day cut the same
        ' state that AbrirCorteDelDia prepares.
        Campo("UPDATE ventainterna SET surtido=1 WHERE id_sucursalventa=1")
        Campo("INSERT INTO inventariofisico SET id_sucursal=1, id_articulo=1, fisico=0, fechaalta=NOW(), status=1, enviado=1")
        ' The shift cut's float count, as FormCorteParcial inserts it (without id_corte).
        Campo("INSERT INTO puntero SET id_cajaturno=" & ID_TURNO & ", id_sucursal=1, id_usuario=1, total=500, fechaalta=NOW()")
        Dim f As New FormCortedeCaja()
        f.Show()
        Application.DoEvents()
        ' The finished shift is expected as the grid's only row.
        Assert.Equal(1, f.gridCorteCaja.RowCount)
        ' Chooses phone responsible user 1 of branch 1. Without this choice the cut stops, as the
        ' next test shows.
        f.txtIDTelefono.Text = "1"
        f.lbIDtelefonoSuc.Text = "1"
        ' Lists the mail files before the cut, so Except leaves only the messages this cut sends.
        Dim correos() As String = IO.Directory.GetFiles("/tmp/servicios/correo/new")
        Autorizar("ADMIN", "admin", Sub() f.TSGuardar.PerformClick())

        ' caja.corte 1 marks the register as cut, and totalmostrador carries the 250 counter sale.
        Assert.Equal(1, CInt(Campo("SELECT corte FROM caja WHERE id_caja=" & IDCaja)))
        Assert.Equal(250D, CDec(Campo("SELECT totalmostrador FROM corte WHERE status=1 AND id_caja=" & IDCaja)))
        ' The shift's float row, inserted without a cut, is expected to receive the new cut's ID.
        Assert.Equal(Campo("SELECT id_corte FROM corte WHERE status=1 AND id_caja=" & IDCaja), Campo("SELECT id_corte FROM puntero WHERE id_cajaturno=" & ID_TURNO))
        Assert.True(CLng(Campo("SELECT COUNT(*) FROM inventariomovimiento WHERE id_sucursal=1 AND status=1 AND detalles='CORTE DE INVENTARIO' AND date(fechaalta)=curdate()")) > 0)
        ' The cut's inventory e-mail, dated with the cut's hour (AM/PM), reaches the mail server's maildir.
        Assert.Contains(IO.Directory.GetFiles("/tmp/servicios/correo/new").Except(correos), Function(m) Text.RegularExpressions.Regex.IsMatch(IO.File.ReadAllText(m), "Subject: Reporte de Inventario de Sucursal .+ [AP]M"))
        ' So does the report of the events not yet sent, the cut's own among them.
        Assert.Contains(IO.Directory.GetFiles("/tmp/servicios/correo/new").Except(correos), Function(m) Text.RegularExpressions.Regex.IsMatch(IO.File.ReadAllText(m), "Subject: Informe .*Sucesos"))
        ' After a successful cut, saving is disabled.
        Assert.False(f.TSGuardar.Enabled)
        f.Close()
    End Sub

    ''' <summary>Today's finished shift with the physical count sent, ready for the day's cut.</summary>
    Private Shared Function AbrirCorteDelDia() As FormCortedeCaja
        AbrirTurno()
        Campo("UPDATE cajaturno SET finturno=1, horafinturno=NOW() WHERE id_cajaturno=" & ID_TURNO)
        Campo("UPDATE corte SET status=0 WHERE id_sucursal=1")
        Campo("UPDATE ventainterna SET surtido=1 WHERE id_sucursalventa=1")
        Campo("INSERT INTO inventariofisico SET id_sucursal=1, id_articulo=1, fisico=0, fechaalta=NOW(), status=1, enviado=1")
        Dim f As New FormCortedeCaja()
        f.Show()
        Application.DoEvents()
        ' Clears the messages raised while the form opened, so callers check only those from the
        ' save. The caller closes the returned form.
        Mensajes.Clear()
        Return f
    End Function

    <Fact>
    Public Sub CorteDelDiaDetenidoPorLasValidacionesNoSeDaPorRealizado()
        Dim f As FormCortedeCaja = AbrirCorteDelDia()
        ' Events with an ID above this value can only come from this attempt.
        Dim antes As Long = CLng(Campo("SELECT IFNULL(MAX(id_suceso),0) FROM sucesos"))
        ' No phone responsible is chosen.
        Autorizar("ADMIN", "admin", Sub() f.TSGuardar.PerformClick())
        Assert.Contains(Mensajes, Function(m) m.Contains("SELECCIONE EL USUARIO RESPONSABLE EN TELEFONO"))
        ' When the validation stops the cut, no completed-cut event is recorded.
        Assert.Equal(0L, CLng(Campo("SELECT COUNT(*) FROM sucesos WHERE detalles='CORTE DE CAJA FINAL REALIZADO' AND id_suceso>" & antes)))
        f.Close()
    End Sub

    <Fact>
    Public Sub CorteDelDiaQueNoSeGuardaDejaLaCajaSinCorte()
        Dim f As FormCortedeCaja = AbrirCorteDelDia()
        f.txtIDTelefono.Text = "1"
        f.lbIDtelefonoSuc.Text = "1"
        ' A database error on inserting the cut's row.
        Campo("CREATE TRIGGER corte_falla BEFORE INSERT ON corte FOR EACH ROW SIGNAL SQLSTATE '45000'")
        Try
            Autorizar("ADMIN", "admin", Sub() f.TSGuardar.PerformClick())
        Finally
            Campo("DROP TRIGGER corte_falla")
        End Try
        ' The failed insert leaves caja.corte at 0. The error message is shown and the success
        ' message is not.
        Assert.Equal(0, CInt(Campo("SELECT corte FROM caja WHERE id_caja=" & IDCaja)))
        Assert.Contains(Mensajes, Function(m) m.Contains("Surgió un problema al realizar el corte"))
        Assert.DoesNotContain(Mensajes, Function(m) m.Contains("CORTE REALIZADO CON ÉXITO"))
        f.Close()
    End Sub

    <Fact>
    Public Sub CorteDelDiaNoVeDiferenciaEnElInventarioQueCuadra()
        AbrirTurno()
        Campo("UPDATE cajaturno SET finturno=1, horafinturno=NOW() WHERE id_cajaturno=" & ID_TURNO)
        Campo("UPDATE corte SET status=0 WHERE id_sucursal=1")
        Campo("UPDATE ventainterna SET surtido=1 WHERE id_sucursalventa=1")
        ' Only tortillas (article 4) are stocked, none in the system: 5 are loaded today as initial
        ' stock, a conversion yields 3 more, and 8 are counted.
        Campo("UPDATE inventario SET status=(id_articulo=4), existencia=IF(id_articulo=4,0,existencia) WHERE id_sucursal=1")
        ' Earlier movement details and counts for article 4 are deactivated, so only today's rows
        ' enter the comparison.
        Campo("UPDATE inventariomovimientodetalle SET status=0 WHERE id_sucursal=1 AND id_articulo=4")
        Campo("UPDATE inventariofisico SET status=0 WHERE id_sucursal=1 AND id_articulo=4")
        Campo("INSERT INTO inventariomovimiento SET id_sucursal=1, id_tipomovimientoinventario=8, fechaalta=NOW(), id_usuario=1, id_usuariosucursal=1, status=1")
        Campo("INSERT INTO inventariomovimientodetalle SET id_sucursal=1, id_inventariomovimiento=(SELECT MAX(id_inventariomovimiento) FROM inventariomovimiento), id_inventariomovimientosucursal=1, id_articulo=4, produccion=0, conversion=0, cantidad=5, fechaalta=NOW(), status=1")
        Campo("INSERT INTO inventariomovimiento SET id_sucursal=1, id_tipomovimientoinventario=11, fechaalta=NOW(), id_usuario=1, id_usuariosucursal=1, status=1")
        Campo("INSERT INTO inventariomovimientodetalle SET id_sucursal=1, id_inventariomovimiento=(SELECT MAX(id_inventariomovimiento) FROM inventariomovimiento), id_inventariomovimientosucursal=1, id_articulo=4, produccion=0, conversion=1, cantidad=3, fechaalta=NOW(), status=1")
        ' 5 initial plus 3 from conversion gives 8, equal to the 8 counted, so no inventory
        ' difference should be recorded.
        Campo("INSERT INTO inventariofisico SET id_sucursal=1, id_articulo=4, fisico=8, fechaalta=NOW(), status=1, enviado=1")
        Dim antes As Long = CLng(Campo("SELECT IFNULL(MAX(id_suceso),0) FROM sucesos"))
        Try
            Dim f As New FormCortedeCaja()
            f.Show()
            Application.DoEvents()
            f.txtIDTelefono.Text = "1"
            f.lbIDtelefonoSuc.Text = "1"
            Autorizar("ADMIN", "admin", Sub() f.TSGuardar.PerformClick())
            Assert.Equal(1, CInt(Campo("SELECT corte FROM caja WHERE id_caja=" & IDCaja)))
            Assert.Equal(0L, CLng(Campo("SELECT COUNT(*) FROM sucesos WHERE detalles='EXISTE DIFERENCIA(S) EN EL INVENTARIO' AND id_suceso>" & antes)))
            f.Close()
        Finally
            ' Reactivates every inventory row of branch 1. Article 4's stock stays at 0.
            Campo("UPDATE inventario SET status=1 WHERE id_sucursal=1")
        End Try
    End Sub

    <Fact>
    Public Sub HojaDeCorteVirtualSeAutorizaCuandoCuadraConLosRetiros()
        AbrirTurno()
        ' Removes today's sheet and sets the attempts counter to an old date with 0 attempts, so
        ' earlier tries don't count against this one.
        Campo("DELETE FROM hojacortevirtual WHERE id_sucursal=1 AND date(fechaalta)=curdate()")
        Campo("UPDATE configuracionesauditoria SET valor='2000-01-01,0' WHERE configuracion='CONTADOR INTENTOS HOJA CORTE VIRTUAL'")
        ' A 300 cash withdrawal on the shift, which the sheet's counter figures must match.
        Campo("INSERT INTO cajamovimiento SET id_sucursal=1, id_tipomovimientocaja=1, id_tipoventa=1, cantidad=300, fechaalta=NOW(), status=1, id_caja=" & IDCaja & ", id_cajasucursal=1, id_cajaturno=" & ID_TURNO & ", id_cajaturnosucursal=1, id_usuario=1, id_usuariosucursal=1")
        Dim f As New FormHojaCorte()
        f.Show()
        Application.DoEvents()
        ' Every other amount field is set to 0, so all the totals come from the counter withdrawal
        ' alone.
        For Each t As TextBox In {f.txtGasto1, f.txtGasto2, f.txtGasto3, f.txtTotalGastos, f.txtRecoleccionFinal, f.txtEfectivoTelemarketing, f.txtRecoleccionFinalTelemarketing, f.txtTotalCorteTelemarketing}
            t.Text = "0"
        Next
        f.txtRetiroEfectivoMostrador.Text = "300"
        f.txtTotalRecoleccionMostrador.Text = "300"
        ' The first save is expected to open the details panel, and authorisation comes with
        ' Aceptar.
        f.TSGuardar.PerformClick()
        Assert.True(f.PanelDetalles.Visible)
        f.txtObservaciones.Text = "sin novedad"
        Autorizar("ADMIN", "admin", Sub() f.btnAceptar.PerformClick())
        ' Observations are expected to be stored in upper case next to the 300.00 collected.
        Assert.Equal("300.00|SIN NOVEDAD", CStr(Campo("SELECT concat_ws('|', totalrecoleccionmostrador, observaciones) FROM hojacortevirtual WHERE id_sucursal=1 AND date(fechaalta)=curdate() AND id_caja=" & IDCaja)))
        Assert.False(f.TSGuardar.Visible)
        f.Close()
    End Sub

    <Fact>
    Public Sub UltimoRetiroQuedaEnElTurnoConLaFrase()
        AbrirTurno()
        Vender(1, 120D)
        Dim f As New FormUltimoRetiro()
        f.Show()
        Application.DoEvents()
        ' The withdrawal equals the 120 cash sale. Continuar is expected to show the confirmation
        ' panel.
        f.txtCantidad.Text = "120"
        f.btnContinuar.PerformClick()
        Assert.True(f.panelConfirmacion.Visible)
        f.txtRespuesta.Text = "ESTOY DE ACUERDO"
        Autorizar("ADMIN", "admin", Sub() f.btnRetiro.PerformClick())
        Assert.Equal(120D, CDec(Campo("SELECT cantidad FROM cajamovimiento WHERE id_tipomovimientocaja=1 AND id_cajaturno=" & ID_TURNO)))
        ' The shift is expected to be flagged with ultimoretiro 1, and the form hides itself.
        Assert.Equal(1, CInt(Campo("SELECT ultimoretiro FROM cajaturno WHERE id_cajaturno=" & ID_TURNO)))
        Assert.False(f.Visible)
    End Sub

    <Fact>
    Public Sub ArqueoMuestraLoQueQuedaEnCaja()
        AbrirTurno()
        Dim f As New FormCajaArqueo()
        f.Show()
        Application.DoEvents()
        ' The three totals are read before the new movements, so the assertions compare
        ' differences and don't depend on rows left by earlier tests.
        Dim total As Decimal = CDec(f.txtTotal.Text), retiros As Decimal = CDec(f.txtTotalRetiros.Text), enCaja As Decimal = CDec(f.txtTotalEnCaja.Text)
        Vender(1, 400D)
        ' A 90 sale paid by card (type 2).
        Vender(1, 90D, 2)
        Campo("INSERT INTO cajamovimiento SET id_sucursal=1, id_tipomovimientocaja=1, id_tipoventa=1, cantidad=150, fechaalta=NOW(), status=1, id_caja=" & IDCaja & ", id_cajasucursal=1, id_cajaturno=" & ID_TURNO & ", id_cajaturnosucursal=1, id_usuario=1, id_usuariosucursal=1")
        f.TSGenerar.PerformClick()
        ' Card payments are not cash in the box.
        Assert.Equal(total + 400D, CDec(f.txtTotal.Text))
        Assert.Equal(retiros + 150D, CDec(f.txtTotalRetiros.Text))
        ' The cash in the box grows by 400 sold minus 150 withdrawn, 250. The 90 paid by card
        ' enters neither figure.
        Assert.Equal(enCaja + 250D, CDec(f.txtTotalEnCaja.Text))
        f.Close()
    End Sub

    <Fact>
    Public Sub ValoresRecibeLosRetirosDelDia()
        AbrirTurno()
        Campo("INSERT INTO cajamovimiento SET id_sucursal=1, id_tipomovimientocaja=1, id_tipoventa=1, cantidad=150, fechaalta=NOW(), status=1, id_caja=" & IDCaja & ", id_cajasucursal=1, id_cajaturno=" & ID_TURNO & ", id_cajaturnosucursal=1, id_usuario=1, id_usuariosucursal=1")
        ' Only pickups with an ID above this value belong to this test.
        Dim antes As Long = CLng(Campo("SELECT IFNULL(MAX(id_valoresretiros),0) FROM valoresretiros"))
        Dim f As New FormTotalRetiros()
        f.Show()
        Application.DoEvents()
        ' The shown withdrawals include the 150 inserted above. The whole amount is then picked
        ' up.
        Dim retiros As Integer = CInt(f.txtRetiros.Text)
        Assert.True(retiros > 0)
        f.txtRetirar.Text = CStr(retiros)
        ' The valores user authorises the pickup; any branch user then confirms it.
        Autorizar("VALORES", "valores", Sub() f.TSGuardar.PerformClick())
        ' The amount received is expected with two decimals. The newest valoresretiros
        ' authorisation is expected from user 4, the VALORES user.
        Assert.Equal(CStr(retiros) & ".00|4", CStr(Campo("SELECT concat_ws('|', totalrecibido, (SELECT id_usuarioautoriza FROM autorizaciones WHERE forma='valoresretiros' ORDER BY 1 DESC LIMIT 1)) FROM valoresretiros WHERE id_valoresretiros > " & antes & " AND id_sucursal=1 AND date(fecharecoleccion)=curdate()")))
        Assert.StartsWith("Última recolección", f.lbMensaje.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub FaltanteDeCajaSePagaEnSucursal()
        Sesion()
        ' A shortage of 75 charged to user 2 of branch 1, not yet collected.
        Campo("INSERT INTO faltante SET id_sucursal=1, cantidad=75, id_usuario=2, id_usuariosucursal=1, id_sucursalfaltante=1, observacionfaltante='FALTANTE DE CORTE CAJA', tipofaltante=1, fechafaltante=NOW(), cobrado=0, fechaalta=NOW(), status=1, sobrante=0")
        Dim id As Integer = CInt(Campo("SELECT MAX(id_faltante) FROM faltante"))
        Dim f As New FormFaltantesSucursal()
        f.Show()
        Application.DoEvents()
        ' The row is found by the shortage ID in column 0. Making a cell of that row current is
        ' how realizarPago picks the shortage.
        Dim fila As DataGridViewRow = f.gridFaltantes.Rows.Cast(Of DataGridViewRow)().First(Function(r) CInt(r.Cells(0).Value) = id)
        f.gridFaltantes.CurrentCell = fila.Cells(3)
        Autorizar("ADMIN", "admin", Sub() f.realizarPago())
        ' The shortage is expected as collected by user 1, with a payment detail of 75 stored to
        ' four decimals.
        Assert.Equal("1|1|75.0000", CStr(Campo("SELECT concat_ws('|', f.cobrado, f.id_usuariocobra, p.cantidad) FROM faltante f JOIN faltantedetallepago p ON p.id_faltante=f.id_faltante WHERE f.id_faltante=" & id)))
        f.Close()
    End Sub

    <Fact>
    Public Sub CancelarTicketDevuelveLaVentaAlInventario()
        AbrirTurno()
        Dim folio As Integer = Vender(1, 160D)
        ' Cancelling is expected to return the 2 units the sale took, so the stock is read first.
        Dim existencia As Decimal = CDec(Campo("SELECT existencia FROM inventario WHERE id_sucursal=1 AND id_articulo=2"))
        Dim f As New FormCancelarTicket()
        f.Show()
        Application.DoEvents()
        f.txtFolio.Text = CStr(folio)
        ' The Enter key handler is called directly to load the folio, which shows the sale's
        ' register.
        Evento(f, "txtFolio_KeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal(CStr(IDCaja), f.lbIdCaja.Text)
        f.txtMotivo.Text = "EL CLIENTE YA NO LO QUISO"
        f.TSCancelar.PerformClick()

        ' The sale, its detail and its payment are all expected at status 0.
        Assert.Equal("0|0|0", CStr(Campo("SELECT concat_ws('|', v.status, vd.status, vdp.status) FROM venta v JOIN ventadetalle vd ON vd.id_venta=v.id_venta JOIN ventadetallepago vdp ON vdp.id_venta=v.id_venta WHERE v.id_venta=" & folio)))
        Assert.Equal(existencia + 2D, CDec(Campo("SELECT existencia FROM inventario WHERE id_sucursal=1 AND id_articulo=2")))
        ' After cancelling, the folio field is cleared for the next ticket.
        Assert.Equal("", f.txtFolio.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub CancelarTicketQueFallaNoSeDaPorCancelado()
        AbrirTurno()
        Dim folio As Integer = Vender(1, 160D)
        Dim f As New FormCancelarTicket()
        f.Show()
        Application.DoEvents()
        f.txtFolio.Text = CStr(folio)
        Evento(f, "txtFolio_KeyDown", New KeyEventArgs(Keys.Enter))
        f.txtMotivo.Text = "EL CLIENTE YA NO LO QUISO"
        Mensajes.Clear()
        ' A database error in the first cancellation step: a table it joins can't be read.
        Campo("RENAME TABLE ventadetallesub TO ventadetallesub_fuera")
        Try
            f.TSCancelar.PerformClick()
        Finally
            Campo("RENAME TABLE ventadetallesub_fuera TO ventadetallesub")
        End Try
        Assert.Contains(Mensajes, Function(m) m.Contains("NO SE PUDO CANCELAR EL FOLIO"))
        Assert.DoesNotContain(Mensajes, Function(m) m.Contains("SE CANCELÓ CON ÉXITO"))
        ' After the error the sale stays active, at status 1.
        Assert.Equal(1, CInt(Campo("SELECT status FROM venta WHERE id_venta=" & folio)))
        f.Close()
    End Sub

    <Fact>
    Public Sub CoordinadorCancelaElFolioPendiente()
        AbrirTurno()
        Dim folio As Integer = Vender(1, 160D)
        Campo("UPDATE venta SET status=3, actualizacion=NOW() WHERE id_venta=" & folio)   ' as cancelacionFolioPendiente leaves it
        Dim f As New FormFormatoCancelarFolioVenta()
        f.Show()
        Application.DoEvents()
        ' The list items are DataRowView rows, and the pending folio must be among them.
        Assert.Contains(f.ListFolios.Items.Cast(Of Object)(), Function(i) CInt(CType(i, DataRowView)("id_venta")) = folio)
        f.ListFolios.SelectedValue = folio
        Evento(f, "ListFolios_Click", EventArgs.Empty)
        Assert.Equal("MOSTRADOR", f.txtTipoVenta.Text)
        Assert.True(f.TSCancelar.Visible)
        ' A short reason like CORTO is expected to be refused, leaving status 3. A longer reason
        ' with authorisation then cancels the sale.
        f.txtMotivo.Text = "CORTO"
        f.TSCancelar.PerformClick()
        Assert.Equal(3, CInt(Campo("SELECT status FROM venta WHERE id_venta=" & folio)))
        f.txtMotivo.Text = "SE COBRO DOS VECES AL CLIENTE"
        Autorizar("ADMIN", "admin", Sub() f.TSCancelar.PerformClick())
        Assert.Equal(0, CInt(Campo("SELECT status FROM venta WHERE id_venta=" & folio)))
        ' Once the folio is cancelled, the pending list is empty.
        Assert.Equal(0, f.ListFolios.Items.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub RetiroDelRepartidorRecogeSuEfectivo()
        AbrirTurno()
        VenderDomicilio(200D)
        ' The driver has clocked out in the attendance checker and handed in nothing yet today.
        Campo("UPDATE asistencias_repartidores SET hora_salida=NOW() WHERE id_usuario=3 AND hora_salida IS NULL")
        Campo("UPDATE cajamovimiento SET status=0 WHERE id_usuario=3 AND id_tipomovimientocaja=1")
        Dim f As New FormConsultaSaldosRepartidor()
        f.Show()
        Application.DoEvents()
        ' The driver's row is the one whose column 1 holds user 3. Column 7 is the balance, and
        ' the column 0 check box selects the driver.
        Dim fila As DataGridViewRow = f.gridRepartidores.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CInt(r.Cells(1).Value) = 3)
        Assert.Equal(200D, CDec(fila.Cells(7).Value))
        fila.Cells(0).Value = True
        ' The withdrawal window opens as a dialog offering the driver's balance (it is under the
        ' driver's limit, usuario.caja); the cashier accepts what the driver hands over.
        Dim ofrecido As String = Nothing
        ' The save runs while open forms are polled. The first visible FormCajaRetiro has its
        ' offered amount recorded and is accepted, and the Nothing check stops a second
        ' acceptance.
        Mientras(Sub() Autorizar("ADMIN", "admin", Sub() f.TSGuardar.PerformClick()),
                 Sub()
                     For Each r As FormCajaRetiro In Application.OpenForms.OfType(Of FormCajaRetiro)().ToList()
                         If r.Visible AndAlso ofrecido Is Nothing Then
                             ofrecido = r.txtCantidadRetiro.Text
                             r.btnAceptar.PerformClick()
                         End If
                     Next
                 End Sub)
        Assert.Equal(200D, CDec(ofrecido))
        ' The withdrawal is expected as a phone-sale (type 2) cash movement authorised by user 1.
        ' The driver's balance in column 7 then refreshes to 0.
        Assert.Equal("200.0000|2|1", CStr(Campo("SELECT concat_ws('|', cantidad, id_tipoventa, id_autoriza) FROM cajamovimiento WHERE id_tipomovimientocaja=1 AND id_usuario=3 AND id_cajaturno=" & ID_TURNO)))
        Assert.Equal(0D, CDec(f.gridRepartidores.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CInt(r.Cells(1).Value) = 3).Cells(7).Value))
        f.Close()
    End Sub

    <Fact>
    Public Sub FormaDePagoDelRepartidorSeReparteEntreEfectivoYTarjeta()
        AbrirTurno()
        Dim folio As Integer = VenderDomicilio(200D)
        Dim f As New FormModificarFormaPago()
        f.Show()
        Application.DoEvents()
        ' Searching by user name is expected to show the driver as user-branch 3-1.
        f.buscarRepartidor("repartidor")
        Assert.Equal("3-1", f.txtID.Text)
        Dim fila As DataGridViewRow = f.gridVentas.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CInt(r.Cells("id_venta").Value) = folio)
        ' 150 in cash plus 50 by card add up to the 200 sale.
        fila.Cells("efectivo").Value = 150
        fila.Cells("tarjeta").Value = 50
        f.gridVentas.CurrentCell = fila.Cells("actualizar")
        ' cellClick acts on the current cell, which is the row's actualizar cell.
        f.cellClick()
        ' Two active payment rows are expected in place of the single 200 cash row: 150.00 cash
        ' and 50.00 card.
        Assert.Equal("1|150.00,2|50.00", CStr(Campo("SELECT GROUP_CONCAT(id_tipopagoventa, '|', importereal ORDER BY id_tipopagoventa) FROM ventadetallepago WHERE status=1 AND id_venta=" & folio)))
        f.Close()
    End Sub

    <Fact>
    Public Sub PagoPorEventoSaleDeCajaConSuTicket()
        AbrirTurno()
        ' A new folder for every run, named by TICKETS_DIR for the form. The variable is cleared
        ' in Finally.
        Dim tickets As String = IO.Path.Combine(IO.Path.GetTempPath(), "tickets-" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("TICKETS_DIR", tickets)
        Try
            Dim f As New FormPagoxEvento()
            f.Show()
            Application.DoEvents()
            f.txtEvento.Text = "BODA JUAREZ"
            f.txtRecibePago.Text = "PEDRO"
            f.txtCantidad.Text = "350"
            f.txtDescripcion.Text = "apoyo en evento"
            f.TSGuardar.PerformClick()
            ' A successful save clears the event field.
            Assert.Equal("", f.txtEvento.Text)
            f.Close()
        Finally
            Environment.SetEnvironmentVariable("TICKETS_DIR", Nothing)
        End Try
        ' The payment is expected as an expense movement of type 5 on the current register, and
        ' the newest one is taken.
        Dim id As Integer = CInt(Campo("SELECT MAX(id_movimientocaja) FROM cajamovimiento WHERE id_tipomovimientocaja=5 AND id_caja=" & IDCaja))
        ' The gasto row has id_gasto 0. Its observation is the event, payee, amount and
        ' description joined by commas and upper-cased.
        Assert.Equal("350.00|BODA JUAREZ,PEDRO,350,APOYO EN EVENTO", CStr(Campo("SELECT concat_ws('|', gasto, observacion) FROM gastosucursal WHERE id_gasto=0 AND id_movimientocaja=" & id)))
        ' All ticket files are joined into one text. It must name the event ticket report, with
        ' parameter 7 the event and parameter 5 the amount.
        Dim ticket As String = String.Join(vbLf, IO.Directory.GetFiles(tickets).Select(Function(t) IO.File.ReadAllText(t)))
        Assert.Contains("REPORT CrystalReportTicketPagoPorEvento", ticket)
        Assert.Contains("PARAM 7=BODA JUAREZ", ticket)
        Assert.Contains("PARAM 5=350", ticket)
    End Sub

    <Fact>
    Public Sub CopiarElImporteDelRepartidorNoLoBorra()
        AbrirTurno()
        Dim folio As Integer = VenderDomicilio(200D)
        Dim f As New FormModificarFormaPago()
        f.Show()
        Application.DoEvents()
        f.buscarRepartidor("repartidor")
        f.gridVentas.CurrentCell = f.gridVentas.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CInt(r.Cells("id_venta").Value) = folio).Cells("efectivo")
        ' BeginEdit(True) starts editing with the contents selected, which gives the TextBox used
        ' as the editing control.
        f.gridVentas.BeginEdit(True)
        Dim txt As TextBox = CType(f.gridVentas.EditingControl, TextBox)
        Dim antes As String = txt.Text
        txt.SelectAll()
        ' Ctrl+C over the whole amount.
        txt.GetType().GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(txt, {New KeyPressEventArgs(ChrW(3))})
        Assert.NotEqual("", antes)
        Assert.Equal(antes, txt.Text)
        f.Close()
    End Sub

End Class
