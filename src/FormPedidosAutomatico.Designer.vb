<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPedidosAutomatico
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPedidosAutomatico))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtFolio = New System.Windows.Forms.TextBox()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.DataGridPedidos = New System.Windows.Forms.DataGridView()
        Me.ID_ARTICULO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NOMBRE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EXISTENCIA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.REORDEN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PEDIDO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PEDIDO2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UNIDAD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RANGO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UNIDAD2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UNIDADC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupArticulos = New System.Windows.Forms.GroupBox()
        Me.CheckCeros = New System.Windows.Forms.CheckBox()
        Me.lblPedidoEnviado = New System.Windows.Forms.Label()
        Me.ComboPedidos = New System.Windows.Forms.ComboBox()
        Me.lblFolio = New System.Windows.Forms.Label()
        Me.CheckBusquedaPedido = New System.Windows.Forms.CheckBox()
        Me.btnBuscarPedido = New System.Windows.Forms.Button()
        Me.ComboFolio = New System.Windows.Forms.ComboBox()
        Me.DateTimePedido = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSGuardar = New System.Windows.Forms.ToolStripButton()
        Me.TSEnviar = New System.Windows.Forms.ToolStripButton()
        Me.TSVerificar = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.DataGridPedidos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupArticulos.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 25)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Folio:"
        '
        'txtFolio
        '
        Me.txtFolio.Enabled = False
        Me.txtFolio.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFolio.Location = New System.Drawing.Point(67, 24)
        Me.txtFolio.Name = "txtFolio"
        Me.txtFolio.Size = New System.Drawing.Size(112, 29)
        Me.txtFolio.TabIndex = 1
        '
        'btnNuevo
        '
        Me.btnNuevo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNuevo.Location = New System.Drawing.Point(185, 24)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(55, 29)
        Me.btnNuevo.TabIndex = 95
        Me.btnNuevo.Text = ">>>"
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'DataGridPedidos
        '
        Me.DataGridPedidos.AllowUserToAddRows = False
        Me.DataGridPedidos.AllowUserToDeleteRows = False
        Me.DataGridPedidos.AllowUserToResizeRows = False
        Me.DataGridPedidos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridPedidos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_ARTICULO, Me.NOMBRE, Me.EXISTENCIA, Me.REORDEN, Me.PEDIDO, Me.PEDIDO2, Me.UNIDAD, Me.RANGO, Me.UNIDAD2, Me.UNIDADC})
        Me.DataGridPedidos.Location = New System.Drawing.Point(1, 194)
        Me.DataGridPedidos.Name = "DataGridPedidos"
        Me.DataGridPedidos.RowHeadersVisible = False
        Me.DataGridPedidos.RowTemplate.DividerHeight = 2
        Me.DataGridPedidos.RowTemplate.Height = 30
        Me.DataGridPedidos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridPedidos.Size = New System.Drawing.Size(678, 500)
        Me.DataGridPedidos.TabIndex = 150
        '
        'ID_ARTICULO
        '
        Me.ID_ARTICULO.DataPropertyName = "ID_ARTICULO"
        Me.ID_ARTICULO.HeaderText = "ID_ARTICULO"
        Me.ID_ARTICULO.Name = "ID_ARTICULO"
        Me.ID_ARTICULO.Visible = False
        '
        'NOMBRE
        '
        Me.NOMBRE.DataPropertyName = "NOMBRE"
        Me.NOMBRE.HeaderText = "NOMBRE"
        Me.NOMBRE.Name = "NOMBRE"
        Me.NOMBRE.ReadOnly = True
        Me.NOMBRE.Width = 220
        '
        'EXISTENCIA
        '
        Me.EXISTENCIA.DataPropertyName = "EXISTENCIA"
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.EXISTENCIA.DefaultCellStyle = DataGridViewCellStyle51
        Me.EXISTENCIA.HeaderText = "EXISTENCIA"
        Me.EXISTENCIA.Name = "EXISTENCIA"
        Me.EXISTENCIA.ReadOnly = True
        Me.EXISTENCIA.Visible = False
        Me.EXISTENCIA.Width = 75
        '
        'REORDEN
        '
        Me.REORDEN.DataPropertyName = "REORDEN"
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.REORDEN.DefaultCellStyle = DataGridViewCellStyle52
        Me.REORDEN.HeaderText = "REORDEN"
        Me.REORDEN.Name = "REORDEN"
        Me.REORDEN.ReadOnly = True
        Me.REORDEN.Visible = False
        Me.REORDEN.Width = 70
        '
        'PEDIDO
        '
        Me.PEDIDO.DataPropertyName = "PEDIDO"
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle53.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PEDIDO.DefaultCellStyle = DataGridViewCellStyle53
        Me.PEDIDO.HeaderText = "PEDIDO"
        Me.PEDIDO.Name = "PEDIDO"
        Me.PEDIDO.Width = 80
        '
        'PEDIDO2
        '
        Me.PEDIDO2.DataPropertyName = "PEDIDO2"
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle54.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle54.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PEDIDO2.DefaultCellStyle = DataGridViewCellStyle54
        Me.PEDIDO2.HeaderText = "SUGERIDO"
        Me.PEDIDO2.Name = "PEDIDO2"
        Me.PEDIDO2.ReadOnly = True
        Me.PEDIDO2.Width = 70
        '
        'UNIDAD
        '
        Me.UNIDAD.DataPropertyName = "UNIDAD"
        Me.UNIDAD.HeaderText = "UNIDAD"
        Me.UNIDAD.Name = "UNIDAD"
        Me.UNIDAD.ReadOnly = True
        Me.UNIDAD.Visible = False
        '
        'RANGO
        '
        Me.RANGO.DataPropertyName = "RANGO"
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.RANGO.DefaultCellStyle = DataGridViewCellStyle55
        Me.RANGO.HeaderText = "RANGO"
        Me.RANGO.Name = "RANGO"
        Me.RANGO.ReadOnly = True
        Me.RANGO.Width = 70
        '
        'UNIDAD2
        '
        Me.UNIDAD2.DataPropertyName = "UNIDAD2"
        Me.UNIDAD2.HeaderText = "UNIDAD"
        Me.UNIDAD2.Name = "UNIDAD2"
        Me.UNIDAD2.ReadOnly = True
        Me.UNIDAD2.Visible = False
        '
        'UNIDADC
        '
        Me.UNIDADC.DataPropertyName = "UNIDADC"
        Me.UNIDADC.HeaderText = "UNIDADC"
        Me.UNIDADC.Name = "UNIDADC"
        Me.UNIDADC.ReadOnly = True
        Me.UNIDADC.Width = 300
        '
        'GroupArticulos
        '
        Me.GroupArticulos.BackColor = System.Drawing.Color.Transparent
        Me.GroupArticulos.Controls.Add(Me.CheckCeros)
        Me.GroupArticulos.Controls.Add(Me.lblPedidoEnviado)
        Me.GroupArticulos.Controls.Add(Me.ComboPedidos)
        Me.GroupArticulos.Controls.Add(Me.lblFolio)
        Me.GroupArticulos.Controls.Add(Me.CheckBusquedaPedido)
        Me.GroupArticulos.Controls.Add(Me.btnBuscarPedido)
        Me.GroupArticulos.Controls.Add(Me.ComboFolio)
        Me.GroupArticulos.Controls.Add(Me.DateTimePedido)
        Me.GroupArticulos.Controls.Add(Me.txtFolio)
        Me.GroupArticulos.Controls.Add(Me.Label3)
        Me.GroupArticulos.Controls.Add(Me.btnNuevo)
        Me.GroupArticulos.Controls.Add(Me.Label1)
        Me.GroupArticulos.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupArticulos.Location = New System.Drawing.Point(3, 109)
        Me.GroupArticulos.Name = "GroupArticulos"
        Me.GroupArticulos.Size = New System.Drawing.Size(672, 82)
        Me.GroupArticulos.TabIndex = 151
        Me.GroupArticulos.TabStop = False
        Me.GroupArticulos.Text = "Articulo"
        '
        'CheckCeros
        '
        Me.CheckCeros.AutoSize = True
        Me.CheckCeros.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckCeros.Location = New System.Drawing.Point(410, 56)
        Me.CheckCeros.Name = "CheckCeros"
        Me.CheckCeros.Size = New System.Drawing.Size(253, 25)
        Me.CheckCeros.TabIndex = 104
        Me.CheckCeros.Text = "Poner todos los articulos en 0"
        Me.CheckCeros.UseVisualStyleBackColor = True
        Me.CheckCeros.Visible = False
        '
        'lblPedidoEnviado
        '
        Me.lblPedidoEnviado.AutoSize = True
        Me.lblPedidoEnviado.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPedidoEnviado.ForeColor = System.Drawing.Color.Red
        Me.lblPedidoEnviado.Location = New System.Drawing.Point(10, 57)
        Me.lblPedidoEnviado.Name = "lblPedidoEnviado"
        Me.lblPedidoEnviado.Size = New System.Drawing.Size(0, 21)
        Me.lblPedidoEnviado.TabIndex = 103
        '
        'ComboPedidos
        '
        Me.ComboPedidos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPedidos.FormattingEnabled = True
        Me.ComboPedidos.Location = New System.Drawing.Point(344, 22)
        Me.ComboPedidos.Name = "ComboPedidos"
        Me.ComboPedidos.Size = New System.Drawing.Size(320, 29)
        Me.ComboPedidos.TabIndex = 101
        '
        'lblFolio
        '
        Me.lblFolio.AutoSize = True
        Me.lblFolio.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFolio.Location = New System.Drawing.Point(876, 59)
        Me.lblFolio.Name = "lblFolio"
        Me.lblFolio.Size = New System.Drawing.Size(0, 21)
        Me.lblFolio.TabIndex = 100
        Me.lblFolio.Visible = False
        '
        'CheckBusquedaPedido
        '
        Me.CheckBusquedaPedido.AutoSize = True
        Me.CheckBusquedaPedido.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBusquedaPedido.Location = New System.Drawing.Point(741, 32)
        Me.CheckBusquedaPedido.Name = "CheckBusquedaPedido"
        Me.CheckBusquedaPedido.Size = New System.Drawing.Size(15, 14)
        Me.CheckBusquedaPedido.TabIndex = 99
        Me.CheckBusquedaPedido.UseVisualStyleBackColor = True
        Me.CheckBusquedaPedido.Visible = False
        '
        'btnBuscarPedido
        '
        Me.btnBuscarPedido.Enabled = False
        Me.btnBuscarPedido.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscarPedido.Location = New System.Drawing.Point(1052, 25)
        Me.btnBuscarPedido.Name = "btnBuscarPedido"
        Me.btnBuscarPedido.Size = New System.Drawing.Size(82, 58)
        Me.btnBuscarPedido.TabIndex = 98
        Me.btnBuscarPedido.Text = "Mostrar"
        Me.btnBuscarPedido.UseVisualStyleBackColor = True
        Me.btnBuscarPedido.Visible = False
        '
        'ComboFolio
        '
        Me.ComboFolio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFolio.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboFolio.FormattingEnabled = True
        Me.ComboFolio.Location = New System.Drawing.Point(899, 56)
        Me.ComboFolio.Name = "ComboFolio"
        Me.ComboFolio.Size = New System.Drawing.Size(147, 29)
        Me.ComboFolio.TabIndex = 97
        Me.ComboFolio.Visible = False
        '
        'DateTimePedido
        '
        Me.DateTimePedido.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePedido.Location = New System.Drawing.Point(759, 25)
        Me.DateTimePedido.Name = "DateTimePedido"
        Me.DateTimePedido.Size = New System.Drawing.Size(287, 29)
        Me.DateTimePedido.TabIndex = 96
        Me.DateTimePedido.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(258, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 25)
        Me.Label1.TabIndex = 102
        Me.Label1.Text = "Pedido a:"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Yellow
        Me.Panel2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel2.Location = New System.Drawing.Point(-1, 99)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(753, 5)
        Me.Panel2.TabIndex = 154
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel1.Location = New System.Drawing.Point(-1, 91)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(753, 8)
        Me.Panel1.TabIndex = 153
        '
        'ToolStrip
        '
        Me.ToolStrip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.BackColor = System.Drawing.Color.White
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSGuardar, Me.TSEnviar, Me.TSVerificar, Me.TSSalir})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(-4, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(693, 96)
        Me.ToolStrip.TabIndex = 152
        Me.ToolStrip.Text = "ToolStrip"
        '
        'TSGuardar
        '
        Me.TSGuardar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSGuardar.Image = My.Resources.Resources.Save_as
        Me.TSGuardar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSGuardar.Margin = New System.Windows.Forms.Padding(0, 1, 20, 2)
        Me.TSGuardar.Name = "TSGuardar"
        Me.TSGuardar.Size = New System.Drawing.Size(68, 93)
        Me.TSGuardar.Text = "Guardar"
        Me.TSGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSGuardar.ToolTipText = "Guardar Pedido"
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
        Me.TSEnviar.ToolTipText = "Enviar"
        '
        'TSVerificar
        '
        Me.TSVerificar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSVerificar.Image = CType(resources.GetObject("TSVerificar.Image"), System.Drawing.Image)
        Me.TSVerificar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSVerificar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSVerificar.Margin = New System.Windows.Forms.Padding(0, 1, 20, 2)
        Me.TSVerificar.Name = "TSVerificar"
        Me.TSVerificar.Size = New System.Drawing.Size(68, 93)
        Me.TSVerificar.Text = "Verificar"
        Me.TSVerificar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSVerificar.ToolTipText = "Verificar que el pedido se ha recibido en planta"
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
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(539, -4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(141, 104)
        Me.PictureBox1.TabIndex = 193
        Me.PictureBox1.TabStop = False
        '
        'FormPedidosAutomatico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(679, 697)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupArticulos)
        Me.Controls.Add(Me.DataGridPedidos)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FormPedidosAutomatico"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pedidos Automaticos"
        CType(Me.DataGridPedidos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupArticulos.ResumeLayout(False)
        Me.GroupArticulos.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFolio As System.Windows.Forms.TextBox
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents DataGridPedidos As System.Windows.Forms.DataGridView
    Friend WithEvents GroupArticulos As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents TSGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSEnviar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSVerificar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblFolio As System.Windows.Forms.Label
    Friend WithEvents CheckBusquedaPedido As System.Windows.Forms.CheckBox
    Friend WithEvents btnBuscarPedido As System.Windows.Forms.Button
    Friend WithEvents ComboFolio As System.Windows.Forms.ComboBox
    Friend WithEvents DateTimePedido As System.Windows.Forms.DateTimePicker
    Friend WithEvents ComboPedidos As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPedidoEnviado As System.Windows.Forms.Label
    Friend WithEvents CheckCeros As System.Windows.Forms.CheckBox
    Friend WithEvents ID_ARTICULO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NOMBRE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EXISTENCIA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents REORDEN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PEDIDO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PEDIDO2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UNIDAD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RANGO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UNIDAD2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UNIDADC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
