' The counter sale (FormVentaNew) driven through its own buttons and charged through the payment
' forms (FormSeleccionTipoPago, FormPagoVenta), against the seeded database. Needs MariaDB
' (db/setup.sh) and a display (Xvfb).
Public Class VentasTests

    ''' <summary>Branch 1 with an open cash box and shift of today, and no physical inventory taken today.</summary>
    Private Shared Sub CajaAbierta()
        Sesion()
        Campo("UPDATE inventariomovimiento SET status=0 WHERE id_tipomovimientoinventario=8 AND DATE(fechaalta)=CURDATE() AND id_sucursal=1")
        Campo("INSERT INTO caja SET id_sucursal=1, corte=0, status=1, fechaalta=NOW(), id_usuario=1, id_usuariosucursal=1")
        IDCaja = CInt(Campo("SELECT MAX(id_caja) FROM caja"))
        IDCajaSuc = 1
        Campo("INSERT INTO cajaturno SET id_sucursal=1, status=1, finturno=0, fechaalta=NOW(), id_caja=" & IDCaja & ", id_cajasucursal=1, id_usuario=1, id_usuariosucursal=1")
        ID_TURNO = CInt(Campo("SELECT MAX(id_cajaturno) FROM cajaturno"))
        ID_TURNOSUCURSAL = 1
        Monto_Caja = 1000000D
    End Sub

    Private Shared Function Mostrador() As FormVentaNew
        Return Global.WindowsApplication1.My.MyProject.Forms.FormVentaNew
    End Function

    ''' <summary>Taps the button whose text is texto in the article panel (a family, then an article).</summary>
    Private Shared Sub Tocar(f As FormVentaNew, texto As String)
        f.panelArticulos.Controls.OfType(Of Button)().First(Function(b) b.Text = texto).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs accion, which opens modal windows: each open window of a type in pasos gets its step
    ''' once, queued on its own message loop, while Pruebas answers the message boxes.
    ''' </summary>
    Private Shared Sub Conducir(accion As Action, ParamArray pasos() As Tuple(Of Type, Action(Of Form)))
        Dim hechos As New HashSet(Of Type)
        Using reloj As New System.Threading.Timer(
            Sub(estado)
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    For Each p In pasos
                        If f.GetType() Is p.Item1 AndAlso f.Visible AndAlso hechos.Add(p.Item1) Then f.BeginInvoke(p.Item2, f)
                    Next
                Next
            End Sub, Nothing, 500, 500)
            accion()
        End Using
    End Sub

    <Fact>
    Public Sub VentaMostradorEnEfectivo()
        CajaAbierta()
        Dim antes As Long = CLng(Campo("SELECT IFNULL(MAX(id_venta),0) FROM venta"))
        Dim f As FormVentaNew = Mostrador()
        f.Show()
        Application.DoEvents()
        Tocar(f, "POLLOS")
        Tocar(f, "MEDIO POLLO")
        Tocar(f, "MEDIO POLLO")
        f.btnInicio.PerformClick()
        Tocar(f, "BEBIDAS")
        Tocar(f, "REFRESCO 600 ML")
        Assert.Equal("185.00", f.txtTotalVenta.Text)

        f.btnPagar.PerformClick()
        Conducir(Sub() f.btnCobrar.PerformClick(),
                 Tuple.Create(GetType(FormSeleccionTipoPago), New Action(Of Form)(Sub(s) CType(s, FormSeleccionTipoPago).btnEfectivo.PerformClick())),
                 Tuple.Create(GetType(FormPagoVenta), New Action(Of Form)(Sub(p)
                                                                              Dim pago As FormPagoVenta = CType(p, FormPagoVenta)
                                                                              pago.txtEfectivo.Text = "500"
                                                                              pago.btnEfectivo.PerformClick()
                                                                              pago.btnCobrar.PerformClick()
                                                                          End Sub)))

        Dim venta As Long = CLng(Campo("SELECT IFNULL(MAX(id_venta),0) FROM venta"))
        Console.WriteLine("MSG: " & String.Join(" || ", Mensajes))
        Assert.True(venta > antes)
        Assert.Equal("2.0000|202", CStr(Campo("SELECT GROUP_CONCAT(cantidad, '|', id_articulo ORDER BY id_articulo SEPARATOR ',') FROM ventadetalle WHERE id_venta=" & venta)))
        Assert.True(CLng(Campo("SELECT COUNT(*) FROM inventariomovimiento WHERE tabla='VENTA' AND id_tabla=" & venta)) > 0)
        Assert.Equal(0, f.DataGridVenta.RowCount)      ' Limpiar ran after the charge
    End Sub

End Class
