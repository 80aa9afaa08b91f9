' Builds the grid of sale buttons on panelArticulos. It first shows a main menu of family buttons
' from BotonFamilia. Clicking a family runs CrearBotonesArticulos, which fills BotonArticulo and
' BotonImagen from a MySQL query and calls MostrarBotonesArticulos to draw them. If the query
' returns nothing, the family menu is redrawn instead. Both drawing methods use the same
' three-per-row layout and reuse the shared BOTON field for each new button, and errors are logged
' through cnx.Log instead of being rethrown.
Partial Public Class FormVentaNew
    Inherits System.Windows.Forms.Form

    'botones de familia

    'FUNCION PARA MOSTRAR BOTONES SEGÚN LA FAMILIA

    Private Sub MostrarBotonesFamilia(ByVal BotonIniciaList As Integer)
        '**variable columna**
        Dim columna As Integer = 2
        ' max_columnas is the last column index drawn in the current row. maxcolumnasdefault is
        ' the last remaining item index counted from the current row start, and it drops by 3
        ' after each row.
        Dim max_columnas, maxcolumnasdefault As Integer

        Try
            id_padre = 0 'VENIMOS DE UN BOTON PADRE
            lbTitulo.Text = "MENÚ PRINCIPAL"
            funciones.LiberarControles(panelArticulos)
            ' Nothing means the family array was never loaded, so no buttons are drawn.
            If BotonFamilia Is Nothing Then 'SI LA FAMILIA NO TIENE SUBFAMILIAS SALIR
                Return
            End If

            ' With one or two families the single row stops at column 0 or 1; otherwise rows are
            ' three buttons wide.
            If BotonFamilia.GetLength(1) - 1 <= 2 Then
                max_columnas = BotonFamilia.GetLength(1) - 1
            Else
                max_columnas = 2
            End If
            maxcolumnasdefault = BotonFamilia.GetLength(1) - 1

            ' A negative start index is clamped to 0 and also resets Recorrer.
            If BotonIniciaList < 0 Then
                BotonIniciaList = 0
                Recorrer = 0
            End If
            'Vamos a ver cuantos grupos de botones van a haber
            Dim i As Decimal = BotonFamilia.GetLength(1) / 3
            Dim mod1 As Decimal = i Mod 1

            'SI el grupo de botones es menor a tres se ajusta
            If mod1 <> 0 Then
                i = Math.Truncate(i) + 1
            End If

            Dim f As Decimal
            ' Tracing 7 families: rows 0 and 1 draw three buttons each, then maxcolumnasdefault is
            ' 6-3-3=0, so row 2 draws only column 0 (item 6). With 6 families, maxcolumnasdefault
            ' becomes 2 after row 0, so row 1 stays three wide.
            For f = 0 To i - 1

                Dim column As Integer
                For column = 0 To max_columnas
                    BOTON = New System.Windows.Forms.Button
                    ' Name carries the family ID that BotonFamiliaClick reads back; Text and Tag
                    ' hold the display name.
                    BOTON.Name = BotonFamilia(0, BotonIniciaList)
                    BOTON.Parent = panelArticulos
                    BOTON.Text = BotonFamilia(1, BotonIniciaList)
                    BOTON.Tag = BotonFamilia(1, BotonIniciaList)
                    BOTON.Height = 90
                    BOTON.Width = 160
                    ' Buttons are 160 wide and placed 168 apart, leaving 8-pixel gaps; rows step
                    ' down 98 pixels for 90-pixel-high buttons.
                    BOTON.Location = New System.Drawing.Point(5 + column * 168, columna)
                    BOTON.Cursor = Cursors.Hand

                    panelArticulos.Controls.Add(BOTON)
                    BOTON.Show()
                    ' BotonIniciaList is the running array index across all rows, not reset per
                    ' row.
                    BotonIniciaList += 1
                    AddHandler BOTON.Click, AddressOf BotonFamiliaClick

                Next
                columna += 98
                maxcolumnasdefault -= 3

                If maxcolumnasdefault <= 2 Then
                    max_columnas = maxcolumnasdefault
                End If
            Next

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "MostrarBotonesFamilia")
        End Try
    End Sub

    Private Sub BotonFamiliaClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            id_producto_cambio = 0
            id_padre = 0

            ' The ID comes from the button Name and the title from Tag, both set in
            ' MostrarBotonesFamilia. Passing 0 as the dependency selects the family query in
            ' CrearBotonesArticulos.
            Dim ID_FAMILIA = CType(sender, Windows.Forms.Button).Name
            lbTitulo.Text = "PRODUCTOS DE LA FAMILIA: " & CType(sender, Windows.Forms.Button).Tag
            CrearBotonesArticulos(ID_FAMILIA, 0)

        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Me.Name, "BotonFamiliaClick")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "BotonFamiliaClick")
        End Try
    End Sub

    ''' <summary>
    ''' What IDFamilia holds depends on the arguments: a family ID when id_articulo_depende is 0, an
    ''' article ID when cambio is set, or a component article of compound id_articulo_depende
    ''' otherwise.
    ''' </summary>
    Private Sub CrearBotonesArticulos(ByVal IDFamilia As String, ByVal id_articulo_depende As Integer, Optional promo As Boolean = False, Optional cambio As Boolean = False)
        Dim i As Integer = 0
        Try
            promocion = promo
            funciones.LiberarControles(panelArticulos)
            ' Both arrays start empty so the ReDim Preserve loop below keeps no entries from the
            ' previous screen.
            BotonArticulo = Nothing
            BotonImagen = Nothing
            Dim consulta As MySql.Data.MySqlClient.MySqlDataReader
            If id_articulo_depende = 0 Then 'DEPENDENCIA SIGIFICA QUE LA OPCION TIENE HIJOS POSIBLES A CAMBIAR, SUS PRODUCTOS PODRIA SER UNA COCA O FANTA Y LOS HIJOS DE LA COCA PODRIA COCA ZERO,LIGTH, NORMAL, ETC
                ' Returns only active articles that are active at branch IDSucursal, marked for
                ' sale and priced above zero, in ORDEN order. GROUP BY keeps one row per article.
                ' The name falls back from DESCRIPCION_TICKET to NOMBRE to 'S/NOMBRE'.
                consulta = cnx.consulta(" select a.ID_ARTICULO,IFNULL(DESCRIPCION_TICKET,if(NOMBRE is null,'S/NOMBRE',nombre)) as nombre,IMAGEN,PRECIOVENTA, PUNTOS FROM ARTICULO A  INNER JOIN ARTICULOPORSUCURSAL APS ON (APS.ID_ARTICULO = A.ID_ARTICULO) WHERE a.STATUS = 1 AND APS.STATUS = 1  and A.ID_FAMILIA = '" & IDFamilia & "'  And A.venta=1 And a.precioventa != '0.00' AND APS.ID_SUCURSAL='" & IDSucursal & "'  GROUP BY A.ID_ARTICULO ORDER BY A.ORDEN ASC;")
            Else
                lbTitulo.Text = "PRODUCTOS POR LOS QUE SE PUEDE CAMBIAR EL ARTÍCULO"
                If cambio Then
                    ' Looks up the article itself, accepting it if it is marked for sale or for
                    ' exchange.
                    consulta = cnx.consulta("select ID_ARTICULO, IFNULL(DESCRIPCION_TICKET, NOMBRE) as NOMBRE, imagen, precioventa, puntos  from articulo where status=1 AND ID_ARTICULO='" & IDFamilia & "' AND (venta = 1 OR PARACAMBIO = 1);")
                Else
                    ' Lists the active exchange options of this component. The fourth column here
                    ' is cd.ID_ARTICULO, not a price, so slot 2 of BotonArticulo holds that ID in
                    ' this branch.
                    consulta = cnx.consulta("select cdc.ID_ARTICULO, IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE) as NOMBRE, a.imagen, cd.ID_ARTICULO, a.PUNTOS from compuestodetalle cd inner join compuestodetallecambio cdc on (cd.id_compuestodetalle = cdc.ID_COMPUESTODETALLE) inner join articulo a on (a.id_articulo = cdc.id_articulo) where cd.id_articulo=" & IDFamilia & " AND CD.ID_ARTICULOCOMPUESTO=" & id_articulo_depende & " AND cdc.status=1 AND (a.venta = 1 OR a.PARACAMBIO = 1) AND a.status=1;")
                End If
            End If


            If consulta.HasRows Then
                Dim arrayData As Byte()
                While consulta.Read

                    ' ReDim Preserve can only resize the last dimension, so the first index picks
                    ' the field (0 ID, 1 name, 2 price) and the second the record, growing by one
                    ' per row.
                    ReDim Preserve BotonArticulo(2, i)
                    ReDim Preserve BotonImagen(i)
                    BotonArticulo(0, i) = consulta.GetValue(0) 'ID
                    BotonArticulo(1, i) = consulta.GetValue(1) 'DESCRIPCION
                    If Not consulta.GetValue(2) Is DBNull.Value Then 'IMAGEN
                        arrayData = consulta.GetValue(2)
                        ' A null image leaves the entry Nothing, which later makes the button show
                        ' its name as text.
                        BotonImagen(i) = funciones.Bytes_Imagen(arrayData)
                    Else
                        BotonImagen(i) = Nothing
                    End If
                    If Not consulta.GetValue(3) Is DBNull.Value Then
                        BotonArticulo(2, i) = consulta.GetValue(3) 'PRECIO
                    Else
                        ' A null fourth column is stored as the string "0".
                        BotonArticulo(2, i) = "0"
                    End If
                    i += 1
                End While
            Else
                ' An empty result falls back to the family menu. i stays 0, so the article grid is
                ' not drawn over it.
                MostrarBotonesFamilia(0)
            End If
            ' The reader is closed and cnx released before drawing, since the loop has already
            ' copied every row into the arrays.
            consulta.Close()
            cnx.Desconecta()
            If i > 0 Then
                MostrarBotonesArticulos(0)
            End If

        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Me.Name, "CrearBotones")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "CrearBotones")
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same row and column arithmetic as MostrarBotonesFamilia, with a left margin of 1
    ''' pixel instead of 5.
    ''' </summary>
    Private Sub MostrarBotonesArticulos(ByVal BotonIniciaList As Integer, Optional ByVal promos As Boolean = False, Optional ByVal especial As Boolean = False, Optional ByVal id_padreespecial As Integer = 0)
        '**variable locacion columna inicial**
        Dim columna As Integer = 2
        Dim max_columnas, maxcolumnasdefault As Integer
        Try
            funciones.LiberarControles(panelArticulos)
            If BotonArticulo Is Nothing Then
                Return
            End If
            If (BotonArticulo.GetLength(1) - 1) <= 2 Then
                max_columnas = BotonArticulo.GetLength(1) - 1
            Else
                max_columnas = 2
            End If
            maxcolumnasdefault = BotonArticulo.GetLength(1) - 1
            If BotonIniciaList < 0 Then
                BotonIniciaList = 0
                Recorrer = 0
            End If
            'Vamos a ver cuantos grupos de botones van a haber
            Dim i As Decimal = BotonArticulo.GetLength(1) / 3
            Dim mod1 As Decimal = i Mod 1
            'SI el grupo de botones es menor a tres se ajusta
            If mod1 <> 0 Then
                i = Math.Truncate(i) + 1
            End If
            Dim j As Decimal
            'OBTENER BOTONES EN RENGLON 
            For j = 0 To i - 1
                Dim column As Integer
                'OBTENER BOTONES EN COLUMNA
                For column = 0 To max_columnas
                    BOTON = New System.Windows.Forms.Button
                    BOTON.Name = BotonArticulo(0, BotonIniciaList)
                    BOTON.Parent = panelArticulos
                    ' AccessibleName depends on id_padreespecial. For 9991234 the text has more
                    ' than 3 digits and starts with "999", so slot 2 is copied. Other values over
                    ' 3 digits give 0. For 3 digits or fewer, including the default 0, it is 1
                    ' only when slot 2 is "1" or "True".
                    If id_padreespecial.ToString.Length > 3 Then
                        If id_padreespecial.ToString.Substring(0, 3) = "999" Then
                            BOTON.AccessibleName = BotonArticulo(2, BotonIniciaList)
                        Else
                            BOTON.AccessibleName = 0
                        End If
                    Else
                        If BotonArticulo(2, BotonIniciaList) = "1" Or BotonArticulo(2, BotonIniciaList) = "True" Then
                            BOTON.AccessibleName = 1
                        Else
                            BOTON.AccessibleName = 0
                        End If
                    End If
                    ' Every button of this screen carries id_padreespecial in
                    ' AccessibleDescription.
                    BOTON.AccessibleDescription = id_padreespecial
                    BOTON.Image = BotonImagen(BotonIniciaList)
                    ' The name is shown as text only when there is no image, but Tag always keeps
                    ' it.
                    If BOTON.Image Is Nothing Then
                        BOTON.Text = BotonArticulo(1, BotonIniciaList)
                    End If
                    BOTON.Tag = BotonArticulo(1, BotonIniciaList)
                    BOTON.Height = 90
                    BOTON.Width = 160
                    BOTON.Location = New System.Drawing.Point(1 + column * 168, columna)
                    BOTON.Cursor = Cursors.Hand
                    BOTON.BackgroundImageLayout = ImageLayout.Stretch
                    panelArticulos.Controls.Add(BOTON)
                    BOTON.Show()
                    BotonIniciaList += 1
                    AddHandler BOTON.Click, AddressOf BotonArticuloClick
                Next
                columna += 98
                maxcolumnasdefault -= 3
                If maxcolumnasdefault <= 2 Then
                    max_columnas = maxcolumnasdefault
                End If
            Next

        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "MostrarBotones")
        End Try
    End Sub

End Class
