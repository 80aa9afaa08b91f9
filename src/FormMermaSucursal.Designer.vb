Partial Class FormMermaSucursal
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMermaSucursal))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
        Me.chkFecha = New System.Windows.Forms.CheckBox()
        Me.lblIDSucursal = New System.Windows.Forms.Label()
        Me.lblFolio = New System.Windows.Forms.Label()
        Me.txtDetalles = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboTipoMovimientoInventario = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSGuardar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripImprimir = New System.Windows.Forms.ToolStripButton()
        Me.TSCancelar = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.TSRetiroMerma = New System.Windows.Forms.ToolStripButton()
        Me.DataGridMovimientoInventario = New System.Windows.Forms.DataGridView()
        Me.ID_ARTICULO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NOMBRE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CANTIDAD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UNIDAD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupArticulos = New System.Windows.Forms.GroupBox()
        Me.txtUnidad = New System.Windows.Forms.TextBox()
        Me.lblIDArticulo = New System.Windows.Forms.Label()
        Me.btnAgregar = New System.Windows.Forms.Button()
        Me.txtNombreArticulo = New System.Windows.Forms.TextBox()
        Me.btnBusquedaArticulo = New System.Windows.Forms.Button()
        Me.txtCantidad = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.DataGridBusquedaCodigo = New System.Windows.Forms.DataGridView()
        Me.DataGridBusquedaFolio = New System.Windows.Forms.DataGridView()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DataGridMermaDia = New System.Windows.Forms.DataGridView()
        Me.id_inventariodetalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Folio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CantidadMerma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PanelDetalles = New System.Windows.Forms.Panel()
        Me.DataGridBusquedaCodigoDetalle = New System.Windows.Forms.DataGridView()
        Me.GroupArticulosDetalle = New System.Windows.Forms.GroupBox()
        Me.lblIDArticuloRevisado = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnAgregarArticuloRevisado = New System.Windows.Forms.Button()
        Me.txtArticuloRevisado = New System.Windows.Forms.TextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.txtCantidadRevisada = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.grdMermaDetalles = New System.Windows.Forms.DataGridView()
        Me.ID_ARTICULODETALLE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ARTICULODETALLE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CANTIDADDETALLE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CANTIDADREVISADA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblObservacionesDetalle = New System.Windows.Forms.Label()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.txtObservaciones = New System.Windows.Forms.TextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.lblMaximo = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.DataGridMovimientoInventario, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupArticulos.SuspendLayout()
        CType(Me.DataGridBusquedaCodigo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridBusquedaFolio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridMermaDia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDetalles.SuspendLayout()
        CType(Me.DataGridBusquedaCodigoDetalle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupArticulosDetalle.SuspendLayout()
        CType(Me.grdMermaDetalles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.dtpFecha)
        Me.GroupBox1.Controls.Add(Me.chkFecha)
        Me.GroupBox1.Controls.Add(Me.lblIDSucursal)
        Me.GroupBox1.Controls.Add(Me.lblFolio)
        Me.GroupBox1.Controls.Add(Me.txtDetalles)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.btnNuevo)
        Me.GroupBox1.Controls.Add(Me.txtID)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ComboTipoMovimientoInventario)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(7, 100)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(703, 147)
        Me.GroupBox1.TabIndex = 133
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Folio de Merma"
        '
        'dtpFecha
        '
        Me.dtpFecha.CustomFormat = "dd/MMM/yyyy"
        Me.dtpFecha.Enabled = False
        Me.dtpFecha.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFecha.Location = New System.Drawing.Point(418, 20)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(275, 29)
        Me.dtpFecha.TabIndex = 153
        '
        'chkFecha
        '
        Me.chkFecha.AutoSize = True
        Me.chkFecha.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFecha.Location = New System.Drawing.Point(340, 22)
        Me.chkFecha.Name = "chkFecha"
        Me.chkFecha.Size = New System.Drawing.Size(72, 25)
        Me.chkFecha.TabIndex = 152
        Me.chkFecha.Text = "Fecha:"
        Me.chkFecha.UseVisualStyleBackColor = True
        '
        'lblIDSucursal
        '
        Me.lblIDSucursal.AutoSize = True
        Me.lblIDSucursal.Location = New System.Drawing.Point(363, 26)
        Me.lblIDSucursal.Name = "lblIDSucursal"
        Me.lblIDSucursal.Size = New System.Drawing.Size(0, 21)
        Me.lblIDSucursal.TabIndex = 151
        Me.lblIDSucursal.Visible = False
        '
        'lblFolio
        '
        Me.lblFolio.AutoSize = True
        Me.lblFolio.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFolio.Location = New System.Drawing.Point(314, 32)
        Me.lblFolio.Name = "lblFolio"
        Me.lblFolio.Size = New System.Drawing.Size(0, 21)
        Me.lblFolio.TabIndex = 146
        Me.lblFolio.Visible = False
        '
        'txtDetalles
        '
        Me.txtDetalles.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDetalles.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDetalles.Location = New System.Drawing.Point(340, 75)
        Me.txtDetalles.MaxLength = 150
        Me.txtDetalles.Multiline = True
        Me.txtDetalles.Name = "txtDetalles"
        Me.txtDetalles.Size = New System.Drawing.Size(353, 51)
        Me.txtDetalles.TabIndex = 137
        Me.txtDetalles.Tag = "Cantidad"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(336, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 21)
        Me.Label5.TabIndex = 136
        Me.Label5.Text = "Observación:"
        '
        'btnNuevo
        '
        Me.btnNuevo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNuevo.Location = New System.Drawing.Point(203, 30)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(55, 31)
        Me.btnNuevo.TabIndex = 128
        Me.btnNuevo.Text = ">>>"
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'txtID
        '
        Me.txtID.AccessibleName = "1"
        Me.txtID.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID.Location = New System.Drawing.Point(57, 32)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(140, 29)
        Me.txtID.TabIndex = 127
        Me.txtID.Tag = "ID de Articulo"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 21)
        Me.Label2.TabIndex = 126
        Me.Label2.Text = "Folio:"
        '
        'ComboTipoMovimientoInventario
        '
        Me.ComboTipoMovimientoInventario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTipoMovimientoInventario.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboTipoMovimientoInventario.FormattingEnabled = True
        Me.ComboTipoMovimientoInventario.Location = New System.Drawing.Point(57, 81)
        Me.ComboTipoMovimientoInventario.Name = "ComboTipoMovimientoInventario"
        Me.ComboTipoMovimientoInventario.Size = New System.Drawing.Size(250, 29)
        Me.ComboTipoMovimientoInventario.TabIndex = 124
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(5, 85)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(55, 21)
        Me.Label8.TabIndex = 142
        Me.Label8.Text = "Salida:"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Yellow
        Me.Panel2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel2.Location = New System.Drawing.Point(-1, 93)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(721, 5)
        Me.Panel2.TabIndex = 130
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel1.Location = New System.Drawing.Point(-1, 85)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(721, 8)
        Me.Panel1.TabIndex = 129
        '
        'ToolStrip
        '
        Me.ToolStrip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.BackColor = System.Drawing.Color.White
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSGuardar, Me.ToolStripImprimir, Me.TSCancelar, Me.TSSalir, Me.TSRetiroMerma})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(-4, -2)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(740, 96)
        Me.ToolStrip.TabIndex = 128
        Me.ToolStrip.Text = "ToolStrip"
        '
        'TSGuardar
        '
        Me.TSGuardar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSGuardar.Image = My.Resources.Resources._1390967628_save
        Me.TSGuardar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSGuardar.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSGuardar.Name = "TSGuardar"
        Me.TSGuardar.Size = New System.Drawing.Size(68, 93)
        Me.TSGuardar.Text = "Guardar"
        Me.TSGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSGuardar.ToolTipText = "Guardar Movimiento de Inventario"
        '
        'ToolStripImprimir
        '
        Me.ToolStripImprimir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripImprimir.Image = My.Resources.Resources.reprint64x64
        Me.ToolStripImprimir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripImprimir.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.ToolStripImprimir.Name = "ToolStripImprimir"
        Me.ToolStripImprimir.Size = New System.Drawing.Size(102, 93)
        Me.ToolStripImprimir.Text = "Imprimir Ticket"
        Me.ToolStripImprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripImprimir.ToolTipText = "Guardar Movimiento de Inventario"
        '
        'TSCancelar
        '
        Me.TSCancelar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSCancelar.Image = My.Resources.Resources.delete
        Me.TSCancelar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSCancelar.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSCancelar.Name = "TSCancelar"
        Me.TSCancelar.Size = New System.Drawing.Size(68, 93)
        Me.TSCancelar.Text = " Cancelar"
        Me.TSCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSCancelar.ToolTipText = "Eliminar Area"
        Me.TSCancelar.Visible = False
        '
        'TSSalir
        '
        Me.TSSalir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSalir.Image = My.Resources.Resources.logout_icon
        Me.TSSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSalir.Name = "TSSalir"
        Me.TSSalir.Size = New System.Drawing.Size(68, 93)
        Me.TSSalir.Text = "Salir"
        Me.TSSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSSalir.ToolTipText = "Salir de Ventana"
        '
        'TSRetiroMerma
        '
        Me.TSRetiroMerma.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TSRetiroMerma.Image = My.Resources.Resources.check64
        Me.TSRetiroMerma.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSRetiroMerma.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSRetiroMerma.Name = "TSRetiroMerma"
        Me.TSRetiroMerma.Size = New System.Drawing.Size(89, 93)
        Me.TSRetiroMerma.Text = "Retiro Merma"
        Me.TSRetiroMerma.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'DataGridMovimientoInventario
        '
        Me.DataGridMovimientoInventario.AllowUserToAddRows = False
        Me.DataGridMovimientoInventario.AllowUserToDeleteRows = False
        Me.DataGridMovimientoInventario.AllowUserToOrderColumns = True
        Me.DataGridMovimientoInventario.AllowUserToResizeRows = False
        Me.DataGridMovimientoInventario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridMovimientoInventario.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridMovimientoInventario.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_ARTICULO, Me.NOMBRE, Me.CANTIDAD, Me.UNIDAD})
        Me.DataGridMovimientoInventario.Location = New System.Drawing.Point(1, 327)
        Me.DataGridMovimientoInventario.Name = "DataGridMovimientoInventario"
        Me.DataGridMovimientoInventario.ReadOnly = True
        Me.DataGridMovimientoInventario.RowHeadersVisible = False
        Me.DataGridMovimientoInventario.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridMovimientoInventario.Size = New System.Drawing.Size(716, 204)
        Me.DataGridMovimientoInventario.TabIndex = 150
        '
        'ID_ARTICULO
        '
        Me.ID_ARTICULO.DataPropertyName = "ID_ARTICULO"
        Me.ID_ARTICULO.HeaderText = "CLAVE"
        Me.ID_ARTICULO.Name = "ID_ARTICULO"
        Me.ID_ARTICULO.ReadOnly = True
        Me.ID_ARTICULO.Visible = False
        Me.ID_ARTICULO.Width = 70
        '
        'NOMBRE
        '
        Me.NOMBRE.DataPropertyName = "NOMBRE"
        Me.NOMBRE.HeaderText = "NOMBRE"
        Me.NOMBRE.Name = "NOMBRE"
        Me.NOMBRE.ReadOnly = True
        Me.NOMBRE.Width = 400
        '
        'CANTIDAD
        '
        Me.CANTIDAD.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CANTIDAD.DefaultCellStyle = DataGridViewCellStyle2
        Me.CANTIDAD.HeaderText = "CANTIDAD"
        Me.CANTIDAD.Name = "CANTIDAD"
        Me.CANTIDAD.ReadOnly = True
        Me.CANTIDAD.Width = 130
        '
        'UNIDAD
        '
        Me.UNIDAD.DataPropertyName = "UNIDAD"
        Me.UNIDAD.HeaderText = "UNIDAD"
        Me.UNIDAD.Name = "UNIDAD"
        Me.UNIDAD.ReadOnly = True
        Me.UNIDAD.Width = 130
        '
        'GroupArticulos
        '
        Me.GroupArticulos.BackColor = System.Drawing.Color.Transparent
        Me.GroupArticulos.Controls.Add(Me.lblMaximo)
        Me.GroupArticulos.Controls.Add(Me.txtUnidad)
        Me.GroupArticulos.Controls.Add(Me.lblIDArticulo)
        Me.GroupArticulos.Controls.Add(Me.btnAgregar)
        Me.GroupArticulos.Controls.Add(Me.txtNombreArticulo)
        Me.GroupArticulos.Controls.Add(Me.btnBusquedaArticulo)
        Me.GroupArticulos.Controls.Add(Me.txtCantidad)
        Me.GroupArticulos.Controls.Add(Me.Label1)
        Me.GroupArticulos.Controls.Add(Me.Label3)
        Me.GroupArticulos.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupArticulos.Location = New System.Drawing.Point(7, 257)
        Me.GroupArticulos.Name = "GroupArticulos"
        Me.GroupArticulos.Size = New System.Drawing.Size(703, 65)
        Me.GroupArticulos.TabIndex = 151
        Me.GroupArticulos.TabStop = False
        Me.GroupArticulos.Text = "Articulo de Merma"
        '
        'txtUnidad
        '
        Me.txtUnidad.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnidad.Location = New System.Drawing.Point(529, 29)
        Me.txtUnidad.Name = "txtUnidad"
        Me.txtUnidad.ReadOnly = True
        Me.txtUnidad.Size = New System.Drawing.Size(63, 29)
        Me.txtUnidad.TabIndex = 50
        Me.txtUnidad.TabStop = False
        Me.txtUnidad.Tag = "Unidad. Favor de verificar en el catalogo de Articulos"
        '
        'lblIDArticulo
        '
        Me.lblIDArticulo.AutoSize = True
        Me.lblIDArticulo.Location = New System.Drawing.Point(66, 35)
        Me.lblIDArticulo.Name = "lblIDArticulo"
        Me.lblIDArticulo.Size = New System.Drawing.Size(0, 21)
        Me.lblIDArticulo.TabIndex = 49
        Me.lblIDArticulo.Visible = False
        '
        'btnAgregar
        '
        Me.btnAgregar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAgregar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAgregar.Location = New System.Drawing.Point(596, 20)
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(97, 42)
        Me.btnAgregar.TabIndex = 3
        Me.btnAgregar.Text = "Agregar"
        Me.btnAgregar.UseVisualStyleBackColor = True
        '
        'txtNombreArticulo
        '
        Me.txtNombreArticulo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombreArticulo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreArticulo.Location = New System.Drawing.Point(70, 29)
        Me.txtNombreArticulo.Name = "txtNombreArticulo"
        Me.txtNombreArticulo.Size = New System.Drawing.Size(268, 29)
        Me.txtNombreArticulo.TabIndex = 1
        Me.txtNombreArticulo.Tag = "Nombre Articulo"
        '
        'btnBusquedaArticulo
        '
        Me.btnBusquedaArticulo.BackgroundImage = CType(resources.GetObject("btnBusquedaArticulo.BackgroundImage"), System.Drawing.Image)
        Me.btnBusquedaArticulo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBusquedaArticulo.Location = New System.Drawing.Point(340, 28)
        Me.btnBusquedaArticulo.Name = "btnBusquedaArticulo"
        Me.btnBusquedaArticulo.Size = New System.Drawing.Size(45, 31)
        Me.btnBusquedaArticulo.TabIndex = 46
        Me.btnBusquedaArticulo.TabStop = False
        Me.btnBusquedaArticulo.UseVisualStyleBackColor = True
        '
        'txtCantidad
        '
        Me.txtCantidad.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCantidad.Location = New System.Drawing.Point(439, 29)
        Me.txtCantidad.MaxLength = 10
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(87, 29)
        Me.txtCantidad.TabIndex = 2
        Me.txtCantidad.Tag = "Cantidad"
        Me.txtCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(395, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 21)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "Cant.:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 21)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "Articulo:"
        '
        'DataGridBusquedaCodigo
        '
        Me.DataGridBusquedaCodigo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridBusquedaCodigo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridBusquedaCodigo.Location = New System.Drawing.Point(731, 140)
        Me.DataGridBusquedaCodigo.Name = "DataGridBusquedaCodigo"
        Me.DataGridBusquedaCodigo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridBusquedaCodigo.Size = New System.Drawing.Size(41, 20)
        Me.DataGridBusquedaCodigo.TabIndex = 152
        '
        'DataGridBusquedaFolio
        '
        Me.DataGridBusquedaFolio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridBusquedaFolio.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridBusquedaFolio.Location = New System.Drawing.Point(733, 171)
        Me.DataGridBusquedaFolio.Name = "DataGridBusquedaFolio"
        Me.DataGridBusquedaFolio.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridBusquedaFolio.Size = New System.Drawing.Size(41, 20)
        Me.DataGridBusquedaFolio.TabIndex = 153
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox2.ErrorImage = Nothing
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(590, -3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(129, 94)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 154
        Me.PictureBox2.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(0, 538)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 21)
        Me.Label4.TabIndex = 156
        Me.Label4.Text = "Merma del día:"
        '
        'DataGridMermaDia
        '
        Me.DataGridMermaDia.AllowUserToAddRows = False
        Me.DataGridMermaDia.AllowUserToDeleteRows = False
        Me.DataGridMermaDia.AllowUserToResizeColumns = False
        Me.DataGridMermaDia.AllowUserToResizeRows = False
        Me.DataGridMermaDia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridMermaDia.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridMermaDia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridMermaDia.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_inventariodetalle, Me.Fecha, Me.Folio, Me.Articulo, Me.CantidadMerma})
        Me.DataGridMermaDia.Location = New System.Drawing.Point(1, 562)
        Me.DataGridMermaDia.Name = "DataGridMermaDia"
        Me.DataGridMermaDia.ReadOnly = True
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridMermaDia.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridMermaDia.RowHeadersVisible = False
        Me.DataGridMermaDia.Size = New System.Drawing.Size(716, 161)
        Me.DataGridMermaDia.TabIndex = 155
        '
        'id_inventariodetalle
        '
        Me.id_inventariodetalle.DataPropertyName = "id_inventariodetalle"
        Me.id_inventariodetalle.HeaderText = "id_inventariodetalle"
        Me.id_inventariodetalle.Name = "id_inventariodetalle"
        Me.id_inventariodetalle.ReadOnly = True
        Me.id_inventariodetalle.Visible = False
        '
        'Fecha
        '
        Me.Fecha.DataPropertyName = "Fecha"
        Me.Fecha.HeaderText = "Fecha"
        Me.Fecha.Name = "Fecha"
        Me.Fecha.ReadOnly = True
        Me.Fecha.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Fecha.Width = 150
        '
        'Folio
        '
        Me.Folio.DataPropertyName = "Folio"
        Me.Folio.HeaderText = "Folio"
        Me.Folio.Name = "Folio"
        Me.Folio.ReadOnly = True
        '
        'Articulo
        '
        Me.Articulo.DataPropertyName = "Articulo"
        Me.Articulo.HeaderText = "Articulo"
        Me.Articulo.Name = "Articulo"
        Me.Articulo.ReadOnly = True
        Me.Articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Articulo.Width = 350
        '
        'CantidadMerma
        '
        Me.CantidadMerma.DataPropertyName = "CantidadMerma"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CantidadMerma.DefaultCellStyle = DataGridViewCellStyle5
        Me.CantidadMerma.HeaderText = "Cantidad"
        Me.CantidadMerma.Name = "CantidadMerma"
        Me.CantidadMerma.ReadOnly = True
        Me.CantidadMerma.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'PanelDetalles
        '
        Me.PanelDetalles.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.PanelDetalles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelDetalles.Controls.Add(Me.DataGridBusquedaCodigoDetalle)
        Me.PanelDetalles.Controls.Add(Me.GroupArticulosDetalle)
        Me.PanelDetalles.Controls.Add(Me.btnCancelar)
        Me.PanelDetalles.Controls.Add(Me.grdMermaDetalles)
        Me.PanelDetalles.Controls.Add(Me.lblObservacionesDetalle)
        Me.PanelDetalles.Controls.Add(Me.lblTitulo)
        Me.PanelDetalles.Controls.Add(Me.txtObservaciones)
        Me.PanelDetalles.Controls.Add(Me.btnAceptar)
        Me.PanelDetalles.Location = New System.Drawing.Point(15, 163)
        Me.PanelDetalles.Name = "PanelDetalles"
        Me.PanelDetalles.Size = New System.Drawing.Size(656, 552)
        Me.PanelDetalles.TabIndex = 235
        Me.PanelDetalles.Visible = False
        '
        'DataGridBusquedaCodigoDetalle
        '
        Me.DataGridBusquedaCodigoDetalle.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridBusquedaCodigoDetalle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridBusquedaCodigoDetalle.Location = New System.Drawing.Point(607, 5)
        Me.DataGridBusquedaCodigoDetalle.Name = "DataGridBusquedaCodigoDetalle"
        Me.DataGridBusquedaCodigoDetalle.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridBusquedaCodigoDetalle.Size = New System.Drawing.Size(41, 20)
        Me.DataGridBusquedaCodigoDetalle.TabIndex = 159
        '
        'GroupArticulosDetalle
        '
        Me.GroupArticulosDetalle.BackColor = System.Drawing.Color.Transparent
        Me.GroupArticulosDetalle.Controls.Add(Me.lblIDArticuloRevisado)
        Me.GroupArticulosDetalle.Controls.Add(Me.Label6)
        Me.GroupArticulosDetalle.Controls.Add(Me.btnAgregarArticuloRevisado)
        Me.GroupArticulosDetalle.Controls.Add(Me.txtArticuloRevisado)
        Me.GroupArticulosDetalle.Controls.Add(Me.btnBuscar)
        Me.GroupArticulosDetalle.Controls.Add(Me.txtCantidadRevisada)
        Me.GroupArticulosDetalle.Controls.Add(Me.Label7)
        Me.GroupArticulosDetalle.Controls.Add(Me.Label9)
        Me.GroupArticulosDetalle.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupArticulosDetalle.Location = New System.Drawing.Point(9, 27)
        Me.GroupArticulosDetalle.Name = "GroupArticulosDetalle"
        Me.GroupArticulosDetalle.Size = New System.Drawing.Size(623, 65)
        Me.GroupArticulosDetalle.TabIndex = 158
        Me.GroupArticulosDetalle.TabStop = False
        Me.GroupArticulosDetalle.Text = "Articulo de Merma"
        '
        'lblIDArticuloRevisado
        '
        Me.lblIDArticuloRevisado.AutoSize = True
        Me.lblIDArticuloRevisado.Location = New System.Drawing.Point(208, 9)
        Me.lblIDArticuloRevisado.Name = "lblIDArticuloRevisado"
        Me.lblIDArticuloRevisado.Size = New System.Drawing.Size(0, 17)
        Me.lblIDArticuloRevisado.TabIndex = 50
        Me.lblIDArticuloRevisado.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(66, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(0, 17)
        Me.Label6.TabIndex = 49
        Me.Label6.Visible = False
        '
        'btnAgregarArticuloRevisado
        '
        Me.btnAgregarArticuloRevisado.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAgregarArticuloRevisado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAgregarArticuloRevisado.Location = New System.Drawing.Point(523, 20)
        Me.btnAgregarArticuloRevisado.Name = "btnAgregarArticuloRevisado"
        Me.btnAgregarArticuloRevisado.Size = New System.Drawing.Size(97, 42)
        Me.btnAgregarArticuloRevisado.TabIndex = 3
        Me.btnAgregarArticuloRevisado.Text = "Agregar"
        Me.btnAgregarArticuloRevisado.UseVisualStyleBackColor = True
        '
        'txtArticuloRevisado
        '
        Me.txtArticuloRevisado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtArticuloRevisado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArticuloRevisado.Location = New System.Drawing.Point(70, 29)
        Me.txtArticuloRevisado.Name = "txtArticuloRevisado"
        Me.txtArticuloRevisado.Size = New System.Drawing.Size(268, 25)
        Me.txtArticuloRevisado.TabIndex = 1
        Me.txtArticuloRevisado.Tag = "Articulo Revisado"
        '
        'btnBuscar
        '
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBuscar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscar.Location = New System.Drawing.Point(340, 25)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(45, 31)
        Me.btnBuscar.TabIndex = 46
        Me.btnBuscar.TabStop = False
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'txtCantidadRevisada
        '
        Me.txtCantidadRevisada.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCantidadRevisada.Location = New System.Drawing.Point(431, 29)
        Me.txtCantidadRevisada.MaxLength = 10
        Me.txtCantidadRevisada.Name = "txtCantidadRevisada"
        Me.txtCantidadRevisada.Size = New System.Drawing.Size(87, 25)
        Me.txtCantidadRevisada.TabIndex = 2
        Me.txtCantidadRevisada.Tag = "Cantidad"
        Me.txtCantidadRevisada.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(387, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 17)
        Me.Label7.TabIndex = 45
        Me.Label7.Text = "Cant.:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 17)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = "Articulo:"
        '
        'btnCancelar
        '
        Me.btnCancelar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Location = New System.Drawing.Point(447, 504)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(87, 36)
        Me.btnCancelar.TabIndex = 157
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'grdMermaDetalles
        '
        Me.grdMermaDetalles.AllowUserToAddRows = False
        Me.grdMermaDetalles.AllowUserToDeleteRows = False
        Me.grdMermaDetalles.AllowUserToResizeColumns = False
        Me.grdMermaDetalles.AllowUserToResizeRows = False
        Me.grdMermaDetalles.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.grdMermaDetalles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdMermaDetalles.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_ARTICULODETALLE, Me.ARTICULODETALLE, Me.CANTIDADDETALLE, Me.CANTIDADREVISADA})
        Me.grdMermaDetalles.Location = New System.Drawing.Point(8, 98)
        Me.grdMermaDetalles.Name = "grdMermaDetalles"
        Me.grdMermaDetalles.RowHeadersVisible = False
        Me.grdMermaDetalles.Size = New System.Drawing.Size(624, 352)
        Me.grdMermaDetalles.TabIndex = 156
        '
        'ID_ARTICULODETALLE
        '
        Me.ID_ARTICULODETALLE.DataPropertyName = "ID_ARTICULODETALLE"
        Me.ID_ARTICULODETALLE.HeaderText = "id_articulo"
        Me.ID_ARTICULODETALLE.Name = "ID_ARTICULODETALLE"
        Me.ID_ARTICULODETALLE.Visible = False
        '
        'ARTICULODETALLE
        '
        Me.ARTICULODETALLE.DataPropertyName = "ARTICULO"
        Me.ARTICULODETALLE.HeaderText = "Articulo"
        Me.ARTICULODETALLE.Name = "ARTICULODETALLE"
        Me.ARTICULODETALLE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ARTICULODETALLE.Width = 350
        '
        'CANTIDADDETALLE
        '
        Me.CANTIDADDETALLE.DataPropertyName = "CANTIDADMERMA"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CANTIDADDETALLE.DefaultCellStyle = DataGridViewCellStyle3
        Me.CANTIDADDETALLE.HeaderText = "Cantidad"
        Me.CANTIDADDETALLE.Name = "CANTIDADDETALLE"
        Me.CANTIDADDETALLE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'CANTIDADREVISADA
        '
        Me.CANTIDADREVISADA.DataPropertyName = "CANTIDADREVISADA"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CANTIDADREVISADA.DefaultCellStyle = DataGridViewCellStyle6
        Me.CANTIDADREVISADA.HeaderText = "Cantidad Revisada"
        Me.CANTIDADREVISADA.Name = "CANTIDADREVISADA"
        Me.CANTIDADREVISADA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.CANTIDADREVISADA.Width = 170
        '
        'lblObservacionesDetalle
        '
        Me.lblObservacionesDetalle.AutoSize = True
        Me.lblObservacionesDetalle.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblObservacionesDetalle.Location = New System.Drawing.Point(16, 456)
        Me.lblObservacionesDetalle.Name = "lblObservacionesDetalle"
        Me.lblObservacionesDetalle.Size = New System.Drawing.Size(102, 17)
        Me.lblObservacionesDetalle.TabIndex = 4
        Me.lblObservacionesDetalle.Text = "Observaciones:"
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.Location = New System.Drawing.Point(5, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(182, 21)
        Me.lblTitulo.TabIndex = 3
        Me.lblTitulo.Text = "Verificación de Merma"
        '
        'txtObservaciones
        '
        Me.txtObservaciones.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservaciones.Location = New System.Drawing.Point(9, 477)
        Me.txtObservaciones.MaxLength = 500
        Me.txtObservaciones.Multiline = True
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.Size = New System.Drawing.Size(423, 63)
        Me.txtObservaciones.TabIndex = 2
        Me.txtObservaciones.Tag = "Detalle de modificación"
        '
        'btnAceptar
        '
        Me.btnAceptar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Location = New System.Drawing.Point(549, 504)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(87, 36)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'lblMaximo
        '
        Me.lblMaximo.AutoSize = True
        Me.lblMaximo.Location = New System.Drawing.Point(694, 25)
        Me.lblMaximo.Name = "lblMaximo"
        Me.lblMaximo.Size = New System.Drawing.Size(19, 21)
        Me.lblMaximo.TabIndex = 51
        Me.lblMaximo.Text = "0"
        Me.lblMaximo.Visible = False
        '
        'FormMermaSucursal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(717, 728)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelDetalles)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DataGridMermaDia)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.DataGridBusquedaFolio)
        Me.Controls.Add(Me.DataGridBusquedaCodigo)
        Me.Controls.Add(Me.GroupArticulos)
        Me.Controls.Add(Me.DataGridMovimientoInventario)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ToolStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FormMermaSucursal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Captura de Merma"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.DataGridMovimientoInventario, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupArticulos.ResumeLayout(False)
        Me.GroupArticulos.PerformLayout()
        CType(Me.DataGridBusquedaCodigo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridBusquedaFolio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridMermaDia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDetalles.ResumeLayout(False)
        Me.PanelDetalles.PerformLayout()
        CType(Me.DataGridBusquedaCodigoDetalle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupArticulosDetalle.ResumeLayout(False)
        Me.GroupArticulosDetalle.PerformLayout()
        CType(Me.grdMermaDetalles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
