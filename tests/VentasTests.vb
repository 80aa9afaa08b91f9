Imports MySql.Data.MySqlClient

' The counter sale (FormVentaNew) driven through its own buttons and charged through its own
' CobrarVenta, against the seeded database. Needs MariaDB (db/setup.sh) and a display (Xvfb).
Public Class VentasTests

    Private Shared Function Campo(sql As String) As Object
        Using cn As New MySqlConnection("User ID=lannenex;Password=YOUR_PASSWORD;Host=127.0.0.1;Database=lannenex;")
            cn.Open()
            Using cmd As New MySqlCommand(sql, cn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Private Shared Function Boton(contenedor As Control) As Button
        Return contenedor.Controls.OfType(Of Button)().First()
    End Function

    <Fact>
    Public Sub VentaMostradorDejaVentaDetalleYMovimiento()
        ModuloVariablesGlobales.IP_System = "127.0.0.1"
        ModuloVariablesGlobales.IDSucursal = CInt(Campo("SELECT id_sucursal FROM sucursal WHERE status=1 AND venta=1 ORDER BY id_sucursal LIMIT 1"))
        ModuloVariablesGlobales.IDUsuario = 1
        ModuloVariablesGlobales.IDUsuarioSuc = ModuloVariablesGlobales.IDSucursal
        ModuloVariablesGlobales.Monto_Caja = 1000000000D
        Dim antes As Long = CLng(Campo("SELECT IFNULL(MAX(id_venta),0) FROM venta"))

        Dim f As New FormVentaNew()
        f.Show()
        Application.DoEvents()
        Dim articulos As Control = f.Controls.Find("panelArticulos", True)(0)
        Boton(articulos).PerformClick()      ' first family
        Boton(articulos).PerformClick()      ' its first article
        f.CalcularTotalVenta()
        Dim grid As DataGridView = CType(f.Controls.Find("DataGridVenta", True)(0), DataGridView)
        Assert.True(grid.RowCount > 0)
        Dim total As String = f.Controls.Find("txtTotalVenta", True)(0).Text

        f.CobrarVenta(total, "", "")

        Dim venta As Long = CLng(Campo("SELECT IFNULL(MAX(id_venta),0) FROM venta"))
        Assert.True(venta > antes)
        Assert.True(CLng(Campo("SELECT COUNT(*) FROM ventadetalle WHERE id_venta=" & venta)) > 0)
        Assert.True(CLng(Campo("SELECT COUNT(*) FROM inventariomovimiento WHERE tabla='VENTA' AND id_tabla=" & venta)) > 0)
        Assert.Equal(0, grid.RowCount)      ' Limpiar ran after the charge
        f.Close()
    End Sub

End Class
