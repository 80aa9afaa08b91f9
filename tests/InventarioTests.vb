Imports MySql.Data.MySqlClient

''' <summary>
''' The inventory consultations of the menu against the test database: article 202 of branch 1 was
''' counted 10 on 2001-03-09 (also its initial-inventory movement), bought 5 and counted 13 on
''' 2001-03-10 (day cut), so the system expected 15 and 2 are missing. Its price was 12 up to that
''' day and 99 the day after. The rows are removed afterwards.
''' </summary>
Public Class InventarioTests
    Implements IDisposable

    ''' <summary>
    ''' The reference day of every seeded scenario: the day-cut date on which 5 were bought and 13
    ''' counted. Tests that look at the opening count use the day before it.
    ''' </summary>
    Private Shared ReadOnly Dia As New Date(2001, 3, 10)

    ''' <summary>
    ''' Runs each statement in order on one connection, so `LAST_INSERT_ID()` in a detail insert
    ''' picks up the movement header inserted just before it in the same call. Splitting such a pair
    ''' across two calls would open a new connection and lose that id.
    ''' </summary>
    Private Shared Sub Ejecutar(ParamArray sentencias() As String)
        Using cn As New MySqlConnection("User ID=lannenex;Password=YOUR_PASSWORD;Host=127.0.0.1;Database=lannenex;")
            cn.Open()
            For Each sql As String In sentencias
                Using cmd As New MySqlCommand(sql, cn)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Detail rows are deleted first, through a join on their header's date and branch. Once the
    ''' headers are gone those details could no longer be found. The date range runs to the 11th so
    ''' the later price row is removed too.
    ''' </summary>
    Private Shared Sub Limpiar()
        Ejecutar("DELETE imd FROM inventariomovimientodetalle imd INNER JOIN inventariomovimiento im ON (imd.id_inventariomovimiento = im.id_inventariomovimiento AND imd.id_sucursal = im.id_sucursal) WHERE im.id_sucursal = 1 AND DATE(im.fechaalta) BETWEEN '2001-03-09' AND '2001-03-11'",
                 "DELETE FROM inventariomovimiento WHERE id_sucursal = 1 AND DATE(fechaalta) BETWEEN '2001-03-09' AND '2001-03-11'",
                 "DELETE FROM inventariofisico WHERE id_sucursal = 1 AND DATE(fechaalta) BETWEEN '2001-03-09' AND '2001-03-11'",
                 "DELETE FROM caja WHERE id_sucursal = 1 AND DATE(fechaalta) BETWEEN '2001-03-09' AND '2001-03-11'",
                 "DELETE FROM compraprecioarticulo WHERE id_articulo = 202 AND DATE(fechaalta) BETWEEN '2001-03-09' AND '2001-03-11'")
    End Sub

    ''' <summary>
    ''' xUnit builds a fresh instance for each test, so this seeding and `Dispose` bracket every
    ''' test. The globals fix the branch and user that the forms read.
    ''' </summary>
    Public Sub New()
        ModuloVariablesGlobales.IP_System = "127.0.0.1"
        ModuloVariablesGlobales.IDSucursal = 1
        ModuloVariablesGlobales.IDUsuario = 1
        ModuloVariablesGlobales.IDUsuarioSuc = 1
        ' Clearing before seeding removes rows left by an interrupted run, which would otherwise
        ' double the counts and purchases.
        Limpiar()
        ' Type 8 carries the opening 10 and type 16 (`tabla 'COMPRA'`) the purchase of 5. The
        ' prices are dated the 9th (12) and the 11th (99), so a valuation as of the 10th must pick
        ' 12.
        Ejecutar("INSERT INTO caja SET id_sucursal = 1, corte = 1, fechaalta = '2001-03-10 08:00:00', fechacorte = '2001-03-10 22:00:00', status = 1",
                 "INSERT INTO inventariofisico (id_articulo, id_sucursal, captura, fisico, fechaalta, status, enviado, id_usuario, id_usuariosucursal, costo, observacion) VALUES " &
                 "(202, 1, 10, 10, '2001-03-09 21:00:00', 1, 1, 1, 1, 0, ''), (202, 1, 13, 13, '2001-03-10 21:00:00', 1, 1, 1, 1, 0, 'CONTEO')",
                 "INSERT INTO inventariomovimiento SET id_tipomovimientoinventario = 8, fechaalta = '2001-03-09 22:00:00', id_sucursal = 1, id_usuario = 1, id_usuariosucursal = 1, status = 1, detalles = ''",
                 "INSERT INTO inventariomovimientodetalle SET id_sucursal = 1, id_inventariomovimiento = LAST_INSERT_ID(), id_inventariomovimientosucursal = 1, id_articulo = 202, produccion = 0, conversion = 0, cantidad = 10, fechaalta = '2001-03-09 22:00:00', status = 1",
                 "INSERT INTO inventariomovimiento SET id_tipomovimientoinventario = 16, fechaalta = '2001-03-10 10:00:00', id_sucursal = 1, id_usuario = 1, id_usuariosucursal = 1, status = 1, tabla = 'COMPRA', id_tabla = 0, detalles = ''",
                 "INSERT INTO inventariomovimientodetalle SET id_sucursal = 1, id_inventariomovimiento = LAST_INSERT_ID(), id_inventariomovimientosucursal = 1, id_articulo = 202, produccion = 0, conversion = 0, cantidad = 5, fechaalta = '2001-03-10 10:00:00', status = 1",
                 "INSERT INTO compraprecioarticulo (id_sucursal, id_articulo, preciounitario, cantidad, fechaalta, status) VALUES (1, 202, 12, 0, '2001-03-09 10:00:00', 1), (1, 202, 99, 0, '2001-03-11 10:00:00', 1)")
    End Sub

    ''' <summary>
    ''' Runs after each test, so rows added inside a test within the same date range are removed as
    ''' well.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Limpiar()
    End Sub

    ''' <summary>The values of the grid's row whose column clave holds that article code.</summary>
    Private Shared Function Fila(grid As DataGridView, clave As String, codigo As String) As DataGridViewRow
        ' `First` throws when no row has that code, which fails the test rather than returning an
        ' empty row.
        Return grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(clave).Value) = codigo)
    End Function

    ''' <summary>
    ''' Trace: opening 10 plus purchases 5 gives a final of 15; the count of 13 minus 15 gives a
    ''' difference of -2. After filtering by `INSUMO` the grid must still have rows, so the missing
    ''' B202 shows the filter works rather than an empty result.
    ''' </summary>
    <Fact>
    Public Sub ConsultaInventarioAnterior_DaInicialComprasFinalYDiferencia_YFiltraPorTipoDeArticulo()
        Using f As New FormConsultaInventario
            f.Show()
            Application.DoEvents()
            f.DateTimeFecha.Value = Dia
            f.TSBuscar.PerformClick()
            Dim r As DataGridViewRow = Fila(f.DataGridInventario, "Codigo", "B202")
            Assert.Equal({10D, 5D, 15D, 13D, -2D}, {CDec(r.Cells("Inicial").Value), CDec(r.Cells("Compras").Value), CDec(r.Cells("Final").Value), CDec(r.Cells("fisico").Value), CDec(r.Cells("diferencia").Value)})
            f.cmbTipoArticulo.SelectedIndex = f.cmbTipoArticulo.FindStringExact("INSUMO")
            f.TSBuscar.PerformClick()
            Assert.True(f.DataGridInventario.RowCount > 0)
            Assert.DoesNotContain("B202", f.DataGridInventario.Rows.Cast(Of DataGridViewRow)().Select(Function(x) CStr(x.Cells("Codigo").Value)))
        End Using
    End Sub

    ''' <summary>
    ''' Adds a second type-8 movement of 4 on the 9th, plus a day cut for that day. The opening for
    ''' the 9th must add both lines: 10 + 4 = 14.
    ''' </summary>
    <Fact>
    Public Sub ConsultaInventarioAnterior_SumaElInventarioInicialCargadoEnDosMovimientos()
        Sesion()
        Ejecutar("INSERT INTO caja SET id_sucursal = 1, corte = 1, fechaalta = '2001-03-09 08:00:00', fechacorte = '2001-03-09 22:00:00', status = 1",
                 "INSERT INTO inventariomovimiento SET id_tipomovimientoinventario = 8, fechaalta = '2001-03-09 22:30:00', id_sucursal = 1, id_usuario = 1, id_usuariosucursal = 1, status = 1, detalles = ''",
                 "INSERT INTO inventariomovimientodetalle SET id_sucursal = 1, id_inventariomovimiento = LAST_INSERT_ID(), id_inventariomovimientosucursal = 1, id_articulo = 202, produccion = 0, conversion = 0, cantidad = 4, fechaalta = '2001-03-09 22:30:00', status = 1")
        Using f As New FormConsultaInventario
            f.Show()
            Application.DoEvents()
            ' Querying the day before the reference day is what reads the opening movements rather
            ' than the purchase.
            f.DateTimeFecha.Value = Dia.AddDays(-1)
            f.TSBuscar.PerformClick()
            Assert.Equal(14D, CDec(Fila(f.DataGridInventario, "Codigo", "B202").Cells("Inicial").Value))
        End Using
    End Sub

    ''' <summary>
    ''' The expected 15 is the same opening-plus-purchase total as the earlier consultation. The
    ''' sent count of 13 leaves a difference of -2.
    ''' </summary>
    <Fact>
    Public Sub InventarioActual_ComparaElConteoEnviadoConLoEsperado()
        Using f As New FormInventarioActual
            f.Show()
            Application.DoEvents()
            f.DateTimeFecha.Value = Dia
            f.TSBuscar.PerformClick()
            Dim r As DataGridViewRow = Fila(f.DataGridInventario, "CODIGO", "B202")
            Assert.Equal({15D, 13D, -2D}, {CDec(r.Cells("FINAL").Value), CDec(r.Cells("FISICO").Value), CDec(r.Cells("DIFERENCIA").Value)})
        End Using
    End Sub

    ''' <summary>
    ''' The audit grid gets one column per day, named `FALTANTE` or `SOBRANTE` followed by the date
    ''' as yyyy-MM-dd. On the 10th the 2 missing land in the shortfall column, and the surplus
    ''' column is 0.
    ''' </summary>
    <Fact>
    Public Sub InventarioAuditoria_DaFaltantePorDia()
        Using f As New FormInventarioAuditoria
            f.Show()
            Application.DoEvents()
            f.DateInicio.Value = Dia.AddDays(-1)
            f.DateFin.Value = Dia
            f.TSBuscar.PerformClick()
            Dim r As DataGridViewRow = Fila(f.DataGridInventario, "CLAVE", "B202")
            Assert.Equal(-2D, CDec(r.Cells("FALTANTE2001-03-10").Value))
            Assert.Equal(0D, CDec(r.Cells("SOBRANTE2001-03-10").Value))
        End Using
    End Sub

    ''' <summary>
    ''' With the extra line the 9th opens at 14 against a count of 10. The single-day range 9–9
    ''' therefore shows a shortfall of -4.
    ''' </summary>
    <Fact>
    Public Sub InventarioAuditoria_SumaElInventarioInicialCargadoEnDosLineas()
        Ejecutar("INSERT INTO inventariomovimiento SET id_tipomovimientoinventario = 8, fechaalta = '2001-03-09 22:30:00', id_sucursal = 1, id_usuario = 1, id_usuariosucursal = 1, status = 1, detalles = ''",
                 "INSERT INTO inventariomovimientodetalle SET id_sucursal = 1, id_inventariomovimiento = LAST_INSERT_ID(), id_inventariomovimientosucursal = 1, id_articulo = 202, produccion = 0, conversion = 0, cantidad = 4, fechaalta = '2001-03-09 22:30:00', status = 1")
        Using f As New FormInventarioAuditoria
            f.Show()
            Application.DoEvents()
            f.DateInicio.Value = Dia.AddDays(-1)
            f.DateFin.Value = Dia.AddDays(-1)
            f.TSBuscar.PerformClick()
            Assert.Equal(-4D, CDec(Fila(f.DataGridInventario, "CLAVE", "B202").Cells("FALTANTE2001-03-09").Value))
        End Using
    End Sub

    ''' <summary>
    ''' The result, read as strings, must be exactly the one entry shown. Any other category
    ''' reported for that date would fail the sequence comparison.
    ''' </summary>
    <Fact>
    Public Sub InventarioFisico_SumaElInventarioInicialCargadoEnDosLineas()
        Ejecutar("INSERT INTO inventariomovimiento SET id_tipomovimientoinventario = 8, fechaalta = '2001-03-09 22:30:00', id_sucursal = 1, id_usuario = 1, id_usuariosucursal = 1, status = 1, detalles = ''",
                 "INSERT INTO inventariomovimientodetalle SET id_sucursal = 1, id_inventariomovimiento = LAST_INSERT_ID(), id_inventariomovimientosucursal = 1, id_articulo = 202, produccion = 0, conversion = 0, cantidad = 4, fechaalta = '2001-03-09 22:30:00', status = 1")
        ' 14 opened, 10 counted: the line of article 202 is short.
        Assert.Equal({"PRODUCTO TERMINADO"}, New ClassInventario().inventarioFisico("2001-03-09", 1).Cast(Of String)())
    End Sub

    ''' <summary>
    ''' The table lives in a private field, so reflection reads it after `creatableInventario` has
    ''' built it. `Assert.Equal` compares the names in order, so reordering the columns fails.
    ''' </summary>
    <Fact>
    Public Sub TablaDeConciliacion_SeCreaConSusColumnas()
        Dim inventario As New ClassInventario()
        inventario.creatableInventario()
        Dim tabla = CType(GetType(ClassInventario).GetField("retornoInventario", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(inventario), DataTable)
        Assert.Equal({"ID_ARTICULO", "DIFERENCIA", "SOBRANTE", "FALTANTE", "FECHA"}, tabla.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName))
    End Sub

    ''' <summary>
    ''' Only B202 rows are kept, and their order is asserted. Each row's date is rendered as
    ''' dd-MM-yyyy and joined with its count as an integer, giving one string per seeded count.
    ''' </summary>
    <Fact>
    Public Sub InventarioFisicoHistorico_ListaLosConteosDelPeriodo()
        Using f As New FormInventarioFisicoHistorico
            f.Show()
            Application.DoEvents()
            f.DateInicio.Value = Dia.AddDays(-1)
            f.DateFin.Value = Dia
            f.TSBuscar.PerformClick()
            Dim filas = f.DataGridFisico.Rows.Cast(Of DataGridViewRow)().Where(Function(r) CStr(r.Cells("CLAVE").Value) = "B202").ToList()
            Assert.Equal({"09-03-2001 10", "10-03-2001 13"}, filas.Select(Function(r) r.Cells("FECHA").Value & " " & CInt(r.Cells("FISICO").Value)))
            ' The second row is the 10th's count, recorded with user 1 of branch 1.
            Assert.Equal("ADMINISTRADOR SUCURSAL", CStr(filas(1).Cells("USUARIO").Value))
        End Using
    End Sub

    ''' <summary>
    ''' The count of 13 is valued at 12, the latest price on or before the 10th; the 99 dated the
    ''' 11th is ignored. That gives 13 × 12 = 156. The expected label uses the same `Format` call,
    ''' so it matches whatever the current culture prints.
    ''' </summary>
    <Fact>
    Public Sub ReporteValorInventario_ValuaElConteoConElUltimoPrecioHastaEseDia()
        Using f As New FormReporteValorInventarioSucursal
            f.Show()
            Application.DoEvents()
            f.DateTimeFecha.Value = Dia
            f.TSBuscar.PerformClick()
            Dim r As DataGridViewRow = Fila(f.DataGridValor, "CLAVE", "B202")
            Assert.Equal({13D, 12D, 156D}, {CDec(r.Cells("FISICO").Value), CDec(r.Cells("PRECIO").Value), CDec(r.Cells("VALOR").Value)})
            Assert.Equal("TOTAL: " & Format(156D, "$#,#0.00"), f.lblTotal.Text)
        End Using
    End Sub

End Class
