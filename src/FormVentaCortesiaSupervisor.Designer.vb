Partial Class FormVentaCortesiaSupervisor
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormVentaCortesiaSupervisor))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.btnCerrarSesion = New System.Windows.Forms.Button()
        Me.panelListaVenta = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtObservacion = New System.Windows.Forms.TextBox()
        Me.DataGridVenta = New System.Windows.Forms.DataGridView()
        Me.Cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cantidad_extra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID_ARTICULO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PRECIOUNITARIO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.compuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_depende = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_cambio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cantidadProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.puntos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.promo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_promocion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.observacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COMPRAMINIMA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.APLICA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PanelSaldoVenta = New System.Windows.Forms.Panel()
        Me.txtTotalVenta = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.PanelBotonesArribaAbajo = New System.Windows.Forms.Panel()
        Me.btnContinuar = New System.Windows.Forms.Button()
        Me.btnInicio = New System.Windows.Forms.Button()
        Me.btnElimina = New System.Windows.Forms.Button()
        Me.btnUltimo = New System.Windows.Forms.Button()
        Me.btnArriba = New System.Windows.Forms.Button()
        Me.btnAbajo = New System.Windows.Forms.Button()
        Me.btnLimpiar = New System.Windows.Forms.Button()
        Me.btnPrimero = New System.Windows.Forms.Button()
        Me.btnAgrega = New System.Windows.Forms.Button()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape4 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.PanelArticulosGral = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lbTitulo = New System.Windows.Forms.Label()
        Me.panelArticulos = New System.Windows.Forms.Panel()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cmbSucursales = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.PanelVentaFinal = New System.Windows.Forms.Panel()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtMotivo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCliente = New System.Windows.Forms.Button()
        Me.lbIDClienteSuc = New System.Windows.Forms.Label()
        Me.lbTipoVenta = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lbIDCliente = New System.Windows.Forms.Label()
        Me.ListaImagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.panelListaVenta.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridVenta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSaldoVenta.SuspendLayout()
        Me.PanelBotonesArribaAbajo.SuspendLayout()
        Me.PanelArticulosGral.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.PanelVentaFinal.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSalir
        '
        Me.btnSalir.BackColor = System.Drawing.SystemColors.Control
        Me.btnSalir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSalir.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnSalir.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.Location = New System.Drawing.Point(359, 364)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(115, 75)
        Me.btnSalir.TabIndex = 30
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.UseVisualStyleBackColor = False
        '
        'btnCerrarSesion
        '
        Me.btnCerrarSesion.BackColor = System.Drawing.SystemColors.Control
        Me.btnCerrarSesion.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCerrarSesion.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnCerrarSesion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnCerrarSesion.Image = CType(resources.GetObject("btnCerrarSesion.Image"), System.Drawing.Image)
        Me.btnCerrarSesion.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCerrarSesion.Location = New System.Drawing.Point(225, 364)
        Me.btnCerrarSesion.Name = "btnCerrarSesion"
        Me.btnCerrarSesion.Size = New System.Drawing.Size(115, 75)
        Me.btnCerrarSesion.TabIndex = 28
        Me.btnCerrarSesion.Text = "Cerrar sesión"
        Me.btnCerrarSesion.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCerrarSesion.UseVisualStyleBackColor = False
        '
        'panelListaVenta
        '
        Me.panelListaVenta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.panelListaVenta.Controls.Add(Me.GroupBox1)
        Me.panelListaVenta.Controls.Add(Me.DataGridVenta)
        Me.panelListaVenta.Location = New System.Drawing.Point(4, 107)
        Me.panelListaVenta.Name = "panelListaVenta"
        Me.panelListaVenta.Size = New System.Drawing.Size(385, 527)
        Me.panelListaVenta.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txtObservacion)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(5, 381)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(375, 143)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Observación de la Venta"
        '
        'txtObservacion
        '
        Me.txtObservacion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtObservacion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtObservacion.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservacion.Location = New System.Drawing.Point(4, 24)
        Me.txtObservacion.MaxLength = 300
        Me.txtObservacion.Multiline = True
        Me.txtObservacion.Name = "txtObservacion"
        Me.txtObservacion.Size = New System.Drawing.Size(365, 114)
        Me.txtObservacion.TabIndex = 0
        '
        'DataGridVenta
        '
        Me.DataGridVenta.AllowUserToAddRows = False
        Me.DataGridVenta.AllowUserToDeleteRows = False
        Me.DataGridVenta.AllowUserToOrderColumns = True
        Me.DataGridVenta.AllowUserToResizeColumns = False
        Me.DataGridVenta.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridVenta.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridVenta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridVenta.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Cantidad, Me.cantidad_extra, Me.ID_ARTICULO, Me.Articulo, Me.Precio, Me.PRECIOUNITARIO, Me.compuesto, Me.id_depende, Me.id_cambio, Me.cantidadProducto, Me.puntos, Me.promo, Me.id_promocion, Me.observacion, Me.COMPRAMINIMA, Me.APLICA})
        Me.DataGridVenta.Location = New System.Drawing.Point(2, 1)
        Me.DataGridVenta.MultiSelect = False
        Me.DataGridVenta.Name = "DataGridVenta"
        Me.DataGridVenta.RowHeadersVisible = False
        Me.DataGridVenta.RowHeadersWidth = 70
        Me.DataGridVenta.RowTemplate.DividerHeight = 1
        Me.DataGridVenta.RowTemplate.Height = 30
        Me.DataGridVenta.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridVenta.Size = New System.Drawing.Size(381, 374)
        Me.DataGridVenta.TabIndex = 0
        '
        'Cantidad
        '
        Me.Cantidad.DataPropertyName = "Cantidad"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Cantidad.DefaultCellStyle = DataGridViewCellStyle2
        Me.Cantidad.HeaderText = "Cant."
        Me.Cantidad.Name = "Cantidad"
        Me.Cantidad.ReadOnly = True
        Me.Cantidad.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Cantidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Cantidad.Width = 40
        '
        'cantidad_extra
        '
        Me.cantidad_extra.DataPropertyName = "cantidad_extra"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.cantidad_extra.DefaultCellStyle = DataGridViewCellStyle3
        Me.cantidad_extra.HeaderText = "Extra"
        Me.cantidad_extra.Name = "cantidad_extra"
        Me.cantidad_extra.ReadOnly = True
        Me.cantidad_extra.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cantidad_extra.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.cantidad_extra.Width = 40
        '
        'ID_ARTICULO
        '
        Me.ID_ARTICULO.DataPropertyName = "ID_ARTICULO"
        Me.ID_ARTICULO.HeaderText = "id_articulo"
        Me.ID_ARTICULO.Name = "ID_ARTICULO"
        Me.ID_ARTICULO.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ID_ARTICULO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ID_ARTICULO.Visible = False
        '
        'Articulo
        '
        Me.Articulo.DataPropertyName = "Articulo"
        Me.Articulo.HeaderText = "Articulo"
        Me.Articulo.Name = "Articulo"
        Me.Articulo.ReadOnly = True
        Me.Articulo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Articulo.Width = 245
        '
        'Precio
        '
        Me.Precio.DataPropertyName = "Precio"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.NullValue = "0"
        Me.Precio.DefaultCellStyle = DataGridViewCellStyle4
        Me.Precio.HeaderText = "Precio"
        Me.Precio.Name = "Precio"
        Me.Precio.ReadOnly = True
        Me.Precio.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Precio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Precio.Width = 50
        '
        'PRECIOUNITARIO
        '
        Me.PRECIOUNITARIO.DataPropertyName = "PRECIOUNITARIO"
        DataGridViewCellStyle5.NullValue = "0"
        Me.PRECIOUNITARIO.DefaultCellStyle = DataGridViewCellStyle5
        Me.PRECIOUNITARIO.HeaderText = "PRECIOUNITARIO"
        Me.PRECIOUNITARIO.Name = "PRECIOUNITARIO"
        Me.PRECIOUNITARIO.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PRECIOUNITARIO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.PRECIOUNITARIO.Visible = False
        '
        'compuesto
        '
        Me.compuesto.DataPropertyName = "compuesto"
        Me.compuesto.HeaderText = "compuesto"
        Me.compuesto.Name = "compuesto"
        Me.compuesto.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.compuesto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.compuesto.Visible = False
        '
        'id_depende
        '
        Me.id_depende.DataPropertyName = "id_depende"
        Me.id_depende.HeaderText = "id_depende"
        Me.id_depende.Name = "id_depende"
        Me.id_depende.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.id_depende.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.id_depende.Visible = False
        '
        'id_cambio
        '
        Me.id_cambio.DataPropertyName = "id_cambio"
        Me.id_cambio.HeaderText = "id_cambio"
        Me.id_cambio.Name = "id_cambio"
        Me.id_cambio.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.id_cambio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.id_cambio.Visible = False
        '
        'cantidadProducto
        '
        Me.cantidadProducto.DataPropertyName = "cantidadProducto"
        DataGridViewCellStyle6.NullValue = "1"
        Me.cantidadProducto.DefaultCellStyle = DataGridViewCellStyle6
        Me.cantidadProducto.HeaderText = "cantidadProducto"
        Me.cantidadProducto.Name = "cantidadProducto"
        Me.cantidadProducto.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cantidadProducto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.cantidadProducto.Visible = False
        Me.cantidadProducto.Width = 80
        '
        'puntos
        '
        Me.puntos.DataPropertyName = "puntos"
        Me.puntos.HeaderText = "Puntos"
        Me.puntos.Name = "puntos"
        Me.puntos.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.puntos.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.puntos.Visible = False
        Me.puntos.Width = 60
        '
        'promo
        '
        Me.promo.DataPropertyName = "promo"
        Me.promo.HeaderText = "promo"
        Me.promo.Name = "promo"
        Me.promo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.promo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.promo.Visible = False
        '
        'id_promocion
        '
        Me.id_promocion.DataPropertyName = "id_promocion"
        Me.id_promocion.HeaderText = "id_promocion"
        Me.id_promocion.Name = "id_promocion"
        Me.id_promocion.ReadOnly = True
        Me.id_promocion.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.id_promocion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.id_promocion.Visible = False
        '
        'observacion
        '
        Me.observacion.DataPropertyName = "observacion"
        Me.observacion.HeaderText = "observacion"
        Me.observacion.Name = "observacion"
        Me.observacion.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.observacion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'COMPRAMINIMA
        '
        Me.COMPRAMINIMA.DataPropertyName = "compraminima"
        Me.COMPRAMINIMA.HeaderText = "COMPRAMINIMA"
        Me.COMPRAMINIMA.Name = "COMPRAMINIMA"
        Me.COMPRAMINIMA.ReadOnly = True
        Me.COMPRAMINIMA.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.COMPRAMINIMA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.COMPRAMINIMA.Visible = False
        '
        'APLICA
        '
        Me.APLICA.DataPropertyName = "aplica"
        Me.APLICA.HeaderText = "APLICA"
        Me.APLICA.Name = "APLICA"
        Me.APLICA.ReadOnly = True
        Me.APLICA.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.APLICA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.APLICA.Visible = False
        '
        'PanelSaldoVenta
        '
        Me.PanelSaldoVenta.Controls.Add(Me.txtTotalVenta)
        Me.PanelSaldoVenta.Controls.Add(Me.TextBox1)
        Me.PanelSaldoVenta.Location = New System.Drawing.Point(6, 12)
        Me.PanelSaldoVenta.Name = "PanelSaldoVenta"
        Me.PanelSaldoVenta.Size = New System.Drawing.Size(382, 96)
        Me.PanelSaldoVenta.TabIndex = 5
        '
        'txtTotalVenta
        '
        Me.txtTotalVenta.BackColor = System.Drawing.SystemColors.WindowText
        Me.txtTotalVenta.Font = New System.Drawing.Font("Segoe UI", 34.0!, System.Drawing.FontStyle.Bold)
        Me.txtTotalVenta.ForeColor = System.Drawing.SystemColors.Window
        Me.txtTotalVenta.Location = New System.Drawing.Point(2, 28)
        Me.txtTotalVenta.Multiline = True
        Me.txtTotalVenta.Name = "txtTotalVenta"
        Me.txtTotalVenta.ReadOnly = True
        Me.txtTotalVenta.Size = New System.Drawing.Size(380, 66)
        Me.txtTotalVenta.TabIndex = 1
        Me.txtTotalVenta.TabStop = False
        Me.txtTotalVenta.Text = "00.00"
        Me.txtTotalVenta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Highlight
        Me.TextBox1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(2, 3)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(380, 26)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "TOTAL DE LA VENTA:"
        '
        'PanelBotonesArribaAbajo
        '
        Me.PanelBotonesArribaAbajo.Controls.Add(Me.btnContinuar)
        Me.PanelBotonesArribaAbajo.Controls.Add(Me.btnInicio)
        Me.PanelBotonesArribaAbajo.Controls.Add(Me.btnElimina)
        Me.PanelBotonesArribaAbajo.Controls.Add(Me.btnUltimo)
        Me.PanelBotonesArribaAbajo.Controls.Add(Me.btnArriba)
        Me.PanelBotonesArribaAbajo.Controls.Add(Me.btnAbajo)
        Me.PanelBotonesArribaAbajo.Controls.Add(Me.btnLimpiar)
        Me.PanelBotonesArribaAbajo.Controls.Add(Me.btnPrimero)
        Me.PanelBotonesArribaAbajo.Controls.Add(Me.btnAgrega)
        Me.PanelBotonesArribaAbajo.Location = New System.Drawing.Point(391, 12)
        Me.PanelBotonesArribaAbajo.Name = "PanelBotonesArribaAbajo"
        Me.PanelBotonesArribaAbajo.Size = New System.Drawing.Size(85, 621)
        Me.PanelBotonesArribaAbajo.TabIndex = 7
        '
        'btnContinuar
        '
        Me.btnContinuar.BackColor = System.Drawing.Color.DimGray
        Me.btnContinuar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnContinuar.ForeColor = System.Drawing.SystemColors.Window
        Me.btnContinuar.Image = My.Resources.Resources.continue48x48
        Me.btnContinuar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnContinuar.Location = New System.Drawing.Point(3, 525)
        Me.btnContinuar.Name = "btnContinuar"
        Me.btnContinuar.Size = New System.Drawing.Size(79, 94)
        Me.btnContinuar.TabIndex = 33
        Me.btnContinuar.Text = "F5 continuar"
        Me.btnContinuar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnContinuar.UseVisualStyleBackColor = False
        '
        'btnInicio
        '
        Me.btnInicio.BackColor = System.Drawing.Color.DimGray
        Me.btnInicio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInicio.Image = CType(resources.GetObject("btnInicio.Image"), System.Drawing.Image)
        Me.btnInicio.Location = New System.Drawing.Point(4, 1)
        Me.btnInicio.Name = "btnInicio"
        Me.btnInicio.Size = New System.Drawing.Size(80, 83)
        Me.btnInicio.TabIndex = 30
        Me.btnInicio.UseVisualStyleBackColor = False
        '
        'btnElimina
        '
        Me.btnElimina.BackColor = System.Drawing.Color.DimGray
        Me.btnElimina.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnElimina.Font = New System.Drawing.Font("Segoe UI", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnElimina.Image = CType(resources.GetObject("btnElimina.Image"), System.Drawing.Image)
        Me.btnElimina.Location = New System.Drawing.Point(4, 381)
        Me.btnElimina.Name = "btnElimina"
        Me.btnElimina.Size = New System.Drawing.Size(80, 60)
        Me.btnElimina.TabIndex = 9
        Me.btnElimina.UseVisualStyleBackColor = False
        '
        'btnUltimo
        '
        Me.btnUltimo.BackColor = System.Drawing.Color.DimGray
        Me.btnUltimo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUltimo.Font = New System.Drawing.Font("Segoe UI", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUltimo.Image = CType(resources.GetObject("btnUltimo.Image"), System.Drawing.Image)
        Me.btnUltimo.Location = New System.Drawing.Point(3, 256)
        Me.btnUltimo.Name = "btnUltimo"
        Me.btnUltimo.Size = New System.Drawing.Size(80, 60)
        Me.btnUltimo.TabIndex = 8
        Me.btnUltimo.UseVisualStyleBackColor = False
        '
        'btnArriba
        '
        Me.btnArriba.BackColor = System.Drawing.Color.DimGray
        Me.btnArriba.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnArriba.Image = CType(resources.GetObject("btnArriba.Image"), System.Drawing.Image)
        Me.btnArriba.Location = New System.Drawing.Point(4, 148)
        Me.btnArriba.Name = "btnArriba"
        Me.btnArriba.Size = New System.Drawing.Size(80, 52)
        Me.btnArriba.TabIndex = 6
        Me.btnArriba.UseVisualStyleBackColor = False
        '
        'btnAbajo
        '
        Me.btnAbajo.BackColor = System.Drawing.Color.DimGray
        Me.btnAbajo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAbajo.Image = CType(resources.GetObject("btnAbajo.Image"), System.Drawing.Image)
        Me.btnAbajo.Location = New System.Drawing.Point(4, 202)
        Me.btnAbajo.Name = "btnAbajo"
        Me.btnAbajo.Size = New System.Drawing.Size(80, 52)
        Me.btnAbajo.TabIndex = 3
        Me.btnAbajo.UseVisualStyleBackColor = False
        '
        'btnLimpiar
        '
        Me.btnLimpiar.BackColor = System.Drawing.Color.DimGray
        Me.btnLimpiar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLimpiar.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnLimpiar.Image = CType(resources.GetObject("btnLimpiar.Image"), System.Drawing.Image)
        Me.btnLimpiar.Location = New System.Drawing.Point(3, 443)
        Me.btnLimpiar.Name = "btnLimpiar"
        Me.btnLimpiar.Size = New System.Drawing.Size(80, 75)
        Me.btnLimpiar.TabIndex = 29
        Me.btnLimpiar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnLimpiar.UseVisualStyleBackColor = False
        '
        'btnPrimero
        '
        Me.btnPrimero.BackColor = System.Drawing.Color.DimGray
        Me.btnPrimero.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrimero.Image = CType(resources.GetObject("btnPrimero.Image"), System.Drawing.Image)
        Me.btnPrimero.Location = New System.Drawing.Point(4, 86)
        Me.btnPrimero.Name = "btnPrimero"
        Me.btnPrimero.Size = New System.Drawing.Size(80, 60)
        Me.btnPrimero.TabIndex = 2
        Me.btnPrimero.UseVisualStyleBackColor = False
        '
        'btnAgrega
        '
        Me.btnAgrega.BackColor = System.Drawing.Color.DimGray
        Me.btnAgrega.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAgrega.Font = New System.Drawing.Font("Segoe UI", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAgrega.Image = CType(resources.GetObject("btnAgrega.Image"), System.Drawing.Image)
        Me.btnAgrega.Location = New System.Drawing.Point(4, 319)
        Me.btnAgrega.Name = "btnAgrega"
        Me.btnAgrega.Size = New System.Drawing.Size(80, 60)
        Me.btnAgrega.TabIndex = 7
        Me.btnAgrega.UseVisualStyleBackColor = False
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape4})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1031, 639)
        Me.ShapeContainer1.TabIndex = 60
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape4
        '
        Me.LineShape4.BorderColor = System.Drawing.SystemColors.Highlight
        Me.LineShape4.BorderWidth = 8
        Me.LineShape4.Name = "LineShape4"
        Me.LineShape4.X1 = -4
        Me.LineShape4.X2 = 1038
        Me.LineShape4.Y1 = 2
        Me.LineShape4.Y2 = 3
        '
        'PanelArticulosGral
        '
        Me.PanelArticulosGral.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PanelArticulosGral.AutoScroll = True
        Me.PanelArticulosGral.BackColor = System.Drawing.SystemColors.Highlight
        Me.PanelArticulosGral.Controls.Add(Me.Panel3)
        Me.PanelArticulosGral.Controls.Add(Me.panelArticulos)
        Me.PanelArticulosGral.Location = New System.Drawing.Point(482, 14)
        Me.PanelArticulosGral.Name = "PanelArticulosGral"
        Me.PanelArticulosGral.Size = New System.Drawing.Size(546, 621)
        Me.PanelArticulosGral.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Highlight
        Me.Panel3.Controls.Add(Me.lbTitulo)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(546, 34)
        Me.Panel3.TabIndex = 100
        '
        'lbTitulo
        '
        Me.lbTitulo.AutoSize = True
        Me.lbTitulo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTitulo.Location = New System.Drawing.Point(5, 7)
        Me.lbTitulo.Name = "lbTitulo"
        Me.lbTitulo.Size = New System.Drawing.Size(144, 21)
        Me.lbTitulo.TabIndex = 1
        Me.lbTitulo.Text = "MENÚ PRINCIPAL"
        '
        'panelArticulos
        '
        Me.panelArticulos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.panelArticulos.AutoScroll = True
        Me.panelArticulos.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.panelArticulos.Location = New System.Drawing.Point(3, 38)
        Me.panelArticulos.Name = "panelArticulos"
        Me.panelArticulos.Size = New System.Drawing.Size(540, 578)
        Me.panelArticulos.TabIndex = 3
        '
        'btnGuardar
        '
        Me.btnGuardar.Enabled = False
        Me.btnGuardar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnGuardar.Image = CType(resources.GetObject("btnGuardar.Image"), System.Drawing.Image)
        Me.btnGuardar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnGuardar.Location = New System.Drawing.Point(93, 364)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(115, 75)
        Me.btnGuardar.TabIndex = 11
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label37.Location = New System.Drawing.Point(19, 119)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(72, 21)
        Me.Label37.TabIndex = 149
        Me.Label37.Text = "Sucursal:"
        '
        'cmbSucursales
        '
        Me.cmbSucursales.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSucursales.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.cmbSucursales.FormattingEnabled = True
        Me.cmbSucursales.Location = New System.Drawing.Point(91, 115)
        Me.cmbSucursales.Name = "cmbSucursales"
        Me.cmbSucursales.Size = New System.Drawing.Size(383, 29)
        Me.cmbSucursales.TabIndex = 148
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(26, 75)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 21)
        Me.Label1.TabIndex = 94
        Me.Label1.Text = "Cliente:"
        '
        'txtCliente
        '
        Me.txtCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCliente.Location = New System.Drawing.Point(91, 69)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(383, 31)
        Me.txtCliente.TabIndex = 3
        Me.txtCliente.Tag = "NOMBRE DEL CLIENTE"
        '
        'PanelVentaFinal
        '
        Me.PanelVentaFinal.AutoScroll = True
        Me.PanelVentaFinal.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.PanelVentaFinal.Controls.Add(Me.txtUsuario)
        Me.PanelVentaFinal.Controls.Add(Me.Label3)
        Me.PanelVentaFinal.Controls.Add(Me.txtMotivo)
        Me.PanelVentaFinal.Controls.Add(Me.Label2)
        Me.PanelVentaFinal.Controls.Add(Me.btnSalir)
        Me.PanelVentaFinal.Controls.Add(Me.btnCliente)
        Me.PanelVentaFinal.Controls.Add(Me.btnCerrarSesion)
        Me.PanelVentaFinal.Controls.Add(Me.cmbSucursales)
        Me.PanelVentaFinal.Controls.Add(Me.lbIDClienteSuc)
        Me.PanelVentaFinal.Controls.Add(Me.btnGuardar)
        Me.PanelVentaFinal.Controls.Add(Me.Label37)
        Me.PanelVentaFinal.Controls.Add(Me.lbTipoVenta)
        Me.PanelVentaFinal.Controls.Add(Me.Panel1)
        Me.PanelVentaFinal.Controls.Add(Me.lbIDCliente)
        Me.PanelVentaFinal.Controls.Add(Me.txtCliente)
        Me.PanelVentaFinal.Controls.Add(Me.Label1)
        Me.PanelVentaFinal.Location = New System.Drawing.Point(482, 14)
        Me.PanelVentaFinal.Name = "PanelVentaFinal"
        Me.PanelVentaFinal.Size = New System.Drawing.Size(546, 621)
        Me.PanelVentaFinal.TabIndex = 8
        Me.PanelVentaFinal.Visible = False
        '
        'txtUsuario
        '
        Me.txtUsuario.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUsuario.Location = New System.Drawing.Point(90, 305)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(384, 31)
        Me.txtUsuario.TabIndex = 153
        Me.txtUsuario.Tag = "NOMBRE DEL CLIENTE"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label3.Location = New System.Drawing.Point(18, 311)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 21)
        Me.Label3.TabIndex = 152
        Me.Label3.Text = "Autoriza:"
        '
        'txtMotivo
        '
        Me.txtMotivo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtMotivo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMotivo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMotivo.Location = New System.Drawing.Point(91, 179)
        Me.txtMotivo.MaxLength = 300
        Me.txtMotivo.Multiline = True
        Me.txtMotivo.Name = "txtMotivo"
        Me.txtMotivo.Size = New System.Drawing.Size(383, 114)
        Me.txtMotivo.TabIndex = 151
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label2.Location = New System.Drawing.Point(93, 155)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 21)
        Me.Label2.TabIndex = 150
        Me.Label2.Text = "Motivo de la Cortesía:"
        '
        'btnCliente
        '
        Me.btnCliente.Image = CType(resources.GetObject("btnCliente.Image"), System.Drawing.Image)
        Me.btnCliente.Location = New System.Drawing.Point(479, 49)
        Me.btnCliente.Name = "btnCliente"
        Me.btnCliente.Size = New System.Drawing.Size(56, 51)
        Me.btnCliente.TabIndex = 104
        Me.btnCliente.UseVisualStyleBackColor = True
        '
        'lbIDClienteSuc
        '
        Me.lbIDClienteSuc.AutoSize = True
        Me.lbIDClienteSuc.Location = New System.Drawing.Point(275, 50)
        Me.lbIDClienteSuc.Name = "lbIDClienteSuc"
        Me.lbIDClienteSuc.Size = New System.Drawing.Size(77, 13)
        Me.lbIDClienteSuc.TabIndex = 102
        Me.lbIDClienteSuc.Text = "lbIDClienteSuc"
        Me.lbIDClienteSuc.Visible = False
        '
        'lbTipoVenta
        '
        Me.lbTipoVenta.AutoSize = True
        Me.lbTipoVenta.Location = New System.Drawing.Point(6, 39)
        Me.lbTipoVenta.Name = "lbTipoVenta"
        Me.lbTipoVenta.Size = New System.Drawing.Size(13, 13)
        Me.lbTipoVenta.TabIndex = 101
        Me.lbTipoVenta.Text = "3"
        Me.lbTipoVenta.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Highlight
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(546, 34)
        Me.Panel1.TabIndex = 99
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(5, 7)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(165, 21)
        Me.Label29.TabIndex = 1
        Me.Label29.Text = "DATOS DEL CLIENTE."
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(502, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 31)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'lbIDCliente
        '
        Me.lbIDCliente.AutoSize = True
        Me.lbIDCliente.Location = New System.Drawing.Point(362, 50)
        Me.lbIDCliente.Name = "lbIDCliente"
        Me.lbIDCliente.Size = New System.Drawing.Size(13, 13)
        Me.lbIDCliente.TabIndex = 98
        Me.lbIDCliente.Text = "0"
        Me.lbIDCliente.Visible = False
        '
        'ListaImagenes
        '
        Me.ListaImagenes.ImageStream = CType(resources.GetObject("ListaImagenes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ListaImagenes.TransparentColor = System.Drawing.Color.Transparent
        Me.ListaImagenes.Images.SetKeyName(0, "busqueda.png")
        Me.ListaImagenes.Images.SetKeyName(1, "cajafuerte.png")
        Me.ListaImagenes.Images.SetKeyName(2, "cosumoo.png")
        Me.ListaImagenes.Images.SetKeyName(3, "free-icon.png")
        '
        'FormVentaCortesiaSupervisor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(1031, 639)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelVentaFinal)
        Me.Controls.Add(Me.PanelArticulosGral)
        Me.Controls.Add(Me.PanelBotonesArribaAbajo)
        Me.Controls.Add(Me.panelListaVenta)
        Me.Controls.Add(Me.PanelSaldoVenta)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "FormVentaCortesiaSupervisor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Venta Mostrador"
        Me.panelListaVenta.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridVenta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelSaldoVenta.ResumeLayout(False)
        Me.PanelSaldoVenta.PerformLayout()
        Me.PanelBotonesArribaAbajo.ResumeLayout(False)
        Me.PanelArticulosGral.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.PanelVentaFinal.ResumeLayout(False)
        Me.PanelVentaFinal.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
