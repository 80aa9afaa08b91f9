Public Class BusquedaGrid
    Private Const CB_SHOWDROPDOWN As Integer = &H14F
    Private Declare Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Public WithEvents m_TextBox As TextBox
    Public WithEvents m_DataGridView As DataGridView
    Public WithEvents m_frm_Container As Form
    Private WithEvents m_ButtonClose As Button
    Private m_Ancho_Lista As Integer = 500
    Private m_Alto_Lista As Integer = 130
    Private m_Columna As Integer = 0
    Private mShowToolTip As Boolean = False
    Private mShowDialog As Boolean = False
    Private tooltip As ToolTip

    Public Event onButtonClose()
    Public Event onCloseList()
    Public Event onOpenList()

    'ESTA VARIABLE SE USA PARA DIFERENCIAR LAS FORMAS DONDE SE OCUPA EL GRID DE BUSQUEDA
    Public Forma As Integer

    ''' <summary>
    ''' Index of the grid column copied into the text box and used as tooltip title. It is not
    ''' range-checked here; a bad index is caught in ValueColumn.
    ''' </summary>
    Public Property ColumnaDefault() As Integer
        Get
            Return m_Columna
        End Get
        Set(ByVal value As Integer)
            m_Columna = value
        End Set
    End Property

    Public Property AltoLista() As Integer
        Get
            Return m_Alto_Lista
        End Get
        Set(ByVal value As Integer)
            ' Values under 100 jump to 200, not to 100, e.g. 80 gives 200 while 100 stays 100.
            If value < 100 Then
                m_Alto_Lista = 200
            Else
                m_Alto_Lista = value
            End If
        End Set
    End Property
    Public Property AnchoLista() As Integer
        Get
            Return m_Ancho_Lista
        End Get
        Set(ByVal value As Integer)
            ' Reads m_TextBox.Width, so set AnchoLista only after Iniciar. A width at or below the
            ' text box becomes text box width + 10, e.g. a 300 box with 250 gives 310.
            If value <= m_TextBox.Width Then
                m_Ancho_Lista = m_TextBox.Width + 10
            Else
                m_Ancho_Lista = value
            End If
        End Set
    End Property
    Public Property ShowToolTip() As Boolean
        Get
            Return mShowToolTip
        End Get
        Set(ByVal value1 As Boolean)
            mShowToolTip = value1
        End Set
    End Property
    Public Property ShowDialog() As Boolean
        Get
            Return mShowDialog
        End Get
        Set(ByVal value1 As Boolean)
            mShowDialog = value1
        End Set
    End Property
    Public Sub Iniciar(ByVal txt As TextBox, ByVal DataGridView As DataGridView)
        ' Iniciar binds the text box and grid only once. A second call shows a message and returns
        ' with the first pair still in place.
        If m_TextBox IsNot Nothing Or m_DataGridView IsNot Nothing Then
            MsgBox("Ya se han indicado los controles")
            Exit Sub
        End If
        m_TextBox = txt
        ' Borderless, out of the taskbar and hidden until showList.
        m_frm_Container = New Form
        With m_frm_Container
            .FormBorderStyle = FormBorderStyle.None
            .ShowInTaskbar = False
            .Visible = False
        End With
        m_DataGridView = DataGridView
        With m_DataGridView
            ' The caller's grid is moved into the popup form and leaves its original layout.
            .Parent = m_frm_Container
            .Visible = True
            .ReadOnly = True
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .AllowUserToAddRows = False

        End With
        m_ButtonClose = New Button
        With m_ButtonClose
            .Parent = m_frm_Container
        End With
    End Sub
    Private Sub m_TextBox_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles m_TextBox.MouseDown
        ' si no queremos que nos abra el cuadro de lista al hacer click sobre el textbox lo eliminamos manualmente
        PostMessage(m_TextBox.Handle, CB_SHOWDROPDOWN, 0, 0)
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''
    '' Cierra la ventana de la lista.
    Public Sub closeList()
        ' The tooltip is built from the current row before the popup hides, so it describes the
        ' row just chosen. It does nothing unless ShowToolTip is True.
        Call MostrarToolTip(3000)
        ' Raised on every call, even when the popup is already hidden.
        RaiseEvent onCloseList()
        If m_frm_Container.Visible Then 'Toma el foco
            m_frm_Container.Visible = False
            With m_TextBox
                ' Screens 23 and 24 keep focus where their own code left it instead of returning
                ' it to the text box.
                If Me.Forma <> 23 And Me.Forma <> 24 Then
                    .Focus()
                End If

            End With
        End If
    End Sub
    ''' <summary>
    ''' Clicking outside only hides the popup. It raises no onCloseList, builds no tooltip and does
    ''' not refocus the text box.
    ''' </summary>
    Private Sub m_frm_Container_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_frm_Container.Deactivate
        If m_frm_Container.Visible Then
            m_frm_Container.Visible = False
        End If
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''
    '' Muestra la ventana, ya con los datos que se haya elegido mostrar (o no...)
    Public Sub showList()
        ' Returning early keeps onOpenList from firing twice while the popup is open.
        If m_frm_Container.Visible Then Exit Sub
        Dim point As New Point
        Dim point_in_control As New Point
        ' The text box's (0,0) in screen coordinates; the popup opens directly beneath it.
        point = m_TextBox.PointToScreen(point)
        point_in_control = m_frm_Container.PointToClient(point)
        With m_frm_Container
            ' Form height adds 25 for the button strip, e.g. the default 130 gives 155.
            .SetBounds(point.X, point.Y + m_TextBox.Height, m_Ancho_Lista, m_Alto_Lista + 25)
            ' Mono's ShowDialog disables every open form, hidden ones too, and doesn't restack a
            ' hidden window: a list shown again under a dialog opened since is enabled here and
            ' raised after Show.
            .Enabled = True
        End With
        With m_TextBox
            ' closeList does not restore these colours.
            .BackColor = Color.AliceBlue
            .ForeColor = Color.Black
        End With


        With m_ButtonClose
            .Text = "Cerrar"
            '''''''''''''''''''''''''''''''''''''  ajustar al contenido el ancho del objeto
            Dim graphics As Graphics
            graphics = m_frm_Container.CreateGraphics
            Dim sizef As New SizeF
            sizef = graphics.MeasureString(.Text, .Font)
            graphics.Dispose()
            ' 1.21 times the measured text width leaves padding around "Cerrar"; the height is
            ' fixed at 22.
            .Size = New Size(CInt(sizef.Width * 1.21), 22)

            ''''''''''''''''''''''''''''''''''''' posicionr el control en la esquina inferior derecha
            .Location = New Point(m_frm_Container.Width - (.Width + 2), m_frm_Container.Height - .Height - 2)

        End With

        With m_DataGridView
            ' Re-parents the grid if the caller moved it out of the popup after Iniciar.
            If .Parent Is Nothing Then .Parent = m_frm_Container

            ' Leaves 34 pixels below the grid for the button, e.g. a 155-high form gives a
            ' 121-high grid ending at 124.
            .SetBounds(2, 3, .Parent.Width - 5, .Parent.Height - 34)
        End With
        ' Raised before Show, so handlers run while the popup is still hidden.
        RaiseEvent onOpenList()

        m_frm_Container.Show()
        m_frm_Container.BringToFront()
        ' The grid takes focus so Escape and Return reach its KeyDown handler.
        m_DataGridView.Focus()

    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub m_button_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_ButtonClose.Click
        ''
        '' cierra la ventana de opciones y
        '' lanza el evento close. El evento es útil cuando tenemos definido
        '' una rutina tipo Dispose y le pasamos aquí lo que hay que liberar
        RaiseEvent onButtonClose()
        closeList() ' cierra la ventana
    End Sub
    Private Sub m_DataGridView_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles m_DataGridView.CellClick
        ' A single click commits and closes; there is no separate confirm step.
        Botones()
    End Sub
    Private Sub m_DataGridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles m_DataGridView.KeyDown
        ' Escape closes without touching the calling screen; Return commits the current row like a
        ' click.
        If e.KeyCode = Keys.Escape Then
            closeList()
        ElseIf e.KeyCode = Keys.Return Then
            Botones()
        End If
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''
    '' rellena el grid con los datos del DataTable
    Public Sub LlenarGrid(ByVal DataTable As DataTable)
        m_DataGridView.DataSource = DataTable
        With m_DataGridView
            .RowsDefaultCellStyle.BackColor = Color.LightBlue
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
        End With
        ' Runs right after binding because Encabezados looks up each DataTable column by the grid
        ' column's bound property name, or by its header text when it has none.
        Encabezados(m_DataGridView, DataTable)
    End Sub
    Public Sub Botones()
        With m_TextBox
            ' With no value, only screens 28, 26 and 20 clear their fields; every other screen is
            ' left as it was. The list closes in both cases.
            If ValueColumn() IsNot Nothing Then
                If Me.Forma = 1 Then   '' VALOR 1 INDICA QUE SE ESTA USANDO LA FORMA DE REPORTE DE MOVIMIENTO
                    FormReporteMovimientoArticulosSucursal.Busqueda = True
                    .Text = ValueColumn()
                    FormReporteMovimientoArticulosSucursal.lbIDArticulo.Text = IDColumn()
                ElseIf Me.Forma = 2 Then   'INDICA QUE SE ESTA USANDO EN LA FORMA DE MOVIMIENTO ARTICULOS SUCURSAL
                    ' The screen's flag is set before the text box changes, so code on that screen
                    ' reacting to the change already sees it.
                    FormMovimientoArticulosSucursal.Busqueda = True
                    .Text = ValueColumn()
                    FormMovimientoArticulosSucursal.lblIDArticulo.Text = IDColumn()

                ElseIf Me.Forma = 3 Then
                    '' Busqueda de los articulos en la forma FormBuscarArticulo
                ElseIf Me.Forma = 5 Then
                    '' Busqueda en las formas de ventas, Ventas Telefono
                ElseIf Me.Forma = 6 Then
                    '' Busqueda en el apartado de cartera
                ElseIf Me.Forma = 7 Then
                    '' Busqueda en forma reporte cartera vencida sucursal
                ElseIf Me.Forma = 8 Then
                    '' Busqueda en forma reporte Documentos cartera
                ElseIf Me.Forma = 9 Then
                    '' Busqueda en forma CarteraManual
                ElseIf Me.Forma = 10 Then
                    '' Busqueda en forma FormEstadoCuenta Sucursal            
                ElseIf Me.Forma = 11 Then
                    '' Busqueda en forma Cobranza
                ElseIf Me.Forma = 12 Then
                    '' Busqueda en forma Cobranza
                    .Text = ValueColumn()
                ElseIf Me.Forma = 13 Then
                    ''Busqueda de las Mermas 
                    .Text = ValueColumn()
                    If .Name = "txtNombreArticulo" Then
                        FormMermaSucursal.lblIDArticulo.Text = IDColumn()
                        'llamar un sb que obtenga la unidad del documento
                        FormMermaSucursal.Mostrarunidad()
                        FormMermaSucursal.sbObtenerMaximo()


                    ElseIf .Name = "txtArticuloRevisado" Then
                        FormMermaSucursal.lblIDArticuloRevisado.Text = IDColumn()

                    End If
                ElseIf Me.Forma = 14 Then
                    '' Busqueda en los articulos traspaso 
                ElseIf Me.Forma = 15 Then
                    '' Busqueda en el apartado en FORMPRODUCCION
                    .Text = ValueColumn()
                    FormProduccion.lblIDCompuesto.Text = IDColumn()
                    FormProduccion.MostrarArticulosCompuesto()
                ElseIf Me.Forma = 16 Then
                    '' Busqueda en la FormBuscarCliente 
                ElseIf Me.Forma = 17 Then

                ElseIf Me.Forma = 18 Then

                ElseIf Me.Forma = 19 Then
                    ''busqueda de las colonias en altaclientes
                    .Text = ValueColumn()
                    FormAltaClientes.lblIDColonia.Text = IDColumn()
                    FormAltaClientes.lblIDColoniaSuc.Text = IDColumnSuc()
                    FormAltaClientes.BuscarCP()

                ElseIf Me.Forma = 20 Then
                    ' Flag first, then ID and unit, then text, so handlers fired by the text
                    ' change see the new article ID.
                    FormVentasInternas.BusquedaArt = True
                    ''busqueda de articulos nuevos en Ventas Internas / Fecha: 16-03-2021
                    FormVentasInternas.lblIDArticulo.Text = IDColumn()
                    FormVentasInternas.MostrarUnidad(IDColumn())
                    .Text = ValueColumn()

                ElseIf Me.Forma = 21 Then
                    ''busqueda de articulos nuevos en Traspaso Manual Entrada / Fecha: 17-03-2021
                    FormTraspasoEntradaManual.lblIDArticulo.Text = IDColumn()
                    FormTraspasoEntradaManual.MostrarUnidad(IDColumn())
                    .Text = ValueColumn()

                ElseIf Me.Forma = 22 Then
                    FormAltaClientes.lblIDCliente.Text = IDColumn()
                    FormAltaClientes.lblIDClienteSuc.Text = IDColumnSuc()
                    .Text = ValueColumn
                    FormAltaClientes.Buscarcliente()

                ElseIf Me.Forma = 23 Then
                    ''Busqueda de las colonias para la venta telefono
                    FormVentaTelefonoNew.busquedaGrid = True
                    .Text = ValueColumn()
                    FormVentaTelefonoNew.lbIDColonia.Text = IDColumn()
                    FormVentaTelefonoNew.lbIDColSuc.Text = IDColumnSuc
                    FormVentaTelefonoNew.BuscarCP()
                    FormVentaTelefonoNew.llenarSucursalQueCorresponde()
                    FormVentaTelefonoNew.sbAsignarPrecioColonia()
                    ' ''''''''''''''''''''Form Venta Telefonica

                ElseIf Me.Forma = 24 Then
                    'Busqueda de Cliente para la venta telefono'
                    FormVentaTelefonoNew.busquedaGrid = True
                    .Text = ValueColumn
                    FormVentaTelefonoNew.lbIDCliente.Text = IDColumn()
                    FormVentaTelefonoNew.lbIDClienteSuc.Text = IDColumnSuc()
                    FormVentaTelefonoNew.buscarCliente("", "0", "", "", "0")

                ElseIf Me.Forma = 25 Then
                    'Busqueda del proveedor para la compra Telefono'
                    FormVentaTelefonoNew.busquedaGrid = True
                    .Text = ValueColumn

                ElseIf Me.Forma = 26 Then
                    'Busqueda de articulos nuevos en Compra Manual
                    FormCargarComprasManual.lblIDArticulo.Text = IDColumn()
                    FormCargarComprasManual.MostrarUnidad(IDColumn())
                    .Text = ValueColumn()
                    ''''''''''''''''''''''''''''''''''''''''''''Form Compra Manual
                ElseIf Me.Forma = 27 Then
                    'Busqueda de articulos para desplegar el pedido de matriz 
                    FormPedidoConfiguracion.lbIDArticulo.Text = IDColumn
                    .Text = ValueColumn

                ElseIf Me.Forma = 28 Then
                    'Busqueda de articulos para el inventario
                    FormAltaInventario.txtID.Text = IDColumn
                    FormAltaInventario.MostrarUnidadArticulo()
                    .Text = ValueColumn()
                ElseIf Me.Forma = 29 Then
                    ''   busqueda de las Colonias en Formaltacoloniasnueva / Fecha: 25/06/2021
                    FormAltaColonias.BusquedaGrid = True
                    .Text = ValueColumn()
                    FormAltaColonias.lbIDColonia.Text = IDColumn()
                    FormAltaColonias.lbIDColoniaSuc.Text = IDColumnSuc()
                    FormAltaColonias.BuscarCP()


                    'Busqueda para buscar el articulo para las cortesias / Fecha: 15/07/2021
                ElseIf Me.Forma = 30 Then
                    FormAltaColonias.BusquedaGrid = True
                    .Text = ValueColumn()
                    FormVentasCortesias.lblIDArticulo.Text = IDColumn()
                    FormVentasCortesias.txtPrecio.Text = IDColumnSuc()
                    'Busqueda para buscar el articulo para extras
                ElseIf Me.Forma = 31 Then
                    FormExtras.lblIDArticulo.Text = IDColumn
                    FormExtras.MostrarUnidad(IDColumn)
                    .Text = ValueColumn()
                ElseIf Me.Forma = 32 Then
                    'busca el articulo para compras sucursal
                    FormCompraProveedor.lbIdArticulo.Text = IDColumn
                    .Text = ValueColumn
                ElseIf Me.Forma = 33 Then
                    ''busqueda para la forma de Faltantes
                    FormFaltantesSucursal.Busqueda = True
                    .Text = ValueColumn()
                    FormFaltantesSucursal.lbIDusuario.Text = IDColumn()
                    FormFaltantesSucursal.lbIDusuariosucursal.Text = IDColumnSuc()
                    Me.closeList()
                    Exit Sub
                ElseIf Me.Forma = enumFormasBuscar.NIVELES_PRODUCCION Then
                    FormNivelesProduccion.lblIdNivelesProduccion.Text = IDColumn
                    .Text = ValueColumn
                ElseIf Me.Forma = 35 Then
                    FormPedidosEspeciales.lblIdArticulo.Text = IDColumn()
                    FormPedidosEspeciales.BusquedaArt = True
                    FormPedidosEspeciales.txtPrecio.Text = FormPedidosEspeciales.obtenerPrecioArticulo()
                ElseIf Me.Forma = 36 Then
                    FormPedidosEspeciales.lblIdCliente.Text = IDColumn()
                    FormPedidosEspeciales.lblIdClienteSucursal.Text = IDColumnSuc()
                    FormPedidosEspeciales.buscarCliente(False)

                ElseIf Me.Forma = 37 Then
                    'busqueda de articulos en forma extras supervisor
                    FormExtrasSupervisor.lblIDArticulo.Text = IDColumn()
                    FormExtrasSupervisor.MostrarUnidad(IDColumn())
                    .Text = ValueColumn()

                End If
            Else
                If Me.Forma = 28 Then
                    'Si la forma es el inventario y no se selecciono articulo resetea los campos
                    .Text = ""
                    FormAltaInventario.txtID.Text = ""

                ElseIf Me.Forma = 26 Then
                    .Text = ""
                ElseIf Me.Forma = 20 Then
                    .Text = ""
                End If

            End If
        End With
        Me.closeList()
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''
    '' ajusta alineacion, ancho y encabezado de las columnas segun el tipo de dato
    Friend Shared Sub Encabezados(ByVal dgv As DataGridView, ByVal dt As DataTable)
        Dim tipo As String
        For i As Integer = 0 To dgv.ColumnCount - 1
            ' Columns of any other type keep the grid's default width and alignment.
            Dim nombre As String = If(dgv.Columns(i).DataPropertyName <> String.Empty, dgv.Columns(i).DataPropertyName, dgv.Columns(i).HeaderText)
            tipo = dt.Columns(nombre).DataType.ToString
            If tipo.Equals("System.Decimal") Then
                dgv.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgv.Columns(i).Width = 100
            ElseIf tipo.Equals("System.Int32") Or tipo.Equals("System.Int16") Then
                dgv.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                dgv.Columns(i).Width = 60
            ElseIf tipo.Equals("System.String") Then
                dgv.Columns(i).Width = 192
            End If
            ' Caption defaults to ColumnName, so columns without a caption keep their name as
            ' header.
            dgv.Columns(i).HeaderText = dt.Columns(nombre).Caption
        Next
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''
    '' funcion que indica la columna a mostrar en la lista despleglable
    Public Function ValueColumn() As String
        With m_DataGridView
            ' A DBNull cell is not Nothing and its ToString is an empty string, so an empty value
            ' still counts as a selection in Botones. Only a missing row, a null cell or a caught
            ' error returns Nothing.
            If m_DataGridView Is Nothing OrElse m_DataGridView.CurrentRow Is Nothing Then Return Nothing
            Try
                If m_DataGridView(m_Columna, .CurrentRow.Index).Value IsNot Nothing Then
                    Return m_DataGridView(m_Columna, .CurrentRow.Index).Value.ToString
                End If
            Catch ex As Exception
                ShowMessage.ShowMsg(ex.Message.ToString, ShowMsgImage.Critical)
            End Try
        End With
        Return Nothing
    End Function
    Public Function IDColumn() As Integer
        With m_DataGridView
            If m_DataGridView Is Nothing OrElse m_DataGridView.CurrentRow Is Nothing Then Return 0
            Try
                If m_DataGridView(0, .CurrentRow.Index).Value IsNot Nothing Then
                    ' The row ID is column 0 parsed from its text. Non-numeric or empty text
                    ' throws, shows the message and returns 0, the same as when there is no row.
                    Return CInt(m_DataGridView(0, .CurrentRow.Index).Value.ToString)
                End If
            Catch ex As Exception
                MsgBox(ex.Message.ToString)
            End Try
        End With
        Return 0
    End Function
    Public Function IDColumnSuc() As Integer
        With m_DataGridView
            If m_DataGridView Is Nothing OrElse m_DataGridView.CurrentRow Is Nothing Then Return 0
            Try
                If m_DataGridView(1, .CurrentRow.Index).Value IsNot Nothing Then
                    ' Same rule as IDColumn but reads column 1, so the grid's second column must
                    ' hold an integer for screens that use it.
                    Return CInt(m_DataGridView(1, .CurrentRow.Index).Value.ToString)
                End If
            Catch ex As Exception
                MsgBox(ex.Message.ToString)
            End Try
        End With
        Return 0
    End Function
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''
    '' Muestra un toolti con la informacion de todos los campos
    Private Sub MostrarToolTip(Optional ByVal delay As Integer = 3000)
        ' Nothing is built when there is no current row or tooltips are off.
        If m_DataGridView.CurrentRow Is Nothing Or mShowToolTip = False Then Exit Sub
        Dim lbl As String = String.Empty
        With m_DataGridView
            '' asigno el toolti
            For Each col As Integer In Enumerable.Range(0, .ColumnCount)
                Dim etiqueta As String = .Columns.Item(col).HeaderText
                If .Item(col, .CurrentRow.Index).Value IsNot Nothing Then
                    ' Empty fields are skipped; each kept field adds a "Header: value" line.
                    If .Item(col, .CurrentRow.Index).Value.ToString <> String.Empty Then
                        Dim valor As String = .Item(col, .CurrentRow.Index).Value.ToString
                        lbl &= etiqueta & ": " & valor & vbCrLf
                    End If
                End If
            Next
        End With
        ' The previous tooltip is disposed so tooltips do not pile up on the same text box.
        If tooltip IsNot Nothing Then tooltip.Dispose()
        tooltip = New Windows.Forms.ToolTip
        With tooltip
            ' AutomaticDelay also sets the others: 3000 means 3 s before showing, 30 s on screen
            ' and 600 ms to reshow.
            .AutomaticDelay = delay
            .IsBalloon = True
            .ToolTipIcon = ToolTipIcon.Info
            .ToolTipTitle = m_DataGridView(m_Columna, m_DataGridView.CurrentRow.Index).Value.ToString
            .SetToolTip(m_TextBox, lbl)
        End With
    End Sub

    Private Sub m_frm_Container_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles m_frm_Container.Paint
        ' Draws a silver border one pixel inside the borderless popup.
        e.Graphics.DrawRectangle(Pens.Silver, New Rectangle(0, 1, m_frm_Container.Width - 2, m_frm_Container.Height - 2))
    End Sub
    Public Sub Dispose()
        If tooltip IsNot Nothing Then tooltip.Dispose()
        If m_ButtonClose IsNot Nothing Then m_ButtonClose.Dispose()
        If m_frm_Container IsNot Nothing Then m_frm_Container.Dispose()
        Me.Finalize()
    End Sub


End Class

'Columnas del listado de artículos que se busca (id, nombre)
Public Enum enumListadoArticulo
    ID_PRODUCTO = 0
    PRODUCTO_NOMBRE = 2
End Enum

'Valores de BusquedaGrid.Forma: la ventana a la que se regresa lo elegido
Public Enum enumFormasBuscar
    NIVELES_PRODUCCION = 34
End Enum
