Partial Class FormPedidosEspeciales
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPedidosEspeciales))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlFormaPago = New System.Windows.Forms.Panel()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnEfectivoTarjeta = New System.Windows.Forms.Button()
        Me.btnPagoSalir = New System.Windows.Forms.Button()
        Me.btnPagoTarjeta = New System.Windows.Forms.Button()
        Me.btnPagoEfectivo = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.grpArticulo = New System.Windows.Forms.GroupBox()
        Me.lblCantidadRollos = New System.Windows.Forms.Label()
        Me.lblRollosDisponibles = New System.Windows.Forms.Label()
        Me.btnAgregarProducto = New System.Windows.Forms.Button()
        Me.txtCantidad = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPrecio = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnProducto = New System.Windows.Forms.Button()
        Me.txtProducto = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.gridProducto = New System.Windows.Forms.DataGridView()
        Me.id_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.precioTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.modificado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Agregar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.quitar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnCobrar = New System.Windows.Forms.Button()
        Me.txtAnticipoTotales = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grpCliente = New System.Windows.Forms.GroupBox()
        Me.txtObservaciones = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtNumero = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtColonia = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtCalle = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtTelefono = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblAvisoTel = New System.Windows.Forms.Label()
        Me.chkEntrega = New System.Windows.Forms.CheckBox()
        Me.gridTelefono = New System.Windows.Forms.DataGridView()
        Me.btnLimpiar = New System.Windows.Forms.Button()
        Me.btnbuscarPedido = New System.Windows.Forms.Button()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.btnAgregarCliente = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtOrden = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.TSImprimir = New System.Windows.Forms.ToolStripButton()
        Me.TSModificar = New System.Windows.Forms.ToolStripButton()
        Me.TSGuardar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSTerminarVenta = New System.Windows.Forms.ToolStripButton()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtFechaEntrega = New System.Windows.Forms.DateTimePicker()
        Me.DataGridBusquedaCodigo = New System.Windows.Forms.DataGridView()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblIdOrden = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pnlTarjeta = New System.Windows.Forms.Panel()
        Me.gbPago = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtFaltante = New System.Windows.Forms.TextBox()
        Me.gridPagos = New System.Windows.Forms.DataGridView()
        Me.ID_TIPOPAGOVENTA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FORMADEPAGO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IMPORTE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IMPORTEREAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtOperacion = New System.Windows.Forms.TextBox()
        Me.lbOperacion = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtTotalVenta = New System.Windows.Forms.TextBox()
        Me.txtTotalRecibido = New System.Windows.Forms.TextBox()
        Me.txtCambio = New System.Windows.Forms.TextBox()
        Me.btnTarjeta = New System.Windows.Forms.Button()
        Me.btnEfectivo = New System.Windows.Forms.Button()
        Me.txtEfectivo = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnLimpiarPago = New System.Windows.Forms.Button()
        Me.btnRegresar = New System.Windows.Forms.Button()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblFormaPago = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblTotalPagado = New System.Windows.Forms.Label()
        Me.lblIdCliente = New System.Windows.Forms.Label()
        Me.lblIdTipoPago = New System.Windows.Forms.Label()
        Me.lblIdClienteSucursal = New System.Windows.Forms.Label()
        Me.txtIdOrdenSucursal = New System.Windows.Forms.TextBox()
        Me.lblIdPedidoSucursal = New System.Windows.Forms.Label()
        Me.lblIdArticulo = New System.Windows.Forms.Label()
        Me.lblMensajeSurtir = New System.Windows.Forms.Label()
        Me.cmbSucursal = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtAnticipoDado = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.pnlAnticipos = New System.Windows.Forms.Panel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.gridAnticipos = New System.Windows.Forms.DataGridView()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.btnAnticipos = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.chkEntregados = New System.Windows.Forms.CheckBox()
        Me.cmbHorarios = New System.Windows.Forms.ComboBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.pnlFormaPago.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpArticulo.SuspendLayout()
        CType(Me.gridProducto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCliente.SuspendLayout()
        CType(Me.gridTelefono, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.DataGridBusquedaCodigo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTarjeta.SuspendLayout()
        Me.gbPago.SuspendLayout()
        CType(Me.gridPagos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.pnlAnticipos.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.gridAnticipos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlFormaPago
        '
        Me.pnlFormaPago.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pnlFormaPago.BackColor = System.Drawing.Color.Transparent
        Me.pnlFormaPago.BackgroundImage = My.Resources.Resources.bgazul2
        Me.pnlFormaPago.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlFormaPago.Controls.Add(Me.PictureBox3)
        Me.pnlFormaPago.Controls.Add(Me.GroupBox5)
        Me.pnlFormaPago.Controls.Add(Me.Label17)
        Me.pnlFormaPago.Controls.Add(Me.PictureBox2)
        Me.pnlFormaPago.Controls.Add(Me.GroupBox2)
        Me.pnlFormaPago.Controls.Add(Me.Label20)
        Me.pnlFormaPago.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlFormaPago.Location = New System.Drawing.Point(868, 119)
        Me.pnlFormaPago.Name = "pnlFormaPago"
        Me.pnlFormaPago.Size = New System.Drawing.Size(342, 394)
        Me.pnlFormaPago.TabIndex = 431
        Me.pnlFormaPago.Visible = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox3.ErrorImage = Nothing
        Me.PictureBox3.Image = My.Resources.Resources.cerrar24x24
        Me.PictureBox3.Location = New System.Drawing.Point(304, 12)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(30, 28)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox3.TabIndex = 10
        Me.PictureBox3.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.White
        Me.GroupBox5.Controls.Add(Me.btnEfectivoTarjeta)
        Me.GroupBox5.Controls.Add(Me.btnPagoSalir)
        Me.GroupBox5.Controls.Add(Me.btnPagoTarjeta)
        Me.GroupBox5.Controls.Add(Me.btnPagoEfectivo)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(321, 328)
        Me.GroupBox5.TabIndex = 9
        Me.GroupBox5.TabStop = False
        '
        'btnEfectivoTarjeta
        '
        Me.btnEfectivoTarjeta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEfectivoTarjeta.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEfectivoTarjeta.Image = My.Resources.Resources.credit_money1
        Me.btnEfectivoTarjeta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEfectivoTarjeta.Location = New System.Drawing.Point(6, 173)
        Me.btnEfectivoTarjeta.Name = "btnEfectivoTarjeta"
        Me.btnEfectivoTarjeta.Size = New System.Drawing.Size(298, 53)
        Me.btnEfectivoTarjeta.TabIndex = 124
        Me.btnEfectivoTarjeta.Text = "Efectivo y Tarjeta (F12)"
        Me.btnEfectivoTarjeta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEfectivoTarjeta.UseVisualStyleBackColor = True
        '
        'btnPagoSalir
        '
        Me.btnPagoSalir.BackColor = System.Drawing.SystemColors.Control
        Me.btnPagoSalir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPagoSalir.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnPagoSalir.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPagoSalir.Image = My.Resources.Resources.close
        Me.btnPagoSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPagoSalir.Location = New System.Drawing.Point(6, 253)
        Me.btnPagoSalir.Name = "btnPagoSalir"
        Me.btnPagoSalir.Size = New System.Drawing.Size(298, 54)
        Me.btnPagoSalir.TabIndex = 123
        Me.btnPagoSalir.Text = "&Regresar (Esc)"
        Me.btnPagoSalir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPagoSalir.UseVisualStyleBackColor = False
        '
        'btnPagoTarjeta
        '
        Me.btnPagoTarjeta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPagoTarjeta.Font = New System.Drawing.Font("Segoe UI", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPagoTarjeta.Image = My.Resources.Resources.credit_cards_icon
        Me.btnPagoTarjeta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPagoTarjeta.Location = New System.Drawing.Point(6, 93)
        Me.btnPagoTarjeta.Name = "btnPagoTarjeta"
        Me.btnPagoTarjeta.Size = New System.Drawing.Size(298, 56)
        Me.btnPagoTarjeta.TabIndex = 122
        Me.btnPagoTarjeta.Text = "&Tarjeta (F9)"
        Me.btnPagoTarjeta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPagoTarjeta.UseVisualStyleBackColor = True
        '
        'btnPagoEfectivo
        '
        Me.btnPagoEfectivo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPagoEfectivo.Font = New System.Drawing.Font("Segoe UI", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPagoEfectivo.Image = My.Resources.Resources.cash_icon
        Me.btnPagoEfectivo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPagoEfectivo.Location = New System.Drawing.Point(6, 22)
        Me.btnPagoEfectivo.Name = "btnPagoEfectivo"
        Me.btnPagoEfectivo.Size = New System.Drawing.Size(298, 56)
        Me.btnPagoEfectivo.TabIndex = 121
        Me.btnPagoEfectivo.Text = "&Efectivo (F1)"
        Me.btnPagoEfectivo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPagoEfectivo.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.Window
        Me.Label17.Location = New System.Drawing.Point(27, 10)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(280, 25)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "SELECCIONE EL TIPO DE PAGO"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.ErrorImage = Nothing
        Me.PictureBox2.Image = My.Resources.Resources.cerrar24x24
        Me.PictureBox2.Location = New System.Drawing.Point(1198, 16)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(30, 28)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox2.TabIndex = 7
        Me.PictureBox2.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(902, 60)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(321, 328)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.Window
        Me.Label20.Location = New System.Drawing.Point(921, 14)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(280, 25)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "SELECCIONE EL TIPO DE PAGO"
        '
        'grpArticulo
        '
        Me.grpArticulo.Controls.Add(Me.lblCantidadRollos)
        Me.grpArticulo.Controls.Add(Me.lblRollosDisponibles)
        Me.grpArticulo.Controls.Add(Me.btnAgregarProducto)
        Me.grpArticulo.Controls.Add(Me.txtCantidad)
        Me.grpArticulo.Controls.Add(Me.Label6)
        Me.grpArticulo.Controls.Add(Me.txtPrecio)
        Me.grpArticulo.Controls.Add(Me.Label7)
        Me.grpArticulo.Controls.Add(Me.btnProducto)
        Me.grpArticulo.Controls.Add(Me.txtProducto)
        Me.grpArticulo.Controls.Add(Me.Label5)
        Me.grpArticulo.Controls.Add(Me.gridProducto)
        Me.grpArticulo.Location = New System.Drawing.Point(289, 191)
        Me.grpArticulo.Name = "grpArticulo"
        Me.grpArticulo.Size = New System.Drawing.Size(577, 302)
        Me.grpArticulo.TabIndex = 435
        Me.grpArticulo.TabStop = False
        Me.grpArticulo.Text = "Informacion Articulo"
        '
        'lblCantidadRollos
        '
        Me.lblCantidadRollos.AutoSize = True
        Me.lblCantidadRollos.BackColor = System.Drawing.Color.Gold
        Me.lblCantidadRollos.Font = New System.Drawing.Font("Segoe UI", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCantidadRollos.ForeColor = System.Drawing.Color.Red
        Me.lblCantidadRollos.Location = New System.Drawing.Point(472, 59)
        Me.lblCantidadRollos.Name = "lblCantidadRollos"
        Me.lblCantidadRollos.Size = New System.Drawing.Size(65, 37)
        Me.lblCantidadRollos.TabIndex = 289
        Me.lblCantidadRollos.Text = "600"
        Me.lblCantidadRollos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCantidadRollos.Visible = False
        '
        'lblRollosDisponibles
        '
        Me.lblRollosDisponibles.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblRollosDisponibles.ForeColor = System.Drawing.Color.Red
        Me.lblRollosDisponibles.Location = New System.Drawing.Point(451, 18)
        Me.lblRollosDisponibles.Name = "lblRollosDisponibles"
        Me.lblRollosDisponibles.Size = New System.Drawing.Size(117, 42)
        Me.lblRollosDisponibles.TabIndex = 288
        Me.lblRollosDisponibles.Text = "ROLLOS DISPONIBLES:"
        Me.lblRollosDisponibles.Visible = False
        '
        'btnAgregarProducto
        '
        Me.btnAgregarProducto.Image = My.Resources.Resources._5238af20_d336_4c62_abca_d65a26e9ef6e
        Me.btnAgregarProducto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAgregarProducto.Location = New System.Drawing.Point(332, 39)
        Me.btnAgregarProducto.Name = "btnAgregarProducto"
        Me.btnAgregarProducto.Size = New System.Drawing.Size(108, 42)
        Me.btnAgregarProducto.TabIndex = 285
        Me.btnAgregarProducto.Text = "Agregar"
        Me.btnAgregarProducto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAgregarProducto.UseVisualStyleBackColor = True
        '
        'txtCantidad
        '
        Me.txtCantidad.AccessibleName = ""
        Me.txtCantidad.Location = New System.Drawing.Point(236, 69)
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(73, 29)
        Me.txtCantidad.TabIndex = 284
        Me.txtCantidad.Tag = "Cantidad"
        Me.txtCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(157, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 21)
        Me.Label6.TabIndex = 283
        Me.Label6.Text = "Cantidad :"
        '
        'txtPrecio
        '
        Me.txtPrecio.AccessibleName = ""
        Me.txtPrecio.Location = New System.Drawing.Point(77, 67)
        Me.txtPrecio.Name = "txtPrecio"
        Me.txtPrecio.ReadOnly = True
        Me.txtPrecio.Size = New System.Drawing.Size(73, 29)
        Me.txtPrecio.TabIndex = 282
        Me.txtPrecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 70)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 21)
        Me.Label7.TabIndex = 281
        Me.Label7.Text = "Precio :"
        '
        'btnProducto
        '
        Me.btnProducto.BackgroundImage = CType(resources.GetObject("btnProducto.BackgroundImage"), System.Drawing.Image)
        Me.btnProducto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnProducto.Location = New System.Drawing.Point(275, 31)
        Me.btnProducto.Name = "btnProducto"
        Me.btnProducto.Size = New System.Drawing.Size(34, 31)
        Me.btnProducto.TabIndex = 280
        Me.btnProducto.TabStop = False
        Me.btnProducto.UseVisualStyleBackColor = True
        '
        'txtProducto
        '
        Me.txtProducto.AccessibleName = ""
        Me.txtProducto.Location = New System.Drawing.Point(78, 31)
        Me.txtProducto.Name = "txtProducto"
        Me.txtProducto.Size = New System.Drawing.Size(191, 29)
        Me.txtProducto.TabIndex = 279
        Me.txtProducto.Tag = "Articulo"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 21)
        Me.Label5.TabIndex = 278
        Me.Label5.Text = "Articulo :"
        '
        'gridProducto
        '
        Me.gridProducto.AllowUserToAddRows = False
        Me.gridProducto.AllowUserToDeleteRows = False
        Me.gridProducto.AllowUserToResizeColumns = False
        Me.gridProducto.AllowUserToResizeRows = False
        Me.gridProducto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridProducto.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_articulo, Me.articulo, Me.cantidad, Me.precio, Me.precioTotal, Me.modificado, Me.Agregar, Me.quitar})
        Me.gridProducto.Location = New System.Drawing.Point(15, 104)
        Me.gridProducto.Name = "gridProducto"
        Me.gridProducto.ReadOnly = True
        Me.gridProducto.RowHeadersVisible = False
        Me.gridProducto.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridProducto.Size = New System.Drawing.Size(556, 164)
        Me.gridProducto.TabIndex = 265
        '
        'id_articulo
        '
        Me.id_articulo.HeaderText = "ID_ARTICULO"
        Me.id_articulo.Name = "id_articulo"
        Me.id_articulo.ReadOnly = True
        Me.id_articulo.Visible = False
        '
        'articulo
        '
        Me.articulo.HeaderText = "ARTICULO"
        Me.articulo.Name = "articulo"
        Me.articulo.ReadOnly = True
        Me.articulo.Width = 250
        '
        'cantidad
        '
        Me.cantidad.HeaderText = "CANTI"
        Me.cantidad.Name = "cantidad"
        Me.cantidad.ReadOnly = True
        Me.cantidad.Width = 70
        '
        'precio
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.precio.DefaultCellStyle = DataGridViewCellStyle1
        Me.precio.HeaderText = "PRECIO"
        Me.precio.Name = "precio"
        Me.precio.ReadOnly = True
        Me.precio.Width = 70
        '
        'precioTotal
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.precioTotal.DefaultCellStyle = DataGridViewCellStyle2
        Me.precioTotal.HeaderText = "TOTAL"
        Me.precioTotal.Name = "precioTotal"
        Me.precioTotal.ReadOnly = True
        Me.precioTotal.Width = 80
        '
        'modificado
        '
        Me.modificado.HeaderText = "MODIFICADO"
        Me.modificado.Name = "modificado"
        Me.modificado.ReadOnly = True
        Me.modificado.Visible = False
        Me.modificado.Width = 20
        '
        'Agregar
        '
        Me.Agregar.HeaderText = ""
        Me.Agregar.Name = "Agregar"
        Me.Agregar.ReadOnly = True
        Me.Agregar.Width = 40
        '
        'quitar
        '
        Me.quitar.HeaderText = ""
        Me.quitar.Name = "quitar"
        Me.quitar.ReadOnly = True
        Me.quitar.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.quitar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.quitar.Width = 40
        '
        'btnCobrar
        '
        Me.btnCobrar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCobrar.Enabled = False
        Me.btnCobrar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnCobrar.Image = My.Resources.Resources.credit_cards_icon
        Me.btnCobrar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCobrar.Location = New System.Drawing.Point(539, 502)
        Me.btnCobrar.Name = "btnCobrar"
        Me.btnCobrar.Size = New System.Drawing.Size(117, 37)
        Me.btnCobrar.TabIndex = 438
        Me.btnCobrar.Text = "Cobrar"
        Me.btnCobrar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCobrar.UseVisualStyleBackColor = True
        '
        'txtAnticipoTotales
        '
        Me.txtAnticipoTotales.AccessibleName = ""
        Me.txtAnticipoTotales.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnticipoTotales.Location = New System.Drawing.Point(173, 505)
        Me.txtAnticipoTotales.Name = "txtAnticipoTotales"
        Me.txtAnticipoTotales.ReadOnly = True
        Me.txtAnticipoTotales.Size = New System.Drawing.Size(95, 29)
        Me.txtAnticipoTotales.TabIndex = 437
        Me.txtAnticipoTotales.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(45, 510)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 21)
        Me.Label3.TabIndex = 436
        Me.Label3.Text = "Total Anticipos: $"
        '
        'grpCliente
        '
        Me.grpCliente.Controls.Add(Me.txtObservaciones)
        Me.grpCliente.Controls.Add(Me.Label22)
        Me.grpCliente.Controls.Add(Me.txtNumero)
        Me.grpCliente.Controls.Add(Me.Label21)
        Me.grpCliente.Controls.Add(Me.txtColonia)
        Me.grpCliente.Controls.Add(Me.Label19)
        Me.grpCliente.Controls.Add(Me.txtCalle)
        Me.grpCliente.Controls.Add(Me.Label18)
        Me.grpCliente.Controls.Add(Me.txtNombre)
        Me.grpCliente.Controls.Add(Me.Label16)
        Me.grpCliente.Controls.Add(Me.txtTelefono)
        Me.grpCliente.Controls.Add(Me.Label15)
        Me.grpCliente.Location = New System.Drawing.Point(12, 191)
        Me.grpCliente.Name = "grpCliente"
        Me.grpCliente.Size = New System.Drawing.Size(269, 301)
        Me.grpCliente.TabIndex = 434
        Me.grpCliente.TabStop = False
        Me.grpCliente.Text = "Informacion Cliente"
        '
        'txtObservaciones
        '
        Me.txtObservaciones.AccessibleName = ""
        Me.txtObservaciones.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtObservaciones.Location = New System.Drawing.Point(15, 228)
        Me.txtObservaciones.MaxLength = 70
        Me.txtObservaciones.Multiline = True
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.Size = New System.Drawing.Size(240, 63)
        Me.txtObservaciones.TabIndex = 19
        Me.txtObservaciones.Tag = "Cliente"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(11, 204)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(226, 21)
        Me.Label22.TabIndex = 18
        Me.Label22.Text = "Observaciones sobre el pedido:"
        '
        'txtNumero
        '
        Me.txtNumero.AccessibleName = ""
        Me.txtNumero.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txtNumero.Location = New System.Drawing.Point(82, 173)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.ReadOnly = True
        Me.txtNumero.Size = New System.Drawing.Size(52, 29)
        Me.txtNumero.TabIndex = 13
        Me.txtNumero.Tag = "Cliente"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(13, 175)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(71, 21)
        Me.Label21.TabIndex = 12
        Me.Label21.Text = "Numero:"
        '
        'txtColonia
        '
        Me.txtColonia.AccessibleName = ""
        Me.txtColonia.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txtColonia.Location = New System.Drawing.Point(82, 103)
        Me.txtColonia.Name = "txtColonia"
        Me.txtColonia.ReadOnly = True
        Me.txtColonia.Size = New System.Drawing.Size(171, 29)
        Me.txtColonia.TabIndex = 11
        Me.txtColonia.Tag = "Cliente"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(11, 105)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(66, 21)
        Me.Label19.TabIndex = 10
        Me.Label19.Text = "Colonia:"
        '
        'txtCalle
        '
        Me.txtCalle.AccessibleName = ""
        Me.txtCalle.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txtCalle.Location = New System.Drawing.Point(82, 138)
        Me.txtCalle.Name = "txtCalle"
        Me.txtCalle.ReadOnly = True
        Me.txtCalle.Size = New System.Drawing.Size(171, 29)
        Me.txtCalle.TabIndex = 9
        Me.txtCalle.Tag = "Cliente"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(13, 140)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(47, 21)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "Calle:"
        '
        'txtNombre
        '
        Me.txtNombre.AccessibleName = ""
        Me.txtNombre.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txtNombre.Location = New System.Drawing.Point(82, 67)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.ReadOnly = True
        Me.txtNombre.Size = New System.Drawing.Size(171, 29)
        Me.txtNombre.TabIndex = 5
        Me.txtNombre.Tag = "Cliente"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(11, 69)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(71, 21)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Nombre:"
        '
        'txtTelefono
        '
        Me.txtTelefono.AccessibleName = ""
        Me.txtTelefono.Location = New System.Drawing.Point(82, 31)
        Me.txtTelefono.Name = "txtTelefono"
        Me.txtTelefono.Size = New System.Drawing.Size(171, 29)
        Me.txtTelefono.TabIndex = 3
        Me.txtTelefono.Tag = "Cliente"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(11, 33)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(71, 21)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Telefono:"
        '
        'lblAvisoTel
        '
        Me.lblAvisoTel.AutoSize = True
        Me.lblAvisoTel.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblAvisoTel.ForeColor = System.Drawing.Color.Red
        Me.lblAvisoTel.Location = New System.Drawing.Point(92, 158)
        Me.lblAvisoTel.Name = "lblAvisoTel"
        Me.lblAvisoTel.Size = New System.Drawing.Size(253, 19)
        Me.lblAvisoTel.TabIndex = 14
        Me.lblAvisoTel.Text = "NO HAY REGISTRO DE ESTE TELEFONO."
        Me.lblAvisoTel.Visible = False
        '
        'chkEntrega
        '
        Me.chkEntrega.AutoSize = True
        Me.chkEntrega.Location = New System.Drawing.Point(568, 101)
        Me.chkEntrega.Name = "chkEntrega"
        Me.chkEntrega.Size = New System.Drawing.Size(133, 25)
        Me.chkEntrega.TabIndex = 429
        Me.chkEntrega.Text = "Fecha entrega :"
        Me.chkEntrega.UseVisualStyleBackColor = True
        '
        'gridTelefono
        '
        Me.gridTelefono.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridTelefono.Location = New System.Drawing.Point(1593, 109)
        Me.gridTelefono.Name = "gridTelefono"
        Me.gridTelefono.Size = New System.Drawing.Size(41, 20)
        Me.gridTelefono.TabIndex = 433
        '
        'btnLimpiar
        '
        Me.btnLimpiar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnLimpiar.Image = My.Resources.Resources.clear24x24
        Me.btnLimpiar.Location = New System.Drawing.Point(194, 112)
        Me.btnLimpiar.Name = "btnLimpiar"
        Me.btnLimpiar.Size = New System.Drawing.Size(34, 31)
        Me.btnLimpiar.TabIndex = 420
        Me.btnLimpiar.TabStop = False
        Me.btnLimpiar.UseVisualStyleBackColor = True
        '
        'btnbuscarPedido
        '
        Me.btnbuscarPedido.BackgroundImage = CType(resources.GetObject("btnbuscarPedido.BackgroundImage"), System.Drawing.Image)
        Me.btnbuscarPedido.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnbuscarPedido.Location = New System.Drawing.Point(154, 112)
        Me.btnbuscarPedido.Name = "btnbuscarPedido"
        Me.btnbuscarPedido.Size = New System.Drawing.Size(34, 31)
        Me.btnbuscarPedido.TabIndex = 419
        Me.btnbuscarPedido.TabStop = False
        Me.btnbuscarPedido.UseVisualStyleBackColor = True
        '
        'btnBuscar
        '
        Me.btnBuscar.BackgroundImage = My.Resources.Resources.user
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBuscar.Enabled = False
        Me.btnBuscar.Location = New System.Drawing.Point(52, 150)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(34, 31)
        Me.btnBuscar.TabIndex = 417
        Me.btnBuscar.TabStop = False
        Me.btnBuscar.Tag = "Buscar Cliente"
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'btnAgregarCliente
        '
        Me.btnAgregarCliente.BackgroundImage = My.Resources.Resources.usuarios_control_3___copia
        Me.btnAgregarCliente.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAgregarCliente.Location = New System.Drawing.Point(12, 150)
        Me.btnAgregarCliente.Name = "btnAgregarCliente"
        Me.btnAgregarCliente.Size = New System.Drawing.Size(34, 31)
        Me.btnAgregarCliente.TabIndex = 418
        Me.btnAgregarCliente.TabStop = False
        Me.btnAgregarCliente.Tag = "Agregar Cliente"
        Me.btnAgregarCliente.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(1192, 184)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 21)
        Me.Label4.TabIndex = 423
        Me.Label4.Text = "*Opcional"
        Me.Label4.Visible = False
        '
        'txtOrden
        '
        Me.txtOrden.AccessibleName = ""
        Me.txtOrden.Location = New System.Drawing.Point(77, 114)
        Me.txtOrden.Name = "txtOrden"
        Me.txtOrden.ReadOnly = True
        Me.txtOrden.Size = New System.Drawing.Size(71, 29)
        Me.txtOrden.TabIndex = 422
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 21)
        Me.Label2.TabIndex = 421
        Me.Label2.Text = "Orden:"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Yellow
        Me.Panel2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel2.Location = New System.Drawing.Point(0, 95)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(2243, 5)
        Me.Panel2.TabIndex = 416
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel1.Location = New System.Drawing.Point(0, 87)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(2243, 7)
        Me.Panel1.TabIndex = 415
        '
        'TSSalir
        '
        Me.TSSalir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSalir.Image = My.Resources.Resources.salir
        Me.TSSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSalir.Name = "TSSalir"
        Me.TSSalir.Size = New System.Drawing.Size(68, 91)
        Me.TSSalir.Text = "Salir"
        Me.TSSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSSalir.ToolTipText = "Salir de Ventana"
        '
        'TSImprimir
        '
        Me.TSImprimir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSImprimir.Image = My.Resources.Resources.reprint64x64
        Me.TSImprimir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSImprimir.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSImprimir.Name = "TSImprimir"
        Me.TSImprimir.Size = New System.Drawing.Size(123, 91)
        Me.TSImprimir.Text = "Re-Imprimir Ticket"
        Me.TSImprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSImprimir.ToolTipText = "Imprimir Ticket"
        Me.TSImprimir.Visible = False
        '
        'TSModificar
        '
        Me.TSModificar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSModificar.Image = My.Resources.Resources.Save_as
        Me.TSModificar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSModificar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSModificar.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSModificar.Name = "TSModificar"
        Me.TSModificar.Size = New System.Drawing.Size(87, 91)
        Me.TSModificar.Text = "Modificación"
        Me.TSModificar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSModificar.ToolTipText = "Modificar Registro"
        Me.TSModificar.Visible = False
        '
        'TSGuardar
        '
        Me.TSGuardar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSGuardar.Image = My.Resources.Resources._1390967628_save
        Me.TSGuardar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSGuardar.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSGuardar.Name = "TSGuardar"
        Me.TSGuardar.Size = New System.Drawing.Size(68, 91)
        Me.TSGuardar.Text = "Guardar"
        Me.TSGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSGuardar.ToolTipText = "Guardar"
        '
        'ToolStrip
        '
        Me.ToolStrip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.BackColor = System.Drawing.Color.White
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSGuardar, Me.TSModificar, Me.TSTerminarVenta, Me.TSImprimir, Me.TSSalir})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(0, -2)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1432, 94)
        Me.ToolStrip.TabIndex = 414
        Me.ToolStrip.Text = "ToolStrip"
        '
        'TSTerminarVenta
        '
        Me.TSTerminarVenta.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSTerminarVenta.Image = My.Resources.Resources.aceptar
        Me.TSTerminarVenta.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSTerminarVenta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSTerminarVenta.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSTerminarVenta.Name = "TSTerminarVenta"
        Me.TSTerminarVenta.Size = New System.Drawing.Size(133, 91)
        Me.TSTerminarVenta.Text = "Entregado al cliente"
        Me.TSTerminarVenta.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSTerminarVenta.ToolTipText = "Imprimir Ticket"
        Me.TSTerminarVenta.Visible = False
        '
        'txtCliente
        '
        Me.txtCliente.AccessibleName = ""
        Me.txtCliente.Location = New System.Drawing.Point(973, 141)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(171, 29)
        Me.txtCliente.TabIndex = 413
        Me.txtCliente.Tag = "Cliente"
        Me.txtCliente.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(902, 143)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 21)
        Me.Label1.TabIndex = 412
        Me.Label1.Text = "Cliente: "
        Me.Label1.Visible = False
        '
        'dtFechaEntrega
        '
        Me.dtFechaEntrega.CalendarFont = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.dtFechaEntrega.Enabled = False
        Me.dtFechaEntrega.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.dtFechaEntrega.Location = New System.Drawing.Point(568, 127)
        Me.dtFechaEntrega.Name = "dtFechaEntrega"
        Me.dtFechaEntrega.Size = New System.Drawing.Size(298, 29)
        Me.dtFechaEntrega.TabIndex = 427
        '
        'DataGridBusquedaCodigo
        '
        Me.DataGridBusquedaCodigo.AllowUserToAddRows = False
        Me.DataGridBusquedaCodigo.AllowUserToDeleteRows = False
        Me.DataGridBusquedaCodigo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridBusquedaCodigo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridBusquedaCodigo.Location = New System.Drawing.Point(1259, 752)
        Me.DataGridBusquedaCodigo.Name = "DataGridBusquedaCodigo"
        Me.DataGridBusquedaCodigo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridBusquedaCodigo.Size = New System.Drawing.Size(41, 20)
        Me.DataGridBusquedaCodigo.TabIndex = 432
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(1365, 105)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 21)
        Me.Label10.TabIndex = 428
        Me.Label10.Text = "*Opcional"
        '
        'lblIdOrden
        '
        Me.lblIdOrden.AutoSize = True
        Me.lblIdOrden.Location = New System.Drawing.Point(1125, 105)
        Me.lblIdOrden.Name = "lblIdOrden"
        Me.lblIdOrden.Size = New System.Drawing.Size(0, 21)
        Me.lblIdOrden.TabIndex = 426
        Me.lblIdOrden.Visible = False
        '
        'txtTotal
        '
        Me.txtTotal.AccessibleName = ""
        Me.txtTotal.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtTotal.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(737, 507)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(94, 29)
        Me.txtTotal.TabIndex = 425
        Me.txtTotal.Tag = "Cliente"
        Me.txtTotal.Text = "0"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(662, 509)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 21)
        Me.Label8.TabIndex = 424
        Me.Label8.Text = "TOTAL $:"
        '
        'pnlTarjeta
        '
        Me.pnlTarjeta.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pnlTarjeta.BackColor = System.Drawing.Color.Transparent
        Me.pnlTarjeta.BackgroundImage = My.Resources.Resources.bgazul2
        Me.pnlTarjeta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlTarjeta.Controls.Add(Me.gbPago)
        Me.pnlTarjeta.Controls.Add(Me.PictureBox1)
        Me.pnlTarjeta.Controls.Add(Me.lblFormaPago)
        Me.pnlTarjeta.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlTarjeta.Location = New System.Drawing.Point(852, 519)
        Me.pnlTarjeta.Name = "pnlTarjeta"
        Me.pnlTarjeta.Size = New System.Drawing.Size(598, 535)
        Me.pnlTarjeta.TabIndex = 402
        Me.pnlTarjeta.Visible = False
        '
        'gbPago
        '
        Me.gbPago.BackColor = System.Drawing.SystemColors.Window
        Me.gbPago.Controls.Add(Me.Label9)
        Me.gbPago.Controls.Add(Me.txtFaltante)
        Me.gbPago.Controls.Add(Me.gridPagos)
        Me.gbPago.Controls.Add(Me.txtOperacion)
        Me.gbPago.Controls.Add(Me.lbOperacion)
        Me.gbPago.Controls.Add(Me.Label12)
        Me.gbPago.Controls.Add(Me.Label13)
        Me.gbPago.Controls.Add(Me.Label14)
        Me.gbPago.Controls.Add(Me.txtTotalVenta)
        Me.gbPago.Controls.Add(Me.txtTotalRecibido)
        Me.gbPago.Controls.Add(Me.txtCambio)
        Me.gbPago.Controls.Add(Me.btnTarjeta)
        Me.gbPago.Controls.Add(Me.btnEfectivo)
        Me.gbPago.Controls.Add(Me.txtEfectivo)
        Me.gbPago.Controls.Add(Me.Label11)
        Me.gbPago.Controls.Add(Me.btnLimpiarPago)
        Me.gbPago.Controls.Add(Me.btnRegresar)
        Me.gbPago.Controls.Add(Me.btnGuardar)
        Me.gbPago.Location = New System.Drawing.Point(7, 48)
        Me.gbPago.Name = "gbPago"
        Me.gbPago.Size = New System.Drawing.Size(582, 457)
        Me.gbPago.TabIndex = 285
        Me.gbPago.TabStop = False
        Me.gbPago.Text = "DETALLES DE PAGO"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 12.25!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(294, 328)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(111, 23)
        Me.Label9.TabIndex = 331
        Me.Label9.Text = "FALTANTE: $"
        '
        'txtFaltante
        '
        Me.txtFaltante.BackColor = System.Drawing.Color.Gold
        Me.txtFaltante.Font = New System.Drawing.Font("Segoe UI", 12.25!, System.Drawing.FontStyle.Bold)
        Me.txtFaltante.ForeColor = System.Drawing.SystemColors.MenuText
        Me.txtFaltante.Location = New System.Drawing.Point(415, 318)
        Me.txtFaltante.Multiline = True
        Me.txtFaltante.Name = "txtFaltante"
        Me.txtFaltante.ReadOnly = True
        Me.txtFaltante.Size = New System.Drawing.Size(135, 30)
        Me.txtFaltante.TabIndex = 330
        Me.txtFaltante.TabStop = False
        Me.txtFaltante.Text = "00.00"
        Me.txtFaltante.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'gridPagos
        '
        Me.gridPagos.AllowUserToAddRows = False
        Me.gridPagos.AllowUserToDeleteRows = False
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gridPagos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.gridPagos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridPagos.BackgroundColor = System.Drawing.SystemColors.Window
        Me.gridPagos.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridPagos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.gridPagos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridPagos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_TIPOPAGOVENTA, Me.FORMADEPAGO, Me.IMPORTE, Me.IMPORTEREAL})
        Me.gridPagos.GridColor = System.Drawing.SystemColors.Control
        Me.gridPagos.Location = New System.Drawing.Point(6, 88)
        Me.gridPagos.MultiSelect = False
        Me.gridPagos.Name = "gridPagos"
        Me.gridPagos.ReadOnly = True
        Me.gridPagos.RowHeadersVisible = False
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gridPagos.RowsDefaultCellStyle = DataGridViewCellStyle13
        Me.gridPagos.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gridPagos.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gridPagos.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.gridPagos.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gridPagos.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.gridPagos.RowTemplate.DividerHeight = 1
        Me.gridPagos.RowTemplate.Height = 40
        Me.gridPagos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridPagos.Size = New System.Drawing.Size(552, 120)
        Me.gridPagos.TabIndex = 329
        '
        'ID_TIPOPAGOVENTA
        '
        Me.ID_TIPOPAGOVENTA.DataPropertyName = "id_tipopagoventa"
        Me.ID_TIPOPAGOVENTA.HeaderText = "ID_TIPOPAGOVENTA"
        Me.ID_TIPOPAGOVENTA.Name = "ID_TIPOPAGOVENTA"
        Me.ID_TIPOPAGOVENTA.ReadOnly = True
        Me.ID_TIPOPAGOVENTA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ID_TIPOPAGOVENTA.Visible = False
        '
        'FORMADEPAGO
        '
        Me.FORMADEPAGO.DataPropertyName = "formadepago"
        Me.FORMADEPAGO.HeaderText = "FORMA DE PAGO"
        Me.FORMADEPAGO.MinimumWidth = 350
        Me.FORMADEPAGO.Name = "FORMADEPAGO"
        Me.FORMADEPAGO.ReadOnly = True
        Me.FORMADEPAGO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.FORMADEPAGO.Width = 350
        '
        'IMPORTE
        '
        Me.IMPORTE.DataPropertyName = "importe"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IMPORTE.DefaultCellStyle = DataGridViewCellStyle14
        Me.IMPORTE.HeaderText = "IMPORTE"
        Me.IMPORTE.MinimumWidth = 195
        Me.IMPORTE.Name = "IMPORTE"
        Me.IMPORTE.ReadOnly = True
        Me.IMPORTE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.IMPORTE.Width = 195
        '
        'IMPORTEREAL
        '
        Me.IMPORTEREAL.DataPropertyName = "importereal"
        Me.IMPORTEREAL.HeaderText = "IMPORTEREAL"
        Me.IMPORTEREAL.Name = "IMPORTEREAL"
        Me.IMPORTEREAL.ReadOnly = True
        Me.IMPORTEREAL.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.IMPORTEREAL.Visible = False
        '
        'txtOperacion
        '
        Me.txtOperacion.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOperacion.Location = New System.Drawing.Point(415, 354)
        Me.txtOperacion.MaxLength = 16
        Me.txtOperacion.Name = "txtOperacion"
        Me.txtOperacion.Size = New System.Drawing.Size(135, 33)
        Me.txtOperacion.TabIndex = 327
        Me.txtOperacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOperacion.Visible = False
        '
        'lbOperacion
        '
        Me.lbOperacion.AutoSize = True
        Me.lbOperacion.Font = New System.Drawing.Font("Segoe UI", 12.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.lbOperacion.ForeColor = System.Drawing.Color.Red
        Me.lbOperacion.Location = New System.Drawing.Point(183, 361)
        Me.lbOperacion.Name = "lbOperacion"
        Me.lbOperacion.Size = New System.Drawing.Size(218, 23)
        Me.lbOperacion.TabIndex = 328
        Me.lbOperacion.Text = "NÚMERO DE OPERACIÓN:"
        Me.lbOperacion.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 12.25!, System.Drawing.FontStyle.Bold)
        Me.Label12.Location = New System.Drawing.Point(282, 292)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(125, 23)
        Me.Label12.TabIndex = 326
        Me.Label12.Text = "SU CAMBIO: $"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 12.25!, System.Drawing.FontStyle.Bold)
        Me.Label13.Location = New System.Drawing.Point(245, 253)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(164, 23)
        Me.Label13.TabIndex = 325
        Me.Label13.Text = "TOTAL RECIBIDO: $"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 12.25!, System.Drawing.FontStyle.Bold)
        Me.Label14.Location = New System.Drawing.Point(216, 221)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(193, 23)
        Me.Label14.TabIndex = 324
        Me.Label14.Text = "TOTAL DE LA VENTA: $"
        '
        'txtTotalVenta
        '
        Me.txtTotalVenta.AccessibleName = "1"
        Me.txtTotalVenta.BackColor = System.Drawing.Color.Gold
        Me.txtTotalVenta.Font = New System.Drawing.Font("Segoe UI", 12.25!, System.Drawing.FontStyle.Bold)
        Me.txtTotalVenta.ForeColor = System.Drawing.SystemColors.MenuText
        Me.txtTotalVenta.Location = New System.Drawing.Point(412, 214)
        Me.txtTotalVenta.Multiline = True
        Me.txtTotalVenta.Name = "txtTotalVenta"
        Me.txtTotalVenta.ReadOnly = True
        Me.txtTotalVenta.Size = New System.Drawing.Size(135, 30)
        Me.txtTotalVenta.TabIndex = 321
        Me.txtTotalVenta.TabStop = False
        Me.txtTotalVenta.Text = "00.00"
        Me.txtTotalVenta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalRecibido
        '
        Me.txtTotalRecibido.BackColor = System.Drawing.Color.Gold
        Me.txtTotalRecibido.Font = New System.Drawing.Font("Segoe UI", 12.25!, System.Drawing.FontStyle.Bold)
        Me.txtTotalRecibido.ForeColor = System.Drawing.SystemColors.MenuText
        Me.txtTotalRecibido.Location = New System.Drawing.Point(413, 250)
        Me.txtTotalRecibido.Multiline = True
        Me.txtTotalRecibido.Name = "txtTotalRecibido"
        Me.txtTotalRecibido.ReadOnly = True
        Me.txtTotalRecibido.Size = New System.Drawing.Size(135, 30)
        Me.txtTotalRecibido.TabIndex = 323
        Me.txtTotalRecibido.TabStop = False
        Me.txtTotalRecibido.Text = "00.00"
        Me.txtTotalRecibido.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCambio
        '
        Me.txtCambio.BackColor = System.Drawing.Color.Gold
        Me.txtCambio.Font = New System.Drawing.Font("Segoe UI", 12.25!, System.Drawing.FontStyle.Bold)
        Me.txtCambio.ForeColor = System.Drawing.SystemColors.MenuText
        Me.txtCambio.Location = New System.Drawing.Point(414, 284)
        Me.txtCambio.Multiline = True
        Me.txtCambio.Name = "txtCambio"
        Me.txtCambio.ReadOnly = True
        Me.txtCambio.Size = New System.Drawing.Size(135, 30)
        Me.txtCambio.TabIndex = 322
        Me.txtCambio.TabStop = False
        Me.txtCambio.Text = "00.00"
        Me.txtCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnTarjeta
        '
        Me.btnTarjeta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTarjeta.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnTarjeta.Image = My.Resources.Resources.credit_cards_icon
        Me.btnTarjeta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTarjeta.Location = New System.Drawing.Point(431, 28)
        Me.btnTarjeta.Name = "btnTarjeta"
        Me.btnTarjeta.Size = New System.Drawing.Size(120, 56)
        Me.btnTarjeta.TabIndex = 312
        Me.btnTarjeta.Text = "&Tarjeta"
        Me.btnTarjeta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTarjeta.UseVisualStyleBackColor = True
        '
        'btnEfectivo
        '
        Me.btnEfectivo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEfectivo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnEfectivo.Image = My.Resources.Resources.cash_icon
        Me.btnEfectivo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEfectivo.Location = New System.Drawing.Point(285, 28)
        Me.btnEfectivo.Name = "btnEfectivo"
        Me.btnEfectivo.Size = New System.Drawing.Size(128, 55)
        Me.btnEfectivo.TabIndex = 311
        Me.btnEfectivo.Text = "&Efectivo"
        Me.btnEfectivo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEfectivo.UseVisualStyleBackColor = True
        '
        'txtEfectivo
        '
        Me.txtEfectivo.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEfectivo.Location = New System.Drawing.Point(136, 40)
        Me.txtEfectivo.MaxLength = 10
        Me.txtEfectivo.Name = "txtEfectivo"
        Me.txtEfectivo.Size = New System.Drawing.Size(121, 33)
        Me.txtEfectivo.TabIndex = 309
        Me.txtEfectivo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(2, 41)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(130, 30)
        Me.Label11.TabIndex = 310
        Me.Label11.Text = "IMPORTE: $"
        '
        'btnLimpiarPago
        '
        Me.btnLimpiarPago.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLimpiarPago.BackColor = System.Drawing.SystemColors.Control
        Me.btnLimpiarPago.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLimpiarPago.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnLimpiarPago.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLimpiarPago.Image = My.Resources.Resources.limpiar48x48
        Me.btnLimpiarPago.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLimpiarPago.Location = New System.Drawing.Point(303, 394)
        Me.btnLimpiarPago.Name = "btnLimpiarPago"
        Me.btnLimpiarPago.Size = New System.Drawing.Size(115, 54)
        Me.btnLimpiarPago.TabIndex = 308
        Me.btnLimpiarPago.Text = "&Limpiar"
        Me.btnLimpiarPago.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnLimpiarPago.UseVisualStyleBackColor = False
        '
        'btnRegresar
        '
        Me.btnRegresar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRegresar.BackColor = System.Drawing.SystemColors.Control
        Me.btnRegresar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRegresar.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnRegresar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRegresar.Image = My.Resources.Resources.close
        Me.btnRegresar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRegresar.Location = New System.Drawing.Point(165, 394)
        Me.btnRegresar.Name = "btnRegresar"
        Me.btnRegresar.Size = New System.Drawing.Size(132, 54)
        Me.btnRegresar.TabIndex = 307
        Me.btnRegresar.Text = "&Regresar"
        Me.btnRegresar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRegresar.UseVisualStyleBackColor = False
        '
        'btnGuardar
        '
        Me.btnGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGuardar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGuardar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnGuardar.Image = My.Resources.Resources.pendiente
        Me.btnGuardar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGuardar.Location = New System.Drawing.Point(424, 394)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(127, 54)
        Me.btnGuardar.TabIndex = 306
        Me.btnGuardar.Text = "&Guardar"
        Me.btnGuardar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.ErrorImage = Nothing
        Me.PictureBox1.Image = My.Resources.Resources.cerrar24x24
        Me.PictureBox1.Location = New System.Drawing.Point(559, 11)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(30, 28)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'lblFormaPago
        '
        Me.lblFormaPago.AutoSize = True
        Me.lblFormaPago.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFormaPago.ForeColor = System.Drawing.SystemColors.Window
        Me.lblFormaPago.Location = New System.Drawing.Point(168, 11)
        Me.lblFormaPago.Name = "lblFormaPago"
        Me.lblFormaPago.Size = New System.Drawing.Size(0, 25)
        Me.lblFormaPago.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblTotalPagado)
        Me.GroupBox4.Controls.Add(Me.lblIdCliente)
        Me.GroupBox4.Controls.Add(Me.lblIdTipoPago)
        Me.GroupBox4.Controls.Add(Me.lblIdClienteSucursal)
        Me.GroupBox4.Controls.Add(Me.txtIdOrdenSucursal)
        Me.GroupBox4.Controls.Add(Me.lblIdPedidoSucursal)
        Me.GroupBox4.Controls.Add(Me.lblIdArticulo)
        Me.GroupBox4.Location = New System.Drawing.Point(1128, 490)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(200, 100)
        Me.GroupBox4.TabIndex = 439
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "GroupBox4"
        Me.GroupBox4.Visible = False
        '
        'lblTotalPagado
        '
        Me.lblTotalPagado.AutoSize = True
        Me.lblTotalPagado.Location = New System.Drawing.Point(18, 25)
        Me.lblTotalPagado.Name = "lblTotalPagado"
        Me.lblTotalPagado.Size = New System.Drawing.Size(0, 21)
        Me.lblTotalPagado.TabIndex = 405
        Me.lblTotalPagado.Visible = False
        '
        'lblIdCliente
        '
        Me.lblIdCliente.AutoSize = True
        Me.lblIdCliente.Location = New System.Drawing.Point(56, 37)
        Me.lblIdCliente.Name = "lblIdCliente"
        Me.lblIdCliente.Size = New System.Drawing.Size(0, 21)
        Me.lblIdCliente.TabIndex = 266
        Me.lblIdCliente.Visible = False
        '
        'lblIdTipoPago
        '
        Me.lblIdTipoPago.AutoSize = True
        Me.lblIdTipoPago.Location = New System.Drawing.Point(108, 48)
        Me.lblIdTipoPago.Name = "lblIdTipoPago"
        Me.lblIdTipoPago.Size = New System.Drawing.Size(0, 21)
        Me.lblIdTipoPago.TabIndex = 413
        '
        'lblIdClienteSucursal
        '
        Me.lblIdClienteSucursal.AutoSize = True
        Me.lblIdClienteSucursal.Location = New System.Drawing.Point(128, 25)
        Me.lblIdClienteSucursal.Name = "lblIdClienteSucursal"
        Me.lblIdClienteSucursal.Size = New System.Drawing.Size(0, 21)
        Me.lblIdClienteSucursal.TabIndex = 270
        Me.lblIdClienteSucursal.Visible = False
        '
        'txtIdOrdenSucursal
        '
        Me.txtIdOrdenSucursal.Location = New System.Drawing.Point(50, 36)
        Me.txtIdOrdenSucursal.Name = "txtIdOrdenSucursal"
        Me.txtIdOrdenSucursal.Size = New System.Drawing.Size(100, 29)
        Me.txtIdOrdenSucursal.TabIndex = 407
        Me.txtIdOrdenSucursal.Visible = False
        '
        'lblIdPedidoSucursal
        '
        Me.lblIdPedidoSucursal.AutoSize = True
        Me.lblIdPedidoSucursal.Location = New System.Drawing.Point(100, 40)
        Me.lblIdPedidoSucursal.Name = "lblIdPedidoSucursal"
        Me.lblIdPedidoSucursal.Size = New System.Drawing.Size(0, 21)
        Me.lblIdPedidoSucursal.TabIndex = 406
        '
        'lblIdArticulo
        '
        Me.lblIdArticulo.AutoSize = True
        Me.lblIdArticulo.Location = New System.Drawing.Point(154, 25)
        Me.lblIdArticulo.Name = "lblIdArticulo"
        Me.lblIdArticulo.Size = New System.Drawing.Size(0, 21)
        Me.lblIdArticulo.TabIndex = 267
        Me.lblIdArticulo.Visible = False
        '
        'lblMensajeSurtir
        '
        Me.lblMensajeSurtir.AutoSize = True
        Me.lblMensajeSurtir.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblMensajeSurtir.ForeColor = System.Drawing.Color.Maroon
        Me.lblMensajeSurtir.Location = New System.Drawing.Point(350, 165)
        Me.lblMensajeSurtir.Name = "lblMensajeSurtir"
        Me.lblMensajeSurtir.Size = New System.Drawing.Size(0, 19)
        Me.lblMensajeSurtir.TabIndex = 286
        '
        'cmbSucursal
        '
        Me.cmbSucursal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSucursal.FormattingEnabled = True
        Me.cmbSucursal.Location = New System.Drawing.Point(348, 127)
        Me.cmbSucursal.Name = "cmbSucursal"
        Me.cmbSucursal.Size = New System.Drawing.Size(216, 29)
        Me.cmbSucursal.TabIndex = 441
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(345, 104)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(129, 21)
        Me.Label23.TabIndex = 440
        Me.Label23.Text = "Enviar a sucursal:"
        '
        'txtAnticipoDado
        '
        Me.txtAnticipoDado.AccessibleName = ""
        Me.txtAnticipoDado.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAnticipoDado.Location = New System.Drawing.Point(438, 505)
        Me.txtAnticipoDado.Name = "txtAnticipoDado"
        Me.txtAnticipoDado.ReadOnly = True
        Me.txtAnticipoDado.Size = New System.Drawing.Size(95, 29)
        Me.txtAnticipoDado.TabIndex = 444
        Me.txtAnticipoDado.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(272, 510)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(158, 21)
        Me.Label25.TabIndex = 443
        Me.Label25.Text = "Anticipo Entregado: $"
        '
        'pnlAnticipos
        '
        Me.pnlAnticipos.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pnlAnticipos.BackColor = System.Drawing.Color.Transparent
        Me.pnlAnticipos.BackgroundImage = My.Resources.Resources.bgazul2
        Me.pnlAnticipos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pnlAnticipos.Controls.Add(Me.PictureBox4)
        Me.pnlAnticipos.Controls.Add(Me.GroupBox6)
        Me.pnlAnticipos.Controls.Add(Me.Label24)
        Me.pnlAnticipos.Controls.Add(Me.PictureBox5)
        Me.pnlAnticipos.Controls.Add(Me.GroupBox7)
        Me.pnlAnticipos.Controls.Add(Me.Label26)
        Me.pnlAnticipos.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlAnticipos.Location = New System.Drawing.Point(-326, 538)
        Me.pnlAnticipos.Name = "pnlAnticipos"
        Me.pnlAnticipos.Size = New System.Drawing.Size(626, 394)
        Me.pnlAnticipos.TabIndex = 445
        Me.pnlAnticipos.Visible = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox4.ErrorImage = Nothing
        Me.PictureBox4.Image = My.Resources.Resources.cerrar24x24
        Me.PictureBox4.Location = New System.Drawing.Point(588, 11)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(30, 28)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox4.TabIndex = 10
        Me.PictureBox4.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.White
        Me.GroupBox6.Controls.Add(Me.gridAnticipos)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(610, 328)
        Me.GroupBox6.TabIndex = 9
        Me.GroupBox6.TabStop = False
        '
        'gridAnticipos
        '
        Me.gridAnticipos.AllowUserToAddRows = False
        Me.gridAnticipos.AllowUserToDeleteRows = False
        Me.gridAnticipos.AllowUserToResizeColumns = False
        Me.gridAnticipos.AllowUserToResizeRows = False
        Me.gridAnticipos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridAnticipos.Location = New System.Drawing.Point(4, 21)
        Me.gridAnticipos.Name = "gridAnticipos"
        Me.gridAnticipos.ReadOnly = True
        Me.gridAnticipos.RowHeadersVisible = False
        Me.gridAnticipos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridAnticipos.Size = New System.Drawing.Size(600, 299)
        Me.gridAnticipos.TabIndex = 266
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.Window
        Me.Label24.Location = New System.Drawing.Point(137, 16)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(305, 25)
        Me.Label24.TabIndex = 8
        Me.Label24.Text = "ANTICIPOS DADOS POR CLIENTE"
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox5.ErrorImage = Nothing
        Me.PictureBox5.Image = My.Resources.Resources.cerrar24x24
        Me.PictureBox5.Location = New System.Drawing.Point(1198, 16)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(30, 28)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox5.TabIndex = 7
        Me.PictureBox5.TabStop = False
        '
        'GroupBox7
        '
        Me.GroupBox7.BackColor = System.Drawing.Color.White
        Me.GroupBox7.Location = New System.Drawing.Point(902, 60)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(321, 328)
        Me.GroupBox7.TabIndex = 6
        Me.GroupBox7.TabStop = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.Window
        Me.Label26.Location = New System.Drawing.Point(921, 14)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(280, 25)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "SELECCIONE EL TIPO DE PAGO"
        '
        'btnAnticipos
        '
        Me.btnAnticipos.BackgroundImage = My.Resources.Resources.cash_icon
        Me.btnAnticipos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAnticipos.Enabled = False
        Me.btnAnticipos.Location = New System.Drawing.Point(13, 504)
        Me.btnAnticipos.Name = "btnAnticipos"
        Me.btnAnticipos.Size = New System.Drawing.Size(34, 31)
        Me.btnAnticipos.TabIndex = 446
        Me.btnAnticipos.TabStop = False
        Me.btnAnticipos.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(560, 165)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(108, 21)
        Me.Label27.TabIndex = 451
        Me.Label27.Text = "Hora Entrega :"
        '
        'chkEntregados
        '
        Me.chkEntregados.AutoSize = True
        Me.chkEntregados.Location = New System.Drawing.Point(234, 116)
        Me.chkEntregados.Name = "chkEntregados"
        Me.chkEntregados.Size = New System.Drawing.Size(107, 25)
        Me.chkEntregados.TabIndex = 452
        Me.chkEntregados.Text = "Entregados"
        Me.chkEntregados.UseVisualStyleBackColor = True
        '
        'cmbHorarios
        '
        Me.cmbHorarios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHorarios.Enabled = False
        Me.cmbHorarios.FormattingEnabled = True
        Me.cmbHorarios.Location = New System.Drawing.Point(674, 162)
        Me.cmbHorarios.Name = "cmbHorarios"
        Me.cmbHorarios.Size = New System.Drawing.Size(192, 29)
        Me.cmbHorarios.TabIndex = 453
        '
        'Timer1
        '
        Me.Timer1.Interval = 30000
        '
        'FormPedidosEspeciales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(877, 546)
        Me.Controls.Add(Me.pnlAnticipos)
        Me.Controls.Add(Me.btnAnticipos)
        Me.Controls.Add(Me.pnlTarjeta)
        Me.Controls.Add(Me.txtAnticipoDado)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.pnlFormaPago)
        Me.Controls.Add(Me.lblAvisoTel)
        Me.Controls.Add(Me.lblMensajeSurtir)
        Me.Controls.Add(Me.cmbSucursal)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.grpArticulo)
        Me.Controls.Add(Me.btnCobrar)
        Me.Controls.Add(Me.txtAnticipoTotales)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.grpCliente)
        Me.Controls.Add(Me.chkEntrega)
        Me.Controls.Add(Me.gridTelefono)
        Me.Controls.Add(Me.btnLimpiar)
        Me.Controls.Add(Me.btnbuscarPedido)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.btnAgregarCliente)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtOrden)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.txtCliente)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtFechaEntrega)
        Me.Controls.Add(Me.DataGridBusquedaCodigo)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblIdOrden)
        Me.Controls.Add(Me.txtTotal)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.chkEntregados)
        Me.Controls.Add(Me.cmbHorarios)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormPedidosEspeciales"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pedidos Especiales"
        Me.pnlFormaPago.ResumeLayout(False)
        Me.pnlFormaPago.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpArticulo.ResumeLayout(False)
        Me.grpArticulo.PerformLayout()
        CType(Me.gridProducto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCliente.ResumeLayout(False)
        Me.grpCliente.PerformLayout()
        CType(Me.gridTelefono, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.DataGridBusquedaCodigo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTarjeta.ResumeLayout(False)
        Me.pnlTarjeta.PerformLayout()
        Me.gbPago.ResumeLayout(False)
        Me.gbPago.PerformLayout()
        CType(Me.gridPagos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.pnlAnticipos.ResumeLayout(False)
        Me.pnlAnticipos.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.gridAnticipos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
