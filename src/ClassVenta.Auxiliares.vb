' Helper routines for the sale class: they reverse a sale detail line, read stock and loyalty-card
' data from MySQL, and prepare a DataGridView for display. CancelarVentaDetalle uses the class's
' current iID_VENTAINTERNADETALLE, iID_ARTICULO, dCANTIDADTOTAL and IDSucursal, so these must be
' set before it is called. It passes them into the shared Inventario object to put stock back.
' BuscarTarjeta fills the class's card and customer fields as a side effect, and callers read
' those fields after it returns. MySQL failures are written with cnx.Log and turned into fallback
' return values instead of being rethrown.
Imports MySql.Data.MySqlClient

Partial Public Class ClassVenta



    ''' <summary>
    ''' Undoes one sale detail line in order. It marks the detail line and its inventory movements
    ''' inactive, returns the sold quantity to stock, expands the two composite articles below into
    ''' their components, and releases each purchase-price batch the line used. Only MySqlException
    ''' is caught, and steps that already ran are not undone.
    ''' </summary>
    Public Sub CancelarVentaDetalle()
        Dim DataTableAux As DataTable
        Dim reader As MySqlDataReader
        Try

            'Borra esta sesiòn de la tabla para tener el inventario apartado
            CrearBDArticuloPrecioTable()

            ' A soft cancel: STATUS becomes 0 instead of the row being deleted, and the branch
            ' making the change is recorded. The row must match both the detail id and the article
            ' id.
            cnx.manipuladorDatos("UPDATE VENTAINTERNADETALLE SET " & _
                                 " STATUS = 0, ACTUALIZACION = NOW(), ID_SUCURSALACTUALIZA='" & IDSucursal & "' " & _
                                 " WHERE ID_VENTAINTERNADETALLE = " & iID_VENTAINTERNADETALLE & " " & _
                                 " AND ID_ARTICULO = " & iID_ARTICULO & " " & _
                                 " ;", False)

            With Inventario
                ' Movements are matched by the TABLA name plus ID_TABLA and the branch, so only
                ' movements recorded against this detail line in this branch are deactivated.
                cnx.manipuladorDatos(" UPDATE inventariomovimientodetalle SET " & _
                                     " ACTUALIZACION = NOW(), " & _
                                     " STATUS = 0 " & _
                                     " WHERE " & _
                                     " TABLA ='VENTAINTERNADETALLE' " & _
                                     " AND ID_TABLA = " & iID_VENTAINTERNADETALLE & " " & _
                                      " and ID_SUCURSAL = " & IDSucursal & " " & _
                                      " ;", False)

                .iID_ARTICULO = iID_ARTICULO
                .dCANTIDADTOTAL = dCANTIDADTOTAL
                ' Returns the full sold quantity of the article itself before any components are
                ' handled.
                .ActualizaAumentaInventario()

                If iID_ARTICULO = 233 Then '233 = Combo3 se debe de checar en su formuci´n
                    DataTableAux = New DataTable
                    ' For each active component in the listed ids, the stock returned is its
                    ' per-unit CANTIDAD times the units sold. For example, CANTIDAD 2 on a line of
                    ' 3 units returns 6.
                    DataTableAux = cnx.DataTable("SELECT id_articulo, cantidad FROM compuestodetalle WHERE ID_ARTICULOCOMPUESTO = 233 AND id_articulo IN (66,121,124) AND status = 1;")

                    For index = 0 To DataTableAux.Rows.Count - 1

                        .iID_ARTICULO = DataTableAux.Rows(index)("ID_ARTICULO")
                        .dCANTIDAD = DataTableAux.Rows(index)("CANTIDAD") * dCANTIDADTOTAL
                        .dCANTIDADTOTAL = DataTableAux.Rows(index)("CANTIDAD") * dCANTIDADTOTAL
                        .ActualizaAumentaInventario()

                    Next

                ElseIf iID_ARTICULO = 236 Then
                    DataTableAux = New DataTable
                    ' The same component expansion for article 236, using its own list of
                    ' component ids.
                    DataTableAux = cnx.DataTable("SELECT id_articulo, cantidad FROM compuestodetalle WHERE ID_ARTICULOCOMPUESTO = 236 AND id_articulo IN (121,124,245) AND status = 1;")

                    For index = 0 To DataTableAux.Rows.Count - 1

                        .iID_ARTICULO = DataTableAux.Rows(index)("ID_ARTICULO")
                        .dCANTIDAD = DataTableAux.Rows(index)("CANTIDAD") * dCANTIDADTOTAL
                        .dCANTIDADTOTAL = DataTableAux.Rows(index)("CANTIDAD") * dCANTIDADTOTAL
                        .ActualizaAumentaInventario()

                    Next

                End If

                'Actualiza inventario Compra
                reader = cnx.consulta("" & _
                                      " select ID_VENTAINTERNADETALLEPRECIO, ID_COMPRAPRECIOARTICULO, CANTIDAD, PRECIOUNITARIO " & _
                                      " from ventainternadetalleprecio " & _
                                      " WHERE " & _
                                      " ID_VENTAINTERNADETALLE= " & iID_VENTAINTERNADETALLE & " " & _
                                      " and ID_SUCURSAL = " & IDSucursal & " " & _
                                      " ;")

                ' The price rows are copied into PrecioArticuloTable so the reader and connection
                ' can be closed before CancelarPrecioArticulo runs its own work in the loop below.
                While (reader.Read())
                    PrecioArticuloTable.Rows.Add(reader.GetValue(0), reader.GetValue(1), reader.GetValue(2), reader.GetValue(3))
                End While
                reader.Close()
                cnx.Desconecta()

                For Each row As DataRow In PrecioArticuloTable.Rows
                    ' Column 1 is the purchase price id and column 2 is the quantity taken from
                    ' that batch, in the order of the SELECT above.
                    .iID_COMPRAPRECIOARTICULO = row.Item(1)

                    .CancelarPrecioArticulo(row.Item(2))
                Next

            End With ' Indico que todo lo que venga a continuación es para el objeto inventario

        Catch ex As MySqlException
            cnx.Log(ex.Message, "ClassVenta", "CancelarVentaDetalle")
        End Try


    End Sub


    ''' <summary>
    ''' Reads EXISTENCIA for the current iID_ARTICULO in the current branch, with Forma passed
    ''' through to DevolverCAMPO. A MySqlException gives -100 instead of a stock figure.
    ''' </summary>
    Public Function ObtenerExistencia(ByVal Forma As String) As Double
        Dim Existencia As Decimal
        Try

            Existencia = cnx.DevolverCAMPO(Forma, "SELECT EXISTENCIA " & _
                                               "FROM INVENTARIO " & _
                                               "where ID_ARTICULO = '" & iID_ARTICULO & "'  and ID_SUCURSAL=" & IDSucursal & ";")

            Return Convert.ToDouble(Existencia)


        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, "ClassVenta", "ObtenerExistencia")
            Return -100
        End Try
    End Function

    ''' <summary>
    ''' Lists active inventory rows for the current branch with the article name, code and unit. The
    ''' left join keeps articles with no unit, where UNIDAD is null. The inner join to
    ''' articulodetalle drops articles without a detail row and repeats an article once per matching
    ''' detail row.
    ''' </summary>
    Public Function DataInventario() As DataTable
        Dim dt As New DataTable
        Try
            dt = cnx.DataTable("SELECT   i.ID_ARTICULO AS NUM, NOMBRE, CLAVE,   EXISTENCIA, U.UNIDAD " & _
                     " FROM " & _
                     " articulo a " & _
                     " inner join " & _
                     " inventario i" & _
                     " on  (a.ID_ARTICULO = i.ID_ARTICULO) " & _
                     "   inner join articulodetalle d on (d.ID_ARTICULO = a.ID_ARTICULO) " & _
                     "   left join unidad u on (u.ID_UNIDAD = a.ID_UNIDAD) " & _
                     " where i.STATUS = 1 and  i.ID_SUCURSAL=" & IDSucursal & " ;")

            Return dt

        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, "ClassVenta", "DataInventario")
            ' On error the empty table created at declaration is returned, so callers get an empty
            ' table and not Nothing.
            Return dt
        End Try
    End Function

    ''' <summary>
    ''' Finds one card by its trimmed, escaped number, and the card, its customer and its branch
    ''' must all be active. LIMIT 0,1 keeps only the first match. The method returns bEncontro and
    ''' also leaves the card data in the class fields.
    ''' </summary>
    Public Function BuscarTarjeta(ByVal numero As String) As Boolean
        Try
            bEncontro = False

            Dim reader As MySqlDataReader

            reader = cnx.consulta(" SELECT concat(c.NOMBRE,' ',c.apellido) as nombre, tp.SALDO, tp.ID_CLIENTE, tp.ID_TARJETAPUNTOS, tp.NUMERO, tp.fechaalta, s.nombre, " & _
                                  " tp.id_clientesucursal, tp.id_sucursal" & _
                                  " FROM tarjetapuntos tp " & _
                                  " INNER JOIN cliente c" & _
                                  " ON (tp.ID_CLIENTE = c.ID_CLIENTE AND tp.ID_CLIENTESUCURSAL = C.ID_SUCURSAL) " & _
                                  " INNER JOIN sucursal s on (tp.ID_SUCURSAL = s.ID_SUCURSAL) " & _
                                  " WHERE tp.NUMERO = '" & MySqlHelper.EscapeString(Trim(numero)) & "' AND c.status=1 AND tp.status=1 And s.status=1 LIMIT 0,1; ")
            ' Read is called once, and HasRows then tells whether that first row exists. Values
            ' are read by ordinal: 7 is the customer's branch and 8 is the card's branch.
            reader.Read()


            If (reader.HasRows) Then
                sNOMBRE = reader.GetValue(0)
                dSALDO = reader.GetValue(1)
                iID_Cliente = reader.GetValue(2)
                iID_ClienteSuc = reader.GetValue(7)
                iID_tarjeta = reader.GetValue(3)
                iID_tarjetaSuc = reader.GetValue(8)
                sNUMTARJETA = reader.GetValue(4)
                bEncontro = True

                fechaAltaTarjeta = reader.GetValue(5)
                sSUCURSALTARJETA = reader.GetValue(6)
            Else
                ' On a miss the id fields become empty strings and sNUMTARJETA becomes "0".
                ' fechaAltaTarjeta and sSUCURSALTARJETA keep whatever they held before.
                sNOMBRE = ""
                dSALDO = 0
                iID_Cliente = ""
                iID_ClienteSuc = ""
                iID_tarjeta = ""
                iID_tarjetaSuc = ""
                sNUMTARJETA = "0"
                bEncontro = False

            End If


            reader.Close()
            cnx.Desconecta()
            Return bEncontro

        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, "ClassVenta", "BuscarTarjeta")
            Return False
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassVenta", "BuscarTarjeta")
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Colours each row by priority. A non-empty value in the given column gives light blue.
    ''' Otherwise compuesto "hijoCambio" gives green. Otherwise a non-null id_cambio gives green if
    ''' it differs from id_articulo and yellow if it matches. Failing all those, a non-empty
    ''' cantidad_extra_detalle gives misty rose, else yellow. Rows whose extra quantities are zero
    ''' or less are then hidden.
    ''' </summary>
    Public Sub colorearGrid(ByVal columna As String, ByRef grid As DataGridView)

        ' Declared as Object, so the row and cell members below are late-bound.
        Dim registro As Object
        Try

            For Each registro In grid.Rows

                If (registro.Cells(columna).value.ToString <> "") Then
                    registro.DefaultCellStyle.BackColor = Color.LightBlue
                Else
                    If registro.Cells("compuesto").Value = "hijoCambio" Then
                        registro.DefaultCellStyle.BackColor = Color.LightGreen
                        registro.DefaultCellStyle.ForeColor = Color.Black
                    Else
                        'Este es el citerio por el cual identifico si es un articulo que cambia por otro.
                        If Not registro.Cells("id_cambio").Value Is DBNull.Value Then
                            If (registro.Cells("id_articulo").Value <> registro.Cells("id_cambio").Value) Then

                                registro.DefaultCellStyle.BackColor = Color.LightGreen
                                registro.DefaultCellStyle.ForeColor = Color.Black
                            Else
                                registro.DefaultCellStyle.BackColor = Color.LightGoldenrodYellow

                            End If
                        Else
                            If (registro.Cells("cantidad_extra_detalle").Value.ToString <> "") Then
                                registro.DefaultCellStyle.BackColor = Color.MistyRose

                            Else
                                registro.DefaultCellStyle.BackColor = Color.LightGoldenrodYellow
                            End If


                        End If

                    End If

                End If

                If (registro.Cells("cantidad_extra").Value.ToString <> "") Then
                    If (registro.Cells("cantidad_extra").Value <= 0) Then
                        ' The current cell is cleared first, because a DataGridView throws
                        ' InvalidOperationException when asked to hide the row holding its current
                        ' cell.
                        grid.CurrentCell = Nothing
                        grid.Rows(registro.Index).Visible = False
                    Else
                        grid.Rows(registro.Index).Visible = True
                    End If

                    ' After each show or hide, the current cell moves to this row if it is
                    ' visible, else to the first row if that is visible. The last row processed
                    ' that has a quantity therefore decides the final selection.
                    If (grid.Rows(registro.Index).Visible) Then
                        grid.CurrentCell = grid.Item(0, registro.Index)
                    ElseIf grid.Rows(0).Visible Then
                        grid.CurrentCell = grid.Item(0, 0)
                    End If

                End If

                ' The same rule applies to cantidad_extra_detalle. When both columns hold values,
                ' this second check decides whether the row is visible.
                If (registro.Cells("cantidad_extra_detalle").Value.ToString <> "") Then
                    If (registro.Cells("cantidad_extra_detalle").Value <= 0) Then
                        grid.CurrentCell = Nothing
                        grid.Rows(registro.Index).Visible = False
                    Else
                        grid.Rows(registro.Index).Visible = True
                    End If

                    If (grid.Rows(registro.Index).Visible) Then
                        grid.CurrentCell = grid.Item(0, registro.Index)
                    ElseIf grid.Rows(0).Visible Then
                        grid.CurrentCell = grid.Item(0, 0)
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any exception ends the loop, so later rows keep their earlier colours and
            ' visibility.
            cnx.Log(ex.Message, "ClassVenta", "colorearGrid")

        End Try
    End Sub

    ''' <summary>
    ''' Builds a quoted, comma-separated list of distinct article ids taken from cell index 2,
    ''' shaped for a SQL IN list. Each id is put at the front, so order is reversed and '0' always
    ''' ends the list. Grid ids 5, 7, 5 give [5,7], then "'5','0'", then "'7','5','0'". An empty
    ''' grid gives "'0'".
    ''' </summary>
    Public Function arregloArticulosVenta(ByRef grid As DataGridView) As String
        Dim arrColeccion As ArrayList
        Dim idarticulo As String = ""
        Dim retornoArticulos As String = "'0'"
        Dim indexT As Integer

        arrColeccion = New ArrayList

        Try

            If (grid.RowCount > 0) Then
                For i = 0 To grid.Rows.Count - 1
                    idarticulo = grid.Rows(i).Cells(2).Value.ToString
                    ' ArrayList.IndexOf compares strings by value, so a repeated id is added only
                    ' once.
                    indexT = arrColeccion.IndexOf(idarticulo)

                    If (indexT = -1) Then
                        arrColeccion.Add(idarticulo)
                    End If
                Next
            End If

            For Each articulo In arrColeccion
                retornoArticulos = "'" & articulo & "'," & retornoArticulos
            Next

        Catch ex As Exception
            cnx.Log(ex.Message, "ClassVenta", "arregloArticulosVenta")
        End Try
        ' After an exception, whatever was built so far is returned, which is at least "'0'".
        Return retornoArticulos
    End Function

End Class
