' Handles the quantity buttons, the consumption-products mode, the promotion buttons, keyboard
' shortcuts and logout for the sale form, all working on the rows of DataGridVenta. Quantity
' changes edit the selected row, then carry the change over to its "hijo" rows and to the linked
' promotion row, and finally recalculate the total through CalcularTotalVenta. Promotion and
' consumption buttons are loaded from MySQL through cnx into the shared BotonArticulo/BotonImagen
' arrays and shown with MostrarBotonesArticulos or CrearBotonesArticulos. The form-level flags
' consumo, promocion and id_padre are shared with the rest of the partial class and steer which
' buttons and grid rows are in play.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Drawing
Partial Public Class FormVentaCortesiaSupervisor
    Inherits System.Windows.Forms.Form

#Region "Variables Privadas"

#End Region

#Region "Funciones Privadas"

    ''' <summary>
    ''' Adds or removes cantidad units on the selected grid row; suma=False removes and may offer to
    ''' delete the row. Column 0 is the quantity, column 4 the amount (column 0 times column 5),
    ''' column 11 the sale type and column 9 a per-row multiplier. Any exception is only logged, so
    ''' a half-applied change can stay in the grid.
    ''' </summary>
    Private Sub AumentaDisminuyeCantidad(ByVal cantidad As Integer, Optional ByVal suma As Boolean = True)
        Dim duplicado As Boolean = False
        Dim id_articulo As Integer
        Dim id_articulo_grid As Integer
        ' Ties the selected row to the child rows of the same promotion; it is matched against
        ' each row's "id_promocion" cell.
        Dim id_promocion_hijo As String  'Si el hijo pertenece a una promoción guardará el ID
        Dim id_cambio_grid As String
        Dim articulo_grid As String
        Dim tipo_venta As Integer
        Dim fila_encontrada As Integer
        Dim fila_cambio As Integer = 0


        Try
            id_articulo_grid = DataGridVenta.Item(2, DataGridVenta.CurrentRow.Index).Value
            id_articulo = DataGridVenta.Item(7, DataGridVenta.CurrentRow.Index).Value
            tipo_venta = DataGridVenta.Item(11, DataGridVenta.CurrentRow.Index).Value
            id_promocion_hijo = DataGridVenta.Item(12, DataGridVenta.CurrentRow.Index).Value.ToString
            id_cambio_grid = DataGridVenta.Item(8, DataGridVenta.CurrentRow.Index).Value.ToString
            articulo_grid = DataGridVenta.Item(3, DataGridVenta.CurrentRow.Index).Value.ToString

            ' Increasing a type-1 (promotion) row has its own path and returns early, so the
            ' multiplier and child-row logic below only ever increase rows of other types.
            If tipo_venta = 1 Then
                Dim cant_insertada As Decimal = 0
                Dim cant As Decimal = DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value
                If suma = True Then

                    ' Finds the first non-empty type-0 row whose column 2 equals this row's column
                    ' 7, i.e. the regular row of the linked article; its quantity caps the
                    ' promotion row.
                    For i As Integer = 0 To DataGridVenta.RowCount - 1
                        If Trim(DataGridVenta.Item(0, i).Value.ToString) <> "" And DataGridVenta.Item(2, i).Value = id_articulo And _
                        DataGridVenta.Item(11, i).Value = 0 Then
                            cant_insertada = DataGridVenta.Item(0, i).Value
                            Exit For
                        End If
                    Next
                    ' A promotion row whose columns 2 and 7 match is not linked to another article
                    ' and always grows. A linked one grows only while the regular quantity is
                    ' larger, e.g. regular 3 and promo 2 gives promo 3, but a further press leaves
                    ' it at 3.
                    If id_articulo = id_articulo_grid Then
                        DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value += cantidad
                    ElseIf cant_insertada > cant Then
                        DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value += cantidad
                    End If
                    DataGridVenta.Item(4, DataGridVenta.CurrentRow.Index).Value = DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value * DataGridVenta.Item(5, DataGridVenta.CurrentRow.Index).Value
                    CalcularTotalVenta()
                    Exit Sub
                End If

            End If

            ' Rows with an empty quantity cell are left as they are, and the total is still
            ' recalculated below.
            If DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value.ToString <> "" Then
                If suma = True Then
                    ' The step is scaled by column 9, e.g. cantidad 1 with column 9 equal to 2
                    ' adds 2 to the quantity.
                    DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value += (cantidad * DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value)
                    DataGridVenta.Item(4, DataGridVenta.CurrentRow.Index).Value = DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value * DataGridVenta.Item(5, DataGridVenta.CurrentRow.Index).Value
                    For Each fila As DataGridViewRow In DataGridVenta.Rows
                        ' Child rows must match the parent article (id_depende), the same sale
                        ' type and the same promotion id, so children of another promotion of the
                        ' same article are left untouched.
                        If fila.Cells("cantidad_extra").Value.ToString <> "" And fila.Cells("compuesto").Value.ToString = "hijo" And _
                            fila.Cells("id_depende").Value.ToString = id_articulo And fila.Cells("promo").Value = tipo_venta And _
                            fila.Cells("id_promocion").Value.ToString = id_promocion_hijo Then

                            DataGridVenta.Item(1, fila.Index).Value += (cantidad * DataGridVenta.Item(9, fila.Index).Value)

                        End If
                    Next
                Else
                    ' A quantity of 1 or less, or cantidad 0, asks for deletion instead of going
                    ' down to zero or below; answering No leaves the row unchanged.
                    If DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value <= 1 Or cantidad = 0 Then
                        If ShowMessage.ShowMsg("¿DESEA ELIMINAR ESTE ARTICULO?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                            ' Only type-1 rows pass the linked article id (column 7) to
                            ' EliminaProductoLista; other types pass an empty string.
                            If tipo_venta = 1 Then
                                EliminaProductoLista(id_articulo_grid, tipo_venta, id_promocion_hijo, id_articulo)
                            Else
                                EliminaProductoLista(id_articulo_grid, tipo_venta, id_promocion_hijo, "")
                            End If
                            CalcularTotalVenta()
                            ' Shows the family buttons again after a deletion.
                            MostrarBotonesFamilia(0)
                        End If

                    Else
                        DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value -= (cantidad * DataGridVenta.Item(9, DataGridVenta.CurrentRow.Index).Value)
                        DataGridVenta.Item(4, DataGridVenta.CurrentRow.Index).Value = DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value * DataGridVenta.Item(5, DataGridVenta.CurrentRow.Index).Value

                        For Each fila As DataGridViewRow In DataGridVenta.Rows
                            If fila.Cells("cantidad_extra").Value.ToString <> "" And fila.Cells("compuesto").Value.ToString = "hijo" And _
                                fila.Cells("id_depende").Value.ToString = id_articulo And fila.Cells("promo").Value = tipo_venta And _
                                fila.Cells("id_promocion").Value.ToString = id_promocion_hijo Then

                                DataGridVenta.Item(1, fila.Index).Value -= (cantidad * DataGridVenta.Item(9, fila.Index).Value)

                                ' A child whose column 1 goes below zero gets its removal moved
                                ' onto another matching row found by
                                ' funciones.regresarPosicionBusqueda. duplicado limits this to one
                                ' move per call.
                                If DataGridVenta.Item(1, fila.Index).Value < 0 Then
                                    If duplicado = False Then


                                        fila_encontrada = funciones.regresarPosicionBusqueda(fila.Cells("id_articulo").Value.ToString, _
                                                         "id_cambio", "id_depende", id_articulo, Nothing, DataGridVenta, (Not tipo_venta = 0))

                                        ' A returned position of 0 is treated as no match, and the
                                        ' negative value then stays in the child row.
                                        If fila_encontrada <> 0 Then
                                            DataGridVenta.Item(1, fila.Index).Value += (cantidad * DataGridVenta.Item(9, fila.Index).Value)
                                            DataGridVenta.Item(1, fila_encontrada).Value -= (cantidad * DataGridVenta.Item(9, fila_encontrada).Value)
                                            duplicado = True
                                        End If

                                    End If
                                End If

                            End If

                        Next

                        ' After the regular row shrinks, the first non-empty type-1 row linked to
                        ' the same article is lowered by cantidad when it is now larger. For
                        ' example, regular 3 and promo 3, removing 1, gives regular 2, and promo 3
                        ' > 2 drops it to 2.
                        Dim cant_insertada As Decimal = DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value
                        Dim cant_grid As Decimal = 0
                        For j As Integer = 0 To DataGridVenta.RowCount - 1
                            If Trim(DataGridVenta.Item(0, j).Value.ToString) <> "" And DataGridVenta.Item(7, j).Value = id_articulo And _
                            DataGridVenta.Item(11, j).Value = 1 Then
                                cant_grid = DataGridVenta.Item(0, j).Value
                                fila_cambio = j
                                Exit For
                            End If
                        Next
                        If cant_insertada < cant_grid Then
                            ' Subtracts cantidad without the column 9 multiplier, matching the
                            ' unscaled increase in the type-1 branch above.
                            DataGridVenta.Item(0, fila_cambio).Value -= cantidad
                            DataGridVenta.Item(4, fila_cambio).Value = DataGridVenta.Item(0, fila_cambio).Value * DataGridVenta.Item(5, fila_cambio).Value
                        End If
                    End If
                End If


            End If

            CalcularTotalVenta()
            ' Recolors the grid by quantity after each change.
            ventas.colorearGrid("cantidad", DataGridVenta)

            ' Looks the edited article up again in the grid by its text, using the parent id and
            ' the current promocion flag.
            funciones.BuscarTextoGridVenta(articulo_grid, "articulo", "id_depende", id_articulo, DataGridVenta, promocion)
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "AumentaDisminuyeCantidad")
        End Try

    End Sub

#End Region

#Region "Botones"

    ''' <summary>
    ''' Switches the panel to consumption products. A sale in progress is cleared only after
    ''' confirmation. When the grid is empty, or consumo is already set, the switch happens without
    ''' asking.
    ''' </summary>
    Private Sub btnConsumos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim id_familia As Integer
            ' Declining the prompt leaves both the sale and the mode as they were.
            If DataGridVenta.RowCount > 0 And consumo = False Then
                If ShowMessage.ShowMsg("SE BORRARÁ LA VENTA EN PROCESO", "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    Limpiar()

                    consumo = True
                    lbTitulo.Text = "PRODUCTOS DE CONSUMO"

                    ' The same query runs twice: devolverRegistro checks that an active
                    ' consumption family exists, then DevolverCAMPO reads its id.
                    If cnx.devolverRegistro(Me.Name, "SELECT id_familia FROM FAMILIA WHERE status=1 AND consumo=1;") = True Then
                        id_familia = cnx.DevolverCAMPO(Me.Name, "SELECT id_familia FROM FAMILIA WHERE status=1 AND consumo=1;")
                        CrearBotonesArticulos(id_familia, 0, False, False)
                    End If
                    ' In this branch the sale type is set even when no consumption family exists.
                    ' In the else branch it is set only when a family is found.
                    lbTipoVenta.Text = cnx.DevolverCAMPO("FormVenta", "SELECT id_tipoventa FROM tipoventa where consumo=1 and status=1 limit 0,1;")
                End If
            Else
                consumo = True
                lbTitulo.Text = "PRODUCTOS DE CONSUMO"

                If cnx.devolverRegistro(Me.Name, "SELECT id_familia FROM FAMILIA WHERE status=1 AND consumo=1;") = True Then
                    id_familia = cnx.DevolverCAMPO(Me.Name, "SELECT id_familia FROM FAMILIA WHERE status=1 AND consumo=1;")
                    CrearBotonesArticulos(id_familia, 0, False, False)
                    lbTipoVenta.Text = cnx.DevolverCAMPO("FormVenta", "SELECT id_tipoventa FROM tipoventa where consumo=1 and status=1 limit 0,1;")
                End If
            End If

        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "btnConsumos_Click")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnConsumos_Click")
        End Try
    End Sub

#End Region

#Region "Crear Botones"

    ''' <summary>
    ''' Fills the article panel with promotion buttons. id_articulo 0 lists the promotions not tied
    ''' to a specific article (ligadoarticulo=1, plus solotarjeta ones when a card is set). A
    ''' nonzero id lists ligadoarticulo=0 promotions that apply to that article and sets promocion
    ''' to True.
    ''' </summary>
    Private Sub CrearBotonesPromocion(Optional ByVal id_articulo As Integer = 0)

        Dim i As Integer = 0
        Dim Condicion As String = ""
        Try
            lbTitulo.Text = "ARTÍCULOS DE PROMOCIÓN"
            ' The panel and both button arrays are cleared first, so ReDim Preserve below rebuilds
            ' them from index 0.
            funciones.LiberarControles(panelArticulos)
            BotonArticulo = Nothing
            BotonImagen = Nothing
            ' With a card number other than "0", card-only promotions are also offered in the
            ' id_articulo 0 query.
            If num_tarjeta <> "0" Then
                Condicion = " or p.solotarjeta=1"
            Else
                Condicion = ""
            End If

            If id_articulo = 0 Then
                Dim dt As MySqlDataReader
                ' A promotion qualifies when today is inside its date range, it and its branch
                ' link are active, the current total reaches compraminima, and its applying
                ' article is either absent or in ArregloIdArticulo. A non-numeric txtTotalVenta
                ' makes CDec throw, which ends up in the log.
                dt = cnx.consulta(" SELECT p.id_promocion, p.nombre, p.imagen " & _
                                                           " FROM promocion p  " & _
                                                           " INNER JOIN promocionsucursal ps ON (p.id_promocion = ps.id_promocion) " & _
                                                           " left join promocionaplica pa on (pa.ID_PROMOCION = p.ID_PROMOCION) " & _
                                                           " WHERE (curdate() BETWEEN p.FECHAINICIO AND p.FECHAFIN) AND p.status=1  AND ps.status=1" & _
                                                           " AND ps.id_sucursal='" & IDSucursal & "' " & _
                                                           " AND '" & CStr(CDec(txtTotalVenta.Text)) & "' >= p.compraminima /*AND pa.id_articulo is null*/ AND if(pa.ID_ARTICULO IS NULL, 1, pa.ID_ARTICULO IN (" & ArregloIdArticulo & ")) = 1 and (ligadoarticulo=1 " & Condicion & ") GROUP BY p.id_promocion;")
                If dt.HasRows = True Then
                    Do While dt.Read()
                        ' Only the last dimension of a Preserve'd array may change, so each
                        ' promotion grows the second index: slot 0 holds its id and slot 1 its
                        ' name.
                        ReDim Preserve BotonArticulo(2, i), BotonImagen(i)
                        BotonArticulo(0, i) = dt.GetValue(0)
                        BotonArticulo(1, i) = dt.GetValue(1)
                        ' Promotions without an image get Nothing instead of a converted bitmap.
                        If dt.GetValue(2) IsNot DBNull.Value Then
                            Dim imagen() As Byte
                            imagen = dt.GetValue(2)
                            BotonImagen(i) = funciones.Bytes_Imagen(imagen)
                        Else
                            BotonImagen(i) = Nothing
                        End If
                        i = i + 1
                    Loop
                Else
                    ' With no matching promotion the family buttons are shown instead, and i stays
                    ' 0, so MostrarBotonesArticulos is skipped.
                    MostrarBotonesFamilia(0)
                End If
                dt.Close()
                cnx.Desconecta()
            Else
                ' Set before the query runs, so the flag stays True even when no promotion
                ' matches.
                promocion = True
                Dim dt As MySqlDataReader
                dt = cnx.consulta(" SELECT p.id_promocion, p.nombre, p.imagen " & _
                                                           " FROM promocion p  " & _
                                                           " INNER JOIN promocionsucursal ps ON (p.id_promocion = ps.id_promocion) " & _
                                                           " INNER JOIN promociondetalle pd on (pd.id_promocion = p.id_promocion) " & _
                                                           " left join promocionaplica pa on (pa.ID_PROMOCION = p.ID_PROMOCION) " & _
                                                           " WHERE (curdate() BETWEEN p.FECHAINICIO AND p.FECHAFIN) AND p.status=1  AND ps.status=1" & _
                                                           " AND ps.id_sucursal='" & IDSucursal & "' " & _
                                                           " AND '" & CStr(CDec(txtTotalVenta.Text)) & "' >= p.compraminima AND if(pa.ID_ARTICULO IS NULL, 1, pa.ID_ARTICULO IN (" & ArregloIdArticulo & ")) = 1 AND pa.id_articulo ='" & id_articulo & "' AND ligadoarticulo=0 " & " GROUP BY p.id_promocion;")
                If dt.HasRows = True Then
                    Do While dt.Read()
                        ReDim Preserve BotonArticulo(2, i), BotonImagen(i)
                        BotonArticulo(0, i) = dt.GetValue(0)
                        BotonArticulo(1, i) = dt.GetValue(1)
                        If dt.GetValue(2) IsNot DBNull.Value Then
                            Dim imagen() As Byte
                            imagen = dt.GetValue(2)
                            BotonImagen(i) = funciones.Bytes_Imagen(imagen)
                        Else
                            BotonImagen(i) = Nothing
                        End If
                        i = i + 1
                    Loop
                Else
                    MostrarBotonesFamilia(0)
                End If
                dt.Close()
                cnx.Desconecta()
            End If

            ' The buttons are shown only when at least one promotion row was read.
            If i > 0 Then
                MostrarBotonesArticulos(0, True)
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "CrearBotonesPromociones")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "CrearBotonesPromociones")
        End Try
    End Sub

#End Region

#Region "Funciones de Componentes"

    ''' <summary>
    ''' Escape first leaves the final-sale panel if it is open. Otherwise it closes the form, asking
    ''' first when the grid has rows. F5 opens the final-sale panel with focus on the client name.
    ''' </summary>
    Private Sub FormVenta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                If PanelVentaFinal.Visible = True Then
                    btnVolver_Click(sender, e)
                Else
                    If DataGridVenta.RowCount > 0 Then
                        If ShowMessage.ShowMsg("SE BORRARÁ LA VENTA QUE ESTA EN PROCESO", "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                            Close()
                        End If
                    Else
                        Close()
                    End If
                End If
            ElseIf e.KeyCode = Keys.F5 Then
                PanelVentaFinal.Visible = True
                txtCliente.Focus()

            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "FormVenta_KeyDown")
        End Try
    End Sub

    ''' <summary>
    ''' Hides the form rather than closing it, then starts the user change on FormPrincipal. The
    ''' sale is cleared only on the confirmed path; with an empty grid there is nothing to clear.
    ''' </summary>
    Private Sub btnCerrarSesion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrarSesion.Click
        If DataGridVenta.RowCount > 0 Then
            If ShowMessage.ShowMsg("SE BORRARÁ LA VENTA QUE ESTA EN PROCESO", "¿DESEA CONTINUAR?", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Limpiar()
                Me.Hide()
                My.Forms.FormPrincipal.TSCambiarUsuario_Click(sender, e)
            End If
        Else
            Me.Hide()
            My.Forms.FormPrincipal.TSCambiarUsuario_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Each helper receives the same KeyPressEventArgs in turn, so a key handled by an earlier one
    ''' reaches the later ones already changed.
    ''' </summary>
    Private Sub txtCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCliente.KeyPress
        funciones.TAB(e)
        funciones.SinComillas(txtCliente.Text, e)
        funciones.SoloLetras(e)
    End Sub

    ''' <summary>
    ''' Only mostrar is used: True disables the main panels and False enables them again. The
    ''' article and product arguments are ignored, and the grid is recolored in both cases.
    ''' </summary>
    Public Sub mostrarOcultarPanelConsumo(ByVal IDArticulo As Integer, ByVal id_producto_cambio As Integer, ByVal producto As String, ByVal mostrar As Boolean)
        If mostrar = True Then

            panelModal(False)

        Else
            panelModal(True)


        End If

        ventas.colorearGrid("CANTIDAD", DataGridVenta)

    End Sub

    ''' <summary>
    ''' Resets id_padre, reloads the consumption buttons, and re-enables the panels that
    ''' mostrarOcultarPanelConsumo(..., True) disabled.
    ''' </summary>
    Private Sub btnCancelarConsumo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        id_padre = 0
        btnConsumos_Click(sender, e)
        mostrarOcultarPanelConsumo(Nothing, Nothing, Nothing, False)
    End Sub

    Private Sub txtNombreConsumo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        funciones.TAB(e)
        funciones.SoloLetras(e)
    End Sub

    ''' <summary>
    ''' Enables or disables the balance, up/down, article and sale-list panels together; passing
    ''' False gives the modal effect.
    ''' </summary>
    Public Sub panelModal(ByVal habilitar As Boolean)
        PanelSaldoVenta.Enabled = habilitar
        PanelBotonesArribaAbajo.Enabled = habilitar
        PanelArticulosGral.Enabled = habilitar
        panelListaVenta.Enabled = habilitar
    End Sub


#End Region

End Class
