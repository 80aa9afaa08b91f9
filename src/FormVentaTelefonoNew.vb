' Drives a phone-order sale screen. On load it reads audit configuration flags, including a shared
' database flag that lets only one such window be open across machines. On first show it binds
' three search helpers to the colony, phone and street text boxes and their grids. Product picking
' is a two-level menu drawn into PanelArticulos: CrearBotonesFamilia fills BotonFamilia for
' MostrarBotonesFamilia to draw, and a family click calls CrearBotonesArticulos, which fills
' BotonArticulo and BotonImagen for MostrarBotonesArticulos. The arrays, Recorrer and the panel
' are shared, so each builder clears the panel and rebuilds its array before the matching display
' routine reads it.
Imports WindowsApplication1.ModuloVariablesGlobales
Imports MySql.Data.MySqlClient
Partial Public Class FormVentaTelefonoNew
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnAceptaOperativo As System.Windows.Forms.Button
    Friend WithEvents chkRappi As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbPlataformas As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_ID_VentaWeb As System.Windows.Forms.Label
    Friend WithEvents lbl_ESVENTAAPP As System.Windows.Forms.Label
    Friend WithEvents txt_ComisionTarjeta As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents lblPrecioColonia As System.Windows.Forms.Label
    ''' <summary>
    ''' Holds only the button most recently created by the menu builders; each new button replaces
    ''' it, and clicks are wired with AddHandler rather than through this WithEvents field.
    ''' </summary>
    Friend WithEvents BOTON As System.Windows.Forms.Button

    ''' <summary>
    ''' Created in FormVenta_Shown rather than here, so these helpers are Nothing while Load runs;
    ''' each binds one text box to one grid.
    ''' </summary>
    Private WithEvents mClassBuscaColonia As BusquedaGrid
    Private WithEvents mClassBuscaTel As BusquedaGrid
    Private WithEvents mClassBuscaCalle As BusquedaGrid
    Private WithEvents contextmenusts As ContextMenuStrip
    ''' <summary>
    ''' Records the current location of panelNotas and the screen cursor position into panloc and
    ''' curloc at the moment of the call.
    ''' </summary>
    Private Sub setPositions()
        panloc = panelNotas.Location
        curloc = Cursor.Position
    End Sub

    Private Sub FormVenta_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try

            Dim ConsumoActivado As Integer
            ' Any HABILITA CONSUMO value other than 1 leaves the consumption button disabled.
            ConsumoActivado = cnx.DevolverCAMPO(Me.Name, "Select Valor From ConfiguracionesAuditoria Where Configuracion Like '%HABILITA CONSUMO%'")
            If ConsumoActivado = 1 Then
                btnConsumos.Enabled = True
            Else
                btnConsumos.Enabled = False
            End If

            ' Configuration row 23 works as a lock shared through the database: a value of 1 makes
            ' this instance free its controls and close, otherwise it claims the lock by writing
            ' 1.
            If CDbl(cnx.DevolverCAMPO(Me.Name, "Select Valor From ConfiguracionesAuditoria Where ID_ConfiguracionesAuditoria = 23")) = 1 Then
                ShowMessage.ShowMsg("Ya se encuentra una ventana de venta de telefono abierta en alguno de los equipos")
                funciones.LiberarControles(Me)
                Me.Controls.Clear()
                Me.Close()
            Else
                cnx.manipuladorDatos("Update ConfiguracionesAuditoria Set Valor = 1 Where ID_ConfiguracionesAuditoria = 23", False)
            End If

            ventas.CrearDataTableVenta()
            quitarClickDerecho()
        Catch ex As Exception
            ' Any failure, including a non-numeric configuration value, is only logged, so the
            ' form stays open.
            cnx.Log(ex.Message, Me.Name, "FormVenta_Load")
        End Try
    End Sub

    Private Sub FormVenta_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        mClassBuscaColonia = New BusquedaGrid
        mClassBuscaTel = New BusquedaGrid
        mClassBuscaCalle = New BusquedaGrid

        ' Permissions are applied before Limpiar and before the helpers are bound.
        perfil.PermisosVentana(Me)

        Limpiar(False)

        ' Each helper gets a list height of 200, a default column and its own Forma value, passed
        ' to BusquedaGrid as they stand.
        With mClassBuscaColonia
            .Iniciar(txtColonia, gridColonia)
            .AltoLista = 200
            .ColumnaDefault = 2
            .ShowToolTip = False
            .ShowDialog = True
            .Forma = 23
        End With

        With mClassBuscaTel
            .Iniciar(txtTelefono, gridTelefono)
            .AltoLista = 200
            .ColumnaDefault = 6
            .ShowToolTip = False
            .ShowDialog = True
            .Forma = 24
        End With

        With mClassBuscaCalle
            .Iniciar(txtCalle, gridCalles)
            .AltoLista = 200
            .ColumnaDefault = 0
            .ShowToolTip = False
            .ShowDialog = True
            .Forma = 25
        End With

        tablaClientes = tableClientes
    End Sub

    ''' <summary>
    ''' The colony and phone helpers close their list when their close button is pressed; the street
    ''' helper has no such handler here.
    ''' </summary>
    Private Sub mmClassBuscaColonia_ButtonClose() Handles mClassBuscaColonia.onButtonClose
        mClassBuscaColonia.closeList()
    End Sub
    Private Sub mClassBuscaTel_ButtonClose() Handles mClassBuscaTel.onButtonClose
        mClassBuscaTel.closeList()
    End Sub 'Funcion Crear Botones de la Familia
    Private Sub CrearBotonesFamilia()
        Dim TodosArticulos As MySqlDataReader
        Dim WHEREARTICULOS As String = ""
        Dim tag As Integer = 0
        Try
            ' Resetting the array makes MostrarBotonesFamilia exit early when no family qualifies.
            BotonFamilia = Nothing

            '=========================================
            '+++++++++++FAMILIAS++++++++++++++++++++++
            RecordCount = 0

            ' Selects each active, non-consumption family having at least one active, sellable
            ' article enabled for this branch; GROUP BY collapses the join to one row per family,
            ' ORDEN sets button order, and a null name shows as S/FAMILIA.
            TodosArticulos = cnx.consulta(" SELECT f.id_familia, if(f.familia is null,'S/FAMILIA',f.familia) as familia FROM familia f " & _
                                          " INNER join articulo a on (a.id_familia = f.id_familia) " & _
                                          " INNER JOIN ARTICULOPORSUCURSAL APS ON (APS.ID_ARTICULO = A.ID_ARTICULO)" & _
                                          " where f.status = 1 and a.venta=1 and a.status=1 and f.consumo=0 " & _
                                           " AND APS.STATUS=1 AND APS.ID_SUCURSAL = '" & IDSucursal & "' " & WHEREARTICULOS & _
                                          " group by f.id_familia order by f.ORDEN asc;")

            tag = 0
            If TodosArticulos.HasRows Then
                While TodosArticulos.Read
                    ' ReDim Preserve can grow only the last dimension, so the array is laid out as
                    ' (field, index): row 0 holds the family id and row 1 its name.
                    ReDim Preserve BotonFamilia(1, tag)
                    BotonFamilia(0, tag) = TodosArticulos.GetValue(0)
                    BotonFamilia(1, tag) = TodosArticulos.GetValue(1)
                    tag = tag + 1
                    RecordCount = RecordCount + 1
                End While
            End If

            TodosArticulos.Close()
            cnx.Desconecta()
            ' Recorrer tracks the first index shown; a fresh load starts at 0.
            Recorrer = 0

            MostrarBotonesFamilia(Recorrer)
            '=============================================
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "CrearBotonesFamilia()")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "CrearBotonesFamilia()")
        End Try
    End Sub 'Mostrar Botones Familia
    ''' <summary>
    ''' Draws families in rows of three starting at BotonIniciaList; DX is the last column index of
    ''' the current row and DY the number of items left minus one.
    ''' </summary>
    Private Sub MostrarBotonesFamilia(ByVal BotonIniciaList As Integer)
        Dim DX, DY As Integer
        Dim TX As Integer = 2
        Try
            lbTitulo.Text = "MENÚ PRINCIPAL"
            'Limpiar el panel
            funciones.LiberarControles(PanelArticulos)
            PanelArticulos.Controls.Clear()


            If BotonFamilia Is Nothing Then
                Exit Sub
            End If

            'X DE 0 A 2
            If (BotonFamilia.GetLength(1) - 1) <= 2 Then
                DX = (BotonFamilia.GetLength(1) - 1)
            Else
                DX = 2
            End If
            DY = (BotonFamilia.GetLength(1) - 1)

            If BotonIniciaList < 0 Then
                BotonIniciaList = 0
                Recorrer = 0
            End If

            ' Filas is the ceiling of count/3: Mod 1 keeps the fraction and any fraction adds a
            ' row, so 7 families give 7/3 = 2.33 and then 3 rows.
            Dim Filas As Decimal = BotonFamilia.GetLength(1) / 3
            Dim puntos As Decimal = Filas Mod 1
            If puntos <> 0 Then
                Filas = Math.Truncate(Filas) + 1
            End If

            Dim inicial As Decimal = 0
            Dim final As Decimal = Filas - 1

            ' Trace with 7 families: DX=2, DY=6; row 0 draws indices 0-2 and DY becomes 3, row 1
            ' draws 3-5 and DY becomes 0 so DX=0, row 2 draws only index 6. With exactly 6, DY
            ' reaches -1 after row 1, which is the last row.
            For j As Decimal = inicial To final
                For n As Integer = 0 To DX
                    BOTON = New Button
                    ' The family id travels in the button Name and is read back by
                    ' BotonFamiliaClick.
                    BOTON.Name = BotonFamilia(0, BotonIniciaList)
                    BOTON.Parent = PanelArticulos
                    BOTON.Text = BotonFamilia(1, BotonIniciaList)
                    BOTON.Tag = BotonFamilia(1, BotonIniciaList)
                    BOTON.Height = 90
                    BOTON.Width = 160
                    ' Buttons are 160 wide on a 168 step and 90 tall on a 98 row step, leaving an
                    ' 8-pixel gap each way.
                    BOTON.Location = New System.Drawing.Point(5 + (n * 168), TX)
                    BOTON.Cursor = Cursors.Hand
                    PanelArticulos.Controls.Add(BOTON)
                    BOTON.Show()
                    BotonIniciaList = BotonIniciaList + 1
                    AddHandler BOTON.Click, AddressOf BotonFamiliaClick
                Next


                TX = TX + 98
                DY = DY - 3
                If DY <= 2 Then
                    DX = DY
                End If
            Next
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "MostrarBotonesFamilia")
        End Try
    End Sub

    Private Sub BotonFamiliaClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            'Limpiar datos seleccionados de producto con dependiente
            id_producto_cambio = 0
            id_padre = 0

            ' The family id comes from the clicked button's Name; passing 0 as the dependent
            ' article selects the family-list query.
            CrearBotonesArticulos(CType(sender, Button).Name, 0, False)

        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "BotonFamiliaClick")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "BotonFamiliaClick")
        End Try
    End Sub

    ''' <summary>
    ''' Loads one of three article lists into BotonArticulo (id, name, price or linked id) and
    ''' BotonImagen: a family's articles when id_articulo_depende is 0, one article when cambio is
    ''' set, otherwise the exchange options for a component of a composite article. In the last two
    ''' cases IDFamilia holds an article id, not a family id.
    ''' </summary>
    Private Sub CrearBotonesArticulos(ByVal IDFamilia As String, ByVal id_articulo_depende As Integer, Optional ByVal promo As Boolean = False, Optional ByVal cambio As Boolean = False)
        ' This local RecordCount shadows the form-level counter filled by CrearBotonesFamilia.
        Dim RecordCount As Integer = 0
        Dim TodosArticulos As MySqlDataReader
        Dim WHEREARTICULOS As String = ""
        Dim id_plataforma As Integer = 0
        Try

            promocion = promo
            funciones.LiberarControles(PanelArticulos)
            PanelArticulos.Controls.Clear()
            BotonArticulo = Nothing
            BotonImagen = Nothing


            ' A configuration row named after the selected platform may hold a comma-separated
            ' list of article ids that restricts the menu.
            WHEREARTICULOS = cnx.DevolverCAMPO(Me.Name, "SELECT VALOR FROM configuracionesauditoria WHERE configuracion like '%PRODUCTOS PLATAFORMA " & MySqlHelper.EscapeString(cmbPlataformas.Text) & "%' LIMIT 1;")
            '++++++++++++++++++++++++++++++++++
            If WHEREARTICULOS <> "" Then
                Dim idsArticulos As String = ListaIdsArticulos(WHEREARTICULOS)
                ' When the setting exists but no entry parses as a number, IN (NULL) matches no
                ' row, so the platform shows no articles instead of all of them.
                If idsArticulos = "" Then
                    idsArticulos = "NULL"
                End If
                WHEREARTICULOS = " AND a.ID_ARTICULO IN (" & idsArticulos & ")"
            End If

            ' Only platform values above 2 pick platform-specific prices; any other value leaves
            ' id_plataforma at 0, so the price join looks up platform id 0.
            If cmbPlataformas.SelectedValue > 2 Then
                id_plataforma = cmbPlataformas.SelectedValue
            End If
            '+++++++++++++++++++++++++++++++++++

            If id_articulo_depende = 0 Then
                ' Price takes the platform price when a row exists; otherwise precioventa raised
                ' by porcentaje and rounded, e.g. 100 at 10% gives ROUND(10 + 100) = 110, and a
                ' null porcentaje falls back to plain precioventa. Articles priced 0.00 are
                ' excluded.
                TodosArticulos = cnx.consulta(" select a.ID_ARTICULO,IFNULL(DESCRIPCION_TICKET,if(NOMBRE is null,'S/NOMBRE',nombre)) as nombre,IMAGEN,IFNULL(p.precio,IfNULL(ROUND((if(precioventa is null,0.00,precioventa) * (porcentaje/100))+if(precioventa is null,0.00,precioventa)),if(precioventa is null,0.00,precioventa))) PRECIOVENTA, PUNTOS FROM ARTICULO A " & _
                                     vbCrLf & " INNER JOIN ARTICULOPORSUCURSAL APS ON (APS.ID_ARTICULO = A.ID_ARTICULO)" & _
                                      vbCrLf & "LEFT JOIN plataforma_articulo_precio p on p.id_articulo = a.id_articulo AND p.id_plataforma = " & id_plataforma & _
                                      vbCrLf & " WHERE a.STATUS = 1 AND APS.STATUS = 1 " & _
                                      vbCrLf & " and A.ID_FAMILIA = '" & IDFamilia & "' " & _
                                      vbCrLf & " And A.venta=1 And a.precioventa != '0.00' AND APS.ID_SUCURSAL='" & IDSucursal & "' " & WHEREARTICULOS & _
                                      vbCrLf & " group by a.id_articulo ORDER BY A.ORDEN ASC;")
            Else
                lbTitulo.Text = "PRODUCTOS POR LOS QUE SE PUEDE CAMBIAR EL ARTÍCULO"

                If cambio Then
                    ' Returns only the article whose id is IDFamilia, accepted when sellable or
                    ' marked for exchange, priced as in the family list.
                    TodosArticulos = cnx.consulta("select a.ID_ARTICULO, IFNULL(DESCRIPCION_TICKET, NOMBRE) as NOMBRE, imagen, IFNULL(p.precio,IfNULL(ROUND((if(precioventa is null,0.00,precioventa) * (porcentaje/100))+if(precioventa is null,0.00,precioventa)),if(precioventa is null,0.00,precioventa))) PRECIOVENTA, puntos  " & _
                                                  vbCrLf & "from articulo a" & _
                                                  vbCrLf & "LEFT JOIN plataforma_articulo_precio p on p.id_articulo = a.id_articulo AND p.id_plataforma = " & id_plataforma &
                                                  vbCrLf & "where a.status=1 AND a.ID_ARTICULO='" & IDFamilia & "' AND (a.venta = 1 OR a.PARACAMBIO = 1);")
                Else
                    ' Lists replacement articles allowed for component IDFamilia inside composite
                    ' id_articulo_depende; column 3 is the component's article id, so
                    ' BotonArticulo(2) holds that id rather than a price.
                    TodosArticulos = cnx.consulta("select cdc.ID_ARTICULO, IFNULL(a.DESCRIPCION_TICKET, a.NOMBRE) as NOMBRE, a.imagen, cd.ID_ARTICULO, a.PUNTOS from compuestodetalle cd inner join compuestodetallecambio cdc on (cd.id_compuestodetalle = cdc.ID_COMPUESTODETALLE) inner join articulo a on (a.id_articulo = cdc.id_articulo) where cd.id_articulo=" & IDFamilia & " AND CD.ID_ARTICULOCOMPUESTO=" & id_articulo_depende & " AND cdc.status=1 AND (a.venta = 1 OR a.PARACAMBIO = 1) AND a.status=1;")
                End If
            End If

            If TodosArticulos.HasRows Then
                While TodosArticulos.Read
                    ReDim Preserve BotonArticulo(2, RecordCount)
                    ReDim Preserve BotonImagen(RecordCount)
                    BotonArticulo(0, RecordCount) = TodosArticulos.GetValue(0)
                    BotonArticulo(1, RecordCount) = TodosArticulos.GetValue(1)

                    ' Image bytes are converted through funciones.Bytes_Imagen; a null image
                    ' leaves the slot Nothing so the button falls back to its name text.
                    If Not TodosArticulos.GetValue(2) Is System.DBNull.Value Then
                        Dim ImagenBufer() As Byte = TodosArticulos.GetValue(2)
                        BotonImagen(RecordCount) = funciones.Bytes_Imagen(ImagenBufer)
                    Else
                        BotonImagen(RecordCount) = Nothing
                    End If

                    If Not TodosArticulos.GetValue(3) Is System.DBNull.Value Then
                        BotonArticulo(2, RecordCount) = TodosArticulos.GetValue(3)
                    Else
                        ' A null price or linked id is stored as the string 0.
                        BotonArticulo(2, RecordCount) = "0"
                    End If

                    RecordCount = RecordCount + 1
                End While
            Else
                ' With no rows the family menu is redrawn from its first family.
                MostrarBotonesFamilia(0)
            End If

            TodosArticulos.Close()
            cnx.Desconecta()

            ' The article layout is drawn only when at least one row was read.
            If RecordCount > 0 Then
                MostrarBotonesArticulos(0, False)
            End If
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "CrearBotones")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "CrearBotones")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds a comma list keeping only entries that parse as Long, so only digits, minus signs
    ''' and commas reach the SQL IN clause; '12, 7,abc,,30' becomes '12,7,30', and input with no
    ''' numbers gives an empty string.
    ''' </summary>
    Private Function ListaIdsArticulos(ByVal valor As String) As String
        Dim ids As New System.Collections.Generic.List(Of String)
        For Each parte As String In valor.Split(","c)
            Dim id As Long
            If Long.TryParse(parte.Trim(), id) Then
                ids.Add(id.ToString())
            End If
        Next
        Return String.Join(",", ids)
    End Function
    ''' <summary>
    ''' Uses the same three-per-row layout as MostrarBotonesFamilia with a 1-pixel left margin; a
    ''' button shows its image when one was loaded and its name otherwise, while Tag always keeps
    ''' the name.
    ''' </summary>
    Private Sub MostrarBotonesArticulos(ByVal BotonIniciaList As Integer, Optional ByVal promos As Boolean = False)
        Dim DX As Integer
        Dim TX As Integer = 2
        Try
            funciones.LiberarControles(PanelArticulos)
            PanelArticulos.Controls.Clear()

            If BotonArticulo Is Nothing Then
                Exit Sub
            End If

            'X DE 0 A 2
            If (BotonArticulo.GetLength(1) - 1) <= 2 Then
                DX = (BotonArticulo.GetLength(1) - 1)
            Else
                DX = 2
            End If
            Dim DY As Integer = (BotonArticulo.GetLength(1) - 1)

            If BotonIniciaList < 0 Then
                BotonIniciaList = 0
                Recorrer = 0
            End If

            Dim Filas As Decimal = BotonArticulo.GetLength(1) / 3
            Dim puntos As Decimal = Filas Mod 1
            If puntos <> 0 Then
                Filas = Math.Truncate(Filas) + 1
            End If

            Dim inicial As Decimal = 0
            Dim final As Decimal = Filas - 1

            For j As Decimal = inicial To final
                For n As Integer = 0 To DX
                    BOTON = New Button
                    ' Name carries the article id for BotonArticuloClick.
                    BOTON.Name = BotonArticulo(0, BotonIniciaList)
                    BOTON.Parent = PanelArticulos
                    BOTON.Image = BotonImagen(BotonIniciaList)
                    If BOTON.Image Is Nothing Then
                        BOTON.Text = BotonArticulo(1, BotonIniciaList)
                    End If

                    BOTON.Tag = BotonArticulo(1, BotonIniciaList)
                    BOTON.Height = 90
                    BOTON.Width = 160
                    BOTON.Location = New System.Drawing.Point(1 + (n * 168), TX)
                    PanelArticulos.Controls.Add(BOTON)
                    BOTON.Show()
                    BotonIniciaList = BotonIniciaList + 1
                    AddHandler BOTON.Click, AddressOf BotonArticuloClick
                Next

                TX = TX + 98
                ' DY drops by three per row so that on the final row DX shrinks to the count of
                ' leftover buttons minus one.
                DY = DY - 3
                If DY <= 2 Then
                    DX = DY
                End If
            Next
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "MostrarBotones")
        End Try
    End Sub

End Class
