' The start-of-day readings and the cash box jobs (withdrawal, float withdrawal, loan, expense,
' withdrawal query, authorisation, folio cancellation request) through the forms' own methods,
' against the seeded database (db/setup.sh). The forms are created but not shown, so no dialog
' waits for a click; the cancellation request answers the dialogs it opens.
Public Class CajaTests

    ' Branch 1 with the seeded admin (coordinator) as cashier, in a shift of its own.
    Private Shared Sub Sesion()
        ' Every test calls this first, so the forms, which read these globals rather than
        ' parameters, write to branch 1 and register 1 as user 1, with user 1 also as the
        ' supervisor.
        ModuloVariablesGlobales.IP_System = "127.0.0.1"
        ModuloVariablesGlobales.IDSucursal = 1
        ModuloVariablesGlobales.IDUsuario = 1
        ModuloVariablesGlobales.IDUsuarioSuc = 1
        ModuloVariablesGlobales.IDUsuarioSupervisor = 1
        ModuloVariablesGlobales.IDUsuarioSupervisorSuc = 1
        ModuloVariablesGlobales.IDCaja = 1
        ModuloVariablesGlobales.IDCajaSuc = 1
        ' A new open shift (status=1, finturno=0) is inserted on each call, so each test's
        ' movements go to a shift no other test uses; punteroinicial=500 is the float that
        ' RetiroDePunteroMarcaElTurno later expects to see withdrawn.
        Campo("INSERT INTO cajaturno SET id_sucursal=1, status=1, finturno=0, fechaalta=NOW(), id_caja=1, id_cajasucursal=1, id_usuario=1, id_usuariosucursal=1, punteroinicial=500, punteroinicialntb=0")
        ' The new shift's id is read back as the highest id_cajaturno, which is right as long as
        ' no other shift is inserted between the two statements.
        ModuloVariablesGlobales.ID_TURNO = CInt(Campo("SELECT MAX(id_cajaturno) FROM cajaturno"))
        ModuloVariablesGlobales.ID_TURNOSUCURSAL = 1
    End Sub

    <Fact>
    Public Sub LecturasGuardanLaMedicionQueBuscaElInicio()
        Sesion()
        Dim id As Integer = New FormLecturas().guardar(1200.5D, 33D, 7.25D)
        Assert.True(id > 0)
        Assert.Equal(1200.5D, CDec(Campo("SELECT luz FROM medicion WHERE id_medicion=" & id)))
        Dim venta As New ClassVenta()
        ' Each start-of-day check is asserted only in its own time window (before 12:00, or from
        ' 17:00), so between 12:00 and 16:59 the test checks only the saved row.
        If Now.Hour < 12 Then Assert.True(CBool(venta.RevisarMedicionesInicio()))
        If Now.Hour >= 17 Then Assert.True(CBool(venta.RevisarMediciones()))
    End Sub

    <Fact>
    Public Sub AutorizacionPideUsuarioContrasenaYPerfil()
        Sesion()
        Dim f As New FormAutorizaciones()
        f.opcion = "COORDINADOR"
        f.Controls.Find("txtUsuario", True)(0).Text = "ADMIN"
        f.Controls.Find("txtPassword", True)(0).Text = "admin"
        ModuloVariablesGlobales.IDUsuarioSupervisor = 0
        Assert.True(f.validar())
        Assert.Equal(1, ModuloVariablesGlobales.IDUsuarioSupervisor)

        ' The same user with a wrong password must be refused.
        f.Controls.Find("txtPassword", True)(0).Text = "otra"
        Assert.False(f.validar())
        ' The cashier has no coordinator profile.
        f.Controls.Find("txtUsuario", True)(0).Text = "CAJERO"
        ' With the password the test gives for this user, a False result here comes from the
        ' profile check that opcion selects, not from the credentials.
        f.Controls.Find("txtPassword", True)(0).Text = "cajero"
        Assert.False(f.validar())
    End Sub

    <Fact>
    Public Sub RetiroDeCajaDelRepartidorQuedaEnSuTurno()
        Sesion()
        Dim f As New FormCajaRetiro()
        ' guardarRetiro reads the delivery person from these labels (user 3 of branch 1), not from
        ' its arguments.
        f.lbIDUsuario.Text = "3"
        f.lbIDUsuarioSucursal.Text = "1"
        f.tipoVenta = "TELSINVALIDAR"
        Dim id As Integer = f.guardarRetiro(250D)
        Assert.True(id > 0)
        ' concat_ws joins movement type, sale type, user and amount; the amount comes back with
        ' four decimals (250.0000), and the shift filter proves that the row went into this test's
        ' shift.
        Assert.Equal("1|2|3|250.0000", CStr(Campo("SELECT concat_ws('|', id_tipomovimientocaja, id_tipoventa, id_usuario, cantidad) FROM cajamovimiento WHERE id_cajaturno=" & ModuloVariablesGlobales.ID_TURNO & " AND id_movimientocaja=" & id)))
    End Sub

    <Fact>
    Public Sub ConsultaDeRetirosListaLosDelDia()
        Sesion()
        Dim retiro As New FormCajaRetiro()
        retiro.lbIDUsuario.Text = "1"
        retiro.lbIDUsuarioSucursal.Text = "1"
        retiro.tipoVenta = "MOSTRADOR"
        Dim id As Integer = retiro.guardarRetiro(100D)
        ' Other withdrawals of the day may also be listed; the test only needs its own row to be
        ' among them.
        Dim dt As DataTable = New FormRetiros().consultarRetiros()
        ' A row matches when its folio is the id that guardarRetiro returned and its movimiento is
        ' RETIRO.
        Assert.Contains(dt.Rows.Cast(Of DataRow)(), Function(r) CInt(r("folio")) = id AND CStr(r("movimiento")) = "RETIRO")
    End Sub

    <Fact>
    Public Sub RetiroDePunteroMarcaElTurno()
        Sesion()
        Assert.True(New FormCajaCierre().retirarPuntero())
        ' retirarPuntero must also set the shift's retiropuntero flag, not just return True.
        Assert.True(CBool(Campo("SELECT retiropuntero FROM cajaturno WHERE id_cajaturno=" & ModuloVariablesGlobales.ID_TURNO)))
        ' The type-7 movement must carry the full float, 500, which is the punteroinicial written
        ' by Sesion.
        Assert.Equal(500D, CDec(Campo("SELECT cantidad FROM cajamovimiento WHERE id_tipomovimientocaja=7 AND id_cajaturno=" & ModuloVariablesGlobales.ID_TURNO)))
        Assert.True(New ClassVenta().VerificarRetiroDePuntero("CajaTests"))
    End Sub

    <Fact>
    Public Sub PrestamoQuedaPendienteHastaCobrarse()
        Sesion()
        Dim f As New FormPrestamosCajaSucursal()
        Dim venta As New ClassVenta()
        Campo("UPDATE prestamo SET cobrado=1 WHERE id_usuarioprestamo=3")
        Dim id As Integer = f.guardarPrestamo(3, 1, 80D)
        Assert.True(id > 0)
        Assert.True(venta.prestamoPendiente(3, 1))
        ' cobrarPrestamo on the same id must clear the pending state that guardarPrestamo created.
        Assert.True(f.cobrarPrestamo(id))
        Assert.False(venta.prestamoPendiente(3, 1))
    End Sub

    <Fact>
    Public Sub GastoApareceEnElCorteDelTurno()
        Sesion()
        Dim id As Integer = New FormGastos().guardar(45.5D, "GAS PARA LA ESTUFA")
        Assert.True(id > 0)
        Dim corte As New FormCorteParcial()
        ' consultaGastos fills gridGasto while the form is not shown; the grid is found by name
        ' among its child controls.
        corte.consultaGastos()
        Dim grid As DataGridView = CType(corte.Controls.Find("gridGasto", True)(0), DataGridView)
        ' Column 0 holds the description and column 1 the amount.
        Assert.Contains(grid.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells(0).Value) = "GAS PARA LA ESTUFA" AndAlso CDec(r.Cells(1).Value) = 45.5D)
    End Sub

    <Fact>
    Public Sub CancelarFolioLoDejaPendienteDeCancelar()
        Sesion()
        Campo("INSERT INTO venta SET id_sucursal=1, id_tipoventa=2, alias_cliente='PRUEBA', fechaalta=NOW(), status=1, todopagado=0, id_usuario=1, id_usuariosucursal=1")
        Dim folio As Integer = CInt(Campo("SELECT MAX(id_venta) FROM venta"))
        Campo("INSERT INTO ventadetallepago SET id_venta=" & folio & ", id_ventasucursal=1, id_sucursal=1, id_tipopagoventa=1, importereal=99, status=1, fechaalta=NOW()")

        Using f As New FormCancelarFolioVenta()
            ' Shown because the answering callback only acts on visible windows.
            f.Show()
            ' A folio that does not exist must be rejected before the real one is loaded.
            Assert.False(f.mostrarFolio("999999999"))
            Assert.True(f.mostrarFolio(CStr(folio)))
            ' The question and the notice are answered with their first button (SÍ, ACEPTAR); the
            ' reason window is accepted with the seeded type and reason it lists for this form.
            Mientras(Sub() f.btnCancelarFolio.PerformClick(),
                     Sub()
                         ' OpenForms is copied with ToList because clicking a button can close or
                         ' open windows while the loop is running.
                         For Each v As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible).ToList()
                             If TypeOf v Is FormMotivoSucesos Then
                                 CType(v, FormMotivoSucesos).btnAceptar.PerformClick()
                             ElseIf v.GetType() Is GetType(Form) Then
                                 ' Only windows whose exact type is Form are handled here; their
                                 ' buttons sit in a FlowLayoutPanel.
                                 CType(v.Controls.OfType(Of FlowLayoutPanel)().First().Controls(0), Button).PerformClick()
                             End If
                         Next
                     End Sub)
        End Using
        ' The request must leave the sale in status 3.
        Assert.Equal(3, CInt(Campo("SELECT status FROM venta WHERE id_venta=" & folio & " AND id_sucursal=1")))
        Assert.Equal("ERROR AL CAPTURAR LA VENTA", CStr(Campo("SELECT m.motivo FROM sucesos s INNER JOIN sucesos_motivos m ON (m.id_motivo = s.id_motivo) WHERE s.detalles = 'CANCELACION DE VENTA CON FOLIO: " & folio & "-DOMICILIO'")))
    End Sub

    <Fact>
    Public Sub VentaConErrorQueNoSeCancelaNoDevuelveSuInventario()
        Sesion()
        Campo("INSERT INTO venta SET id_sucursal=1, id_tipoventa=1, fechaalta=NOW(), status=2, id_usuario=1, id_usuariosucursal=1")
        Dim folio As Integer = CInt(Campo("SELECT MAX(id_venta) FROM venta"))
        Campo("INSERT INTO ventadetalle SET id_venta=" & folio & ", id_ventasucursal=1, id_sucursal=1, id_articulo=2, cantidad=1, costo=80, status=1, fechaalta=NOW()")
        Campo("INSERT INTO inventariomovimiento SET id_sucursal=1, tabla='VENTA', id_tabla=" & folio & ", status=1, fechaalta=NOW()")
        ' A database error in the first cancellation step: a table it joins can't be read.
        Campo("RENAME TABLE ventadetallesub TO ventadetallesub_fuera")
        ' Finally renames the table back even when the assertion fails, so later tests keep the
        ' table.
        Try
            ' cancelarVentasConError must report the failure of its first step as False.
            Assert.False(New ClassVenta().cancelarVentasConError())
        Finally
            Campo("RENAME TABLE ventadetallesub_fuera TO ventadetallesub")
        End Try
        ' "2|1" means that the sale was not cancelled and its inventory movement is still active,
        ' so no stock was returned for a cancellation that failed.
        Assert.Equal("2|1", CStr(Campo("SELECT CONCAT(v.status, '|', m.status) FROM venta v JOIN inventariomovimiento m ON (m.tabla='VENTA' AND m.id_tabla=v.id_venta) WHERE v.id_venta=" & folio)))
    End Sub

End Class
