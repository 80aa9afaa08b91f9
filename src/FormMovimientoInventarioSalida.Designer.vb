Partial Class FormMovimientoInventarioSalida
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMovimientoInventarioSalida))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSGuardar = New System.Windows.Forms.ToolStripButton()
        Me.TSEnviar = New System.Windows.Forms.ToolStripButton()
        Me.TSExcel = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.TSInventario = New System.Windows.Forms.ToolStripButton()
        Me.gridInventarioFisico = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CLAVE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NOMBRE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UNIDAD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MERMA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FISICO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COSTO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TOTAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OBSERVACIONES = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LINEA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MAXIMO_AUTOMATICO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COBRO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PORCENTAJE_EXTRA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.textoBuscar = New System.Windows.Forms.TextBox()
        Me.lblPorcentaje = New System.Windows.Forms.Label()
        Me.ProgressBarAreas = New System.Windows.Forms.ProgressBar()
        Me.gridDiferencias = New System.Windows.Forms.DataGridView()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblTexto = New System.Windows.Forms.Label()
        Me.CircularProgress1 = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.PanelDetalles = New System.Windows.Forms.Panel()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.DataGridBusquedaCodigoDetalle = New System.Windows.Forms.DataGridView()
        Me.GroupArticulosDetalle = New System.Windows.Forms.GroupBox()
        Me.lblPorcentaje_Extra = New System.Windows.Forms.Label()
        Me.lblMaximo_Automatico = New System.Windows.Forms.Label()
        Me.lblUnidad = New System.Windows.Forms.Label()
        Me.lblIDArticuloPedido = New System.Windows.Forms.Label()
        Me.lblRango = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnAgregarArticuloRevisado = New System.Windows.Forms.Button()
        Me.txtArticuloPedido = New System.Windows.Forms.TextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.txtCantidadPedida = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.grdPedidoDetalles = New System.Windows.Forms.DataGridView()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.folioPedido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID_ARTICULO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ARTICULO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CANTIDAD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnidadPedido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RANGO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CANTIDADTOTAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nuevo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Modificado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ARTICULOCANTIDADEXTRA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID_UsuarioModifica = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID_UsuarioElimina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MAXIMOAUTOMATICO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PORCENTAJEEXTRA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID_UsuarioMaximo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CANTIDADREAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip.SuspendLayout()
        CType(Me.gridInventarioFisico, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.gridDiferencias, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.PanelDetalles.SuspendLayout()
        CType(Me.DataGridBusquedaCodigoDetalle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupArticulosDetalle.SuspendLayout()
        CType(Me.grdPedidoDetalles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Yellow
        Me.Panel2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel2.Location = New System.Drawing.Point(0, 93)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1400, 5)
        Me.Panel2.TabIndex = 130
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel1.Location = New System.Drawing.Point(0, 85)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1401, 9)
        Me.Panel1.TabIndex = 129
        '
        'ToolStrip
        '
        Me.ToolStrip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.BackColor = System.Drawing.Color.White
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSGuardar, Me.TSEnviar, Me.TSExcel, Me.TSSalir, Me.TSInventario})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(-4, -2)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1408, 96)
        Me.ToolStrip.TabIndex = 128
        Me.ToolStrip.Text = "ToolStrip"
        '
        'TSGuardar
        '
        Me.TSGuardar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSGuardar.Image = My.Resources.Resources.floppy
        Me.TSGuardar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSGuardar.Margin = New System.Windows.Forms.Padding(0, 1, 20, 2)
        Me.TSGuardar.Name = "TSGuardar"
        Me.TSGuardar.Size = New System.Drawing.Size(68, 93)
        Me.TSGuardar.Text = "Guardar"
        Me.TSGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSGuardar.ToolTipText = "Guardar Movimiento de Inventario"
        '
        'TSEnviar
        '
        Me.TSEnviar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSEnviar.Image = CType(resources.GetObject("TSEnviar.Image"), System.Drawing.Image)
        Me.TSEnviar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSEnviar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSEnviar.Margin = New System.Windows.Forms.Padding(0, 1, 20, 2)
        Me.TSEnviar.Name = "TSEnviar"
        Me.TSEnviar.Size = New System.Drawing.Size(68, 93)
        Me.TSEnviar.Text = "Enviar"
        Me.TSEnviar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSEnviar.ToolTipText = "Guardar Movimiento de Inventario"
        '
        'TSExcel
        '
        Me.TSExcel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSExcel.Image = CType(resources.GetObject("TSExcel.Image"), System.Drawing.Image)
        Me.TSExcel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSExcel.Margin = New System.Windows.Forms.Padding(0, 1, 20, 2)
        Me.TSExcel.Name = "TSExcel"
        Me.TSExcel.Size = New System.Drawing.Size(69, 93)
        Me.TSExcel.Text = "Excel"
        Me.TSExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSExcel.ToolTipText = "Exportar información en pantalla a Excel"
        '
        'TSSalir
        '
        Me.TSSalir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSalir.Image = My.Resources.Resources.salir
        Me.TSSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSalir.Name = "TSSalir"
        Me.TSSalir.Size = New System.Drawing.Size(68, 93)
        Me.TSSalir.Text = "Salir"
        Me.TSSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSSalir.ToolTipText = "Salir de Ventana"
        '
        'TSInventario
        '
        Me.TSInventario.Enabled = False
        Me.TSInventario.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSInventario.Image = CType(resources.GetObject("TSInventario.Image"), System.Drawing.Image)
        Me.TSInventario.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSInventario.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSInventario.Name = "TSInventario"
        Me.TSInventario.Size = New System.Drawing.Size(89, 93)
        Me.TSInventario.Text = "Obtener Inv."
        Me.TSInventario.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSInventario.ToolTipText = "Obtener Inventario Prueba"
        Me.TSInventario.Visible = False
        '
        'gridInventarioFisico
        '
        Me.gridInventarioFisico.AllowUserToAddRows = False
        Me.gridInventarioFisico.AllowUserToDeleteRows = False
        Me.gridInventarioFisico.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridInventarioFisico.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.NullValue = Nothing
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridInventarioFisico.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.gridInventarioFisico.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridInventarioFisico.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.CLAVE, Me.NOMBRE, Me.UNIDAD, Me.MERMA, Me.FISICO, Me.COSTO, Me.TOTAL, Me.OBSERVACIONES, Me.LINEA, Me.MAXIMO_AUTOMATICO, Me.COBRO, Me.PORCENTAJE_EXTRA})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridInventarioFisico.DefaultCellStyle = DataGridViewCellStyle6
        Me.gridInventarioFisico.Location = New System.Drawing.Point(3, 152)
        Me.gridInventarioFisico.Name = "gridInventarioFisico"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.gridInventarioFisico.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.gridInventarioFisico.RowHeadersVisible = False
        DataGridViewCellStyle8.NullValue = Nothing
        Me.gridInventarioFisico.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.gridInventarioFisico.RowTemplate.DividerHeight = 2
        Me.gridInventarioFisico.RowTemplate.Height = 35
        Me.gridInventarioFisico.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridInventarioFisico.Size = New System.Drawing.Size(1397, 588)
        Me.gridInventarioFisico.TabIndex = 132
        '
        'ID
        '
        Me.ID.HeaderText = ""
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ID.Visible = False
        '
        'CLAVE
        '
        Me.CLAVE.HeaderText = ""
        Me.CLAVE.Name = "CLAVE"
        Me.CLAVE.ReadOnly = True
        Me.CLAVE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.CLAVE.Visible = False
        '
        'NOMBRE
        '
        Me.NOMBRE.HeaderText = "NOMBRE"
        Me.NOMBRE.MinimumWidth = 500
        Me.NOMBRE.Name = "NOMBRE"
        Me.NOMBRE.ReadOnly = True
        Me.NOMBRE.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.NOMBRE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.NOMBRE.Width = 500
        '
        'UNIDAD
        '
        Me.UNIDAD.HeaderText = "UNIDAD"
        Me.UNIDAD.MinimumWidth = 150
        Me.UNIDAD.Name = "UNIDAD"
        Me.UNIDAD.ReadOnly = True
        Me.UNIDAD.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.UNIDAD.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.UNIDAD.Width = 150
        '
        'MERMA
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.NullValue = Nothing
        Me.MERMA.DefaultCellStyle = DataGridViewCellStyle3
        Me.MERMA.HeaderText = "MERMA"
        Me.MERMA.MaxInputLength = 8
        Me.MERMA.Name = "MERMA"
        Me.MERMA.ReadOnly = True
        Me.MERMA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.MERMA.Visible = False
        Me.MERMA.Width = 150
        '
        'FISICO
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.NullValue = Nothing
        Me.FISICO.DefaultCellStyle = DataGridViewCellStyle9
        Me.FISICO.HeaderText = "FISICO"
        Me.FISICO.MaxInputLength = 8
        Me.FISICO.Name = "FISICO"
        Me.FISICO.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.FISICO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.FISICO.Width = 150
        '
        'COSTO
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.COSTO.DefaultCellStyle = DataGridViewCellStyle11
        Me.COSTO.HeaderText = "COSTO"
        Me.COSTO.MaxInputLength = 8
        Me.COSTO.Name = "COSTO"
        Me.COSTO.ReadOnly = True
        Me.COSTO.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.COSTO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.COSTO.Visible = False
        Me.COSTO.Width = 150
        '
        'TOTAL
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TOTAL.DefaultCellStyle = DataGridViewCellStyle10
        Me.TOTAL.HeaderText = "TOTAL"
        Me.TOTAL.Name = "TOTAL"
        Me.TOTAL.ReadOnly = True
        Me.TOTAL.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.TOTAL.Visible = False
        '
        'OBSERVACIONES
        '
        Me.OBSERVACIONES.HeaderText = "OBSERVACIONES"
        Me.OBSERVACIONES.MaxInputLength = 100
        Me.OBSERVACIONES.Name = "OBSERVACIONES"
        Me.OBSERVACIONES.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.OBSERVACIONES.Visible = False
        '
        'LINEA
        '
        Me.LINEA.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.LINEA.HeaderText = "LINEA"
        Me.LINEA.MinimumWidth = 250
        Me.LINEA.Name = "LINEA"
        Me.LINEA.ReadOnly = True
        Me.LINEA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'MAXIMO_AUTOMATICO
        '
        Me.MAXIMO_AUTOMATICO.HeaderText = "MAXIMO_AUTOMATICO"
        Me.MAXIMO_AUTOMATICO.Name = "MAXIMO_AUTOMATICO"
        Me.MAXIMO_AUTOMATICO.ReadOnly = True
        Me.MAXIMO_AUTOMATICO.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MAXIMO_AUTOMATICO.Visible = False
        '
        'COBRO
        '
        Me.COBRO.HeaderText = "COBRO"
        Me.COBRO.Name = "COBRO"
        Me.COBRO.Visible = False
        '
        'PORCENTAJE_EXTRA
        '
        Me.PORCENTAJE_EXTRA.HeaderText = "PORCENTAJE_EXTRA"
        Me.PORCENTAJE_EXTRA.Name = "PORCENTAJE_EXTRA"
        Me.PORCENTAJE_EXTRA.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PORCENTAJE_EXTRA.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.txtTotal)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.textoBuscar)
        Me.Panel3.Location = New System.Drawing.Point(0, 100)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1400, 50)
        Me.Panel3.TabIndex = 134
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(1031, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(199, 21)
        Me.Label2.TabIndex = 136
        Me.Label2.Text = "TOTAL DE INVENTARIO: $"
        Me.Label2.Visible = False
        '
        'txtTotal
        '
        Me.txtTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal.BackColor = System.Drawing.Color.Gold
        Me.txtTotal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTotal.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(1235, 14)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(153, 29)
        Me.txtTotal.TabIndex = 135
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtTotal.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(197, 21)
        Me.Label1.TabIndex = 134
        Me.Label1.Text = "NOMBRE DEL ARTÍCULO:"
        '
        'textoBuscar
        '
        Me.textoBuscar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.textoBuscar.Location = New System.Drawing.Point(207, 11)
        Me.textoBuscar.Name = "textoBuscar"
        Me.textoBuscar.Size = New System.Drawing.Size(355, 29)
        Me.textoBuscar.TabIndex = 133
        '
        'lblPorcentaje
        '
        Me.lblPorcentaje.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPorcentaje.AutoSize = True
        Me.lblPorcentaje.BackColor = System.Drawing.Color.Transparent
        Me.lblPorcentaje.Location = New System.Drawing.Point(15, 743)
        Me.lblPorcentaje.Name = "lblPorcentaje"
        Me.lblPorcentaje.Size = New System.Drawing.Size(19, 21)
        Me.lblPorcentaje.TabIndex = 141
        Me.lblPorcentaje.Text = "0"
        Me.lblPorcentaje.Visible = False
        '
        'ProgressBarAreas
        '
        Me.ProgressBarAreas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarAreas.Location = New System.Drawing.Point(50, 747)
        Me.ProgressBarAreas.Name = "ProgressBarAreas"
        Me.ProgressBarAreas.Size = New System.Drawing.Size(377, 15)
        Me.ProgressBarAreas.TabIndex = 140
        Me.ProgressBarAreas.Visible = False
        '
        'gridDiferencias
        '
        Me.gridDiferencias.AllowUserToAddRows = False
        Me.gridDiferencias.AllowUserToDeleteRows = False
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.NullValue = Nothing
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridDiferencias.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.gridDiferencias.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridDiferencias.DefaultCellStyle = DataGridViewCellStyle1
        Me.gridDiferencias.Location = New System.Drawing.Point(593, 156)
        Me.gridDiferencias.Name = "gridDiferencias"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        Me.gridDiferencias.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.gridDiferencias.RowHeadersVisible = False
        DataGridViewCellStyle14.NullValue = Nothing
        Me.gridDiferencias.RowsDefaultCellStyle = DataGridViewCellStyle14
        Me.gridDiferencias.RowTemplate.DividerHeight = 2
        Me.gridDiferencias.RowTemplate.Height = 30
        Me.gridDiferencias.Size = New System.Drawing.Size(417, 491)
        Me.gridDiferencias.TabIndex = 187
        Me.gridDiferencias.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(1255, -2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(144, 97)
        Me.PictureBox1.TabIndex = 186
        Me.PictureBox1.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.lblTexto)
        Me.Panel4.Controls.Add(Me.CircularProgress1)
        Me.Panel4.Location = New System.Drawing.Point(515, 293)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(449, 239)
        Me.Panel4.TabIndex = 188
        Me.Panel4.Visible = False
        '
        'lblTexto
        '
        Me.lblTexto.AutoSize = True
        Me.lblTexto.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTexto.Location = New System.Drawing.Point(6, 155)
        Me.lblTexto.Name = "lblTexto"
        Me.lblTexto.Size = New System.Drawing.Size(429, 63)
        Me.lblTexto.TabIndex = 1
        Me.lblTexto.Text = "Este proceso puede demorar unos minutos. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Favor de no apagar el equipo ni interrump" & _
            "ir el proceso." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Generando Información del pedido"
        Me.lblTexto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CircularProgress1
        '
        Me.CircularProgress1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CircularProgress1.Location = New System.Drawing.Point(161, 18)
        Me.CircularProgress1.Name = "CircularProgress1"
        Me.CircularProgress1.Size = New System.Drawing.Size(151, 121)
        Me.CircularProgress1.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        Me.CircularProgress1.TabIndex = 0
        '
        'PanelDetalles
        '
        Me.PanelDetalles.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.PanelDetalles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelDetalles.Controls.Add(Me.btnAceptar)
        Me.PanelDetalles.Controls.Add(Me.DataGridBusquedaCodigoDetalle)
        Me.PanelDetalles.Controls.Add(Me.GroupArticulosDetalle)
        Me.PanelDetalles.Controls.Add(Me.grdPedidoDetalles)
        Me.PanelDetalles.Controls.Add(Me.lblTitulo)
        Me.PanelDetalles.Location = New System.Drawing.Point(336, 12)
        Me.PanelDetalles.Name = "PanelDetalles"
        Me.PanelDetalles.Size = New System.Drawing.Size(840, 718)
        Me.PanelDetalles.TabIndex = 236
        Me.PanelDetalles.Visible = False
        '
        'btnAceptar
        '
        Me.btnAceptar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Location = New System.Drawing.Point(579, 667)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(196, 36)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = "Aceptar Pedido Almacén"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'DataGridBusquedaCodigoDetalle
        '
        Me.DataGridBusquedaCodigoDetalle.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridBusquedaCodigoDetalle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridBusquedaCodigoDetalle.Location = New System.Drawing.Point(751, 5)
        Me.DataGridBusquedaCodigoDetalle.Name = "DataGridBusquedaCodigoDetalle"
        Me.DataGridBusquedaCodigoDetalle.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridBusquedaCodigoDetalle.Size = New System.Drawing.Size(41, 20)
        Me.DataGridBusquedaCodigoDetalle.TabIndex = 159
        '
        'GroupArticulosDetalle
        '
        Me.GroupArticulosDetalle.BackColor = System.Drawing.Color.Transparent
        Me.GroupArticulosDetalle.Controls.Add(Me.lblPorcentaje_Extra)
        Me.GroupArticulosDetalle.Controls.Add(Me.lblMaximo_Automatico)
        Me.GroupArticulosDetalle.Controls.Add(Me.lblUnidad)
        Me.GroupArticulosDetalle.Controls.Add(Me.lblIDArticuloPedido)
        Me.GroupArticulosDetalle.Controls.Add(Me.lblRango)
        Me.GroupArticulosDetalle.Controls.Add(Me.Label6)
        Me.GroupArticulosDetalle.Controls.Add(Me.btnAgregarArticuloRevisado)
        Me.GroupArticulosDetalle.Controls.Add(Me.txtArticuloPedido)
        Me.GroupArticulosDetalle.Controls.Add(Me.btnBuscar)
        Me.GroupArticulosDetalle.Controls.Add(Me.txtCantidadPedida)
        Me.GroupArticulosDetalle.Controls.Add(Me.Label7)
        Me.GroupArticulosDetalle.Controls.Add(Me.Label9)
        Me.GroupArticulosDetalle.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupArticulosDetalle.Location = New System.Drawing.Point(9, 27)
        Me.GroupArticulosDetalle.Name = "GroupArticulosDetalle"
        Me.GroupArticulosDetalle.Size = New System.Drawing.Size(826, 65)
        Me.GroupArticulosDetalle.TabIndex = 158
        Me.GroupArticulosDetalle.TabStop = False
        Me.GroupArticulosDetalle.Text = "Artículo de Pedido Almacén"
        Me.GroupArticulosDetalle.Visible = False
        '
        'lblPorcentaje_Extra
        '
        Me.lblPorcentaje_Extra.AutoSize = True
        Me.lblPorcentaje_Extra.Location = New System.Drawing.Point(58, 24)
        Me.lblPorcentaje_Extra.Name = "lblPorcentaje_Extra"
        Me.lblPorcentaje_Extra.Size = New System.Drawing.Size(0, 17)
        Me.lblPorcentaje_Extra.TabIndex = 163
        Me.lblPorcentaje_Extra.Visible = False
        '
        'lblMaximo_Automatico
        '
        Me.lblMaximo_Automatico.AutoSize = True
        Me.lblMaximo_Automatico.Location = New System.Drawing.Point(11, 15)
        Me.lblMaximo_Automatico.Name = "lblMaximo_Automatico"
        Me.lblMaximo_Automatico.Size = New System.Drawing.Size(0, 17)
        Me.lblMaximo_Automatico.TabIndex = 162
        Me.lblMaximo_Automatico.Visible = False
        '
        'lblUnidad
        '
        Me.lblUnidad.AutoSize = True
        Me.lblUnidad.Location = New System.Drawing.Point(623, 11)
        Me.lblUnidad.Name = "lblUnidad"
        Me.lblUnidad.Size = New System.Drawing.Size(0, 17)
        Me.lblUnidad.TabIndex = 161
        Me.lblUnidad.Visible = False
        '
        'lblIDArticuloPedido
        '
        Me.lblIDArticuloPedido.AutoSize = True
        Me.lblIDArticuloPedido.Location = New System.Drawing.Point(208, 9)
        Me.lblIDArticuloPedido.Name = "lblIDArticuloPedido"
        Me.lblIDArticuloPedido.Size = New System.Drawing.Size(0, 17)
        Me.lblIDArticuloPedido.TabIndex = 50
        Me.lblIDArticuloPedido.Visible = False
        '
        'lblRango
        '
        Me.lblRango.AutoSize = True
        Me.lblRango.Location = New System.Drawing.Point(530, 12)
        Me.lblRango.Name = "lblRango"
        Me.lblRango.Size = New System.Drawing.Size(0, 17)
        Me.lblRango.TabIndex = 160
        Me.lblRango.Visible = False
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
        Me.btnAgregarArticuloRevisado.Location = New System.Drawing.Point(684, 20)
        Me.btnAgregarArticuloRevisado.Name = "btnAgregarArticuloRevisado"
        Me.btnAgregarArticuloRevisado.Size = New System.Drawing.Size(97, 42)
        Me.btnAgregarArticuloRevisado.TabIndex = 3
        Me.btnAgregarArticuloRevisado.Text = "Agregar"
        Me.btnAgregarArticuloRevisado.UseVisualStyleBackColor = True
        '
        'txtArticuloPedido
        '
        Me.txtArticuloPedido.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtArticuloPedido.Enabled = False
        Me.txtArticuloPedido.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArticuloPedido.Location = New System.Drawing.Point(70, 29)
        Me.txtArticuloPedido.Name = "txtArticuloPedido"
        Me.txtArticuloPedido.Size = New System.Drawing.Size(403, 25)
        Me.txtArticuloPedido.TabIndex = 1
        Me.txtArticuloPedido.Tag = "Articulo Revisado"
        '
        'btnBuscar
        '
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBuscar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscar.Location = New System.Drawing.Point(479, 25)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(45, 31)
        Me.btnBuscar.TabIndex = 46
        Me.btnBuscar.TabStop = False
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'txtCantidadPedida
        '
        Me.txtCantidadPedida.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCantidadPedida.Location = New System.Drawing.Point(570, 29)
        Me.txtCantidadPedida.MaxLength = 10
        Me.txtCantidadPedida.Name = "txtCantidadPedida"
        Me.txtCantidadPedida.Size = New System.Drawing.Size(87, 25)
        Me.txtCantidadPedida.TabIndex = 2
        Me.txtCantidadPedida.Tag = "Cantidad"
        Me.txtCantidadPedida.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(526, 33)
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
        'grdPedidoDetalles
        '
        Me.grdPedidoDetalles.AllowUserToAddRows = False
        Me.grdPedidoDetalles.AllowUserToDeleteRows = False
        Me.grdPedidoDetalles.AllowUserToResizeColumns = False
        Me.grdPedidoDetalles.AllowUserToResizeRows = False
        Me.grdPedidoDetalles.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.grdPedidoDetalles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdPedidoDetalles.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.folioPedido, Me.ID_ARTICULO, Me.ARTICULO, Me.CANTIDAD, Me.UnidadPedido, Me.RANGO, Me.CANTIDADTOTAL, Me.Nuevo, Me.Modificado, Me.ARTICULOCANTIDADEXTRA, Me.ID_UsuarioModifica, Me.ID_UsuarioElimina, Me.MAXIMOAUTOMATICO, Me.PORCENTAJEEXTRA, Me.ID_UsuarioMaximo, Me.CANTIDADREAL})
        Me.grdPedidoDetalles.Location = New System.Drawing.Point(9, 97)
        Me.grdPedidoDetalles.Name = "grdPedidoDetalles"
        Me.grdPedidoDetalles.RowHeadersVisible = False
        Me.grdPedidoDetalles.Size = New System.Drawing.Size(826, 564)
        Me.grdPedidoDetalles.TabIndex = 156
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.Location = New System.Drawing.Point(5, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(347, 21)
        Me.lblTitulo.TabIndex = 3
        Me.lblTitulo.Text = "Verificación de Pedido Automático Almacén"
        '
        'folioPedido
        '
        Me.folioPedido.DataPropertyName = "folioPedido"
        Me.folioPedido.HeaderText = "Folio Pedido"
        Me.folioPedido.Name = "folioPedido"
        Me.folioPedido.ReadOnly = True
        Me.folioPedido.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.folioPedido.Width = 120
        '
        'ID_ARTICULO
        '
        Me.ID_ARTICULO.DataPropertyName = "ID_ARTICULO"
        Me.ID_ARTICULO.HeaderText = "id_articulo"
        Me.ID_ARTICULO.Name = "ID_ARTICULO"
        Me.ID_ARTICULO.ReadOnly = True
        Me.ID_ARTICULO.Visible = False
        '
        'ARTICULO
        '
        Me.ARTICULO.DataPropertyName = "ARTICULO"
        Me.ARTICULO.HeaderText = "Articulo"
        Me.ARTICULO.Name = "ARTICULO"
        Me.ARTICULO.ReadOnly = True
        Me.ARTICULO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ARTICULO.Width = 224
        '
        'CANTIDAD
        '
        Me.CANTIDAD.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CANTIDAD.DefaultCellStyle = DataGridViewCellStyle4
        Me.CANTIDAD.HeaderText = "Cantidad"
        Me.CANTIDAD.Name = "CANTIDAD"
        Me.CANTIDAD.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'UnidadPedido
        '
        Me.UnidadPedido.DataPropertyName = "UnidadPedido"
        Me.UnidadPedido.HeaderText = "Unidad"
        Me.UnidadPedido.Name = "UnidadPedido"
        Me.UnidadPedido.ReadOnly = True
        Me.UnidadPedido.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'RANGO
        '
        Me.RANGO.DataPropertyName = "RANGO"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.RANGO.DefaultCellStyle = DataGridViewCellStyle5
        Me.RANGO.HeaderText = "Rango"
        Me.RANGO.Name = "RANGO"
        Me.RANGO.ReadOnly = True
        Me.RANGO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'CANTIDADTOTAL
        '
        Me.CANTIDADTOTAL.DataPropertyName = "CANTIDADTOTAL"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CANTIDADTOTAL.DefaultCellStyle = DataGridViewCellStyle16
        Me.CANTIDADTOTAL.HeaderText = "Cantidad Total"
        Me.CANTIDADTOTAL.Name = "CANTIDADTOTAL"
        Me.CANTIDADTOTAL.ReadOnly = True
        Me.CANTIDADTOTAL.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.CANTIDADTOTAL.Width = 135
        '
        'Nuevo
        '
        Me.Nuevo.DataPropertyName = "Nuevo"
        Me.Nuevo.HeaderText = "Nuevo"
        Me.Nuevo.Name = "Nuevo"
        Me.Nuevo.ReadOnly = True
        Me.Nuevo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Nuevo.Visible = False
        '
        'Modificado
        '
        Me.Modificado.DataPropertyName = "Modificado"
        Me.Modificado.HeaderText = "Modificado"
        Me.Modificado.Name = "Modificado"
        Me.Modificado.ReadOnly = True
        Me.Modificado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Modificado.Visible = False
        '
        'ARTICULOCANTIDADEXTRA
        '
        Me.ARTICULOCANTIDADEXTRA.DataPropertyName = "ARTICULOCANTIDADEXTRA"
        Me.ARTICULOCANTIDADEXTRA.HeaderText = "ARTICULOCANTIDADEXTRA"
        Me.ARTICULOCANTIDADEXTRA.Name = "ARTICULOCANTIDADEXTRA"
        Me.ARTICULOCANTIDADEXTRA.ReadOnly = True
        Me.ARTICULOCANTIDADEXTRA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ARTICULOCANTIDADEXTRA.Visible = False
        '
        'ID_UsuarioModifica
        '
        Me.ID_UsuarioModifica.DataPropertyName = "ID_UsuarioModifica"
        Me.ID_UsuarioModifica.HeaderText = "ID_UsuarioModifica"
        Me.ID_UsuarioModifica.Name = "ID_UsuarioModifica"
        Me.ID_UsuarioModifica.ReadOnly = True
        Me.ID_UsuarioModifica.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ID_UsuarioModifica.Visible = False
        '
        'ID_UsuarioElimina
        '
        Me.ID_UsuarioElimina.DataPropertyName = "ID_UsuarioElimina"
        Me.ID_UsuarioElimina.HeaderText = "ID_UsuarioElimina"
        Me.ID_UsuarioElimina.Name = "ID_UsuarioElimina"
        Me.ID_UsuarioElimina.ReadOnly = True
        Me.ID_UsuarioElimina.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ID_UsuarioElimina.Visible = False
        '
        'MAXIMOAUTOMATICO
        '
        Me.MAXIMOAUTOMATICO.HeaderText = "MAXIMO_AUTOMATICO"
        Me.MAXIMOAUTOMATICO.Name = "MAXIMOAUTOMATICO"
        Me.MAXIMOAUTOMATICO.ReadOnly = True
        Me.MAXIMOAUTOMATICO.Visible = False
        '
        'PORCENTAJEEXTRA
        '
        Me.PORCENTAJEEXTRA.HeaderText = "PORCENTAJE_EXTRA"
        Me.PORCENTAJEEXTRA.Name = "PORCENTAJEEXTRA"
        Me.PORCENTAJEEXTRA.ReadOnly = True
        Me.PORCENTAJEEXTRA.Visible = False
        '
        'ID_UsuarioMaximo
        '
        Me.ID_UsuarioMaximo.DataPropertyName = "ID_UsuarioMaximo"
        Me.ID_UsuarioMaximo.HeaderText = "ID_UsuarioMaximo"
        Me.ID_UsuarioMaximo.Name = "ID_UsuarioMaximo"
        Me.ID_UsuarioMaximo.ReadOnly = True
        Me.ID_UsuarioMaximo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ID_UsuarioMaximo.Visible = False
        '
        'CANTIDADREAL
        '
        Me.CANTIDADREAL.DataPropertyName = "CANTIDADREAL"
        Me.CANTIDADREAL.HeaderText = "CANTIDADREAL"
        Me.CANTIDADREAL.Name = "CANTIDADREAL"
        Me.CANTIDADREAL.ReadOnly = True
        Me.CANTIDADREAL.Visible = False
        '
        'FormMovimientoInventarioSalida
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(1400, 766)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelDetalles)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.lblPorcentaje)
        Me.Controls.Add(Me.ProgressBarAreas)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.gridInventarioFisico)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.gridDiferencias)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(1024, 768)
        Me.Name = "FormMovimientoInventarioSalida"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Captura de Inventario Físico"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.gridInventarioFisico, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.gridDiferencias, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.PanelDetalles.ResumeLayout(False)
        Me.PanelDetalles.PerformLayout()
        CType(Me.DataGridBusquedaCodigoDetalle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupArticulosDetalle.ResumeLayout(False)
        Me.GroupArticulosDetalle.PerformLayout()
        CType(Me.grdPedidoDetalles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
