Imports System.Reflection

''' <summary>
''' Receiving a warehouse folio, confirming an incoming transfer, the initial inventory and adding an
''' article to the inventory, each opened through its FormPrincipal menu handler against the test
''' database of branch 1 (branch 16 sends). The rows each test writes are removed afterwards.
''' </summary>
Public Class ComprasTests

    Public Sub New()
        IP_System = If(Environment.GetEnvironmentVariable("DB_HOST"), "127.0.0.1")
        IDSucursal = 1
        IDUsuario = 1
        IDUsuarioSuc = 1
    End Sub

    Private Shared Function Valor(sql As String) As String
        Return New ClassConexion().DevolverCAMPO("ComprasTests", sql)
    End Function

    Private Shared Function Ejecutar(sql As String, Optional insert As Boolean = False) As Integer
        Return New ClassConexion().manipuladorDatos(sql, insert)
    End Function

    ''' <summary>The program's own default instance (My.Forms) of the form.</summary>
    Private Shared Function Predeterminada(nombre As String) As Object
        Dim mp As Type = GetType(FormPrincipal).Assembly.GetType("WindowsApplication1.My.MyProject")
        Dim forms As Object = mp.GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return forms.GetType().GetProperty(nombre).GetValue(forms)
    End Function

    Private Shared Sub Menu(handler As String)
        GetType(FormPrincipal).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Predeterminada("FormPrincipal"), {Nothing, EventArgs.Empty})
    End Sub

    Private Shared Sub Boton(f As Form, nombre As String)
        Dim c As Control = f.Controls.Find(nombre, True).FirstOrDefault()
        If c IsNot Nothing Then
            CType(c, Button).PerformClick()
        Else
            CType(f.Controls.Find("ToolStrip", True)(0), ToolStrip).Items(nombre).PerformClick()
        End If
    End Sub

    Private Shared Function Grid(f As Form, nombre As String) As DataGridView
        Return CType(f.Controls.Find(nombre, True)(0), DataGridView)
    End Function

    Private Shared Sub Seleccionar(g As DataGridView, columna As String, valor As Object)
        For Each fila As DataGridViewRow In g.Rows
            If fila.Cells(columna).Value.ToString = valor.ToString Then g.CurrentCell = fila.Cells(columna)
        Next
    End Sub

    ''' <summary>
    ''' Runs accion, which opens modal windows. Every message box is answered with its default
    ''' button; each other window goes to the next step whose function gives an action for it. The
    ''' action runs from the window's message queue, outside the timer's handler, because it may
    ''' itself open windows that the timer must then answer.
    ''' </summary>
    Private Shared Sub Conducir(accion As Action, ParamArray pasos() As Func(Of Form, Action))
        Dim siguiente As Integer = 0
        Dim reloj As New Timer With {.Interval = 100}
        AddHandler reloj.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If f.GetType() Is GetType(Form) AndAlso f.AcceptButton IsNot Nothing Then
                                           f.AcceptButton.PerformClick()
                                       ElseIf siguiente < pasos.Length AndAlso f.Visible Then
                                           Dim a As Action = pasos(siguiente)(f)
                                           If a IsNot Nothing Then
                                               siguiente += 1
                                               f.BeginInvoke(a)
                                           End If
                                       End If
                                   Next
                               End Sub
        reloj.Start()
        Try
            accion()
        Finally
            reloj.Dispose()
        End Try
        Assert.Equal(pasos.Length, siguiente)
    End Sub

    Private Shared Function VentaInterna(traspaso As Integer, articulo As Integer, cantidad As Integer) As Integer
        Dim folio As Integer = Ejecutar("INSERT INTO ventainterna SET id_sucursal = 16, id_sucursalventa = 1, fechaalta = NOW(), status = 1, surtido = 0, traspaso = " & traspaso & ", detalle = 'PRUEBA', id_usuarioventa = 1, id_usuarioventasucursal = 16", True)
        Ejecutar("INSERT INTO ventainternadetalle SET id_ventainterna = " & folio & ", id_ventainternasucursal = 16, id_sucursal = 16, id_articulo = " & articulo & ", cantidad = " & cantidad & ", cantidadtotal = " & cantidad & ", status = 1, fechaalta = NOW()")
        Return folio
    End Function

    Private Shared Function Existencia(articulo As Integer) As Decimal
        Return CDec(Valor("SELECT existencia FROM inventario WHERE id_sucursal = 1 AND id_articulo = " & articulo))
    End Function

    ''' <summary>Removes the folio, the purchase received from it and that purchase's movement, and puts the stock back.</summary>
    Private Shared Sub Deshacer(folio As Integer, articulo As Integer, existencia As Decimal)
        Dim compra As String = Valor("SELECT IFNULL(MAX(id_comprainterna), 0) FROM comprainterna WHERE id_ventainterna = " & folio & " AND id_ventainternasucursal = 16")
        Ejecutar("DELETE d FROM inventariomovimientodetalle d INNER JOIN inventariomovimiento m ON (m.id_inventariomovimiento = d.id_inventariomovimiento) WHERE m.tabla = 'COMPRAINTERNA' AND m.id_tabla = " & compra)
        Ejecutar("DELETE FROM inventariomovimiento WHERE tabla = 'COMPRAINTERNA' AND id_tabla = " & compra)
        Ejecutar("DELETE FROM comprainternadetalle WHERE id_comprainterna = " & compra)
        Ejecutar("DELETE FROM comprainterna WHERE id_comprainterna = " & compra)
        Ejecutar("DELETE FROM ventainternadetalle WHERE id_ventainterna = " & folio)
        Ejecutar("DELETE FROM ventainterna WHERE id_ventainterna = " & folio)
        Ejecutar("UPDATE inventario SET existencia = " & existencia & " WHERE id_sucursal = 1 AND id_articulo = " & articulo)
    End Sub

    <Fact>
    Public Sub FolioDeAlmacenFirmadoPorElRepartidorEntraAlInventario()
        Dim folio As Integer = VentaInterna(0, 202, 5)
        Dim antes As Decimal = Existencia(202)
        Dim listado As Boolean = False, sigueListado As Boolean = True, guardado As Boolean = False
        Try
            Conducir(Sub() Menu("tFormConfirmarCompra_Click"),
                     Function(f) If(TypeOf f Is FormFirmasUsuarios, Sub()
                                                                        f.Controls.Find("txtUsuario", True)(0).Text = "repartidor"
                                                                        f.Controls.Find("txtPassword", True)(0).Text = "repartidor"
                                                                        Boton(f, "btnAceptar")
                                                                    End Sub, Nothing),
                     Function(f) If(TypeOf f Is FormConfirmarCompra, Sub()
                                                                         Dim g As DataGridView = Grid(f, "DataGridVentas")
                                                                         Seleccionar(g, "FOLIO", folio)
                                                                         listado = g.CurrentRow.Cells("FOLIO").Value.ToString = folio.ToString
                                                                         Boton(f, "TSCargar")
                                                                         sigueListado = g.Rows.Cast(Of DataGridViewRow)().Any(Function(r) r.Cells("FOLIO").Value.ToString = folio.ToString)
                                                                         guardado = True
                                                                     End Sub, Nothing),
                     Function(f) If(TypeOf f Is FormComprasInterna, Sub() Boton(f, "TSGuardar"), Nothing),
                     Function(f) If(TypeOf f Is FormConfirmarCompra AndAlso guardado, Sub() f.Close(), Nothing))

            Assert.Equal("3", Predeterminada("FormPrincipal").idUser)
            Assert.True(listado)
            Assert.False(sigueListado)
            Assert.Equal("1", Valor("SELECT surtido FROM ventainterna WHERE id_ventainterna = " & folio))
            Assert.Equal(antes + 5, Existencia(202))
            Assert.Equal("5.0000", Valor("SELECT d.cantidadtotal FROM comprainternadetalle d INNER JOIN comprainterna c ON (c.id_comprainterna = d.id_comprainterna) WHERE c.id_ventainterna = " & folio))
        Finally
            Deshacer(folio, 202, antes)
        End Try
    End Sub

    <Fact>
    Public Sub TraspasoDeEntradaConfirmadoEntraAlInventario()
        Dim folio As Integer = VentaInterna(1, 4, 3)
        Dim antes As Decimal = Existencia(4)
        Dim lineas As Integer = 0, sigueListado As Boolean = True, hecho As Boolean = False
        Try
            Conducir(Sub() Menu("tFormTraspasoEntradaConfirmar_Click"),
                     Function(f) If(TypeOf f Is FormTraspasoEntradaConfirmar, Sub()
                                                                                  Seleccionar(Grid(f, "DataGridTraspasos"), "FOLIO", folio)
                                                                                  lineas = Grid(f, "DataGridCompra").RowCount
                                                                                  Boton(f, "TSGuardar")
                                                                                  sigueListado = Grid(f, "DataGridTraspasos").Rows.Cast(Of DataGridViewRow)().Any(Function(r) r.Cells("FOLIO").Value.ToString = folio.ToString)
                                                                                  hecho = True
                                                                              End Sub, Nothing),
                     Function(f) If(TypeOf f Is FormTraspasoEntradaConfirmar AndAlso hecho, Sub() f.Close(), Nothing))

            Assert.Equal(1, lineas)
            Assert.False(sigueListado)
            Assert.Equal("1", Valor("SELECT surtido FROM ventainterna WHERE id_ventainterna = " & folio))
            Assert.Equal(antes + 3, Existencia(4))
            Dim compra As String = Valor("SELECT id_comprainterna FROM comprainterna WHERE id_ventainterna = " & folio & " AND id_ventainternasucursal = 16")
            Assert.Equal("2", Valor("SELECT id_tipomovimientoinventario FROM inventariomovimiento WHERE tabla = 'COMPRAINTERNA' AND id_tabla = " & compra))
            Assert.Equal("3.0000", Valor("SELECT cantidad FROM inventariomovimientodetalle WHERE tabla = 'COMPRAINTERNADETALLE' AND id_articulo = 4 AND id_inventariomovimiento = (SELECT id_inventariomovimiento FROM inventariomovimiento WHERE tabla = 'COMPRAINTERNA' AND id_tabla = " & compra & ")"))
        Finally
            Deshacer(folio, 4, antes)
        End Try
    End Sub

    <Fact>
    Public Sub InventarioInicialQuedaComoMovimientoYExistencia()
        Dim antes As Decimal = Existencia(202)
        Dim ultimo As String = Valor("SELECT IFNULL(MAX(id_inventariomovimiento), 0) FROM inventariomovimiento")
        Dim hecho As Boolean = False
        Try
            Conducir(Sub() Menu("tFormMovimientoInventarioEntrada_Click"),
                     Function(f) If(TypeOf f Is FormMovimientoInventarioEntrada, Sub()
                                                                                     Dim g As DataGridView = Grid(f, "gridInventario")
                                                                                     Seleccionar(g, "ID_ARTICULO", 202)
                                                                                     g.CurrentRow.Cells("CANTIDAD").Value = antes + 7
                                                                                     Boton(f, "TSGuardar")
                                                                                     hecho = True
                                                                                 End Sub, Nothing),
                     Function(f) If(TypeOf f Is FormMovimientoInventarioEntrada AndAlso hecho, Sub() f.Close(), Nothing))

            Dim movimiento As String = Valor("SELECT id_inventariomovimiento FROM inventariomovimiento WHERE id_sucursal = 1 AND status = 1 AND id_tipomovimientoinventario = 8 AND id_inventariomovimiento > " & ultimo)
            Assert.NotEqual("", movimiento)
            Assert.Equal(CStr(antes + 7), CStr(CDec(Valor("SELECT cantidad FROM inventariomovimientodetalle WHERE id_articulo = 202 AND id_inventariomovimiento = " & movimiento))))
            Assert.Equal(antes + 7, Existencia(202))
        Finally
            Ejecutar("DELETE FROM inventariomovimientodetalle WHERE id_inventariomovimiento > " & ultimo)
            Ejecutar("DELETE FROM inventariomovimiento WHERE id_inventariomovimiento > " & ultimo)
            Ejecutar("UPDATE inventario SET existencia = " & antes & " WHERE id_sucursal = 1 AND id_articulo = 202")
        End Try
    End Sub

    <Fact>
    Public Sub AltaInventarioDeArticuloBuscado()
        Ejecutar("REPLACE INTO articulo SET id_articulo = 990001, clave = 'T990', nombre = 'ARTICULO PRUEBA ALTA', id_unidad = 2, status = 1")
        Ejecutar("DELETE FROM inventario WHERE id_articulo = 990001")
        Dim id As String = "", unidad As String = "", hecho As Boolean = False
        Try
            Conducir(Sub() Menu("tFormAltaInventario_Click"),
                     Function(f) If(TypeOf f Is FormAltaInventario, Sub()
                                                                        f.Controls.Find("txtNombreArticulo", True)(0).Text = "PRUEBA ALTA"
                                                                        Dim lista As DataGridView = Application.OpenForms.Cast(Of Form)().SelectMany(Function(x) x.Controls.OfType(Of DataGridView)()).First(Function(x) x.Name = "DataGridBusqueda")
                                                                        lista.CurrentCell = lista.Rows(0).Cells(1)
                                                                        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lista, {New DataGridViewCellEventArgs(1, 0)})
                                                                        id = f.Controls.Find("txtID", True)(0).Text
                                                                        unidad = f.Controls.Find("txtUnidad", True)(0).Text
                                                                        f.Controls.Find("txtReorden", True)(0).Text = "3"
                                                                        f.Controls.Find("txtMinimo", True)(0).Text = "2"
                                                                        f.Controls.Find("txtMaximo", True)(0).Text = "9"
                                                                        Boton(f, "TSGuardar")
                                                                        hecho = True
                                                                    End Sub, Nothing),
                     Function(f) If(TypeOf f Is FormAltaInventario AndAlso hecho, Sub() f.Close(), Nothing))

            Assert.Equal("990001", id)
            Assert.Equal("KILO", unidad)
            Assert.Equal("3.0000 2.0000 9.0000 1 0.0000", Valor("SELECT CONCAT_WS(' ', reorden, minimo, maximo, status, existencia) FROM inventario WHERE id_sucursal = 1 AND id_articulo = 990001"))
        Finally
            Ejecutar("DELETE FROM inventario WHERE id_articulo = 990001")
            Ejecutar("DELETE FROM articulo WHERE id_articulo = 990001")
        End Try
    End Sub

End Class
