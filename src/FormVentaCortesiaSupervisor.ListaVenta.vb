' Keeps the list of items in a supervisor courtesy sale. Articles or whole promotions are read
' from MySQL and added as rows of ventas.VentaTable, with child rows for the parts of composite
' articles. The table is then shown in DataGridVenta through a DataView sorted by id_depende and
' promo, and ArregloIdArticulo is rebuilt from the grid. The other handlers move the selection,
' change quantities, delete rows and reset the form. Form-level fields such as promocion,
' id_padre, Digito and Recorrer carry state between calls. Each query reads through cnx.consulta,
' and the code closes the reader and calls cnx.Desconecta before the next query.
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms.CheckState
Partial Public Class FormVentaCortesiaSupervisor
    Inherits System.Windows.Forms.Form

    '29 de abril para aplicar promocion

    Private Sub AgregaArticuloyCompuesto(ByVal id_articulo As Integer, ByVal id_cambio As Integer, Optional ByVal cantidad As Decimal = 1)

        ' Only used for promotions: the id written into the parent row's dependency column, which
        ' the grid sorts on and which deletion uses to find a promotion's rows.
        Dim distinct_id_padre As Integer
        Dim data As MySqlDataReader
        Dim filas As Integer
        ' Ids of non-promotion parents whose composite children are loaded after the first reader
        ' is closed; promotions never go in here, so they get no child rows.
        Dim Articulos As New ArrayList()
        Dim id_promo As String
        id_promo = ""

        Dim arreglo_articulos_promocion As String
        arreglo_articulos_promocion = ""

        Try

            ' When promocion is set, id_articulo holds a promotion id, not an article id. The
            ' price is the promotion's fixed price if it is nonzero. Otherwise it is the sum of
            ' quantity × sale price of its detail articles, less the percentage discount rounded
            ' to 2 places. Example: details 2×50 and 1×30 with a 10% discount give 130 − 13.00 =
            ' 117.00. The points column is always 0, and aplica lists the article ids the
            ' promotion applies to.
            If (promocion = True) Then
                data = cnx.consulta(" SELECT pd.id_articulo, p.nombre, a.compuesto, " &
                                    " case  when p.precio != 0.00  then p.precio  " &
                                    " when p.descuento != 0.00   then sum(pd.cantidad*a.precioventa) - " &
                                    " ROUND((sum(pd.cantidad*a.precioventa) * " &
                                    " (p.descuento/100)), 2)  Else  sum(pd.cantidad*a.precioventa)  End as precio," &
                                    " if(a.puntos is not null,0,0) as puntos, p.id_promocion, p.compraminima, " &
                                    " (SELECT GROUP_CONCAT(id_articulo) FROM promocionaplica " &
                                    " where id_promocion='" & id_articulo & "') as aplica" &
                                    " FROM promocion p  " &
                                    " inner join promociondetalle pd on (pd.id_promocion = p.id_promocion) " &
                                    " inner join articulo a on (pd.ID_ARTICULO = a.ID_ARTICULO) " &
                                    " where p.status=1 AND a.status=1 AND p.id_promocion='" & id_articulo & "';")
                ' The promotion id is kept on every row this call adds, so all rows of the
                ' promotion can be matched and removed together later.
                id_promo = id_articulo
            Else
                ' For a plain article whose sale price is null or 0, the price falls back to the
                ' price of the first promotion that lists the article, and to 0 if there is none.
                data = cnx.consulta("SELECT ID_ARTICULO, NOMBRE, compuesto, if(precioventa is null or precioventa=0,ifnull((select precio from promocion p inner join promociondetalle pd on (pd.id_promocion=p.id_promocion) where pd.id_articulo='" & id_articulo & "' LIMIT 1),0),precioventa) as precio, PUNTOS FROM articulo WHERE ID_ARTICULO ='" & id_articulo & "' AND status=1 LIMIT 0,1;")
            End If

            If data.HasRows Then
                data.Read()
            End If
            ' In promotion mode the query uses SUM and GROUP_CONCAT with no GROUP BY, so MySQL
            ' returns one row even when nothing matches, with a null id; the IsDBNull check skips
            ' adding a row in that case.
            If data.HasRows AndAlso Not data.IsDBNull(0) Then

                If promocion = True Then
                    ' With no parent set on the form, the promotion row depends on the first
                    ' detail article returned; otherwise it uses the form-level id_padre.
                    If id_padre = 0 Then
                        distinct_id_padre = CType(data.GetValue(0), Integer)
                    Else
                        distinct_id_padre = id_padre
                    End If

                    ' Promotion parent row: quantity, the unit price times quantity as line total,
                    ' the unit price, type "padre", the promotion flag and id, and the minimum
                    ' purchase and applicable-article list in the last two columns.
                    ventas.VentaTable.Rows.Add(cantidad, Nothing, data.GetValue(0), data.GetValue(1), (data.GetValue(3) * cantidad), data.GetValue(3), "padre", distinct_id_padre, Nothing, 1, data.GetValue(4), Convert.ToInt32(promocion), id_promo, "", data.GetValue(6), data.GetValue(7))

                Else
                    Articulos.Add(data.GetValue(0))
                    ' A plain article depends on its own id, so its children, which depend on this
                    ' id, sort right under it.
                    ventas.VentaTable.Rows.Add(cantidad, Nothing, data.GetValue(0), data.GetValue(1), (data.GetValue(3) * cantidad), data.GetValue(3), "padre", data.GetValue(0), Nothing, 1, data.GetValue(4), Convert.ToInt32(promocion), id_promo, "", Nothing, Nothing)
                End If

            End If
            data.Close()
            cnx.Desconecta()
            Dim id_articulo_padre As String

            For Each id_articulo_padre In Articulos
                ' Loads only the active, sellable parts of the composite whose family is flagged
                ' as extra or drink; a missing detail quantity counts as 1.
                data = cnx.consulta(" SELECT a2.ID_ARTICULO, a2.NOMBRE as compuesto, if(ac.CANTIDAD is null,1,ac.cantidad) as cantidad " &
                             " FROM compuestodetalle ac " &
                             " INNER JOIN articulo a ON (a.id_articulo=ac.ID_ARTICULOCOMPUESTO) " &
                             " INNER JOIN articulo a2 ON (a2.ID_ARTICULO = ac.id_articulo) " &
                             " INNER JOIN familia f ON (a2.id_familia = f.id_familia ) WHERE a.id_articulo= " & id_articulo_padre & " AND ( f.extra=1 OR f.bebida=1) " &
                             " AND a.STATUS=1 AND a2.status=1 AND ac.status=1 AND a2.venta=1;")


                If data.HasRows Then
                    Do While data.Read()
                        ' Child rows leave the main quantity empty and keep price 0. Their
                        ' per-unit quantity is multiplied by the parent quantity, so 3 parents
                        ' with a detail quantity of 2 give 6. The parent quantity check and Delete
                        ' key treat rows with an empty quantity as not editable.
                        ventas.VentaTable.Rows.Add(Nothing, data.GetValue(2) * cantidad, data.GetValue(0), data.GetValue(1), 0, 0, "hijo", id_articulo_padre, Nothing, data.GetValue(2), 0, Convert.ToInt32(promocion), id_promo, Nothing, Nothing, Nothing)
                    Loop
                End If

                data.Close()
                cnx.Desconecta()
            Next

            ' A new sorted view is bound after each addition, so children (id_depende = parent id)
            ' appear next to their parent.
            Dim dv As New DataView(ventas.VentaTable)
            dv.Sort = "id_depende ASC, promo asc"
            DataGridVenta.DataSource = dv
            ' ArregloIdArticulo is rebuilt from the grid after each change so it matches what is
            ' on screen.
            ArregloIdArticulo = ventas.arregloArticulosVenta(DataGridVenta)
        Catch ex As MySqlException
            ' Errors are only logged; the caller gets no signal, and the grid keeps any rows added
            ' before the failure.
            cnx.Log(ex.Message, Me.Name, "AgregaArticuloyCompuesto()")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "AgregaArticuloyCompuesto()")
        End Try

    End Sub


    ''' <summary>
    ''' Adds a replacement ("cambio") child for a composite. It finds the allowed replacement
    ''' id_articulo for a detail of the composite id_padre; this parameter hides the form field of
    ''' the same name.
    ''' </summary>
    Private Sub AgregaCompuestoCambio(ByVal id_articulo As Integer, ByVal id_padre As Integer, Optional ByVal id_promo As String = "")
        Dim data As MySqlDataReader


        Dim arreglo_articulos_promocion As String
        arreglo_articulos_promocion = ""

        Try

            data = cnx.consulta(" SELECT cdc.CANTIDAD, cdc.ID_ARTICULO as art_cambiar, a.nombre, cd.ID_ARTICULOCOMPUESTO as id_depende, cd.id_articulo as id_cambio " &
                                " FROM compuestodetallecambio cdc " &
                                " INNER JOIN compuestodetalle cd ON (cdc.ID_COMPUESTODETALLE=cd.id_compuestodetalle) " &
                                " INNER JOIN articulo a ON (cdc.ID_ARTICULO=a.id_articulo) " &
                                " WHERE cdc.status=1 AND a.status=1 and cdc.ID_ARTICULO='" & id_articulo & "' " &
                                " AND cd.ID_ARTICULOCOMPUESTO='" & id_padre & "';")


            ' Only the first matching replacement is used. Its row depends on the composite and
            ' keeps in its cambio column the detail article it replaces. Its quantity is the
            ' configured replacement quantity, and its price is 0.
            If data.HasRows Then
                data.Read()
                ventas.VentaTable.Rows.Add(Nothing, data(0), data.GetValue(1), data.GetValue(2), 0, 0, "hijoCambio", data.GetValue(3), data.GetValue(4), data(0), 0, Convert.ToInt32(promocion), id_promo, Nothing, Nothing)
            End If
            data.Close()
            cnx.Desconecta()

            ' Rebinding and rebuilding ArregloIdArticulo follows the same steps as after adding an
            ' article, so both paths leave the grid in the same sort.
            Dim dv As New DataView(ventas.VentaTable)
            dv.Sort = "id_depende ASC, promo asc"
            DataGridVenta.DataSource = dv
            ArregloIdArticulo = ventas.arregloArticulosVenta(DataGridVenta)
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "AgregaArticuloyCompuesto()")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "AgregaArticuloyCompuesto()")
        End Try

    End Sub

    ''' <summary>
    ''' Moves the family-button window one step back and redraws it. No bound check is made here.
    ''' </summary>
    Private Sub btnRecorrerIzq_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Recorrer = Recorrer - 1
        MostrarBotonesFamilia(Recorrer)
    End Sub

    ''' <summary>
    ''' Moves the family-button window one step forward and redraws it.
    ''' </summary>
    Private Sub btnRecorrerDer_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Recorrer = Recorrer + 1
        MostrarBotonesFamilia(Recorrer)
    End Sub


    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        ' Asks for confirmation only when the sale has lines; an empty sale closes at once.
        If DataGridVenta.RowCount > 0 Then
            If ShowMessage.ShowMsg("SE LIMPIARÁN LOS DATOS", "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    Private Sub btnLimpiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpiar.Click
        If ShowMessage.ShowMsg("SE LIMPIARÁN LOS DATOS", "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            ' Clears the sale and also the payment data held by FormPagoVenta, so the next sale
            ' starts with both reset.
            Limpiar()
            FormPagoVenta.limpiarDatosPago()
        Else
            Exit Sub
        End If

    End Sub


    Sub Limpiar()
        Try
            lbTipoVenta.Text = "6"
            lbIDCliente.Text = ""
            lbIDClienteSuc.Text = ""

            ' The grid is bound straight to the table here, not to a sorted view, so clearing the
            ' table's rows empties every line of the sale.
            DataGridVenta.DataSource = ventas.VentaTable
            Dim dt As DataTable = DataGridVenta.DataSource
            dt.Rows.Clear()
            DataGridVenta.Enabled = True
            txtTotalVenta.Text = "0.00"

            funciones.LiberarControles(panelArticulos)
            funciones.RecorrerControles(PanelVentaFinal, False)
            PanelVentaFinal.Visible = False

            ' Family buttons are rebuilt, and the fields used while adding items are reset.
            ' promocion = False means the next selection is read as a plain article.
            CrearBotonesFamilia()
            id_producto_cambio = 0
            id_padre = 0
            num_tarjeta = "0"
            Digito = ""
            palabra = ""
            promocion = False
            consumo = False

            PanelBotonesArribaAbajo.Enabled = True

            mostrarOcultarPanelConsumo(0, 0, Nothing, False)

            ' ArregloIdArticulo goes back to the quoted '0' it holds with no articles, not to an
            ' empty string.
            ArregloIdArticulo = "'0'"

            codigoCortesia = ""
            panelModal(True)

            PanelArticulosGral.Enabled = True

            txtObservacion.Text = ""

            ' The branch list is reloaded from active branches with sales enabled and set back to
            ' the current branch.
            cnx.LlenarCombo("select * from sucursal where status=1 and venta=1;", cmbSucursales, "nombre", "id_sucursal")
            cmbSucursales.SelectedValue = IDSucursal
            btnGuardar.Enabled = True

            cantidadPromo = 0
            txtUsuario.Text = nombre_usuario
            txtMotivo.Text = ""
        Catch ex As Exception
            cnx.Log(ex.Message, Name, "Limpiar")
        End Try
    End Sub


    Private Sub btnPrimero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrimero.Click
        MoverRegistro(1)
    End Sub

    Private Sub btnUltimo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUltimo.Click
        MoverRegistro(2)
    End Sub

    Private Sub btnArriba_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArriba.Click
        MoverRegistro(3)
    End Sub

    Private Sub btnAbajo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbajo.Click
        MoverRegistro(4)
    End Sub

    Private Sub btnAgrega_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgrega.Click
        If DataGridVenta.RowCount > 0 Then
            AumentaDisminuyeCantidad(1, True)
        End If
    End Sub

    Private Sub btnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnElimina.Click
        If DataGridVenta.RowCount > 0 Then
            AumentaDisminuyeCantidad(1, False)
        End If
    End Sub

    ''' <summary>
    ''' Mover picks the move: 1 first row, 2 last row, 3 previous visible row, 4 next visible row.
    ''' Only 3 and 4 skip hidden rows.
    ''' </summary>
    Private Sub MoverRegistro(ByVal Mover As Integer)
        Dim Fila, Total, siguiente_visible, i, anterior_visible, validador_desc As Integer
        Try
            Total = DataGridVenta.RowCount
            If Total > 0 Then
                Fila = DataGridVenta.CurrentRow.Index
                Select Case Mover
                    Case 1
                        DataGridVenta.Rows(0).Selected = True
                        DataGridVenta.CurrentCell = DataGridVenta.Item(0, 0)
                    Case 2
                        siguiente_visible = Total - 1
                        DataGridVenta.Rows(siguiente_visible).Selected = True
                        DataGridVenta.CurrentCell = DataGridVenta.Item(0, siguiente_visible)
                    Case 3
                        ' At the top row, anterior_visible stays 0. If row 0 is hidden, the loop
                        ' from −1 down to 0 does not run, so the selection does not change.
                        If Fila > 0 Then
                            anterior_visible = Fila - 1
                        Else
                            anterior_visible = 0
                        End If
                        If DataGridVenta.Rows(anterior_visible).Visible = False Then
                            For i = Fila - 1 To 0 Step -1
                                If DataGridVenta.Rows(i).Visible = True Then
                                    DataGridVenta.Rows(i).Selected = True
                                    DataGridVenta.CurrentCell = DataGridVenta.Item(0, i)
                                    Exit For
                                End If
                            Next
                        Else
                            DataGridVenta.Rows(anterior_visible).Selected = True
                            DataGridVenta.CurrentCell = DataGridVenta.Item(0, anterior_visible)
                        End If
                    Case 4
                        ' When the current row is already the last, moving down selects the last
                        ' row again.
                        If Fila < Total - 1 Then
                            siguiente_visible = Fila + 1
                            If DataGridVenta.Rows(siguiente_visible).Visible = False Then
                                ' If no visible row follows, nothing is selected and the current
                                ' cell stays where it was.
                                For i = Fila + 1 To Total - 1 Step 1
                                    If DataGridVenta.Rows(i).Visible = True Then
                                        DataGridVenta.Rows(i).Selected = True
                                        DataGridVenta.CurrentCell = DataGridVenta.Item(0, i)
                                        Exit For
                                    End If
                                Next
                            Else
                                DataGridVenta.Rows(siguiente_visible).Selected = True
                                DataGridVenta.CurrentCell = DataGridVenta.Item(0, siguiente_visible)
                            End If
                        Else
                            siguiente_visible = Total - 1
                            DataGridVenta.Rows(siguiente_visible).Selected = True
                            DataGridVenta.CurrentCell = DataGridVenta.Item(0, siguiente_visible)
                        End If
                End Select
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "MoverRegistro")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "MoverRegistro")
        End Try
    End Sub

    ''' <summary>
    ''' Changes the quantity of the selected row and its line total. AumentaCantidad 1 steps the
    ''' quantity up or down by one, 0 asks to delete the row, and any other value becomes the new
    ''' quantity.
    ''' </summary>
    Private Sub PrecioTotalArticulo(ByVal Aumenta As Boolean, Optional ByVal AumentaCantidad As Integer = 1)
        Dim cantidad, id, promo As Integer, precio As Decimal

        Try
            ' Child rows have an empty quantity, which becomes 0 here, so the check below leaves
            ' them unchanged.
            If Not DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value.ToString = "" Then
                cantidad = CInt(DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value.ToString)
            Else
                cantidad = 0
            End If
            id = CInt(DataGridVenta.Item(2, DataGridVenta.CurrentRow.Index).Value.ToString())
            precio = CDec(DataGridVenta.Item(5, DataGridVenta.CurrentRow.Index).Value.ToString())
            promo = CInt(DataGridVenta.Item(11, DataGridVenta.CurrentRow.Index).Value.ToString())

            If cantidad >= 1 Then

                If AumentaCantidad = 1 Then
                    If Aumenta Then
                        cantidad += AumentaCantidad
                    Else
                        If cantidad > 1 Then
                            cantidad -= AumentaCantidad
                        ElseIf cantidad <= 1 Then
                            If ShowMessage.ShowMsg("¿DESEA ELIMINAR ESTE ARTICULO?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                                ' An empty promotion id and dependency means removal matches by
                                ' article id, so a plain article goes together with the children
                                ' that depend on it.
                                EliminaProductoLista(id, promo, "", "")
                                CalcularTotalVenta()
                                Exit Sub
                            End If
                        End If
                    End If
                ElseIf AumentaCantidad = 0 Then
                    If ShowMessage.ShowMsg("¿DESEA ELIMINAR ESTE ARTICULO?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        EliminaProductoLista(id, promo, "", "")
                        CalcularTotalVenta()
                        Exit Sub
                    End If
                Else
                    cantidad = AumentaCantidad
                End If
                DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value = cantidad
                ' The line total is the unit price from column 5 times the new quantity, so 3 ×
                ' 45.50 writes 136.50 to column 4.
                DataGridVenta.Item(4, DataGridVenta.CurrentRow.Index).Value = cantidad * precio
                CalcularTotalVenta()
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "PrecioTotalArticulo")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "PrecioTotalArticulo")
        End Try
    End Sub

    ''' <summary>
    ''' Removes grid rows by the dependency column (column 7), promotion flag (column 11) and
    ''' promotion id (column 12). With idDepende set, every row of that group goes; otherwise rows
    ''' are matched against id.
    ''' </summary>
    Private Sub EliminaProductoLista(ByVal id As Integer, ByVal promo As Integer, Optional ByVal promoID As String = "", Optional ByVal idDepende As String = "")
        Dim contador As Integer
        Dim contador1 As Integer
        Try
            If (Trim(idDepende) <> "") Then
                ' The loop runs from the last row to the first, so RemoveAt does not shift rows
                ' that are still to be checked.
                For contador = DataGridVenta.Rows.Count - 1 To 0 Step -1
                    If ((DataGridVenta.Rows(contador).Cells(7).Value.ToString = idDepende) And (DataGridVenta.Rows(contador).Cells(11).Value = promo) And (DataGridVenta.Rows(contador).Cells(12).Value.ToString = promoID)) Then
                        If DataGridVenta.Rows(contador).Cells("COMPUESTO").Value.ToString = "puntos" Then
                            DataGridVenta.Rows.RemoveAt(contador)
                        Else
                            DataGridVenta.Rows.RemoveAt(contador)

                        End If
                    End If
                Next

            Else
                For contador1 = DataGridVenta.Rows.Count - 1 To 0 Step -1

                    If ((DataGridVenta.Rows(contador1).Cells(7).Value.ToString = id) And (DataGridVenta.Rows(contador1).Cells(11).Value = promo) And (DataGridVenta.Rows(contador1).Cells(12).Value.ToString = promoID)) Then
                        If DataGridVenta.Rows(contador1).Cells("COMPUESTO").Value.ToString = "puntos" Then
                            DataGridVenta.Rows.RemoveAt(contador1)
                        Else
                            DataGridVenta.Rows.RemoveAt(contador1)

                        End If

                    ElseIf ((DataGridVenta.Rows(contador1).Cells(7).Value.ToString = id) And (DataGridVenta.Rows(contador1).Cells(11).Value = 1)) Then
                        DataGridVenta.Rows.RemoveAt(contador1)

                    End If
                Next
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "EliminaProductoLista()")
        End Try
    End Sub

    Private Sub DataGridVenta_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridVenta.KeyUp
        Try
            ' Delete works only while the final panel is hidden and no digit entry is pending. A
            ' pending entry is cleared instead, and this press deletes nothing.
            If e.KeyCode = Keys.Delete Then
                e.Handled = True
                If PanelVentaFinal.Visible = False Then
                    If Digito = "" Then
                        If DataGridVenta.RowCount > 0 Then

                            ' Only rows with a quantity can be deleted this way, which leaves out
                            ' composite children.
                            If Not DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value.ToString = "" Then
                                If ShowMessage.ShowMsg("¿DESEA ELIMINAR ESTE ARTICULO?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                                    ' A promotion row is removed by its dependency value and
                                    ' promotion id, so the whole promotion goes. A plain article
                                    ' is removed by its own id, which also takes its children.
                                    If DataGridVenta.Item(11, DataGridVenta.CurrentRow.Index).Value = 1 Then
                                        EliminaProductoLista(DataGridVenta.Item(2, DataGridVenta.CurrentRow.Index).Value, DataGridVenta.Item(11, DataGridVenta.CurrentRow.Index).Value, DataGridVenta.Item(12, DataGridVenta.CurrentRow.Index).Value, DataGridVenta.Item(7, DataGridVenta.CurrentRow.Index).Value)
                                    Else
                                        EliminaProductoLista(DataGridVenta.Item(2, DataGridVenta.CurrentRow.Index).Value, DataGridVenta.Item(11, DataGridVenta.CurrentRow.Index).Value, "", "")
                                    End If

                                    CalcularTotalVenta()
                                    ' After a deletion the total is recalculated and the family
                                    ' buttons are shown again from position 0.
                                    MostrarBotonesFamilia(0)
                                    Exit Sub
                                End If

                            End If
                        End If
                    Else
                        Digito = ""
                    End If
                End If
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridVenta_KeyUp()")
        End Try
    End Sub

    ''' <summary>
    ''' Leaves the final panel and makes the item list and article panel usable again, putting focus
    ''' on the grid.
    ''' </summary>
    Private Sub btnVolver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DataGridVenta.Enabled = True
        DataGridVenta.Focus()
        PanelVentaFinal.Visible = False
        PanelArticulosGral.Enabled = True

    End Sub

End Class
