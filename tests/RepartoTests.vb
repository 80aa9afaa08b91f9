' Delivery, special orders and customers, driven through the program's own forms against the
' seeded database (db/setup.sh). Needs MariaDB and a display (Xvfb).
Public Class RepartoTests

    Private Shared Function Cliente(telefono As String) As Integer
        Campo("INSERT INTO telefono SET telefono='" & telefono & "', id_sucursal=1, fechaalta=NOW()")
        Dim tel As Object = Campo("SELECT MAX(id_telefono) FROM telefono")
        Campo("INSERT INTO cliente SET nombre='CLIENTE', apellido='PRUEBA', calle='UNO', numero='1', id_telefono=" & tel & ", id_telefonosucursal=1, id_colonia=1, id_coloniasucursal=1, id_sucursal=1, fechaalta=NOW(), status=1")
        Return CInt(Campo("SELECT MAX(id_cliente) FROM cliente"))
    End Function

    ' Job 28: a new customer saved through FormAltaClientes is found again by Buscarcliente.
    <Fact>
    Public Sub AltaClienteGuardaYSeVuelveABuscar()
        Sesion()
        Dim f As New FormAltaClientes()
        f.Show()
        Application.DoEvents()
        f.txtTelefono.Text = "5550" & Now.ToString("HHmmss")
        f.txtNombre.Text = "ANA"
        f.txtCalle.Text = "REFORMA"
        f.txtNumero.Text = "12"
        f.txtColonia.Text = "CENTRO"
        f.lblIDColonia.Text = "1"
        f.lblIDColoniaSuc.Text = "1"
        f.txtCP.Text = "00000"
        f.cmbLocalidad.SelectedValue = 1
        f.TSInsertar.PerformClick()

        Dim id As Object = Campo("SELECT MAX(id_cliente) FROM cliente WHERE nombre='ANA' AND calle='REFORMA' AND id_colonia=1")
        Assert.NotNull(id)
        Assert.IsNotType(Of DBNull)(id)
        f.lblIDCliente.Text = id.ToString()
        f.lblIDClienteSuc.Text = "1"
        Assert.True(f.Buscarcliente())
        Assert.Equal("ANA", f.txtNombre.Text)
        Assert.Equal("CENTRO", f.txtColonia.Text)
        f.Close()
    End Sub

    ' Job 27: a special order saved with a cash advance leaves order, line and advance rows and
    ' prints its ticket.
    <Fact>
    Public Sub PedidoEspecialGuardaAnticipoEImprime()
        Sesion()
        Dim idCliente As Integer = Cliente("5551" & Now.ToString("HHmmss"))
        Dim antes As Long = CLng(Campo("SELECT IFNULL(MAX(id_pedidoespecial),0) FROM pedidoespecial"))
        Dim f As New FormPedidosEspeciales()
        f.Show()
        Application.DoEvents()
        f.lblIdCliente.Text = idCliente.ToString()
        f.lblIdClienteSucursal.Text = "1"
        f.txtNombre.Text = "CLIENTE PRUEBA"
        f.lblIdArticulo.Text = "1"
        f.txtPrecio.Text = "150.00"
        f.txtCantidad.Text = "2"
        f.btnAgregarProducto.PerformClick()
        Assert.Equal(1, f.gridProducto.Rows.Count)
        f.cmbSucursal.SelectedValue = 1
        f.chkEntrega.Checked = True
        f.dtFechaEntrega.Value = Today.AddDays(1)
        f.cmbHorarios.SelectedValue = "1"
        f.btnCobrar.PerformClick()
        f.btnPagoEfectivo.PerformClick()
        f.txtEfectivo.Text = "100"
        f.btnEfectivo.PerformClick()
        f.btnGuardar.PerformClick()
        Assert.Equal("100", f.txtAnticipoDado.Text.Replace(".00", ""))
        f.TSGuardar.PerformClick()

        Dim id As Long = CLng(Campo("SELECT IFNULL(MAX(id_pedidoespecial),0) FROM pedidoespecial"))
        Assert.True(id > antes)
        Assert.Equal(300D, CDec(Campo("SELECT pagototal FROM pedidoespecial WHERE id_pedidoespecial=" & id)))
        Assert.Equal(150D, CDec(Campo("SELECT costo FROM pedidoespecialdetalle WHERE cantidad=2 AND id_pedidoespecial=" & id)))
        Assert.Equal(100D, CDec(Campo("SELECT anticipo FROM anticipos WHERE id_pedidoespecial=" & id)))
        Dim impreso As String = TicketImpreso("TicketPedidoEspecial")
        Assert.Contains("articulo=POLLO ENTERO|cantidad=2|costo=150", impreso)
        f.Close()
    End Sub

    ' The newest ticket file the report stand-in printed for a report class.
    Private Shared Function TicketImpreso(clase As String) As String
        Dim dir As String = If(Environment.GetEnvironmentVariable("TICKETS_DIR"), IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "tickets"))
        Dim archivo = IO.Directory.GetFiles(dir).Select(Function(a) New IO.FileInfo(a)).Where(Function(a) IO.File.ReadAllText(a.FullName).Contains("REPORT " & clase)).OrderByDescending(Function(a) a.LastWriteTimeUtc).First()
        Return IO.File.ReadAllText(archivo.FullName)
    End Function

End Class
