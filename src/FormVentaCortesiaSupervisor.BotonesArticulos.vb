' Draws a touch menu of product families and articles as 160x90 buttons in panelArticulos, and
' turns clicks on those buttons into changes in the sale grid DataGridVenta. A family click makes
' CrearBotonesArticulos read that family's articles from MySQL into BotonArticulo, with ids in row
' 0 and names in row 1, and into the parallel BotonImagen array; MostrarBotonesArticulos then lays
' them out. An article click adds a row, raises a quantity or swaps a component, steered by the
' shared fields id_producto_cambio, id_padre, promocion, consumo and IDPromo. CalcularTotalVenta
' then recomputes the total. Each redraw clears the panel first, so only one menu is visible at a
' time.
Imports MySql.Data.MySqlClient

Partial Public Class FormVentaCortesiaSupervisor
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Lays out the BotonFamilia entries three per row, reading column index BotonIniciaList
    ''' upward, with the id in row 0 and the display text in row 1.
    ''' </summary>
    Private Sub MostrarBotonesFamilia(ByVal BotonIniciaList As Integer)

        Try
            ' Showing the main menu ends any parent context, so later article clicks are not
            ' treated as children of a composite.
            id_padre = 0
            lbTitulo.Text = "MENÚ PRINCIPAL"
            Dim LadoX, PosXvariable As Integer
            Dim PosY = 2
            Dim FilasTotal, ResidueBotones, FilaActual As Decimal
            Dim Filasdisponibles As Integer
            ' The panel is cleared before the Nothing check, so a missing family list leaves it
            ' empty rather than showing stale buttons.
            funciones.LiberarControles(panelArticulos)

            If (BotonFamilia Is Nothing) Then
                Exit Sub
            End If

            ' LadoX is the last column index of the current row, capped at 2, so there are at most
            ' three columns; with one family it is 0.
            If ((BotonFamilia.GetLength(1) - 1) <= 2) Then
                LadoX = BotonFamilia.GetLength(1) - 1
            Else
                LadoX = 2
            End If

            ' Filasdisponibles holds the highest index still to be placed relative to the first
            ' row, and it drops by 3 after each row to size the final, partial row.
            Filasdisponibles = BotonFamilia.GetLength(1) - 1

            If (BotonIniciaList < 0) Then

                BotonIniciaList = 0
                Recorrer = 0
            End If
            ' Ceiling of count/3: 7 families give 2.333, the fraction is nonzero, so FilasTotal
            ' becomes 3; 6 families give exactly 2.
            FilasTotal = BotonFamilia.GetLength(1) / 3
            ResidueBotones = (FilasTotal Mod 1)
            If (ResidueBotones <> 0) Then

                FilasTotal = Math.Truncate(FilasTotal) + 1
            End If

            For FilaActual = 0 To FilasTotal - 1

                ' Example with 7 entries: row 0 takes indices 0-2 and Filasdisponibles falls from
                ' 6 to 3; row 1 takes 3-5 and it falls to 0, so LadoX becomes 0 and row 2 holds
                ' only index 6.
                For PosXvariable = 0 To LadoX

                    'Se crea el Boton
                    BOTON = New Button
                    'Le asignamos un nombre que no se repita al clic, el cual en el texto llevara el nombre de la tabla
                    BOTON.Name = BotonFamilia(0, BotonIniciaList)
                    'Se definen los estilos del boton como hijo de panelControl
                    BOTON.Parent = panelArticulos
                    'Se define el texto a mostrar en el boton
                    BOTON.Text = BotonFamilia(1, BotonIniciaList)
                    ' The Tag keeps the family name as well as the Text.
                    BOTON.Tag = BotonFamilia(1, BotonIniciaList)
                    BOTON.Height = 90
                    BOTON.Width = 160
                    ' Columns are 168 px apart, a 160 px button plus an 8 px gap, starting 5 px
                    ' in; rows are 98 px apart, 90 px plus an 8 px gap.
                    BOTON.Location = New Point((5 + (PosXvariable * 168)), PosY)
                    BOTON.Cursor = System.Windows.Forms.Cursors.Hand
                    panelArticulos.Controls.Add(BOTON)

                    BOTON.Show()
                    'Se le suma 1 para recorrer la lista del arreglo
                    BotonIniciaList = BotonIniciaList + 1
                    ' The handler is attached to each newly created button; old buttons are
                    ' discarded by LiberarControles on the next redraw.
                    AddHandler BOTON.Click, AddressOf BotonFamiliaClick
                Next

                PosY = PosY + 98
                Filasdisponibles = Filasdisponibles - 3
                If (Filasdisponibles <= 2) Then
                    LadoX = Filasdisponibles
                End If

            Next

        Catch ex As Exception

            ' Errors are only logged, so a failure partway through leaves the buttons placed so
            ' far on screen.
            cnx.Log(ex.Message, Me.Name(), "MostrarBotonesFamilia")
        End Try


    End Sub

    ''' <summary>
    ''' Opening a family cancels any pending swap and parent context, then lists the family's
    ''' articles at the top level.
    ''' </summary>
    Private Sub BotonFamiliaClick(sender As Object, e As EventArgs)
        Try
            id_producto_cambio = 0
            id_padre = 0
            ' The button Name carries the family id set by MostrarBotonesFamilia; the Text is used
            ' only in the title.
            Dim FamiliaID As String = CType(sender, Button).Name
            lbTitulo.Text = "PRODUCTOS DE LA FAMILIA: " + CType(sender, Button).Text

            CrearBotonesArticulos(FamiliaID, 0)

        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "BotonFamiliaClick")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name(), "BotonFamiliaClick")
        End Try
    End Sub

    ''' <summary>
    ''' Loads one of three article lists into BotonArticulo and BotonImagen and then draws it. With
    ''' id_articulo_depende 0, IDFamilia is a family id. With cambio set, it is a single article id.
    ''' Otherwise it is a component id inside composite id_articulo_depende, and the query lists
    ''' that component's replacements.
    ''' </summary>
    Private Sub CrearBotonesArticulos(ByVal IDFamilia As String, id_articulo_depende As Integer, Optional promo As Boolean = False, Optional cambio As Boolean = False)
        Dim indice As Integer = 0
        Try

            ' Stores the promo flag in the shared field that BotonArticuloClick and the grid
            ' searches read later.
            promocion = promo

            funciones.LiberarControles(panelArticulos)

            ' The arrays are rebuilt from scratch, so a query with no rows leaves them Nothing and
            ' MostrarBotonesArticulos exits without drawing.
            BotonArticulo = Nothing
            BotonImagen = Nothing
            Dim Query As MySqlDataReader
            Dim Imagen As Byte()
            If (id_articulo_depende = 0) Then
                ' Active articles of the family that are for sale, have a nonzero price and are
                ' active in branch IDSucursal; GROUP BY removes duplicates from the branch join,
                ' and ORDEN sets the display order.
                Query = cnx.consulta(" select a.ID_ARTICULO,if(NOMBRE is null,'S/NOMBRE',nombre) as nombre,IMAGEN,PRECIOVENTA, PUNTOS FROM ARTICULO A " _
                                    & " INNER JOIN ARTICULOPORSUCURSAL APS ON (APS.ID_ARTICULO = A.ID_ARTICULO)" _
                                     & " WHERE a.STATUS = 1 AND APS.STATUS = 1  and A.ID_FAMILIA = '" & MySqlHelper.EscapeString(IDFamilia & "") & "' " _
                                        & " And A.venta=1 And a.precioventa != '0.00' AND APS.ID_SUCURSAL='" & MySqlHelper.EscapeString(IDSucursal & "") & "' " _
                                        & " GROUP BY A.ID_ARTICULO ORDER BY A.ORDEN ASC;")
            Else
                lbTitulo.Text = "PRODUCTOS POR LOS QUE SE PUEDE CAMBIAR EL ARTÍCULO"
                If (cambio) Then
                    ' Returns only the article whose id arrives in IDFamilia, if it is active and
                    ' for sale.
                    Query = cnx.consulta("select ID_ARTICULO, NOMBRE, imagen, precioventa, puntos  from articulo where status=1 AND ID_ARTICULO='" & MySqlHelper.EscapeString(IDFamilia & "") & "' AND venta=1;")

                Else
                    ' The fourth column here is cd.ID_ARTICULO rather than a price, so
                    ' BotonArticulo row 2 receives the component id for this list.
                    Query = cnx.consulta("select cdc.ID_ARTICULO, a.NOMBRE, a.imagen, cd.ID_ARTICULO, a.PUNTOS from compuestodetalle cd " _
                                     & "inner join compuestodetallecambio cdc on (cd.id_compuestodetalle = cdc.ID_COMPUESTODETALLE) " _
                                     & "inner join articulo a on (a.id_articulo = cdc.id_articulo) " _
                                     & "where cd.id_articulo='" & MySqlHelper.EscapeString(IDFamilia & "") & "' AND CD.ID_ARTICULOCOMPUESTO=" + CStr(id_articulo_depende) + " AND cdc.status=1 AND a.venta=1 AND a.status=1;")
                End If

            End If
            If (Query.HasRows) Then

                While (Query.Read())
                    ' ReDim Preserve can only grow the last dimension, which is why each article
                    ' is a column and the three fields are rows.
                    ReDim Preserve BotonArticulo(2, indice)
                    ReDim Preserve BotonImagen(indice)

                    BotonArticulo(0, indice) = CStr(Query.GetValue(0))
                    BotonArticulo(1, indice) = CStr(Query.GetValue(1))
                    ' Articles without an image get Nothing, which later makes the button show its
                    ' name as text.
                    If (Query.GetValue(2) IsNot DBNull.Value) Then
                        Imagen = Query.GetValue(2)
                        BotonImagen(indice) = funciones.Bytes_Imagen(Imagen)

                    Else
                        BotonImagen(indice) = Nothing


                    End If
                    ' A NULL fourth column is stored as "0" so row 2 never holds Nothing.
                    If (Query.GetValue(3) IsNot DBNull.Value) Then
                        BotonArticulo(2, indice) = CStr(Query.GetValue(3))
                    Else
                        BotonArticulo(2, indice) = "0"

                    End If

                    indice += 1

                End While
            Else
                ' An empty result sends the user back to the family menu instead of leaving a
                ' blank panel.
                MostrarBotonesFamilia(0)
            End If
            ' The reader is closed before the connection is released.
            Query.Close()

            cnx.Desconecta()

            ' indice counts the rows read, so the article grid is drawn only when at least one
            ' article was loaded.
            If (indice > 0) Then
                MostrarBotonesArticulos(0)

            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name(), "CrearBotones")
        Catch ex As Exception

            cnx.Log(ex.Message, Me.Name(), "CrearBotones")
        End Try


    End Sub
    ''' <summary>
    ''' Uses the same three-column layout as MostrarBotonesFamilia, applied to BotonArticulo, with
    ''' an x offset of 1 instead of 5.
    ''' </summary>
    Private Sub MostrarBotonesArticulos(ByVal BotonIniciaList As Integer, Optional promos As Boolean = False)

        Try

            Dim LadoX, PosXvariable As Integer
            Dim PosY = 2
            Dim FilasTotal, ResidueBotones, FilaActual As Decimal
            Dim Filasdisponibles As Integer


            funciones.LiberarControles(panelArticulos)
            If (BotonArticulo Is Nothing) Then
                Exit Sub
            End If

            If ((BotonArticulo.GetLength(1) - 1) <= 2) Then
                LadoX = BotonArticulo.GetLength(1) - 1
            Else
                LadoX = 2
            End If

            Filasdisponibles = BotonArticulo.GetLength(1) - 1

            If (BotonIniciaList < 0) Then

                BotonIniciaList = 0
                Recorrer = 0
            End If
            FilasTotal = BotonArticulo.GetLength(1) / 3
            ResidueBotones = (FilasTotal Mod 1)
            If (ResidueBotones <> 0) Then

                FilasTotal = Math.Truncate(FilasTotal) + 1
            End If

            For FilaActual = 0 To FilasTotal - 1

                For PosXvariable = 0 To LadoX
                    'Se crea el Boton
                    BOTON = New Button
                    'Le asignamos un nombre que no se repita al clic, el cual en el texto llevara el nombre de la tabla
                    BOTON.Name = BotonArticulo(0, BotonIniciaList)
                    'Se definen los estilos del boton como hijo de panelControl
                    BOTON.Parent = panelArticulos

                    BOTON.Image = BotonImagen(BotonIniciaList)


                    ' When an article has an image, the button shows only the picture and no
                    ' caption.
                    If (BOTON.Image Is Nothing) Then
                        BOTON.Text = BotonArticulo(1, BotonIniciaList)
                    End If

                    ' The Tag keeps the article name even for image buttons; BotonArticuloClick
                    ' reads it to search the grid by name.
                    BOTON.Tag = BotonArticulo(1, BotonIniciaList)
                    BOTON.Height = 90
                    BOTON.Width = 160
                    BOTON.Location = New Point(1 + (PosXvariable * 168), PosY)
                    BOTON.Cursor = System.Windows.Forms.Cursors.Hand

                    BOTON.BackgroundImageLayout = ImageLayout.Stretch
                    panelArticulos.Controls.Add(BOTON)

                    BOTON.Show()
                    'Se le suma 1 para recorrer la lista del arreglo
                    BotonIniciaList = BotonIniciaList + 1

                    AddHandler BOTON.Click, AddressOf BotonArticuloClick

                Next

                PosY = PosY + 98

                Filasdisponibles = Filasdisponibles - 3
                If (Filasdisponibles <= 2) Then
                    LadoX = Filasdisponibles
                End If

            Next

        Catch ex As Exception

            cnx.Log(ex.Message, Me.Name(), "MostrarBotones")
        End Try

    End Sub
    ''' <summary>
    ''' Handles an article press in one of two modes: swap mode when id_producto_cambio is set,
    ''' otherwise a normal add or increment.
    ''' </summary>
    Private Sub BotonArticuloClick(sender As Object, e As EventArgs)

        Dim id_articulo As String = ""
        Dim producto_encontrado As Boolean = False
        Dim cantidad As Decimal = 0
        Try


            id_articulo = CType(sender, Button).Name
            Dim nombre_producto As String = CStr(CType(sender, Button).Tag)

            ' Swap mode: the pressed article replaces one unit of id_producto_cambio under parent
            ' id_padre.
            If (id_producto_cambio <> 0) Then

                ' The chosen replacement is not yet in the grid, so after confirmation a new
                ' component row is added and the original row loses one unit.
                If (funciones.BuscarGridVentaCambio(id_articulo, "ID_ARTICULO", "ID_DEPENDE", id_padre, IDPromo, DataGridVenta, promocion, False) = False) Then

                    If ShowMessage.ShowMsg("¿DESEA HACER CAMBIO DEL PRODUCTO?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then

                        AgregaCompuestoCambio(id_articulo, id_padre, IDPromo)
                        funciones.BuscarGridVentaCambio(CStr(id_producto_cambio), "ID_ARTICULO", "ID_DEPENDE", id_padre, IDPromo, DataGridVenta, promocion, False)
                        ' The decrement applies to CurrentRow, so it relies on the preceding
                        ' search having made the original product's row current.
                        DataGridVenta.Item(1, DataGridVenta.CurrentRow.Index).Value -= 1
                        producto_encontrado = True
                    Else

                        ' Declining leaves the grid unchanged and ends swap mode.
                        id_producto_cambio = 0
                        id_padre = 0

                    End If

                Else

                    If ShowMessage.ShowMsg("¿DESEA HACER CAMBIO DEL PRODUCTO?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then

                        ' The replacement already has a row: it gains one unit, column 8 records
                        ' the replaced article, and the original row loses one unit.
                        funciones.BuscarGridVentaCambio(id_articulo, "ID_ARTICULO", "ID_DEPENDE", id_padre, IDPromo, DataGridVenta, promocion, False)
                        DataGridVenta.Item(1, DataGridVenta.CurrentRow.Index).Value += 1
                        DataGridVenta.Item(8, DataGridVenta.CurrentRow.Index).Value = id_producto_cambio
                        funciones.BuscarGridVentaCambio(CStr(id_producto_cambio), "ID_ARTICULO", "ID_DEPENDE", id_padre, IDPromo, DataGridVenta, promocion, False)
                        DataGridVenta.Item(1, DataGridVenta.CurrentRow.Index).Value -= 1
                        producto_encontrado = True
                    Else

                        id_producto_cambio = 0
                        id_padre = 0

                    End If

                End If
                ' After a swap the menu returns to families and the total is recomputed.
                MostrarBotonesFamilia(0)
                CalcularTotalVenta()

                ventas.colorearGrid("CANTIDAD", DataGridVenta)
                If (producto_encontrado = True) Then

                    ' The swapped-in row is selected again once the grid has been recoloured.
                    funciones.BuscarGridVentaCambio(id_articulo, "ID_ARTICULO", "ID_DEPENDE", id_padre, IDPromo, DataGridVenta, promocion, False)
                End If


                IDPromo = ""


            Else
                ' Normal mode: searches for a row with this id under the current parent; if there
                ' is none, a row is added or a promo row is updated.
                If (funciones.BuscarTextoGridVenta(id_articulo, "ID_ARTICULO", "ID_DEPENDE", id_padre, DataGridVenta, promocion) = False) Then

                    ' Equivalent to promocion being set while consumo is not.
                    If (promocion And (promocion = True And consumo = False)) Then

                        If (id_padre <> 0) Then

                            ' Inside a promo composite, a row already present is raised only while
                            ' column 0 is below cantidadPromo; for example, with a limit of 2 and
                            ' 2 in the grid, the press does nothing.
                            If (funciones.BuscarPromocion(nombre_producto, "ARTICULO", "id_depende", CStr(id_padre), DataGridVenta, promocion) = False) Then

                                AgregaArticuloyCompuesto(id_articulo, id_producto_cambio, 1)

                            Else

                                cantidad = DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value

                                If (cantidadPromo > cantidad) Then

                                    AumentaDisminuyeCantidad(1, True)

                                End If

                            End If

                        Else

                            If (funciones.BuscarTextoGridVenta(nombre_producto, "ARTICULO", Nothing, 0, DataGridVenta, promocion) = False) Then

                                AgregaArticuloyCompuesto(id_articulo, id_producto_cambio, 1)

                            Else

                                cantidad = DataGridVenta.Item(0, DataGridVenta.CurrentRow.Index).Value

                                ' At the top level, an existing row is raised freely when columns
                                ' 2 and 7 hold equal values; otherwise it is raised only up to the
                                ' cantidadPromo limit.
                                If (DataGridVenta.Item(2, DataGridVenta.CurrentRow.Index).Value = DataGridVenta.Item(7, DataGridVenta.CurrentRow.Index).Value) Then

                                    AumentaDisminuyeCantidad(1, True)

                                ElseIf (cantidadPromo > cantidad) Then

                                    AumentaDisminuyeCantidad(1, True)

                                End If

                            End If

                        End If

                        ' Once a child of a promo is chosen, the parent context and promo flag are
                        ' cleared and the family menu is rebuilt.
                        If (id_padre <> 0) Then
                            id_padre = 0
                            promocion = False
                            CrearBotonesFamilia()
                        End If

                    Else

                        ' In consumption mode the article goes through the consumption panel
                        ' instead of straight into the grid.
                        If (consumo) Then

                            mostrarOcultarPanelConsumo(id_articulo, id_producto_cambio, nombre_producto, True)

                        Else
                            AgregaArticuloyCompuesto(id_articulo, id_producto_cambio, 1)

                        End If

                    End If

                    CalcularTotalVenta()

                    ventas.colorearGrid("CANTIDAD", DataGridVenta)

                    ' Selects the article's row by name so it is highlighted after recolouring.
                    funciones.BuscarTextoGridVenta(nombre_producto, "ARTICULO", "ID_DEPENDE", id_padre, DataGridVenta, promocion)

                Else

                    If (consumo) Then

                        ' The row found already exists, so in consumption mode its cells 2 and 3
                        ' are passed to the panel.
                        mostrarOcultarPanelConsumo(DataGridVenta.Rows(DataGridVenta.CurrentRow.Index).Cells(2).Value, 0, DataGridVenta.Rows(DataGridVenta.CurrentRow.Index).Cells(3).Value, True)

                    Else
                        AumentaDisminuyeCantidad(1, True)
                    End If

                End If

            End If

        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "BotonArticuloClick")

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "BotonArticuloClick")
        End Try

    End Sub
    ''' <summary>
    ''' Sums the PRECIO column into txtTotalVenta, then recomputes the article-id list and passes it
    ''' to EliminaPromoVenta.
    ''' </summary>
    Public Sub CalcularTotalVenta()

        Try

            ' Nothing gives a Decimal the value 0, so the sum starts from zero.
            Dim importe As Decimal = Nothing
            Dim puntosSumados As Integer = 0

            For Each fila In DataGridVenta.Rows

                ' Cells whose value converts to an empty string are skipped; PRECIO is added as
                ' stored, not multiplied by quantity.
                If (fila.Cells("PRECIO").Value.ToString <> "") Then
                    importe += fila.Cells("PRECIO").Value
                End If

                ' Only rows whose COMPUESTO is "puntos" add PUNTOS times CANTIDADPRODUCTO.
                If (fila.Cells("COMPUESTO").value.ToString = "puntos") Then
                    puntosSumados += fila.Cells("PUNTOS").Value * fila.Cells("CANTIDADPRODUCTO").Value
                Else
                    puntosSumados += 0
                End If

            Next

            ' For example, 1234.5 is shown as "1,234.50", with separators that follow the current
            ' culture.
            txtTotalVenta.Text = Format(importe, "##,##0.00")

            ' The id list is rebuilt after every total, so EliminaPromoVenta always checks
            ' promotions against the grid as it is now.
            ArregloIdArticulo = ventas.arregloArticulosVenta(DataGridVenta)

            EliminaPromoVenta(ArregloIdArticulo)

        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "CalcularTotalVenta")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "CalcularTotalVenta")
        End Try

    End Sub

End Class
