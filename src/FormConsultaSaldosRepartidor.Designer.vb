<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormConsultaSaldosRepartidor
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormConsultaSaldosRepartidor))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TSGuardar = New System.Windows.Forms.ToolStripButton()
        Me.TSExcel = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.gridRepartidores = New System.Windows.Forms.DataGridView()
        Me.seleccion = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.id_repartidor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_repartidorsucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NOMBRE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.totalVentas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.totalRetiros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.retiros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.faltante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipo_pago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PRESTAMO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ProgressBarAreas = New System.Windows.Forms.ProgressBar()
        Me.lblPorcentaje = New System.Windows.Forms.Label()
        Me.panelTotal = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtTotalTarjeta = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtTotalEfectivo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.gridRepartidores, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.panelTotal.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1099, 112)
        Me.Panel1.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.Yellow
        Me.Panel4.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel4.Location = New System.Drawing.Point(-5, 103)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1103, 6)
        Me.Panel4.TabIndex = 48
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.Navy
        Me.Panel3.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel3.Location = New System.Drawing.Point(-5, 92)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1103, 13)
        Me.Panel3.TabIndex = 47
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(951, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(147, 97)
        Me.PictureBox1.TabIndex = 188
        Me.PictureBox1.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Window
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSGuardar, Me.TSExcel, Me.TSSalir})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(5, 2)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1094, 96)
        Me.ToolStrip1.TabIndex = 46
        Me.ToolStrip1.Text = "ToolStrip"
        '
        'TSGuardar
        '
        Me.TSGuardar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSGuardar.Image = Global.WindowsApplication1.My.Resources.Resources.dolar
        Me.TSGuardar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSGuardar.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSGuardar.Name = "TSGuardar"
        Me.TSGuardar.Size = New System.Drawing.Size(96, 93)
        Me.TSGuardar.Text = "Retiro"
        Me.TSGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSGuardar.ToolTipText = "Retiro"
        '
        'TSExcel
        '
        Me.TSExcel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSExcel.Image = CType(resources.GetObject("TSExcel.Image"), System.Drawing.Image)
        Me.TSExcel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSExcel.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSExcel.Name = "TSExcel"
        Me.TSExcel.Size = New System.Drawing.Size(69, 93)
        Me.TSExcel.Text = "Excel"
        Me.TSExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSExcel.ToolTipText = "Exportar información en pantalla a Excel"
        Me.TSExcel.Visible = False
        '
        'TSSalir
        '
        Me.TSSalir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSalir.Image = Global.WindowsApplication1.My.Resources.Resources.salir
        Me.TSSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSalir.Name = "TSSalir"
        Me.TSSalir.Size = New System.Drawing.Size(68, 93)
        Me.TSSalir.Text = "Salir"
        Me.TSSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSSalir.ToolTipText = "Salir de Ventana"
        '
        'gridRepartidores
        '
        Me.gridRepartidores.AllowUserToAddRows = False
        Me.gridRepartidores.AllowUserToDeleteRows = False
        Me.gridRepartidores.AllowUserToResizeColumns = False
        Me.gridRepartidores.AllowUserToResizeRows = False
        Me.gridRepartidores.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridRepartidores.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridRepartidores.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.seleccion, Me.id_repartidor, Me.id_repartidorsucursal, Me.NOMBRE, Me.totalVentas, Me.totalRetiros, Me.retiros, Me.faltante, Me.tipo_pago, Me.PRESTAMO})
        Me.gridRepartidores.Location = New System.Drawing.Point(2, 141)
        Me.gridRepartidores.Name = "gridRepartidores"
        Me.gridRepartidores.ReadOnly = True
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridRepartidores.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.gridRepartidores.RowHeadersVisible = False
        Me.gridRepartidores.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.gridRepartidores.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.gridRepartidores.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gridRepartidores.RowTemplate.DividerHeight = 3
        Me.gridRepartidores.RowTemplate.Height = 50
        Me.gridRepartidores.RowTemplate.ReadOnly = True
        Me.gridRepartidores.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridRepartidores.Size = New System.Drawing.Size(1095, 368)
        Me.gridRepartidores.TabIndex = 1
        '
        'seleccion
        '
        Me.seleccion.Frozen = True
        Me.seleccion.HeaderText = "SELECCIONA"
        Me.seleccion.Name = "seleccion"
        Me.seleccion.ReadOnly = True
        Me.seleccion.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.seleccion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.seleccion.Width = 80
        '
        'id_repartidor
        '
        Me.id_repartidor.Frozen = True
        Me.id_repartidor.HeaderText = ""
        Me.id_repartidor.Name = "id_repartidor"
        Me.id_repartidor.ReadOnly = True
        Me.id_repartidor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.id_repartidor.Visible = False
        Me.id_repartidor.Width = 50
        '
        'id_repartidorsucursal
        '
        Me.id_repartidorsucursal.Frozen = True
        Me.id_repartidorsucursal.HeaderText = ""
        Me.id_repartidorsucursal.Name = "id_repartidorsucursal"
        Me.id_repartidorsucursal.ReadOnly = True
        Me.id_repartidorsucursal.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.id_repartidorsucursal.Visible = False
        Me.id_repartidorsucursal.Width = 50
        '
        'NOMBRE
        '
        Me.NOMBRE.Frozen = True
        Me.NOMBRE.HeaderText = "NOMBRE DEL REPARTIDOR"
        Me.NOMBRE.Name = "NOMBRE"
        Me.NOMBRE.ReadOnly = True
        Me.NOMBRE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.NOMBRE.Width = 300
        '
        'totalVentas
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "C2"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.totalVentas.DefaultCellStyle = DataGridViewCellStyle2
        Me.totalVentas.Frozen = True
        Me.totalVentas.HeaderText = "TOTAL DE VENTAS"
        Me.totalVentas.Name = "totalVentas"
        Me.totalVentas.ReadOnly = True
        Me.totalVentas.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.totalVentas.Width = 150
        '
        'totalRetiros
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "C2"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.totalRetiros.DefaultCellStyle = DataGridViewCellStyle3
        Me.totalRetiros.Frozen = True
        Me.totalRetiros.HeaderText = "TOTAL DE RETIROS"
        Me.totalRetiros.Name = "totalRetiros"
        Me.totalRetiros.ReadOnly = True
        Me.totalRetiros.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.totalRetiros.Width = 150
        '
        'retiros
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.retiros.DefaultCellStyle = DataGridViewCellStyle4
        Me.retiros.Frozen = True
        Me.retiros.HeaderText = "# RETIROS"
        Me.retiros.Name = "retiros"
        Me.retiros.ReadOnly = True
        Me.retiros.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.retiros.Width = 90
        '
        'faltante
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "C2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.faltante.DefaultCellStyle = DataGridViewCellStyle5
        Me.faltante.Frozen = True
        Me.faltante.HeaderText = "FALTA DE RETIRO"
        Me.faltante.Name = "faltante"
        Me.faltante.ReadOnly = True
        Me.faltante.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.faltante.Width = 120
        '
        'tipo_pago
        '
        Me.tipo_pago.HeaderText = "TIPO DE PAGO"
        Me.tipo_pago.MinimumWidth = 200
        Me.tipo_pago.Name = "tipo_pago"
        Me.tipo_pago.ReadOnly = True
        Me.tipo_pago.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.tipo_pago.Width = 200
        '
        'PRESTAMO
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PRESTAMO.DefaultCellStyle = DataGridViewCellStyle6
        Me.PRESTAMO.HeaderText = "PRESTAMO"
        Me.PRESTAMO.Name = "PRESTAMO"
        Me.PRESTAMO.ReadOnly = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.ProgressBarAreas)
        Me.Panel2.Controls.Add(Me.lblPorcentaje)
        Me.Panel2.Location = New System.Drawing.Point(2, 552)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1099, 25)
        Me.Panel2.TabIndex = 140
        '
        'ProgressBarAreas
        '
        Me.ProgressBarAreas.Location = New System.Drawing.Point(166, 6)
        Me.ProgressBarAreas.Name = "ProgressBarAreas"
        Me.ProgressBarAreas.Size = New System.Drawing.Size(519, 15)
        Me.ProgressBarAreas.TabIndex = 140
        Me.ProgressBarAreas.Visible = False
        '
        'lblPorcentaje
        '
        Me.lblPorcentaje.AutoSize = True
        Me.lblPorcentaje.BackColor = System.Drawing.Color.Transparent
        Me.lblPorcentaje.Location = New System.Drawing.Point(142, 8)
        Me.lblPorcentaje.Name = "lblPorcentaje"
        Me.lblPorcentaje.Size = New System.Drawing.Size(13, 13)
        Me.lblPorcentaje.TabIndex = 141
        Me.lblPorcentaje.Text = "0"
        Me.lblPorcentaje.Visible = False
        '
        'panelTotal
        '
        Me.panelTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelTotal.Controls.Add(Me.Label6)
        Me.panelTotal.Controls.Add(Me.Label5)
        Me.panelTotal.Controls.Add(Me.txtTotalTarjeta)
        Me.panelTotal.Controls.Add(Me.Label4)
        Me.panelTotal.Controls.Add(Me.TxtTotalEfectivo)
        Me.panelTotal.Controls.Add(Me.Label3)
        Me.panelTotal.Controls.Add(Me.txtTotal)
        Me.panelTotal.Controls.Add(Me.Label1)
        Me.panelTotal.Location = New System.Drawing.Point(3, 511)
        Me.panelTotal.Name = "panelTotal"
        Me.panelTotal.Size = New System.Drawing.Size(1097, 39)
        Me.panelTotal.TabIndex = 141
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(705, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(21, 21)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "="
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(434, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(21, 21)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "+"
        '
        'txtTotalTarjeta
        '
        Me.txtTotalTarjeta.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalTarjeta.Location = New System.Drawing.Point(554, 4)
        Me.txtTotalTarjeta.Name = "txtTotalTarjeta"
        Me.txtTotalTarjeta.ReadOnly = True
        Me.txtTotalTarjeta.Size = New System.Drawing.Size(143, 29)
        Me.txtTotalTarjeta.TabIndex = 5
        Me.txtTotalTarjeta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(461, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 21)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Tarjeta:   $"
        '
        'TxtTotalEfectivo
        '
        Me.TxtTotalEfectivo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTotalEfectivo.Location = New System.Drawing.Point(285, 5)
        Me.TxtTotalEfectivo.Name = "TxtTotalEfectivo"
        Me.TxtTotalEfectivo.ReadOnly = True
        Me.TxtTotalEfectivo.Size = New System.Drawing.Size(143, 29)
        Me.TxtTotalEfectivo.TabIndex = 3
        Me.TxtTotalEfectivo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(184, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 21)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Efectivo:   $"
        '
        'txtTotal
        '
        Me.txtTotal.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(946, 5)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(143, 29)
        Me.txtTotal.TabIndex = 1
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(732, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(195, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Total Venta Telefono:   $"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(9, 117)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(581, 17)
        Me.Label2.TabIndex = 142
        Me.Label2.Text = "NOTA: Los pedidos ""TODO PAGADO"", NO es necesario que se descuenten a los repartidore" &
    "s."
        '
        'FormConsultaSaldosRepartidor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(1100, 577)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.gridRepartidores)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.panelTotal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "FormConsultaSaldosRepartidor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "------------"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.gridRepartidores, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.panelTotal.ResumeLayout(False)
        Me.panelTotal.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents TSGuardar As ToolStripButton
    Friend WithEvents TSExcel As ToolStripButton
    Friend WithEvents TSSalir As ToolStripButton
    Friend WithEvents gridRepartidores As DataGridView
    Friend WithEvents Panel2 As Panel
    Friend WithEvents ProgressBarAreas As ProgressBar
    Friend WithEvents lblPorcentaje As Label
    Friend WithEvents panelTotal As Panel
    Friend WithEvents txtTotal As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtTotalTarjeta As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtTotalEfectivo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents seleccion As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents id_repartidor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_repartidorsucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NOMBRE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totalVentas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents totalRetiros As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents retiros As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents faltante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipo_pago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PRESTAMO As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
