<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormExtras
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormExtras))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gridPedido = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSEnviar = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.GroupArticulos = New System.Windows.Forms.GroupBox()
        Me.cmbTipo = New System.Windows.Forms.ComboBox()
        Me.txtPedido = New System.Windows.Forms.TextBox()
        Me.lbIDPedido = New System.Windows.Forms.Label()
        Me.btnBuscarPedido = New System.Windows.Forms.Button()
        Me.gridArticulos = New System.Windows.Forms.DataGridView()
        Me.cmbPedido = New System.Windows.Forms.ComboBox()
        Me.btnAgregar = New System.Windows.Forms.Button()
        Me.txtRango = New System.Windows.Forms.TextBox()
        Me.txtUnidad = New System.Windows.Forms.TextBox()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.txtCantidad = New System.Windows.Forms.TextBox()
        Me.lblIDArticulo = New System.Windows.Forms.Label()
        Me.txtArticulo = New System.Windows.Forms.TextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtUnidad2 = New System.Windows.Forms.TextBox()
        Me.ID_ARTICULO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NOMBRE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CANTIDAD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RANGO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UNIDAD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UNIDAD2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TOTAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AREA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.editado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.gridPedido, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.GroupArticulos.SuspendLayout()
        CType(Me.gridArticulos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gridPedido
        '
        Me.gridPedido.AllowUserToAddRows = False
        Me.gridPedido.AllowUserToDeleteRows = False
        Me.gridPedido.AllowUserToResizeRows = False
        Me.gridPedido.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridPedido.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_ARTICULO, Me.NOMBRE, Me.CANTIDAD, Me.RANGO, Me.UNIDAD, Me.UNIDAD2, Me.TOTAL, Me.AREA, Me.editado})
        Me.gridPedido.Location = New System.Drawing.Point(3, 260)
        Me.gridPedido.Name = "gridPedido"
        Me.gridPedido.RowHeadersVisible = False
        Me.gridPedido.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.gridPedido.Size = New System.Drawing.Size(694, 349)
        Me.gridPedido.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Yellow
        Me.Panel2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel2.Location = New System.Drawing.Point(5, 103)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(897, 5)
        Me.Panel2.TabIndex = 185
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel1.Location = New System.Drawing.Point(5, 91)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(897, 13)
        Me.Panel1.TabIndex = 184
        '
        'ToolStrip
        '
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.BackColor = System.Drawing.Color.White
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSEnviar, Me.TSSalir})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(1, -1)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(710, 96)
        Me.ToolStrip.TabIndex = 183
        Me.ToolStrip.Text = "ToolStrip"
        '
        'TSEnviar
        '
        Me.TSEnviar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSEnviar.Image = My.Resources.Resources.enviar
        Me.TSEnviar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSEnviar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSEnviar.Margin = New System.Windows.Forms.Padding(0, 1, 20, 2)
        Me.TSEnviar.Name = "TSEnviar"
        Me.TSEnviar.Size = New System.Drawing.Size(68, 93)
        Me.TSEnviar.Text = "Enviar"
        Me.TSEnviar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSEnviar.ToolTipText = "Guardar Pedido"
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
        'GroupArticulos
        '
        Me.GroupArticulos.BackColor = System.Drawing.Color.Transparent
        Me.GroupArticulos.Controls.Add(Me.txtUnidad2)
        Me.GroupArticulos.Controls.Add(Me.cmbTipo)
        Me.GroupArticulos.Controls.Add(Me.txtPedido)
        Me.GroupArticulos.Controls.Add(Me.lbIDPedido)
        Me.GroupArticulos.Controls.Add(Me.btnBuscarPedido)
        Me.GroupArticulos.Controls.Add(Me.gridArticulos)
        Me.GroupArticulos.Controls.Add(Me.cmbPedido)
        Me.GroupArticulos.Controls.Add(Me.btnAgregar)
        Me.GroupArticulos.Controls.Add(Me.txtRango)
        Me.GroupArticulos.Controls.Add(Me.txtUnidad)
        Me.GroupArticulos.Controls.Add(Me.txtTotal)
        Me.GroupArticulos.Controls.Add(Me.txtCantidad)
        Me.GroupArticulos.Controls.Add(Me.lblIDArticulo)
        Me.GroupArticulos.Controls.Add(Me.txtArticulo)
        Me.GroupArticulos.Controls.Add(Me.btnBuscar)
        Me.GroupArticulos.Controls.Add(Me.Label6)
        Me.GroupArticulos.Controls.Add(Me.Label3)
        Me.GroupArticulos.Controls.Add(Me.btnNuevo)
        Me.GroupArticulos.Controls.Add(Me.Label4)
        Me.GroupArticulos.Controls.Add(Me.Label5)
        Me.GroupArticulos.Controls.Add(Me.Label7)
        Me.GroupArticulos.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupArticulos.Location = New System.Drawing.Point(7, 108)
        Me.GroupArticulos.Name = "GroupArticulos"
        Me.GroupArticulos.Size = New System.Drawing.Size(690, 150)
        Me.GroupArticulos.TabIndex = 0
        Me.GroupArticulos.TabStop = False
        Me.GroupArticulos.Text = "Pedido "
        '
        'cmbTipo
        '
        Me.cmbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipo.FormattingEnabled = True
        Me.cmbTipo.Items.AddRange(New Object() {"PREVIO", "EXTRA"})
        Me.cmbTipo.Location = New System.Drawing.Point(406, 25)
        Me.cmbTipo.Name = "cmbTipo"
        Me.cmbTipo.Size = New System.Drawing.Size(147, 29)
        Me.cmbTipo.TabIndex = 1
        '
        'txtPedido
        '
        Me.txtPedido.Enabled = False
        Me.txtPedido.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPedido.Location = New System.Drawing.Point(477, 25)
        Me.txtPedido.MaxLength = 10
        Me.txtPedido.Name = "txtPedido"
        Me.txtPedido.Size = New System.Drawing.Size(73, 29)
        Me.txtPedido.TabIndex = 186
        Me.txtPedido.Tag = "Cantidad"
        Me.txtPedido.Visible = False
        '
        'lbIDPedido
        '
        Me.lbIDPedido.AutoSize = True
        Me.lbIDPedido.Location = New System.Drawing.Point(456, 33)
        Me.lbIDPedido.Name = "lbIDPedido"
        Me.lbIDPedido.Size = New System.Drawing.Size(0, 21)
        Me.lbIDPedido.TabIndex = 185
        Me.lbIDPedido.Visible = False
        '
        'btnBuscarPedido
        '
        Me.btnBuscarPedido.BackgroundImage = CType(resources.GetObject("btnBuscarPedido.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscarPedido.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBuscarPedido.Location = New System.Drawing.Point(281, 23)
        Me.btnBuscarPedido.Name = "btnBuscarPedido"
        Me.btnBuscarPedido.Size = New System.Drawing.Size(34, 31)
        Me.btnBuscarPedido.TabIndex = 184
        Me.btnBuscarPedido.TabStop = False
        Me.btnBuscarPedido.UseVisualStyleBackColor = True
        '
        'gridArticulos
        '
        Me.gridArticulos.AllowUserToAddRows = False
        Me.gridArticulos.AllowUserToDeleteRows = False
        Me.gridArticulos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gridArticulos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridArticulos.Location = New System.Drawing.Point(406, 29)
        Me.gridArticulos.Name = "gridArticulos"
        Me.gridArticulos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridArticulos.Size = New System.Drawing.Size(41, 20)
        Me.gridArticulos.TabIndex = 183
        '
        'cmbPedido
        '
        Me.cmbPedido.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPedido.FormattingEnabled = True
        Me.cmbPedido.Location = New System.Drawing.Point(79, 24)
        Me.cmbPedido.Name = "cmbPedido"
        Me.cmbPedido.Size = New System.Drawing.Size(199, 29)
        Me.cmbPedido.TabIndex = 0
        '
        'btnAgregar
        '
        Me.btnAgregar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAgregar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAgregar.Image = CType(resources.GetObject("btnAgregar.Image"), System.Drawing.Image)
        Me.btnAgregar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAgregar.Location = New System.Drawing.Point(562, 59)
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(115, 82)
        Me.btnAgregar.TabIndex = 6
        Me.btnAgregar.Text = "Agregar"
        Me.btnAgregar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAgregar.UseVisualStyleBackColor = True
        '
        'txtRango
        '
        Me.txtRango.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRango.Location = New System.Drawing.Point(239, 157)
        Me.txtRango.Name = "txtRango"
        Me.txtRango.ReadOnly = True
        Me.txtRango.Size = New System.Drawing.Size(59, 29)
        Me.txtRango.TabIndex = 113
        Me.txtRango.TabStop = False
        Me.txtRango.Tag = "Total"
        Me.txtRango.Visible = False
        '
        'txtUnidad
        '
        Me.txtUnidad.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnidad.Location = New System.Drawing.Point(156, 112)
        Me.txtUnidad.Name = "txtUnidad"
        Me.txtUnidad.ReadOnly = True
        Me.txtUnidad.Size = New System.Drawing.Size(210, 29)
        Me.txtUnidad.TabIndex = 4
        Me.txtUnidad.TabStop = False
        Me.txtUnidad.Tag = "Cantidad"
        '
        'txtTotal
        '
        Me.txtTotal.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(437, 112)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(115, 29)
        Me.txtTotal.TabIndex = 5
        Me.txtTotal.TabStop = False
        Me.txtTotal.Tag = "Total"
        '
        'txtCantidad
        '
        Me.txtCantidad.Enabled = False
        Me.txtCantidad.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCantidad.Location = New System.Drawing.Point(77, 112)
        Me.txtCantidad.MaxLength = 10
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(73, 29)
        Me.txtCantidad.TabIndex = 3
        Me.txtCantidad.Tag = "Cantidad"
        '
        'lblIDArticulo
        '
        Me.lblIDArticulo.AutoSize = True
        Me.lblIDArticulo.Location = New System.Drawing.Point(67, 89)
        Me.lblIDArticulo.Name = "lblIDArticulo"
        Me.lblIDArticulo.Size = New System.Drawing.Size(0, 21)
        Me.lblIDArticulo.TabIndex = 100
        Me.lblIDArticulo.Visible = False
        '
        'txtArticulo
        '
        Me.txtArticulo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtArticulo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArticulo.Location = New System.Drawing.Point(78, 61)
        Me.txtArticulo.Name = "txtArticulo"
        Me.txtArticulo.Size = New System.Drawing.Size(432, 29)
        Me.txtArticulo.TabIndex = 2
        Me.txtArticulo.Tag = "Articulo"
        '
        'btnBuscar
        '
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBuscar.Location = New System.Drawing.Point(519, 60)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(34, 31)
        Me.btnBuscar.TabIndex = 97
        Me.btnBuscar.TabStop = False
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 21)
        Me.Label6.TabIndex = 99
        Me.Label6.Text = "Artículo:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 21)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Pedido a:"
        '
        'btnNuevo
        '
        Me.btnNuevo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNuevo.Location = New System.Drawing.Point(317, 23)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(81, 31)
        Me.btnNuevo.TabIndex = 95
        Me.btnNuevo.Text = ">>>"
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(73, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 21)
        Me.Label4.TabIndex = 116
        Me.Label4.Text = "Cantidad"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(156, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 21)
        Me.Label5.TabIndex = 117
        Me.Label5.Text = "Unidad"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(437, 92)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 21)
        Me.Label7.TabIndex = 118
        Me.Label7.Text = "Total Unidad"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(557, -2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(141, 104)
        Me.PictureBox1.TabIndex = 186
        Me.PictureBox1.TabStop = False
        '
        'txtUnidad2
        '
        Me.txtUnidad2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnidad2.Location = New System.Drawing.Point(366, 112)
        Me.txtUnidad2.Name = "txtUnidad2"
        Me.txtUnidad2.ReadOnly = True
        Me.txtUnidad2.Size = New System.Drawing.Size(65, 29)
        Me.txtUnidad2.TabIndex = 187
        '
        'ID_ARTICULO
        '
        Me.ID_ARTICULO.DataPropertyName = "ID_ARTICULO"
        Me.ID_ARTICULO.HeaderText = "ID_ARTICULO"
        Me.ID_ARTICULO.Name = "ID_ARTICULO"
        Me.ID_ARTICULO.ReadOnly = True
        Me.ID_ARTICULO.Visible = False
        Me.ID_ARTICULO.Width = 60
        '
        'NOMBRE
        '
        Me.NOMBRE.DataPropertyName = "NOMBRE"
        Me.NOMBRE.HeaderText = "NOMBRE"
        Me.NOMBRE.Name = "NOMBRE"
        Me.NOMBRE.ReadOnly = True
        Me.NOMBRE.Width = 260
        '
        'CANTIDAD
        '
        Me.CANTIDAD.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N4"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.CANTIDAD.DefaultCellStyle = DataGridViewCellStyle5
        Me.CANTIDAD.HeaderText = "CANTIDAD"
        Me.CANTIDAD.MaxInputLength = 10
        Me.CANTIDAD.Name = "CANTIDAD"
        Me.CANTIDAD.Width = 80
        '
        'RANGO
        '
        Me.RANGO.DataPropertyName = "RANGO"
        Me.RANGO.HeaderText = "RANGO"
        Me.RANGO.Name = "RANGO"
        Me.RANGO.ReadOnly = True
        Me.RANGO.Width = 120
        '
        'UNIDAD
        '
        Me.UNIDAD.DataPropertyName = "UNIDAD"
        Me.UNIDAD.HeaderText = "UNIDAD"
        Me.UNIDAD.Name = "UNIDAD"
        Me.UNIDAD.ReadOnly = True
        Me.UNIDAD.Width = 210
        '
        'UNIDAD2
        '
        Me.UNIDAD2.DataPropertyName = "UNIDAD2"
        Me.UNIDAD2.HeaderText = ""
        Me.UNIDAD2.Name = "UNIDAD2"
        Me.UNIDAD2.ReadOnly = True
        '
        'TOTAL
        '
        Me.TOTAL.DataPropertyName = "TOTAL"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TOTAL.DefaultCellStyle = DataGridViewCellStyle1
        Me.TOTAL.HeaderText = "TOTAL UNIDAD"
        Me.TOTAL.Name = "TOTAL"
        Me.TOTAL.ReadOnly = True
        '
        'AREA
        '
        Me.AREA.DataPropertyName = "AREA"
        Me.AREA.HeaderText = "AREA"
        Me.AREA.Name = "AREA"
        Me.AREA.ReadOnly = True
        Me.AREA.Visible = False
        '
        'editado
        '
        DataGridViewCellStyle6.NullValue = "0"
        Me.editado.DefaultCellStyle = DataGridViewCellStyle6
        Me.editado.HeaderText = "EDITADO"
        Me.editado.Name = "editado"
        Me.editado.ReadOnly = True
        Me.editado.Visible = False
        '
        'FormExtras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 614)
        Me.ControlBox = False
        Me.Controls.Add(Me.gridPedido)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupArticulos)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Name = "FormExtras"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pedidos Previo y Extra"
        CType(Me.gridPedido, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.GroupArticulos.ResumeLayout(False)
        Me.GroupArticulos.PerformLayout()
        CType(Me.gridArticulos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gridPedido As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents TSEnviar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupArticulos As System.Windows.Forms.GroupBox
    Friend WithEvents btnAgregar As System.Windows.Forms.Button
    Friend WithEvents txtRango As System.Windows.Forms.TextBox
    Friend WithEvents txtUnidad As System.Windows.Forms.TextBox
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtCantidad As System.Windows.Forms.TextBox
    Friend WithEvents lblIDArticulo As System.Windows.Forms.Label
    Friend WithEvents txtArticulo As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbPedido As System.Windows.Forms.ComboBox
    Friend WithEvents gridArticulos As System.Windows.Forms.DataGridView
    Friend WithEvents btnBuscarPedido As System.Windows.Forms.Button
    Friend WithEvents lbIDPedido As System.Windows.Forms.Label
    Friend WithEvents txtPedido As System.Windows.Forms.TextBox
    Friend WithEvents cmbTipo As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtUnidad2 As System.Windows.Forms.TextBox
    Friend WithEvents ID_ARTICULO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NOMBRE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CANTIDAD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RANGO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UNIDAD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UNIDAD2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TOTAL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AREA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents editado As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
