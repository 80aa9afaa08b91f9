' Builds automatic purchase orders for one branch or supplier. It reads each article's sales
' average, stock, minimum, maximum and pack size from the database into grid rows, turns the
' average into an order quantity, and hands the grid to RecursosPedido.savePedidoAutomatico.
' setPedidoDetalles is the entry point, and callers set SucursalProveedor and PedidoManual before
' calling it. When dtEspecial is empty, the method fills ArticuloPedido and runs getPedidoNormal;
' otherwise it fills ArticuloPedidoEspecial and runs getPedidoEspecial. A normal pass with
' Especial set records each article's projected leftover in dtEspecial, and the next call for the
' same branch uses those rows to build a special order and then clears them.
' getInformacionPedidoTmp stages projected stock in DTPedidoTmp, which getPedidoNormal copies into
' the grid once, so one instance has to be kept across calls for these hand-offs to work.
Imports MySql.Data.MySqlClient
Public Class ClassPedido

    ''' <summary>
    ''' Grid for the normal order. It is replaced by the grid from addColumnasGrid whenever
    ''' RecursosPedido.CargadoGrid is False, and rows are appended to it by setPedidoDetalles and
    ''' getPedidoNormal. Cells are read by name (id_articulo, promedio, existencia, minimo, maximo,
    ''' rango, Cantidad, _CantidadTotal) and also by index 8, which holds the base quantity passed
    ''' to Minimos_MaximosNuevo.
    ''' </summary>
    Private ArticuloPedido As New DataGridView
    ''' <summary>
    ''' Grid for the special order, with the same cell layout. It is replaced by
    ''' addColumnasGridEspecial whenever RecursosPedido.CargadoGridEspecial is False, and is filled
    ''' by setPedidoDetalles and getPedidoEspecial.
    ''' </summary>
    Private ArticuloPedidoEspecial As New DataGridView
    ''' <summary>
    ''' Supplies the queries, the grid layouts, the min/max adjustment and the final save. Its
    ''' PedidoManual is overwritten from this class at the start of every setPedidoDetalles call.
    ''' </summary>
    Private RecursosPedido As New ClassComplentosPedido
    Private Funciones As New ClassFunciones
    ''' <summary>
    ''' Carry-over rows, one per article: id, average, stock, order total, and total + stock -
    ''' average. getPedidoNormal fills it when Especial is True, or CargarTableEspecial replaces it.
    ''' A non-empty table sends the next setPedidoDetalles call down the special-order path, which
    ''' matches column 0 against the article id and puts column 4 in place of the database stock.
    ''' </summary>
    Public dtEspecial As New DataTable
    ''' <summary>
    ''' Used for single-value queries, updates and logging, and its Desconecta is called after each
    ''' reader is closed.
    ''' </summary>
    Private cnx As New ClassConexion
    ''' <summary>
    ''' Staging table of id_articulo, adjusted average and projected stock, all stored as strings.
    ''' getInformacionPedidoTmp fills it; getPedidoNormal copies its stock into the grid and then
    ''' empties it.
    ''' </summary>
    Private DTPedidoTmp As New DataTable
    ''' <summary>
    ''' Branch for which dtEspecial was last filled. When SucursalProveedor differs from it,
    ''' dtEspecial is cleared, so carry-over rows from one branch are never applied to another.
    ''' </summary>
    Public IDSucursaltmp As Integer
    ''' <summary>
    ''' Comma-separated ids of the articles added from the main reader, with a trailing comma (for
    ''' example "12,15,"). It is passed to SaboresMexico and getArticulosSinPromedio and reset after
    ''' each save or failure, so the list never spans two orders.
    ''' </summary>
    Private ArticulosdelPedido As String
    ''' <summary>
    ''' Branch or supplier the order is built for. setPedidoDetalles reads it, so it must be set
    ''' before the call.
    ''' </summary>
    Public SucursalProveedor As Integer
    Public PedidoManual As Boolean
    ''' <summary>
    ''' Compared with column 2 of the increase reader. A value of 1 applies column 3 as a percentage
    ''' of the running total; any other value adds column 3 as plain units.
    ''' </summary>
    Private Enum TipoAumento As Integer
        Porcentaje = 1
        Cantidad = 2
    End Enum

    ''' <summary>
    ''' FechaPedido selects the sales-average period. TipoPedido 1 also stages projected stock and
    ''' then moves the date to two days after today. Especial is passed to the pedido methods, and
    ''' FechaRegistroPedido and NumeroPedidos are passed through to the save. Every exception is
    ''' logged and rethrown.
    ''' </summary>
    Public Sub setPedidoDetalles(ByVal FechaPedido As String, ByVal Especial As Boolean, ByVal TipoPedido As Integer, _
                                 ByVal FechaRegistroPedido As String, Optional ByVal NumeroPedidos As Integer = 0)
        ' Increase-list id from ReturnIDAumento. An empty string makes the pedido methods
        ' recalculate every row with only the global percentage; any other value limits the
        ' recalculation to the articles in that list.
        Dim Aumento As String
        Dim ResultadosPedido As MySqlDataReader
        Dim FechaPedidoTmp As DateTime
        Dim Rows As DataRow
        ' Period table from DiaspromedioVenta. It is handed unchanged to getInformacionPedido to
        ' pick the averages read back in the reader.
        Dim ArticulosConPromedioencero As DataTable
        ' Set when the current reader row matched a dtEspecial row, so the fallback add below is
        ' skipped for that row only.
        Dim EnvioEspecial As Boolean = False


        ' Copied before any RecursosPedido call in this method, so the helper sees this call's
        ' manual flag.
        RecursosPedido.PedidoManual = PedidoManual
        Try

            ' Runs before the Cargado check below, so a table that CargarTableEspecial has just
            ' loaded is not cleared by this test.
            If SucursalProveedor <> IDSucursaltmp Then
                dtEspecial.Rows.Clear()
                IDSucursaltmp = SucursalProveedor
            End If

            ' getInformacionPedidoTmp is given the caller's date. Only after it returns is
            ' FechaPedido replaced by the database-formatted date two days after today, which
            ' DiaspromedioVenta then uses.
            If TipoPedido = 1 Then
                getInformacionPedidoTmp(FechaPedido, SucursalProveedor)
                FechaPedidoTmp = DateTime.Now
                ' Assigning the Date to the String parameter lets VB convert it to text, which
                ' ConvertirFechaaMysql then reformats for the query.
                FechaPedido = FechaPedidoTmp.Date.AddDays(2)
                FechaPedido = Funciones.ConvertirFechaaMysql(FechaPedido)

            End If

            ArticulosConPromedioencero = RecursosPedido.DiaspromedioVenta(FechaPedido)

            ' When the helper reports Cargado False, dtEspecial is replaced wholesale rather than
            ' merged, and its rows then decide the branch taken below.
            If RecursosPedido.Cargado = False Then
                dtEspecial = RecursosPedido.CargarTableEspecial()

            End If


            Aumento = RecursosPedido.ReturnIDAumento(SucursalProveedor, fecha)
            ' Reader columns are used by index. Column 2 is the article id and goes to grid
            ' position 1, column 1 goes to position 2, column 11 is the stock, and column 8 is the
            ' average that getInformacionPedidoTmp also reads. Each grid row gets columns 0 to 16
            ' plus two zero cells.
            ResultadosPedido = RecursosPedido.getInformacionPedido(ArticulosConPromedioencero, SucursalProveedor, "")

            ' The grid is rebuilt only while the helper reports that it has not been loaded, so
            ' rows from earlier calls stay in it otherwise.
            If RecursosPedido.CargadoGrid = False Then
                ArticuloPedido = RecursosPedido.addColumnasGrid()
            End If


            If RecursosPedido.CargadoGridEspecial = False Then
                ArticuloPedidoEspecial = RecursosPedido.addColumnasGridEspecial()
            End If

            ' A non-empty carry-over table means a previous normal pass or CargarTableEspecial
            ' left leftovers for this branch, so this call builds the special order from them.
            If dtEspecial.Rows.Count > 0 Then
                If ResultadosPedido.HasRows Then


                    ' For each reader row, dtEspecial is searched from the top. The first row
                    ' whose column 0 equals the article id wins, because of the Exit For.
                    While ResultadosPedido.Read
                        For Each Rows In dtEspecial.Rows
                            ' Carry-over rows with a null id are skipped without being compared.
                            If Rows(0) IsNot DBNull.Value Then
                                If ResultadosPedido.GetValue(2) = Rows(0) Then
                                    ' This differs from the fallback add only at position 11,
                                    ' which takes dtEspecial column 4. For example, a previous
                                    ' total of 18, stock of 5 and average of 10 gives 18 + 5 - 10
                                    ' = 13 in place of the database stock.
                                    ArticuloPedidoEspecial.Rows.Add({ResultadosPedido.GetValue(0), _
                                                              ResultadosPedido.GetValue(2), _
                                                              ResultadosPedido.GetValue(1), _
                                                              ResultadosPedido.GetValue(3), _
                                                              ResultadosPedido.GetValue(4), _
                                                              ResultadosPedido.GetValue(5), _
                                                              ResultadosPedido.GetValue(6), _
                                                              ResultadosPedido.GetValue(7), _
                                                              ResultadosPedido.GetValue(8), _
                                                              ResultadosPedido.GetValue(9), _
                                                              ResultadosPedido.GetValue(10), _
                                                              Rows(4), _
                                                              ResultadosPedido.GetValue(12), _
                                                              ResultadosPedido.GetValue(13), _
                                                              ResultadosPedido.GetValue(14), _
                                                              ResultadosPedido.GetValue(15), _
                                                              ResultadosPedido.GetValue(16), _
                                                              0, _
                                                              0})
                                    EnvioEspecial = True
                                    Exit For
                                End If
                            End If
                        Next
                        ' Cleared here so that the next reader row starts unmatched.
                        If EnvioEspecial = True Then
                            EnvioEspecial = False
                        Else
                            ' Articles without a carry-over row keep the stock read from the
                            ' database.
                            ArticuloPedidoEspecial.Rows.Add({ResultadosPedido.GetValue(0), _
                                                        ResultadosPedido.GetValue(2), _
                                                        ResultadosPedido.GetValue(1), _
                                                        ResultadosPedido.GetValue(3), _
                                                        ResultadosPedido.GetValue(4), _
                                                        ResultadosPedido.GetValue(5), _
                                                        ResultadosPedido.GetValue(6), _
                                                        ResultadosPedido.GetValue(7), _
                                                        ResultadosPedido.GetValue(8), _
                                                        ResultadosPedido.GetValue(9), _
                                                        ResultadosPedido.GetValue(10), _
                                                        ResultadosPedido.GetValue(11), _
                                                        ResultadosPedido.GetValue(12), _
                                                        ResultadosPedido.GetValue(13), _
                                                        ResultadosPedido.GetValue(14), _
                                                        ResultadosPedido.GetValue(15), _
                                                        ResultadosPedido.GetValue(16), _
                                                        0, _
                                                        0})

                        End If

                        ' Runs for matched and unmatched rows alike. On the first pass the field
                        ' is Nothing, which VB concatenates as empty text.
                        ArticulosdelPedido += ResultadosPedido.GetValue(2) & ","

                    End While

                End If
                ' The reader is closed and the connection released before getPedidoEspecial makes
                ' its own queries.
                ResultadosPedido.Close()
                cnx.Desconecta()


                ' The carry-over is used once. Unless a later normal pass refills it, the next
                ' call for this branch takes the normal path.
                dtEspecial.Clear()


                getPedidoEspecial(Aumento, Especial, SucursalProveedor, FechaRegistroPedido)


                ' Saves the special grid with order type 1, after getPedidoEspecial has
                ' recalculated quantities and appended extra articles.
                RecursosPedido.savePedidoAutomatico(ArticuloPedidoEspecial, True, SucursalProveedor, 1, FechaRegistroPedido, NumeroPedidos)

                ' Reset so that the next order does not inherit this order's ids.
                ArticulosdelPedido = ""
            Else

                ' Normal path. It uses the same column mapping, with the database stock at
                ' position 11.
                If ResultadosPedido.HasRows Then
                    While ResultadosPedido.Read

                        ArticuloPedido.Rows.Add({ResultadosPedido.GetValue(0), _
                                                 ResultadosPedido.GetValue(2), _
                                                 ResultadosPedido.GetValue(1), _
                                                 ResultadosPedido.GetValue(3), _
                                                 ResultadosPedido.GetValue(4), _
                                                 ResultadosPedido.GetValue(5), _
                                                 ResultadosPedido.GetValue(6), _
                                                 ResultadosPedido.GetValue(7), _
                                                 ResultadosPedido.GetValue(8), _
                                                 ResultadosPedido.GetValue(9), _
                                                 ResultadosPedido.GetValue(10), _
                                                 ResultadosPedido.GetValue(11), _
                                                 ResultadosPedido.GetValue(12), _
                                                 ResultadosPedido.GetValue(13), _
                                                 ResultadosPedido.GetValue(14), _
                                                 ResultadosPedido.GetValue(15), _
                                                 ResultadosPedido.GetValue(16), _
                                                 0, _
                                                 0})

                        ArticulosdelPedido += ResultadosPedido.GetValue(2) & ","

                    End While

                End If
                ResultadosPedido.Close()
                cnx.Desconecta()
                ' Runs after the reader is closed. With Especial set, it refills dtEspecial for
                ' the next call.
                getPedidoNormal(Aumento, Especial, SucursalProveedor, FechaRegistroPedido)
                ' Saves the normal grid with order type 0.
                RecursosPedido.savePedidoAutomatico(ArticuloPedido, True, SucursalProveedor, 0, FechaRegistroPedido, NumeroPedidos)
                ArticulosdelPedido = ""
            End If
        Catch ex As Exception
            ' Any failure is logged and passed on to the caller. A failure before
            ' savePedidoAutomatico means nothing is saved.
            cnx.Log(ex.Message, "ClassPedido", "setPedidoDetalles")
            ' Cleared on failure as well, so a retry starts with an empty id list.
            ArticulosdelPedido = ""
            Throw

        End Try


    End Sub
    ''' <summary>
    ''' Recalculates Cantidad and _CantidadTotal in ArticuloPedido, then appends rows from
    ''' SaboresMexico, getArticulosSinPromedio and, once per day, getPedido_Manual. Here
    ''' SucursalProveedor is a String, which VB converts when it is compared with 17 and 16.
    ''' </summary>
    Private Sub getPedidoNormal(ByVal AumentoPedido As String, ByVal Especial As Boolean, ByVal SucursalProveedor As String, ByVal FechaRegistroPedido As String)

        Dim Aumento As String
        Dim ResultadosInformacionPedido As MySqlDataReader
        ' Result of Minimos_MaximosNuevo: element 0 becomes Cantidad and element 1 becomes
        ' _CantidadTotal.
        Dim Datos() As Double = New Double(1) {}
        ' Starts as a single 17-column row of Nothing, which the add loops below skip.
        Dim ResultadosSaboresMexico(,) As String = New String(0, 16) {}
        Dim ArticulosSinPromedio(,) As String = New String(0, 16) {}
        Dim ArticulosSababorTomados(,) As String = New String(0, 16) {}
        Dim Z As Integer
        Dim I As Integer
        Dim Rows As DataRow
        ' Breadcrumb of the last stage reached, appended to the logged message on failure.
        Dim ErrorMensaje As String = ""
        ' Becomes "1" once at least one manual row has been added. Only then is today's date
        ' stored for the branch.
        Dim CompletoManual As String
        Dim FechaSaborDeMex As String

        Try

            ' Global increase percentage as text, empty when it is not configured. VB converts it
            ' in the arithmetic, so "20" turns an average of 10 into 12.
            Aumento = cnx.DevolverCAMPO("ClassPedido", "Select valor from configuracionesauditoria where configuracion like '%AUMENTO A PEDIDO AUTOMATICO%'")

            ' Replaces grid stock with the projected stock staged by getInformacionPedidoTmp. Rows
            ' are matched by id, and only the first grid row with that id is updated.
            If DTPedidoTmp.Rows.Count > 0 Then

                For Each Rows In DTPedidoTmp.Rows

                    For Z = 0 To ArticuloPedido.Rows.Count - 1

                        If Rows(0) = ArticuloPedido.Rows(Z).Cells("id_articulo").Value Then
                            ArticuloPedido.Rows(Z).Cells("existencia").Value = Rows(2)
                            Exit For
                        End If

                    Next Z

                Next
                ' Emptied so the staged stock is applied to one order only.
                DTPedidoTmp.Rows.Clear()
            End If

            ' With an increase list, only grid rows whose id appears in the list are recalculated;
            ' every other row keeps the values read from the database.
            If AumentoPedido <> "" Then

                ' Column 1 is the article id, column 2 the increase type and column 3 the amount.
                ResultadosInformacionPedido = RecursosPedido.ReturnArticulosAumento(AumentoPedido)
                ErrorMensaje = "Obtiene el aumento = " & ResultadosInformacionPedido.ToString


                If ResultadosInformacionPedido.HasRows Then
                    While ResultadosInformacionPedido.Read
                        If ResultadosInformacionPedido.GetValue(2) = TipoAumento.Porcentaje Then
                            For I = 0 To ArticuloPedido.RowCount - 1
                                ' Rows whose id cell is Nothing are skipped without a comparison.
                                If ArticuloPedido.Rows(I).Cells("id_articulo").Value Is Nothing Then
                                ElseIf ArticuloPedido.Rows(I).Cells("id_articulo").Value = ResultadosInformacionPedido.GetValue(1) Then
                                    If Aumento <> "" Then
                                        ' Average raised by the global percentage. For example, an
                                        ' average of 10 with "20" gives 10 * 20 / 100 + 10 = 12.
                                        ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value = (ArticuloPedido.Rows(I).Cells("promedio").Value * Aumento / 100) + ArticuloPedido.Rows(I).Cells("promedio").Value
                                    End If

                                    ' The article's own percentage is applied on top of that, only
                                    ' when it is positive. For example, 12 with 50 gives 12 * 50 /
                                    ' 100 + 12 = 18.
                                    If ResultadosInformacionPedido.GetValue(3) > 0 Then
                                        ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value = (ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value * ResultadosInformacionPedido.GetValue(3)) / 100 + (ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value)
                                    End If

                                    ' Number of packs of size rango, rounded up. For example, 18 /
                                    ' 6 gives 3.
                                    ArticuloPedido.Rows(I).Cells("Cantidad").Value = Math.Ceiling(ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value / ArticuloPedido.Rows(I).Cells("rango").Value)
                                    ' Keeps the increased total in cell 8 as the base quantity for
                                    ' Minimos_MaximosNuevo.
                                    ArticuloPedido.Rows(I).Cells(8).Value = ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value

                                    ' Null or negative stock is treated as zero for the tests and
                                    ' arithmetic below.
                                    If ArticuloPedido.Rows(I).Cells("existencia").Value Is DBNull.Value Or _
                                        ArticuloPedido.Rows(I).Cells("existencia").Value < 0 Then
                                        ArticuloPedido.Rows(I).Cells("existencia").Value = 0
                                    End If
                                    ' Nothing is ordered when stock exceeds both the planned total
                                    ' and the minimum. For example, stock 20, total 18 and minimum
                                    ' 5 give 0. With a minimum of 25, the order is still
                                    ' calculated.
                                    If ArticuloPedido.Rows(I).Cells("existencia").Value > ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value And ArticuloPedido.Rows(I).Cells("existencia").Value > ArticuloPedido.Rows(I).Cells("minimo").Value Then
                                        ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value = 0
                                        ArticuloPedido.Rows(I).Cells("Cantidad").Value = 0
                                        If Especial = True Then
                                            ' Carry-over row for the special order. With a zero
                                            ' total, the last column is stock minus average, so 20
                                            ' - 10 = 10.
                                            dtEspecial.Rows.Add(ArticuloPedido.Rows(I).Cells("id_articulo").Value, _
                                                                ArticuloPedido.Rows(I).Cells("promedio").Value, _
                                                                ArticuloPedido.Rows(I).Cells("existencia").Value, _
                                                                ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value, _
                                                                (ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value + ArticuloPedido.Rows(I).Cells("existencia").Value) - ArticuloPedido.Rows(I).Cells("promedio").Value)
                                        End If
                                    Else
                                        ArticuloPedido.Rows(I).Cells(8).Value = ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value
                                        ' With no minimum, only the shortfall is ordered. For
                                        ' example, a total of 18 and stock of 5 give 13.
                                        If ArticuloPedido.Rows(I).Cells("minimo").Value = 0 Then
                                            ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value = Math.Abs(ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value - ArticuloPedido.Rows(I).Cells("existencia").Value)
                                        End If

                                        ' These three steps round the total up to whole packs. For
                                        ' example, 13 with rango 6 gives 3 packs, a total of 18,
                                        ' and still 3 packs.
                                        ArticuloPedido.Rows(I).Cells("Cantidad").Value = Math.Ceiling(ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value / ArticuloPedido.Rows(I).Cells("rango").Value)
                                        ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value = ArticuloPedido.Rows(I).Cells("Cantidad").Value * ArticuloPedido.Rows(I).Cells("rango").Value
                                        ArticuloPedido.Rows(I).Cells("Cantidad").Value = Math.Ceiling(ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value / ArticuloPedido.Rows(I).Cells("rango").Value)
                                        ' The pack count, total, limits, stock, pack size and base
                                        ' quantity go through the helper, whose two results
                                        ' replace Cantidad and _CantidadTotal.
                                        Datos = RecursosPedido.Minimos_MaximosNuevo(ArticuloPedido.Rows(I).Cells("Cantidad").Value, _
                                                                                        ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value, _
                                                                                        ArticuloPedido.Rows(I).Cells("minimo").Value, _
                                                                                        ArticuloPedido.Rows(I).Cells("existencia").Value, _
                                                                                        ArticuloPedido.Rows(I).Cells("maximo").Value, _
                                                                                        ArticuloPedido.Rows(I).Cells("rango").Value, _
                                                                                        ArticuloPedido.Rows(I).Cells(8).Value)
                                        ArticuloPedido.Rows(I).Cells("Cantidad").Value = Datos(0)
                                        ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value = Datos(1)
                                        ' Leftover for the special order, taken after the limits.
                                        ' For example, a total of 18, stock of 5 and average of 10
                                        ' give 13.
                                        If Especial = True Then
                                            dtEspecial.Rows.Add(ArticuloPedido.Rows(I).Cells("id_articulo").Value, _
                                                                            ArticuloPedido.Rows(I).Cells("promedio").Value, _
                                                                            ArticuloPedido.Rows(I).Cells("existencia").Value, _
                                                                            ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value, _
                                                                            (ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value + ArticuloPedido.Rows(I).Cells("existencia").Value) - ArticuloPedido.Rows(I).Cells("promedio").Value)
                                        End If


                                    End If


                                End If
                            Next I
                        Else

                            ' Quantity-type increase. The same rules apply, but the amount is
                            ' added as units.
                            For I = 0 To ArticuloPedido.RowCount - 1

                                If ArticuloPedido.Rows(I).Cells("id_articulo").Value = ResultadosInformacionPedido.GetValue(1) Then
                                    If Aumento <> "" Then
                                        ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value = (ArticuloPedido.Rows(I).Cells("promedio").Value * Aumento / 100) + ArticuloPedido.Rows(I).Cells("promedio").Value
                                    End If

                                    If ResultadosInformacionPedido.GetValue(3) > 0 Then
                                        ' For example, a total of 12 with an amount of 4 gives 16.
                                        ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value = ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value + (ResultadosInformacionPedido.GetValue(3))
                                    End If

                                    ArticuloPedido.Rows(I).Cells("Cantidad").Value = Math.Ceiling(ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value / ArticuloPedido.Rows(I).Cells("rango").Value)

                                    If ArticuloPedido.Rows(I).Cells("existencia").Value Is DBNull.Value Or _
                                    ArticuloPedido.Rows(I).Cells("existencia").Value < 0 Then
                                        ArticuloPedido.Rows(I).Cells("existencia").Value = 0
                                    End If

                                    If ArticuloPedido.Rows(I).Cells("existencia").Value > ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value And ArticuloPedido.Rows(I).Cells("existencia").Value > ArticuloPedido.Rows(I).Cells("minimo").Value Then
                                        ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value = 0
                                        ArticuloPedido.Rows(I).Cells("Cantidad").Value = 0
                                        If Especial = True Then
                                            ' In this zero-order case, cell 8 is recorded as the
                                            ' average and subtracted in the last column, instead
                                            ' of promedio.
                                            dtEspecial.Rows.Add(ArticuloPedido.Rows(I).Cells("id_articulo").Value, _
                                                                ArticuloPedido.Rows(I).Cells(8).Value, _
                                                                ArticuloPedido.Rows(I).Cells("existencia").Value, _
                                                                ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value, _
                                                                (ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value + ArticuloPedido.Rows(I).Cells("existencia").Value) - ArticuloPedido.Rows(I).Cells(8).Value)
                                        End If
                                    Else
                                        ArticuloPedido.Rows(I).Cells(8).Value = ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value
                                        If ArticuloPedido.Rows(I).Cells("minimo").Value = 0 Then
                                            ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value = Math.Abs(ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value - ArticuloPedido.Rows(I).Cells("existencia").Value)
                                        End If

                                        ArticuloPedido.Rows(I).Cells("Cantidad").Value = Math.Ceiling(ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value / ArticuloPedido.Rows(I).Cells("rango").Value)
                                        ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value = ArticuloPedido.Rows(I).Cells("Cantidad").Value * ArticuloPedido.Rows(I).Cells("rango").Value
                                        ArticuloPedido.Rows(I).Cells("Cantidad").Value = Math.Ceiling(ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value / ArticuloPedido.Rows(I).Cells("rango").Value)
                                        Datos = RecursosPedido.Minimos_MaximosNuevo(ArticuloPedido.Rows(I).Cells("Cantidad").Value, _
                                                                                     ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value, _
                                                                                     ArticuloPedido.Rows(I).Cells("minimo").Value, _
                                                                                     ArticuloPedido.Rows(I).Cells("existencia").Value, _
                                                                                     ArticuloPedido.Rows(I).Cells("maximo").Value, _
                                                                                     ArticuloPedido.Rows(I).Cells("rango").Value, _
                                                                                     ArticuloPedido.Rows(I).Cells(8).Value)
                                        ArticuloPedido.Rows(I).Cells("Cantidad").Value = Datos(0)
                                        ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value = Datos(1)

                                        ' In the ordering case, promedio is recorded and
                                        ' subtracted, as in the percentage branch.
                                        If Especial = True Then
                                            dtEspecial.Rows.Add(ArticuloPedido.Rows(I).Cells("id_articulo").Value, _
                                                                            ArticuloPedido.Rows(I).Cells("promedio").Value, _
                                                                            ArticuloPedido.Rows(I).Cells("existencia").Value, _
                                                                            ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value, _
                                                                            (ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value + ArticuloPedido.Rows(I).Cells("existencia").Value) - ArticuloPedido.Rows(I).Cells("promedio").Value)
                                        End If


                                    End If


                                End If
                            Next I

                        End If

                    End While
                End If
                ' The reader is closed and the connection released before SaboresMexico and the
                ' later queries run.
                ResultadosInformacionPedido.Close()
                cnx.Desconecta()

            Else
                ' With no increase list, every row with an id is recalculated using only the
                ' global percentage.
                ErrorMensaje = "No hubo aumento de pedido"
                For I = 0 To ArticuloPedido.RowCount - 1
                    If ArticuloPedido.Rows(I).Cells("id_articulo").Value Is Nothing Then
                    Else
                        If Aumento <> "" Then
                            ' If the global percentage is empty, _CantidadTotal keeps the value
                            ' read from the database.
                            ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value = (ArticuloPedido.Rows(I).Cells("promedio").Value * Aumento / 100) + ArticuloPedido.Rows(I).Cells("promedio").Value

                        End If
                        ArticuloPedido.Rows(I).Cells("Cantidad").Value = Math.Ceiling(ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value / ArticuloPedido.Rows(I).Cells("rango").Value)



                        If ArticuloPedido.Rows(I).Cells("existencia").Value Is DBNull.Value Or _
                        ArticuloPedido.Rows(I).Cells("existencia").Value < 0 Then
                            ArticuloPedido.Rows(I).Cells("existencia").Value = 0
                        End If

                        ' The same zero-order rule as above. A carry-over row here records cell 8
                        ' as the average.
                        If ArticuloPedido.Rows(I).Cells("existencia").Value > ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value And ArticuloPedido.Rows(I).Cells("existencia").Value > ArticuloPedido.Rows(I).Cells("minimo").Value Then
                            ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value = 0
                            ArticuloPedido.Rows(I).Cells("Cantidad").Value = 0
                            If Especial = True Then
                                ' With the total at 0, the last column is stock minus cell 8.
                                dtEspecial.Rows.Add(ArticuloPedido.Rows(I).Cells("id_articulo").Value, _
                                                    ArticuloPedido.Rows(I).Cells(8).Value, _
                                                    ArticuloPedido.Rows(I).Cells("existencia").Value, _
                                                    ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value, _
                                                    (ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value + ArticuloPedido.Rows(I).Cells("existencia").Value) - ArticuloPedido.Rows(I).Cells(8).Value)
                            End If
                        Else
                            ' In this path, the increased total overwrites promedio. That value
                            ' becomes the base passed to Minimos_MaximosNuevo and the average
                            ' subtracted in the carry-over row.
                            ArticuloPedido.Rows(I).Cells("promedio").Value = ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value
                            If ArticuloPedido.Rows(I).Cells("minimo").Value = 0 Then
                                ' For example, a total of 12 and stock of 5 give 7. With rango 6
                                ' this rounds to 2 packs, a total of 12, before the limits are
                                ' applied.
                                ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value = Math.Abs(ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value - ArticuloPedido.Rows(I).Cells("existencia").Value)
                            End If

                            ArticuloPedido.Rows(I).Cells("Cantidad").Value = Math.Ceiling(ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value / ArticuloPedido.Rows(I).Cells("rango").Value)
                            ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value = ArticuloPedido.Rows(I).Cells("Cantidad").Value * ArticuloPedido.Rows(I).Cells("rango").Value
                            ArticuloPedido.Rows(I).Cells("Cantidad").Value = Math.Ceiling(ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value / ArticuloPedido.Rows(I).Cells("rango").Value)
                            Datos = RecursosPedido.Minimos_MaximosNuevo(ArticuloPedido.Rows(I).Cells("Cantidad").Value, _
                                                                        ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value, _
                                                                        ArticuloPedido.Rows(I).Cells("minimo").Value, _
                                                                        ArticuloPedido.Rows(I).Cells("existencia").Value, _
                                                                        ArticuloPedido.Rows(I).Cells("maximo").Value, _
                                                                        ArticuloPedido.Rows(I).Cells("rango").Value, _
                                                                        ArticuloPedido.Rows(I).Cells("promedio").Value)
                            ArticuloPedido.Rows(I).Cells("Cantidad").Value = Datos(0)
                            ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value = Datos(1)

                            If Especial = True Then
                                ' Last column is the final total + stock - the increased average
                                ' stored in promedio.
                                dtEspecial.Rows.Add(ArticuloPedido.Rows(I).Cells("id_articulo").Value, _
                                                    ArticuloPedido.Rows(I).Cells("promedio").Value, _
                                                    ArticuloPedido.Rows(I).Cells("existencia").Value, _
                                                    ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value, _
                                                    (ArticuloPedido.Rows(I).Cells("_CantidadTotal").Value + ArticuloPedido.Rows(I).Cells("existencia").Value) - ArticuloPedido.Rows(I).Cells("promedio").Value)
                            End If


                        End If
                    End If

                Next I
            End If
            ErrorMensaje = "Paso articulos siguen sabores de mexico"
            ' Extra articles for the branch, chosen by the helper from the branch and the ids
            ' already added. They come back as a 17-column string array.
            ResultadosSaboresMexico = RecursosPedido.SaboresMexico(SucursalProveedor, ArticulosdelPedido)
            If ResultadosSaboresMexico.Length > 0 Then
                ' The row count is Length / 17. For example, a Length of 51 gives rows 0 to 2.
                For I = 0 To ResultadosSaboresMexico.Length / 17 - 1
                    ' VB compares a String with Nothing as empty text, so both Nothing ids and ""
                    ' ids are skipped.
                    If ResultadosSaboresMexico(I, 0) <> Nothing Then
                        ' Values are copied in array order, with no swap of positions 1 and 2, and
                        ' two zero cells are added to match the reader rows.
                        ArticuloPedido.Rows.Add({ResultadosSaboresMexico(I, 0), _
                                                     ResultadosSaboresMexico(I, 1), _
                                                     ResultadosSaboresMexico(I, 2), _
                                                     ResultadosSaboresMexico(I, 3), _
                                                     ResultadosSaboresMexico(I, 4), _
                                                     ResultadosSaboresMexico(I, 5), _
                                                     ResultadosSaboresMexico(I, 6), _
                                                     ResultadosSaboresMexico(I, 7), _
                                                     ResultadosSaboresMexico(I, 8), _
                                                     ResultadosSaboresMexico(I, 9), _
                                                     ResultadosSaboresMexico(I, 10), _
                                                     ResultadosSaboresMexico(I, 11), _
                                                     ResultadosSaboresMexico(I, 12), _
                                                     ResultadosSaboresMexico(I, 13), _
                                                     ResultadosSaboresMexico(I, 14), _
                                                     ResultadosSaboresMexico(I, 15), _
                                                     ResultadosSaboresMexico(I, 16), _
                                                     0, _
                                                     0})
                    Else
                        Continue For
                    End If

                Next
            End If
            ' Articles without an average for this branch, returned by the helper in the same
            ' array layout and added the same way.
            ArticulosSinPromedio = RecursosPedido.getArticulosSinPromedio(SucursalProveedor, ArticulosdelPedido)
            If ArticulosSinPromedio.Length > 0 Then
                For Z = 0 To ArticulosSinPromedio.Length / 17 - 1
                    If ArticulosSinPromedio(Z, 0) <> Nothing Then
                        ArticuloPedido.Rows.Add({ArticulosSinPromedio(Z, 0), _
                                                     ArticulosSinPromedio(Z, 1), _
                                                     ArticulosSinPromedio(Z, 2), _
                                                     ArticulosSinPromedio(Z, 3), _
                                                     ArticulosSinPromedio(Z, 4), _
                                                     ArticulosSinPromedio(Z, 5), _
                                                     ArticulosSinPromedio(Z, 6), _
                                                     ArticulosSinPromedio(Z, 7), _
                                                     ArticulosSinPromedio(Z, 8), _
                                                     ArticulosSinPromedio(Z, 9), _
                                                     ArticulosSinPromedio(Z, 10), _
                                                     ArticulosSinPromedio(Z, 11), _
                                                     ArticulosSinPromedio(Z, 12), _
                                                     ArticulosSinPromedio(Z, 13), _
                                                     ArticulosSinPromedio(Z, 14), _
                                                     ArticulosSinPromedio(Z, 15), _
                                                     ArticulosSinPromedio(Z, 16), _
                                                     0, _
                                                     0})
                    Else
                        Continue For
                    End If
                Next
            End If
            ' Selects the stored date of the last manual order for branch 17, branch 16 or any
            ' other branch.
            If SucursalProveedor = 17 Then
                ' The query returns 0 when today differs from the stored date. A missing or
                ' unconvertible setting makes the comparison NULL, so the CASE returns 1 and the
                ' manual step is skipped.
                FechaSaborDeMex = cnx.DevolverCAMPO("ClassPedido", "SELECT CASE WHEN CURDATE() <> CAST((SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'FECHA ULTIMO PEDIDO MANUAL COMISARIATO') AS DATE) THEN 0 ELSE 1 END;")


            ElseIf SucursalProveedor = 16 Then
                FechaSaborDeMex = cnx.DevolverCAMPO("ClassPedido", "SELECT CASE WHEN CURDATE() <> CAST((SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'FECHA ULTIMO PEDIDO MANUAL ALMACEN') AS DATE) THEN 0 ELSE 1 END;")


            Else
                FechaSaborDeMex = cnx.DevolverCAMPO("ClassPedido", "SELECT CASE WHEN CURDATE() <> CAST((SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'FECHA ULTIMO PEDIDO MANUAL CONGELADOS') AS DATE) THEN 0 ELSE 1 END;")

            End If

            ' "0" means that no manual rows have been added today for this branch.
            If FechaSaborDeMex = "0" Then
                ' Manual rows for the branch and registration date, in the same 17-column layout.
                ArticulosSababorTomados = RecursosPedido.getPedido_Manual(SucursalProveedor, FechaRegistroPedido)
                If ArticulosSababorTomados.Length > 0 Then
                    CompletoManual = "0"
                    For Z = 0 To ArticulosSababorTomados.Length / 17 - 1
                        If ArticulosSababorTomados(Z, 0) <> Nothing Then
                            ArticuloPedido.Rows.Add({ArticulosSababorTomados(Z, 0), _
                                                     ArticulosSababorTomados(Z, 1), _
                                                     ArticulosSababorTomados(Z, 2), _
                                                     ArticulosSababorTomados(Z, 3), _
                                                     ArticulosSababorTomados(Z, 4), _
                                                     ArticulosSababorTomados(Z, 5), _
                                                     ArticulosSababorTomados(Z, 6), _
                                                     ArticulosSababorTomados(Z, 7), _
                                                     ArticulosSababorTomados(Z, 8), _
                                                     ArticulosSababorTomados(Z, 9), _
                                                     ArticulosSababorTomados(Z, 10), _
                                                     ArticulosSababorTomados(Z, 11), _
                                                     ArticulosSababorTomados(Z, 12), _
                                                     ArticulosSababorTomados(Z, 13), _
                                                     ArticulosSababorTomados(Z, 14), _
                                                     ArticulosSababorTomados(Z, 15), _
                                                     ArticulosSababorTomados(Z, 16), _
                                                     0, _
                                                     0})
                            CompletoManual = "1"
                        Else
                            Continue For
                        End If
                    Next

                    ' Today is stored only when rows were actually added, so an empty result is
                    ' retried on the next call the same day.
                    If CompletoManual = "1" Then
                        If SucursalProveedor = 17 Then
                            ' Writing CURDATE() makes the check above return 1 for the rest of the
                            ' day.
                            cnx.manipuladorDatos("UPDATE configuracionesauditoria SET VALOR = CURDATE() WHERE CONFIGURACION = 'FECHA ULTIMO PEDIDO MANUAL COMISARIATO';", False)
                        ElseIf SucursalProveedor = 16 Then
                            cnx.manipuladorDatos("UPDATE configuracionesauditoria SET VALOR = CURDATE() WHERE CONFIGURACION = 'FECHA ULTIMO PEDIDO MANUAL ALMACEN';", False)

                        Else
                            cnx.manipuladorDatos("UPDATE configuracionesauditoria SET VALOR = CURDATE() WHERE CONFIGURACION = 'FECHA ULTIMO PEDIDO MANUAL CONGELADOS';", False)

                        End If


                    End If

                End If
            End If
        Catch ex As Exception
            ' Logs the message together with the last breadcrumb and rethrows, so
            ' setPedidoDetalles logs it again and skips the save.
            cnx.Log(ex.Message & vbNewLine & ErrorMensaje, "ClassPedido", "getPedidoNormal")
            Throw

        End Try

    End Sub
    ''' <summary>
    ''' Recalculates ArticuloPedidoEspecial in the same way as getPedidoNormal. It has no staged
    ''' stock, writes no carry-over rows and has no manual-order step. Its percentage and no-list
    ''' branches always order only the shortfall over stock, whatever the minimum is. Afterwards it
    ''' appends the SaboresMexico and no-average articles.
    ''' </summary>
    Private Sub getPedidoEspecial(ByVal AumentoPedido As String, ByVal Especial As Boolean, ByVal SucursalProveedor As String, ByVal FechaRegistroPedido As String)

        Dim Aumento As String
        Dim ResultadosInformacionPedido As MySqlDataReader
        Dim Datos() As Double = New Double(1) {}
        Dim ResultadosSaboresMexico(,) As String = New String(0, 16) {}
        Dim ArticulosSinPromedio(,) As String = New String(0, 16) {}
        Dim ArticulosSababorTomados(,) As String = New String(0, 16) {}
        Dim Z As Integer
        Dim I As Integer
        Dim Y As Integer
        Dim X As Integer
        Dim ArticuloActual As String

        Try

            ' The same global percentage setting, read again as text; an empty value leaves the
            ' database totals untouched.
            Aumento = cnx.DevolverCAMPO("ClassPedido", "Select valor from configuracionesauditoria where configuracion like '%AUMENTO A PEDIDO AUTOMATICO%'")

            ' A non-empty increase id limits the recalculation to the listed articles; otherwise
            ' every row with an id is recalculated.
            If AumentoPedido <> "" Then
                ResultadosInformacionPedido = RecursosPedido.ReturnArticulosAumento(AumentoPedido)
                If ResultadosInformacionPedido.HasRows Then
                    While ResultadosInformacionPedido.Read
                        ' Percentage type: the same rules as in getPedidoNormal, except for the
                        ' two noted below.
                        If ResultadosInformacionPedido.GetValue(2) = TipoAumento.Porcentaje Then
                            For X = 0 To ArticuloPedidoEspecial.RowCount - 1
                                If ArticuloPedidoEspecial.Rows(X).Cells("id_articulo").Value Is Nothing Then
                                ElseIf ArticuloPedidoEspecial.Rows(X).Cells("id_articulo").Value = ResultadosInformacionPedido.GetValue(1) Then
                                    If Aumento <> "" Then
                                        ArticuloPedidoEspecial.Rows(X).Cells("_CantidadTotal").Value = (ArticuloPedidoEspecial.Rows(X).Cells("promedio").Value * Aumento / 100) + ArticuloPedidoEspecial.Rows(X).Cells("promedio").Value

                                    End If

                                    ' The article percentage is applied without a positive check.
                                    ' A value of 0 leaves the total unchanged, and 12 with 50
                                    ' gives 18.
                                    ArticuloPedidoEspecial.Rows(X).Cells("_CantidadTotal").Value = (ArticuloPedidoEspecial.Rows(X).Cells("_CantidadTotal").Value * ResultadosInformacionPedido.GetValue(3)) / 100 + (ArticuloPedidoEspecial.Rows(X).Cells("_CantidadTotal").Value)
                                    ArticuloPedidoEspecial.Rows(X).Cells("Cantidad").Value = Math.Ceiling(ArticuloPedidoEspecial.Rows(X).Cells("_CantidadTotal").Value / ArticuloPedidoEspecial.Rows(X).Cells("rango").Value)

                                    ' Null or negative stock becomes zero before the comparisons.
                                    If ArticuloPedidoEspecial.Rows(X).Cells("existencia").Value Is DBNull.Value Or _
                                        ArticuloPedidoEspecial.Rows(X).Cells("existencia").Value < 0 Then
                                        ArticuloPedidoEspecial.Rows(X).Cells("existencia").Value = 0
                                    End If
                                    ' Zero order when stock is above both the total and the
                                    ' minimum. No carry-over row is recorded here.
                                    If ArticuloPedidoEspecial.Rows(X).Cells("existencia").Value > ArticuloPedidoEspecial.Rows(X).Cells("_CantidadTotal").Value And ArticuloPedidoEspecial.Rows(X).Cells("existencia").Value > ArticuloPedidoEspecial.Rows(X).Cells("minimo").Value Then
                                        ArticuloPedidoEspecial.Rows(X).Cells("Cantidad").Value = 0
                                        ArticuloPedidoEspecial.Rows(X).Cells("_CantidadTotal").Value = 0
                                    Else
                                        ' Cell 8 keeps the increased total as the base for
                                        ' Minimos_MaximosNuevo.
                                        ArticuloPedidoEspecial.Rows(X).Cells(8).Value = ArticuloPedidoEspecial.Rows(X).Cells("_CantidadTotal").Value

                                        ' The shortfall is taken whatever the minimum is. For
                                        ' example, 18 - 5 gives 13.
                                        ArticuloPedidoEspecial.Rows(X).Cells("_CantidadTotal").Value = Math.Abs(ArticuloPedidoEspecial.Rows(X).Cells("_CantidadTotal").Value - ArticuloPedidoEspecial.Rows(X).Cells("existencia").Value)
                                        ' Rounded up to whole packs. For example, 13 with rango 6
                                        ' gives 3 packs and a total of 18.
                                        ArticuloPedidoEspecial.Rows(X).Cells("Cantidad").Value = Math.Ceiling(ArticuloPedidoEspecial.Rows(X).Cells("_CantidadTotal").Value / ArticuloPedidoEspecial.Rows(X).Cells("rango").Value)
                                        ArticuloPedidoEspecial.Rows(X).Cells("_CantidadTotal").Value = ArticuloPedidoEspecial.Rows(X).Cells("Cantidad").Value * ArticuloPedidoEspecial.Rows(X).Cells("rango").Value
                                        ArticuloPedidoEspecial.Rows(X).Cells("Cantidad").Value = Math.Ceiling(ArticuloPedidoEspecial.Rows(X).Cells("_CantidadTotal").Value / ArticuloPedidoEspecial.Rows(X).Cells("rango").Value)
                                        ' The helper's two results replace Cantidad and
                                        ' _CantidadTotal.
                                        Datos = RecursosPedido.Minimos_MaximosNuevo(ArticuloPedidoEspecial.Rows(X).Cells("Cantidad").Value, _
                                                                                        ArticuloPedidoEspecial.Rows(X).Cells("_CantidadTotal").Value, _
                                                                                        ArticuloPedidoEspecial.Rows(X).Cells("minimo").Value, _
                                                                                        ArticuloPedidoEspecial.Rows(X).Cells("existencia").Value, _
                                                                                        ArticuloPedidoEspecial.Rows(X).Cells("maximo").Value, _
                                                                                        ArticuloPedidoEspecial.Rows(X).Cells("rango").Value, _
                                                                                        ArticuloPedidoEspecial.Rows(X).Cells(8).Value)
                                        ArticuloPedidoEspecial.Rows(X).Cells("Cantidad").Value = Datos(0)
                                        ArticuloPedidoEspecial.Rows(X).Cells("_CantidadTotal").Value = Datos(1)
                                    End If


                                End If
                            Next X
                        Else

                            ' Quantity type: the amount is added as units, and here the shortfall
                            ' is taken only when the minimum is 0.
                            For I = 0 To ArticuloPedidoEspecial.RowCount - 1
                                If ArticuloPedidoEspecial.Rows(I).Cells("id_articulo").Value Is Nothing Then
                                ElseIf ArticuloPedidoEspecial.Rows(I).Cells("id_articulo").Value = ResultadosInformacionPedido.GetValue(1) Then

                                    If Aumento <> "" Then
                                        ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value = (ArticuloPedidoEspecial.Rows(I).Cells("promedio").Value * Aumento / 100) + ArticuloPedidoEspecial.Rows(I).Cells("promedio").Value
                                    End If

                                    If ResultadosInformacionPedido.GetValue(3) > 0 Then
                                        ' For example, a total of 12 with an amount of 4 gives 16.
                                        ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value = ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value + (ResultadosInformacionPedido.GetValue(3))
                                    End If

                                    ArticuloPedidoEspecial.Rows(I).Cells("Cantidad").Value = Math.Ceiling(ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value / ArticuloPedidoEspecial.Rows(I).Cells("rango").Value)

                                    If ArticuloPedidoEspecial.Rows(I).Cells("existencia").Value Is DBNull.Value Or _
                                    ArticuloPedidoEspecial.Rows(I).Cells("existencia").Value < 0 Then
                                        ArticuloPedidoEspecial.Rows(I).Cells("existencia").Value = 0
                                    End If

                                    ' The same zero-order rule as above.
                                    If ArticuloPedidoEspecial.Rows(I).Cells("existencia").Value > ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value And ArticuloPedidoEspecial.Rows(I).Cells("existencia").Value > ArticuloPedidoEspecial.Rows(I).Cells("minimo").Value Then
                                        ArticuloPedidoEspecial.Rows(I).Cells("Cantidad").Value = 0
                                        ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value = 0

                                    Else
                                        ArticuloPedidoEspecial.Rows(I).Cells(8).Value = ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value

                                        ' In this branch the minimum matters: with a minimum above
                                        ' 0, the whole total is ordered.
                                        If ArticuloPedidoEspecial.Rows(I).Cells("minimo").Value = 0 Then
                                            ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value = Math.Abs(ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value - ArticuloPedidoEspecial.Rows(I).Cells("existencia").Value)
                                        End If

                                        ' The same three-step rounding up to whole packs.
                                        ArticuloPedidoEspecial.Rows(I).Cells("Cantidad").Value = Math.Ceiling(ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value / ArticuloPedidoEspecial.Rows(I).Cells("rango").Value)
                                        ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value = ArticuloPedidoEspecial.Rows(I).Cells("Cantidad").Value * ArticuloPedidoEspecial.Rows(I).Cells("rango").Value
                                        ArticuloPedidoEspecial.Rows(I).Cells("Cantidad").Value = Math.Ceiling(ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value / ArticuloPedidoEspecial.Rows(I).Cells("rango").Value)
                                        Datos = RecursosPedido.Minimos_MaximosNuevo(ArticuloPedidoEspecial.Rows(I).Cells("Cantidad").Value, _
                                                                                     ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value, _
                                                                                     ArticuloPedidoEspecial.Rows(I).Cells("minimo").Value, _
                                                                                     ArticuloPedidoEspecial.Rows(I).Cells("existencia").Value, _
                                                                                     ArticuloPedidoEspecial.Rows(I).Cells("maximo").Value, _
                                                                                     ArticuloPedidoEspecial.Rows(I).Cells("rango").Value, _
                                                                                     ArticuloPedidoEspecial.Rows(I).Cells(8).Value)
                                        ArticuloPedidoEspecial.Rows(I).Cells("Cantidad").Value = Datos(0)
                                        ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value = Datos(1)

                                    End If


                                End If
                            Next I

                        End If
                    End While
                End If
                ' The reader is closed and the connection released before SaboresMexico runs.
                ResultadosInformacionPedido.Close()
                cnx.Desconecta()
            Else
                ' With no increase list, every row with an id is recalculated from the global
                ' percentage.
                For I = 0 To ArticuloPedidoEspecial.RowCount() - 1

                    If ArticuloPedidoEspecial.Rows(I).Cells("id_articulo").Value Is Nothing Then
                    Else
                        ArticuloActual = ArticuloPedidoEspecial.Rows(I).Cells("id_articulo").Value
                        If Aumento <> "" Then
                            ' For example, an average of 10 with "20" gives 12. With an empty
                            ' percentage, the database total is kept.
                            ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value = (ArticuloPedidoEspecial.Rows(I).Cells("promedio").Value * Aumento / 100) + ArticuloPedidoEspecial.Rows(I).Cells("promedio").Value

                        End If

                        ' Cell 8 is set before the stock test, so a zero-order row still holds its
                        ' planned total there.
                        ArticuloPedidoEspecial.Rows(I).Cells(8).Value = ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value

                        ArticuloPedidoEspecial.Rows(I).Cells("Cantidad").Value = Math.Ceiling(ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value / ArticuloPedidoEspecial.Rows(I).Cells("rango").Value)


                        If ArticuloPedidoEspecial.Rows(I).Cells("existencia").Value Is DBNull.Value Or _
                        ArticuloPedidoEspecial.Rows(I).Cells("existencia").Value < 0 Then
                            ArticuloPedidoEspecial.Rows(I).Cells("existencia").Value = 0
                        End If


                        ' Zero order when stock exceeds both the total and the minimum.
                        If ArticuloPedidoEspecial.Rows(I).Cells("existencia").Value > ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value And ArticuloPedidoEspecial.Rows(I).Cells("existencia").Value > ArticuloPedidoEspecial.Rows(I).Cells("minimo").Value Then
                            ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value = 0
                            ArticuloPedidoEspecial.Rows(I).Cells("Cantidad").Value = 0

                        Else
                            ArticuloPedidoEspecial.Rows(I).Cells(8).Value = ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value

                            ' The shortfall is taken whatever the minimum is. For example, 12 - 5
                            ' gives 7, and with rango 6 that becomes 2 packs and 12 units.
                            ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value = Math.Abs(ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value - ArticuloPedidoEspecial.Rows(I).Cells("existencia").Value)
                            ArticuloPedidoEspecial.Rows(I).Cells("Cantidad").Value = Math.Ceiling(ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value / ArticuloPedidoEspecial.Rows(I).Cells("rango").Value)
                            ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value = ArticuloPedidoEspecial.Rows(I).Cells("Cantidad").Value * ArticuloPedidoEspecial.Rows(I).Cells("rango").Value
                            ArticuloPedidoEspecial.Rows(I).Cells("Cantidad").Value = Math.Ceiling(ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value / ArticuloPedidoEspecial.Rows(I).Cells("rango").Value)
                            ' The helper's two results replace Cantidad and _CantidadTotal.
                            Datos = RecursosPedido.Minimos_MaximosNuevo(ArticuloPedidoEspecial.Rows(I).Cells("Cantidad").Value, _
                                                                            ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value, _
                                                                            ArticuloPedidoEspecial.Rows(I).Cells("minimo").Value, _
                                                                            ArticuloPedidoEspecial.Rows(I).Cells("existencia").Value, _
                                                                            ArticuloPedidoEspecial.Rows(I).Cells("maximo").Value, _
                                                                            ArticuloPedidoEspecial.Rows(I).Cells("rango").Value, _
                                                                            ArticuloPedidoEspecial.Rows(I).Cells(8).Value)
                            ArticuloPedidoEspecial.Rows(I).Cells("Cantidad").Value = Datos(0)
                            ArticuloPedidoEspecial.Rows(I).Cells("_CantidadTotal").Value = Datos(1)
                        End If
                    End If


                Next I

            End If

            ' Extra articles for the branch are added after the recalculation, so their quantities
            ' are left as the helper returned them.
            ResultadosSaboresMexico = RecursosPedido.SaboresMexico(SucursalProveedor, ArticulosdelPedido)
            If ResultadosSaboresMexico.Length > 0 Then
                ' Row count is Length / 17. A single row of Nothing or "" ids adds nothing.
                For Y = 0 To ResultadosSaboresMexico.Length / 17 - 1
                    If ResultadosSaboresMexico(Y, 0) <> Nothing Then
                        ArticuloPedidoEspecial.Rows.Add({ResultadosSaboresMexico(Y, 0), _
                                                     ResultadosSaboresMexico(Y, 1), _
                                                     ResultadosSaboresMexico(Y, 2), _
                                                     ResultadosSaboresMexico(Y, 3), _
                                                     ResultadosSaboresMexico(Y, 4), _
                                                     ResultadosSaboresMexico(Y, 5), _
                                                     ResultadosSaboresMexico(Y, 6), _
                                                     ResultadosSaboresMexico(Y, 7), _
                                                     ResultadosSaboresMexico(Y, 8), _
                                                     ResultadosSaboresMexico(Y, 9), _
                                                     ResultadosSaboresMexico(Y, 10), _
                                                     ResultadosSaboresMexico(Y, 11), _
                                                     ResultadosSaboresMexico(Y, 12), _
                                                     ResultadosSaboresMexico(Y, 13), _
                                                     ResultadosSaboresMexico(Y, 14), _
                                                     ResultadosSaboresMexico(Y, 15), _
                                                     ResultadosSaboresMexico(Y, 16), _
                                                     0, _
                                                     0})
                    Else
                        Continue For
                    End If

                Next
            End If

            ' Articles without an average, added the same way as above.
            ArticulosSinPromedio = RecursosPedido.getArticulosSinPromedio(SucursalProveedor, ArticulosdelPedido)
            If ArticulosSinPromedio.Length > 0 Then
                ' Rows whose id is Nothing or "" are skipped.
                For Z = 0 To ArticulosSinPromedio.Length / 17 - 1
                    If ArticulosSinPromedio(Z, 0) <> Nothing Then
                        ArticuloPedidoEspecial.Rows.Add({ArticulosSinPromedio(Z, 0), _
                                                     ArticulosSinPromedio(Z, 1), _
                                                     ArticulosSinPromedio(Z, 2), _
                                                     ArticulosSinPromedio(Z, 3), _
                                                     ArticulosSinPromedio(Z, 4), _
                                                     ArticulosSinPromedio(Z, 5), _
                                                     ArticulosSinPromedio(Z, 6), _
                                                     ArticulosSinPromedio(Z, 7), _
                                                     ArticulosSinPromedio(Z, 8), _
                                                     ArticulosSinPromedio(Z, 9), _
                                                     ArticulosSinPromedio(Z, 10), _
                                                     ArticulosSinPromedio(Z, 11), _
                                                     ArticulosSinPromedio(Z, 12), _
                                                     ArticulosSinPromedio(Z, 13), _
                                                     ArticulosSinPromedio(Z, 14), _
                                                     ArticulosSinPromedio(Z, 15), _
                                                     ArticulosSinPromedio(Z, 16), _
                                                     0, _
                                                     0})
                    Else
                        Continue For
                    End If
                Next
            End If
        Catch ex As Exception
            ' Logged and rethrown, so setPedidoDetalles logs it too and does not save.
            cnx.Log(ex.Message, "ClassPedido", "getPedidoEspecial")
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' Stages, for each article read for the branch, an adjusted average and a projected stock in
    ''' DTPedidoTmp, which getPedidoNormal then copies into the grid. Failures are logged here and
    ''' not rethrown.
    ''' </summary>
    Public Sub getInformacionPedidoTmp(ByVal FechaPedido As String, ByVal SucursalProveedor As Integer)
        Dim Aumento As String
        Dim ResultadosPedido As MySqlDataReader = Nothing
        Dim promedio As New DataTable
        Dim I As Integer = 1
        Dim FechaPedidoTmp As String
        Dim Rows As DataRow

        ' Columns are created on the first call only. They are typed as String, so the arithmetic
        ' below relies on VB converting the text to numbers.
        If DTPedidoTmp.Columns.Count <= 0 Then
            DTPedidoTmp.Columns.Add("id_articulo", Type.GetType("System.String"))
            DTPedidoTmp.Columns.Add("promedio", Type.GetType("System.String"))
            DTPedidoTmp.Columns.Add("existencia", Type.GetType("System.String"))
        End If


        ' The same branch-change rule as in setPedidoDetalles: carry-over rows are dropped when
        ' the branch changes.
        If SucursalProveedor <> IDSucursaltmp Then
            dtEspecial.Rows.Clear()
            IDSucursaltmp = SucursalProveedor
        End If


        FechaPedidoTmp = DateTime.Now.ToString("yyyy-MM-dd")

        Try
            ' Only whether this setting is empty is checked here; its value is not used.
            Aumento = cnx.DevolverCAMPO("ClassPedido", "Select valor from configuracionesauditoria where configuracion like '%AUMENTO A PEDIDO AUTOMATICO%'")
            ' Period table for the given date, passed to getInformacionPedido in the same way as
            ' in setPedidoDetalles.
            promedio = RecursosPedido.DiaspromedioVenta(FechaPedido)

            ResultadosPedido = RecursosPedido.getInformacionPedido(promedio, SucursalProveedor, "")

            If ResultadosPedido.HasRows Then
                While ResultadosPedido.Read
                    ' When the setting is present, column 8 is raised by a fixed 40 percent, so 10
                    ' becomes 14. Column 2 is kept as the id and column 11 as the stock.
                    If Aumento <> "" Then
                        DTPedidoTmp.Rows.Add(ResultadosPedido.GetValue(2), _
                                             ((ResultadosPedido.GetValue(8) * 40) / 100) + ResultadosPedido.GetValue(8), _
                                             ResultadosPedido.GetValue(11))
                    Else
                        ' Without the setting, column 8 gets one hundredth of itself added, so 10
                        ' becomes 10.1.
                        DTPedidoTmp.Rows.Add(ResultadosPedido.GetValue(2), _
                                             ResultadosPedido.GetValue(8) / 100 + ResultadosPedido.GetValue(8), _
                                             ResultadosPedido.GetValue(11))
                    End If


                End While
            End If
            ' The reader is closed and the connection released before the stock is adjusted in
            ' memory.
            ResultadosPedido.Close()
            cnx.Desconecta()

            If DTPedidoTmp.Rows.Count > 0 Then
                For Each Rows In DTPedidoTmp.Rows

                    ' Projected stock is stock minus the adjusted average. For example, "20" -
                    ' "14" gives 6, stored back as text.
                    Rows(2) = Rows(2) - Rows(1)


                    ' A shortfall is floored at zero. For example, "5" - "14" gives -9, which
                    ' becomes 0.
                    If Rows(2) < 0 Then
                        Rows(2) = 0


                    End If

                Next

            End If


        Catch ex As Exception
            ' On failure, the reader is closed and the connection released only if the reader was
            ' opened and is still open.
            If ResultadosPedido IsNot Nothing AndAlso Not ResultadosPedido.IsClosed Then
                ResultadosPedido.Close()
                cnx.Desconecta()
            End If
            ' The exception is logged but not rethrown, so setPedidoDetalles continues with
            ' whatever DTPedidoTmp holds by then.
            cnx.Log(ex.Message, "ClassPedido", "getInformacionPedidoTmp")

        End Try

    End Sub




End Class
