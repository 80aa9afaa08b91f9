Partial Class FormVentaNew
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormVentaNew))
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.panelBotonesMenu = New System.Windows.Forms.Panel()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.btnCerrarCaja = New System.Windows.Forms.Button()
        Me.btnCortesias = New System.Windows.Forms.Button()
        Me.btnPendientes = New System.Windows.Forms.Button()
        Me.btnConsumos = New System.Windows.Forms.Button()
        Me.btnPromociones = New System.Windows.Forms.Button()
        Me.btnBuscaVenta = New System.Windows.Forms.Button()
        Me.btnPuntos = New System.Windows.Forms.Button()
        Me.btnPagar = New System.Windows.Forms.Button()
        Me.panelListaVenta = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtObservacion = New System.Windows.Forms.TextBox()
        Me.DataGridVenta = New System.Windows.Forms.DataGridView()
        Me.Cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cantidad_extra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cantidad_extra_detalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.Cortesia_Promo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDUserConsumo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDUserConsumoSuc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.existencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.especial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cantidadespecial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_depende_extra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CANTIDADXTICKET = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PanelSaldoVenta = New System.Windows.Forms.Panel()
        Me.txtTotalVenta = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.PanelBotonesArribaAbajo = New System.Windows.Forms.Panel()
        Me.btnLimpiaLista = New System.Windows.Forms.Button()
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
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.PanelArticulosGral = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lbTitulo = New System.Windows.Forms.Label()
        Me.panelArticulos = New System.Windows.Forms.Panel()
        Me.PanelTotalVenta = New System.Windows.Forms.Panel()
        Me.chkParaLlevar = New System.Windows.Forms.CheckBox()
        Me.checkPasoporel = New System.Windows.Forms.CheckBox()
        Me.checkTodoPagado = New System.Windows.Forms.CheckBox()
        Me.btnCancelarPendiente = New System.Windows.Forms.Button()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.panelTodoPagado = New System.Windows.Forms.Panel()
        Me.panelhora = New System.Windows.Forms.Panel()
        Me.txtMinutos = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtHora = New System.Windows.Forms.TextBox()
        Me.cmbampm = New System.Windows.Forms.ComboBox()
        Me.checkHora = New System.Windows.Forms.CheckBox()
        Me.fechaEntrega = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.cmbSucursales = New System.Windows.Forms.ComboBox()
        Me.lbIDVentaSuc = New System.Windows.Forms.Label()
        Me.btnAplicaPuntos = New System.Windows.Forms.Button()
        Me.btnVolver = New System.Windows.Forms.Button()
        Me.btnCobrar = New System.Windows.Forms.Button()
        Me.txtPuntosGenerados = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPuntosGastados = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape5 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.panelCortesias = New System.Windows.Forms.Panel()
        Me.chkRegalo = New System.Windows.Forms.CheckBox()
        Me.lbIDCortesia = New System.Windows.Forms.Label()
        Me.checkCortesia = New System.Windows.Forms.CheckBox()
        Me.txtMotivoCortesia = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lbIDSuc = New System.Windows.Forms.Label()
        Me.txtAutoriza = New System.Windows.Forms.TextBox()
        Me.txtPara = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.btnCancelarCortesía = New System.Windows.Forms.Button()
        Me.btnAplicaCortesia = New System.Windows.Forms.Button()
        Me.txtFolioCortesia = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.panel9 = New System.Windows.Forms.Panel()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.imgCerrarCortesia = New System.Windows.Forms.PictureBox()
        Me.lblD_Venta = New System.Windows.Forms.Label()
        Me.txtTarjetaPuntos = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSaldo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.PanelVentaFinal = New System.Windows.Forms.Panel()
        Me.lbl_IDClienteRemoto = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.btnCliente = New System.Windows.Forms.Button()
        Me.lbIDTarjetaPuntosSuc = New System.Windows.Forms.Label()
        Me.lbIDClienteSuc = New System.Windows.Forms.Label()
        Me.lbTipoVenta = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lbIDCliente = New System.Windows.Forms.Label()
        Me.lbIDTarjeta = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.panelConsultaPuntos = New System.Windows.Forms.Panel()
        Me.btnAltaTarjeta = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtSucursalPuntos = New System.Windows.Forms.TextBox()
        Me.btnOkPuntos = New System.Windows.Forms.Button()
        Me.fechaAltaPuntos = New System.Windows.Forms.DateTimePicker()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtSaldoActual = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtClientePuntos = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.btnConsultaPuntos = New System.Windows.Forms.Button()
        Me.txtNumTarjeta = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.closeConsultaPuntos = New System.Windows.Forms.PictureBox()
        Me.PanelPideConsumo = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.imgCerrarClienteConsumo = New System.Windows.Forms.PictureBox()
        Me.btnCancelarConsumo = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lbArticulo = New System.Windows.Forms.Label()
        Me.lbIDCambio = New System.Windows.Forms.Label()
        Me.lbIDArticulo = New System.Windows.Forms.Label()
        Me.txtNombreConsumo = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btnAgregaConsumo = New System.Windows.Forms.Button()
        Me.ListaImagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelVentasPendientes = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.imgCerrarVentasPendientes = New System.Windows.Forms.PictureBox()
        Me.panelMuestraVentasPendientes = New System.Windows.Forms.Panel()
        Me.timerPendientes = New System.Windows.Forms.Timer(Me.components)
        Me.lbl_ID_VentaWeb = New System.Windows.Forms.Label()
        Me.lbl_ESVENTAAPP = New System.Windows.Forms.Label()
        Me.txt_ComisionTarjeta = New System.Windows.Forms.Label()
        Me.panelBotonesMenu.SuspendLayout()
        Me.panelListaVenta.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridVenta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSaldoVenta.SuspendLayout()
        Me.PanelBotonesArribaAbajo.SuspendLayout()
        Me.PanelArticulosGral.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.PanelTotalVenta.SuspendLayout()
        Me.panelTodoPagado.SuspendLayout()
        Me.panelhora.SuspendLayout()
        Me.panelCortesias.SuspendLayout()
        Me.panel9.SuspendLayout()
        CType(Me.imgCerrarCortesia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelVentaFinal.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelConsultaPuntos.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.closeConsultaPuntos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelPideConsumo.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.imgCerrarClienteConsumo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelVentasPendientes.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.imgCerrarVentasPendientes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panelBotonesMenu
        '
        Me.panelBotonesMenu.BackColor = System.Drawing.Color.Transparent
        Me.panelBotonesMenu.Controls.Add(Me.btnSalir)
        Me.panelBotonesMenu.Controls.Add(Me.btnCerrarCaja)
        Me.panelBotonesMenu.Controls.Add(Me.btnCortesias)
        Me.panelBotonesMenu.Controls.Add(Me.btnPendientes)
        Me.panelBotonesMenu.Controls.Add(Me.btnConsumos)
        Me.panelBotonesMenu.Controls.Add(Me.btnPromociones)
        Me.panelBotonesMenu.Controls.Add(Me.btnBuscaVenta)
        Me.panelBotonesMenu.Controls.Add(Me.btnPuntos)
        Me.panelBotonesMenu.Controls.Add(Me.btnPagar)
        Me.panelBotonesMenu.Location = New System.Drawing.Point(5, 620)
        Me.panelBotonesMenu.Name = "panelBotonesMenu"
        Me.panelBotonesMenu.Size = New System.Drawing.Size(1021, 82)
        Me.panelBotonesMenu.TabIndex = 3
        '
        'btnSalir
        '
        Me.btnSalir.BackColor = System.Drawing.SystemColors.Control
        Me.btnSalir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSalir.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnSalir.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.Location = New System.Drawing.Point(928, 3)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(86, 76)
        Me.btnSalir.TabIndex = 30
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.UseVisualStyleBackColor = False
        '
        'btnCerrarCaja
        '
        Me.btnCerrarCaja.AccessibleDescription = "gfgfdhfghfghfgh"
        Me.btnCerrarCaja.BackColor = System.Drawing.SystemColors.Control
        Me.btnCerrarCaja.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCerrarCaja.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnCerrarCaja.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnCerrarCaja.Image = CType(resources.GetObject("btnCerrarCaja.Image"), System.Drawing.Image)
        Me.btnCerrarCaja.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCerrarCaja.Location = New System.Drawing.Point(810, 4)
        Me.btnCerrarCaja.Name = "btnCerrarCaja"
        Me.btnCerrarCaja.Size = New System.Drawing.Size(114, 76)
        Me.btnCerrarCaja.TabIndex = 28
        Me.btnCerrarCaja.Tag = ""
        Me.btnCerrarCaja.Text = "Apartado"
        Me.btnCerrarCaja.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCerrarCaja.UseVisualStyleBackColor = False
        '
        'btnCortesias
        '
        Me.btnCortesias.BackColor = System.Drawing.SystemColors.Control
        Me.btnCortesias.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCortesias.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnCortesias.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnCortesias.Image = CType(resources.GetObject("btnCortesias.Image"), System.Drawing.Image)
        Me.btnCortesias.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCortesias.Location = New System.Drawing.Point(572, 3)
        Me.btnCortesias.Name = "btnCortesias"
        Me.btnCortesias.Size = New System.Drawing.Size(114, 76)
        Me.btnCortesias.TabIndex = 27
        Me.btnCortesias.Text = "Cortesías"
        Me.btnCortesias.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCortesias.UseVisualStyleBackColor = False
        '
        'btnPendientes
        '
        Me.btnPendientes.BackColor = System.Drawing.SystemColors.Control
        Me.btnPendientes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPendientes.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPendientes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnPendientes.Image = CType(resources.GetObject("btnPendientes.Image"), System.Drawing.Image)
        Me.btnPendientes.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPendientes.Location = New System.Drawing.Point(691, 3)
        Me.btnPendientes.Name = "btnPendientes"
        Me.btnPendientes.Size = New System.Drawing.Size(114, 76)
        Me.btnPendientes.TabIndex = 26
        Me.btnPendientes.Text = "Pendientes (F8)"
        Me.btnPendientes.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPendientes.UseVisualStyleBackColor = False
        '
        'btnConsumos
        '
        Me.btnConsumos.BackColor = System.Drawing.SystemColors.Control
        Me.btnConsumos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnConsumos.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnConsumos.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnConsumos.Image = CType(resources.GetObject("btnConsumos.Image"), System.Drawing.Image)
        Me.btnConsumos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnConsumos.Location = New System.Drawing.Point(342, 3)
        Me.btnConsumos.Name = "btnConsumos"
        Me.btnConsumos.Size = New System.Drawing.Size(104, 76)
        Me.btnConsumos.TabIndex = 25
        Me.btnConsumos.Text = "Consumos"
        Me.btnConsumos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConsumos.UseVisualStyleBackColor = False
        '
        'btnPromociones
        '
        Me.btnPromociones.BackColor = System.Drawing.SystemColors.Control
        Me.btnPromociones.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPromociones.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnPromociones.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnPromociones.Image = CType(resources.GetObject("btnPromociones.Image"), System.Drawing.Image)
        Me.btnPromociones.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPromociones.Location = New System.Drawing.Point(112, 2)
        Me.btnPromociones.Name = "btnPromociones"
        Me.btnPromociones.Size = New System.Drawing.Size(117, 76)
        Me.btnPromociones.TabIndex = 24
        Me.btnPromociones.Text = "Promociones"
        Me.btnPromociones.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPromociones.UseVisualStyleBackColor = False
        '
        'btnBuscaVenta
        '
        Me.btnBuscaVenta.BackColor = System.Drawing.SystemColors.Control
        Me.btnBuscaVenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBuscaVenta.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscaVenta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnBuscaVenta.Image = CType(resources.GetObject("btnBuscaVenta.Image"), System.Drawing.Image)
        Me.btnBuscaVenta.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBuscaVenta.Location = New System.Drawing.Point(452, 3)
        Me.btnBuscaVenta.Name = "btnBuscaVenta"
        Me.btnBuscaVenta.Size = New System.Drawing.Size(114, 76)
        Me.btnBuscaVenta.TabIndex = 23
        Me.btnBuscaVenta.Text = "Buscar Venta"
        Me.btnBuscaVenta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBuscaVenta.UseVisualStyleBackColor = False
        '
        'btnPuntos
        '
        Me.btnPuntos.BackColor = System.Drawing.SystemColors.Control
        Me.btnPuntos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPuntos.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnPuntos.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnPuntos.Image = CType(resources.GetObject("btnPuntos.Image"), System.Drawing.Image)
        Me.btnPuntos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPuntos.Location = New System.Drawing.Point(234, 2)
        Me.btnPuntos.Name = "btnPuntos"
        Me.btnPuntos.Size = New System.Drawing.Size(102, 76)
        Me.btnPuntos.TabIndex = 22
        Me.btnPuntos.Text = "Puntos"
        Me.btnPuntos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPuntos.UseVisualStyleBackColor = False
        '
        'btnPagar
        '
        Me.btnPagar.BackColor = System.Drawing.SystemColors.Control
        Me.btnPagar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPagar.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnPagar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btnPagar.Image = CType(resources.GetObject("btnPagar.Image"), System.Drawing.Image)
        Me.btnPagar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPagar.Location = New System.Drawing.Point(3, 2)
        Me.btnPagar.Name = "btnPagar"
        Me.btnPagar.Size = New System.Drawing.Size(104, 76)
        Me.btnPagar.TabIndex = 21
        Me.btnPagar.Text = "Pagar"
        Me.btnPagar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPagar.UseVisualStyleBackColor = False
        '
        'panelListaVenta
        '
        Me.panelListaVenta.Controls.Add(Me.GroupBox1)
        Me.panelListaVenta.Controls.Add(Me.DataGridVenta)
        Me.panelListaVenta.Location = New System.Drawing.Point(4, 107)
        Me.panelListaVenta.Name = "panelListaVenta"
        Me.panelListaVenta.Size = New System.Drawing.Size(385, 489)
        Me.panelListaVenta.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtObservacion)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(5, 405)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(375, 81)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Observación de la Venta"
        '
        'txtObservacion
        '
        Me.txtObservacion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtObservacion.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservacion.Location = New System.Drawing.Point(5, 18)
        Me.txtObservacion.MaxLength = 300
        Me.txtObservacion.Multiline = True
        Me.txtObservacion.Name = "txtObservacion"
        Me.txtObservacion.Size = New System.Drawing.Size(365, 60)
        Me.txtObservacion.TabIndex = 0
        '
        'DataGridVenta
        '
        Me.DataGridVenta.AllowUserToAddRows = False
        Me.DataGridVenta.AllowUserToDeleteRows = False
        Me.DataGridVenta.AllowUserToOrderColumns = True
        Me.DataGridVenta.AllowUserToResizeColumns = False
        Me.DataGridVenta.AllowUserToResizeRows = False
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridVenta.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridVenta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridVenta.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Cantidad, Me.cantidad_extra, Me.ID_ARTICULO, Me.Articulo, Me.Precio, Me.PRECIOUNITARIO, Me.compuesto, Me.id_depende, Me.id_cambio, Me.cantidadProducto, Me.puntos, Me.promo, Me.id_promocion, Me.observacion, Me.COMPRAMINIMA, Me.APLICA, Me.Cortesia_Promo, Me.IDUserConsumo, Me.IDUserConsumoSuc, Me.existencia, Me.especial, Me.cantidadespecial, Me.cantidad_extra_detalle, Me.id_depende_extra, Me.CANTIDADXTICKET})
        Me.DataGridVenta.Location = New System.Drawing.Point(2, 1)
        Me.DataGridVenta.MultiSelect = False
        Me.DataGridVenta.Name = "DataGridVenta"
        Me.DataGridVenta.RowHeadersVisible = False
        Me.DataGridVenta.RowHeadersWidth = 70
        Me.DataGridVenta.RowTemplate.DividerHeight = 1
        Me.DataGridVenta.RowTemplate.Height = 30
        Me.DataGridVenta.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridVenta.Size = New System.Drawing.Size(381, 402)
        Me.DataGridVenta.TabIndex = 0
        '
        'Cantidad
        '
        Me.Cantidad.DataPropertyName = "Cantidad"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Cantidad.DefaultCellStyle = DataGridViewCellStyle21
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
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "N2"
        DataGridViewCellStyle22.NullValue = Nothing
        Me.cantidad_extra.DefaultCellStyle = DataGridViewCellStyle22
        Me.cantidad_extra.HeaderText = "Extra"
        Me.cantidad_extra.Name = "cantidad_extra"
        Me.cantidad_extra.ReadOnly = True
        Me.cantidad_extra.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cantidad_extra.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.cantidad_extra.Width = 40
        '
        'cantidad_extra_detalle
        '
        Me.cantidad_extra_detalle.DataPropertyName = "cantidad_extra_detalle"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "N2"
        DataGridViewCellStyle23.NullValue = Nothing
        Me.cantidad_extra_detalle.DefaultCellStyle = DataGridViewCellStyle23
        Me.cantidad_extra_detalle.HeaderText = "Extra Det."
        Me.cantidad_extra_detalle.Name = "cantidad_extra_detalle"
        Me.cantidad_extra_detalle.ReadOnly = True
        Me.cantidad_extra_detalle.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cantidad_extra_detalle.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.cantidad_extra_detalle.Visible = False
        Me.cantidad_extra_detalle.Width = 40
        '
        'ID_ARTICULO
        '
        Me.ID_ARTICULO.DataPropertyName = "ID_ARTICULO"
        Me.ID_ARTICULO.HeaderText = "id_articulo"
        Me.ID_ARTICULO.Name = "ID_ARTICULO"
        Me.ID_ARTICULO.ReadOnly = True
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
        Me.Articulo.Width = 235
        '
        'Precio
        '
        Me.Precio.DataPropertyName = "Precio"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.NullValue = "0"
        Me.Precio.DefaultCellStyle = DataGridViewCellStyle24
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
        DataGridViewCellStyle25.NullValue = "0"
        Me.PRECIOUNITARIO.DefaultCellStyle = DataGridViewCellStyle25
        Me.PRECIOUNITARIO.HeaderText = "PRECIOUNITARIO"
        Me.PRECIOUNITARIO.Name = "PRECIOUNITARIO"
        Me.PRECIOUNITARIO.ReadOnly = True
        Me.PRECIOUNITARIO.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PRECIOUNITARIO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.PRECIOUNITARIO.Visible = False
        '
        'compuesto
        '
        Me.compuesto.DataPropertyName = "compuesto"
        Me.compuesto.HeaderText = "compuesto"
        Me.compuesto.Name = "compuesto"
        Me.compuesto.ReadOnly = True
        Me.compuesto.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.compuesto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.compuesto.Visible = False
        '
        'id_depende
        '
        Me.id_depende.DataPropertyName = "id_depende"
        Me.id_depende.HeaderText = "id_depende"
        Me.id_depende.Name = "id_depende"
        Me.id_depende.ReadOnly = True
        Me.id_depende.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.id_depende.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.id_depende.Visible = False
        '
        'id_cambio
        '
        Me.id_cambio.DataPropertyName = "id_cambio"
        Me.id_cambio.HeaderText = "id_cambio"
        Me.id_cambio.Name = "id_cambio"
        Me.id_cambio.ReadOnly = True
        Me.id_cambio.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.id_cambio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.id_cambio.Visible = False
        '
        'cantidadProducto
        '
        Me.cantidadProducto.DataPropertyName = "cantidadProducto"
        DataGridViewCellStyle26.NullValue = "1"
        Me.cantidadProducto.DefaultCellStyle = DataGridViewCellStyle26
        Me.cantidadProducto.HeaderText = "cantidadProducto"
        Me.cantidadProducto.Name = "cantidadProducto"
        Me.cantidadProducto.ReadOnly = True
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
        Me.puntos.ReadOnly = True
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
        Me.promo.ReadOnly = True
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
        Me.observacion.MaxInputLength = 100
        Me.observacion.Name = "observacion"
        Me.observacion.ReadOnly = True
        Me.observacion.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.observacion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.observacion.Visible = False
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
        'Cortesia_Promo
        '
        Me.Cortesia_Promo.DataPropertyName = "Cortesia_Promo"
        Me.Cortesia_Promo.HeaderText = "Cortesia_Promo"
        Me.Cortesia_Promo.Name = "Cortesia_Promo"
        Me.Cortesia_Promo.ReadOnly = True
        Me.Cortesia_Promo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Cortesia_Promo.Visible = False
        '
        'IDUserConsumo
        '
        Me.IDUserConsumo.DataPropertyName = "IDUserConsumo"
        Me.IDUserConsumo.HeaderText = "IDUserConsumo"
        Me.IDUserConsumo.Name = "IDUserConsumo"
        Me.IDUserConsumo.ReadOnly = True
        Me.IDUserConsumo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.IDUserConsumo.Visible = False
        '
        'IDUserConsumoSuc
        '
        Me.IDUserConsumoSuc.DataPropertyName = "IDUserConsumoSuc"
        Me.IDUserConsumoSuc.HeaderText = "IDUserConsumoSuc"
        Me.IDUserConsumoSuc.Name = "IDUserConsumoSuc"
        Me.IDUserConsumoSuc.ReadOnly = True
        Me.IDUserConsumoSuc.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.IDUserConsumoSuc.Visible = False
        '
        'existencia
        '
        Me.existencia.DataPropertyName = "existencia"
        Me.existencia.HeaderText = "Existencia"
        Me.existencia.Name = "existencia"
        Me.existencia.ReadOnly = True
        Me.existencia.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.existencia.Visible = False
        '
        'especial
        '
        Me.especial.DataPropertyName = "especial"
        Me.especial.HeaderText = "Especial"
        Me.especial.Name = "especial"
        Me.especial.ReadOnly = True
        Me.especial.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.especial.Visible = False
        '
        'cantidadespecial
        '
        Me.cantidadespecial.DataPropertyName = "cantidadespecial"
        Me.cantidadespecial.HeaderText = "CantidadEspecial"
        Me.cantidadespecial.Name = "cantidadespecial"
        Me.cantidadespecial.ReadOnly = True
        Me.cantidadespecial.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cantidadespecial.Visible = False
        '
        'id_depende_extra
        '
        Me.id_depende_extra.DataPropertyName = "id_depende_extra"
        Me.id_depende_extra.HeaderText = "id_depende_extra"
        Me.id_depende_extra.Name = "id_depende_extra"
        Me.id_depende_extra.ReadOnly = True
        Me.id_depende_extra.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.id_depende_extra.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.id_depende_extra.Visible = False
        '
        'CANTIDADXTICKET
        '
        Me.CANTIDADXTICKET.DataPropertyName = "CANTIDADXTICKET"
        Me.CANTIDADXTICKET.HeaderText = "CANTIDADXTICKET"
        Me.CANTIDADXTICKET.Name = "CANTIDADXTICKET"
        Me.CANTIDADXTICKET.ReadOnly = True
        Me.CANTIDADXTICKET.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CANTIDADXTICKET.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.CANTIDADXTICKET.Visible = False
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
        Me.PanelBotonesArribaAbajo.Controls.Add(Me.btnLimpiaLista)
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
        Me.PanelBotonesArribaAbajo.Size = New System.Drawing.Size(85, 583)
        Me.PanelBotonesArribaAbajo.TabIndex = 7
        '
        'btnLimpiaLista
        '
        Me.btnLimpiaLista.BackColor = System.Drawing.Color.DimGray
        Me.btnLimpiaLista.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnLimpiaLista.Image = CType(resources.GetObject("btnLimpiaLista.Image"), System.Drawing.Image)
        Me.btnLimpiaLista.Location = New System.Drawing.Point(3, 442)
        Me.btnLimpiaLista.Name = "btnLimpiaLista"
        Me.btnLimpiaLista.Size = New System.Drawing.Size(79, 63)
        Me.btnLimpiaLista.TabIndex = 33
        Me.btnLimpiaLista.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnLimpiaLista.UseVisualStyleBackColor = False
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
        Me.btnLimpiar.Location = New System.Drawing.Point(3, 506)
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
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape4, Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1031, 705)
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
        'LineShape2
        '
        Me.LineShape2.BorderColor = System.Drawing.SystemColors.Highlight
        Me.LineShape2.BorderWidth = 5
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = -5
        Me.LineShape2.X2 = 1039
        Me.LineShape2.Y1 = 613
        Me.LineShape2.Y2 = 613
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.SystemColors.Highlight
        Me.LineShape1.BorderWidth = 8
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = -2
        Me.LineShape1.X2 = 1040
        Me.LineShape1.Y1 = 604
        Me.LineShape1.Y2 = 602
        '
        'PanelArticulosGral
        '
        Me.PanelArticulosGral.AutoScroll = True
        Me.PanelArticulosGral.BackColor = System.Drawing.SystemColors.Highlight
        Me.PanelArticulosGral.Controls.Add(Me.Panel3)
        Me.PanelArticulosGral.Controls.Add(Me.panelArticulos)
        Me.PanelArticulosGral.Location = New System.Drawing.Point(482, 14)
        Me.PanelArticulosGral.Name = "PanelArticulosGral"
        Me.PanelArticulosGral.Size = New System.Drawing.Size(542, 577)
        Me.PanelArticulosGral.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Highlight
        Me.Panel3.Controls.Add(Me.lbTitulo)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(542, 34)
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
        Me.panelArticulos.AutoScroll = True
        Me.panelArticulos.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.panelArticulos.Location = New System.Drawing.Point(2, 37)
        Me.panelArticulos.Name = "panelArticulos"
        Me.panelArticulos.Size = New System.Drawing.Size(538, 536)
        Me.panelArticulos.TabIndex = 3
        '
        'PanelTotalVenta
        '
        Me.PanelTotalVenta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelTotalVenta.Controls.Add(Me.chkParaLlevar)
        Me.PanelTotalVenta.Controls.Add(Me.checkPasoporel)
        Me.PanelTotalVenta.Controls.Add(Me.checkTodoPagado)
        Me.PanelTotalVenta.Controls.Add(Me.btnCancelarPendiente)
        Me.PanelTotalVenta.Controls.Add(Me.btnGuardar)
        Me.PanelTotalVenta.Controls.Add(Me.panelTodoPagado)
        Me.PanelTotalVenta.Controls.Add(Me.lbIDVentaSuc)
        Me.PanelTotalVenta.Controls.Add(Me.btnAplicaPuntos)
        Me.PanelTotalVenta.Controls.Add(Me.btnVolver)
        Me.PanelTotalVenta.Controls.Add(Me.btnCobrar)
        Me.PanelTotalVenta.Controls.Add(Me.txtPuntosGenerados)
        Me.PanelTotalVenta.Controls.Add(Me.Label5)
        Me.PanelTotalVenta.Controls.Add(Me.txtPuntosGastados)
        Me.PanelTotalVenta.Controls.Add(Me.Label2)
        Me.PanelTotalVenta.Controls.Add(Me.ShapeContainer2)
        Me.PanelTotalVenta.Location = New System.Drawing.Point(7, 178)
        Me.PanelTotalVenta.Name = "PanelTotalVenta"
        Me.PanelTotalVenta.Size = New System.Drawing.Size(526, 395)
        Me.PanelTotalVenta.TabIndex = 9
        '
        'chkParaLlevar
        '
        Me.chkParaLlevar.AutoSize = True
        Me.chkParaLlevar.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.chkParaLlevar.Location = New System.Drawing.Point(107, 123)
        Me.chkParaLlevar.Name = "chkParaLlevar"
        Me.chkParaLlevar.Size = New System.Drawing.Size(124, 25)
        Me.chkParaLlevar.TabIndex = 153
        Me.chkParaLlevar.Text = "COMER AQUI"
        Me.chkParaLlevar.UseVisualStyleBackColor = True
        Me.chkParaLlevar.Visible = False
        '
        'checkPasoporel
        '
        Me.checkPasoporel.AutoSize = True
        Me.checkPasoporel.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.checkPasoporel.Location = New System.Drawing.Point(388, 123)
        Me.checkPasoporel.Name = "checkPasoporel"
        Me.checkPasoporel.Size = New System.Drawing.Size(123, 25)
        Me.checkPasoporel.TabIndex = 152
        Me.checkPasoporel.Text = "PASO POR EL"
        Me.checkPasoporel.UseVisualStyleBackColor = True
        '
        'checkTodoPagado
        '
        Me.checkTodoPagado.AutoSize = True
        Me.checkTodoPagado.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.checkTodoPagado.Location = New System.Drawing.Point(243, 123)
        Me.checkTodoPagado.Name = "checkTodoPagado"
        Me.checkTodoPagado.Size = New System.Drawing.Size(137, 25)
        Me.checkTodoPagado.TabIndex = 151
        Me.checkTodoPagado.Text = "TODO PAGADO"
        Me.checkTodoPagado.UseVisualStyleBackColor = True
        '
        'btnCancelarPendiente
        '
        Me.btnCancelarPendiente.Enabled = False
        Me.btnCancelarPendiente.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnCancelarPendiente.Image = CType(resources.GetObject("btnCancelarPendiente.Image"), System.Drawing.Image)
        Me.btnCancelarPendiente.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCancelarPendiente.Location = New System.Drawing.Point(142, 313)
        Me.btnCancelarPendiente.Name = "btnCancelarPendiente"
        Me.btnCancelarPendiente.Size = New System.Drawing.Size(115, 73)
        Me.btnCancelarPendiente.TabIndex = 12
        Me.btnCancelarPendiente.Text = "Cancelar"
        Me.btnCancelarPendiente.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancelarPendiente.UseVisualStyleBackColor = True
        '
        'btnGuardar
        '
        Me.btnGuardar.Enabled = False
        Me.btnGuardar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnGuardar.Image = CType(resources.GetObject("btnGuardar.Image"), System.Drawing.Image)
        Me.btnGuardar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnGuardar.Location = New System.Drawing.Point(273, 313)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(112, 73)
        Me.btnGuardar.TabIndex = 11
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'panelTodoPagado
        '
        Me.panelTodoPagado.Controls.Add(Me.panelhora)
        Me.panelTodoPagado.Controls.Add(Me.checkHora)
        Me.panelTodoPagado.Controls.Add(Me.fechaEntrega)
        Me.panelTodoPagado.Controls.Add(Me.Label3)
        Me.panelTodoPagado.Controls.Add(Me.Label37)
        Me.panelTodoPagado.Controls.Add(Me.cmbSucursales)
        Me.panelTodoPagado.Location = New System.Drawing.Point(4, 166)
        Me.panelTodoPagado.Name = "panelTodoPagado"
        Me.panelTodoPagado.Size = New System.Drawing.Size(517, 139)
        Me.panelTodoPagado.TabIndex = 9
        Me.panelTodoPagado.Visible = False
        '
        'panelhora
        '
        Me.panelhora.Controls.Add(Me.txtMinutos)
        Me.panelhora.Controls.Add(Me.Label39)
        Me.panelhora.Controls.Add(Me.Label30)
        Me.panelhora.Controls.Add(Me.txtHora)
        Me.panelhora.Controls.Add(Me.cmbampm)
        Me.panelhora.Location = New System.Drawing.Point(232, 85)
        Me.panelhora.Name = "panelhora"
        Me.panelhora.Size = New System.Drawing.Size(214, 40)
        Me.panelhora.TabIndex = 162
        '
        'txtMinutos
        '
        Me.txtMinutos.AccessibleName = "1"
        Me.txtMinutos.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtMinutos.Location = New System.Drawing.Point(95, 7)
        Me.txtMinutos.MaxLength = 2
        Me.txtMinutos.Name = "txtMinutos"
        Me.txtMinutos.Size = New System.Drawing.Size(29, 29)
        Me.txtMinutos.TabIndex = 2
        Me.txtMinutos.Tag = "MINUTOS"
        Me.txtMinutos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label39.Location = New System.Drawing.Point(82, 11)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(13, 21)
        Me.Label39.TabIndex = 147
        Me.Label39.Text = ":"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label30.Location = New System.Drawing.Point(3, 11)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(47, 21)
        Me.Label30.TabIndex = 145
        Me.Label30.Text = "Hora:"
        '
        'txtHora
        '
        Me.txtHora.AccessibleName = "1"
        Me.txtHora.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtHora.Location = New System.Drawing.Point(51, 7)
        Me.txtHora.MaxLength = 2
        Me.txtHora.Name = "txtHora"
        Me.txtHora.Size = New System.Drawing.Size(29, 29)
        Me.txtHora.TabIndex = 1
        Me.txtHora.Tag = "HORA"
        Me.txtHora.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbampm
        '
        Me.cmbampm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbampm.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.cmbampm.FormattingEnabled = True
        Me.cmbampm.Items.AddRange(New Object() {"AM", "PM"})
        Me.cmbampm.Location = New System.Drawing.Point(131, 7)
        Me.cmbampm.Name = "cmbampm"
        Me.cmbampm.Size = New System.Drawing.Size(73, 29)
        Me.cmbampm.TabIndex = 3
        '
        'checkHora
        '
        Me.checkHora.AutoSize = True
        Me.checkHora.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.checkHora.Location = New System.Drawing.Point(40, 95)
        Me.checkHora.Name = "checkHora"
        Me.checkHora.Size = New System.Drawing.Size(187, 25)
        Me.checkHora.TabIndex = 161
        Me.checkHora.Text = "Pedido para más tarde:"
        Me.checkHora.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.checkHora.UseVisualStyleBackColor = True
        '
        'fechaEntrega
        '
        Me.fechaEntrega.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fechaEntrega.Location = New System.Drawing.Point(116, 46)
        Me.fechaEntrega.Name = "fechaEntrega"
        Me.fechaEntrega.Size = New System.Drawing.Size(320, 29)
        Me.fechaEntrega.TabIndex = 151
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label3.Location = New System.Drawing.Point(62, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 21)
        Me.Label3.TabIndex = 150
        Me.Label3.Text = "Fecha:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label37.Location = New System.Drawing.Point(44, 13)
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
        Me.cmbSucursales.Location = New System.Drawing.Point(116, 9)
        Me.cmbSucursales.Name = "cmbSucursales"
        Me.cmbSucursales.Size = New System.Drawing.Size(318, 29)
        Me.cmbSucursales.TabIndex = 148
        '
        'lbIDVentaSuc
        '
        Me.lbIDVentaSuc.AutoSize = True
        Me.lbIDVentaSuc.Location = New System.Drawing.Point(8, 140)
        Me.lbIDVentaSuc.Name = "lbIDVentaSuc"
        Me.lbIDVentaSuc.Size = New System.Drawing.Size(73, 13)
        Me.lbIDVentaSuc.TabIndex = 106
        Me.lbIDVentaSuc.Text = "lbIDVentaSuc"
        Me.lbIDVentaSuc.Visible = False
        '
        'btnAplicaPuntos
        '
        Me.btnAplicaPuntos.AutoEllipsis = True
        Me.btnAplicaPuntos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAplicaPuntos.Enabled = False
        Me.btnAplicaPuntos.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnAplicaPuntos.Location = New System.Drawing.Point(26, 18)
        Me.btnAplicaPuntos.Name = "btnAplicaPuntos"
        Me.btnAplicaPuntos.Size = New System.Drawing.Size(143, 62)
        Me.btnAplicaPuntos.TabIndex = 14
        Me.btnAplicaPuntos.Text = "Aplicar Puntos"
        Me.btnAplicaPuntos.UseVisualStyleBackColor = True
        '
        'btnVolver
        '
        Me.btnVolver.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnVolver.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnVolver.Image = CType(resources.GetObject("btnVolver.Image"), System.Drawing.Image)
        Me.btnVolver.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnVolver.Location = New System.Drawing.Point(10, 309)
        Me.btnVolver.Name = "btnVolver"
        Me.btnVolver.Size = New System.Drawing.Size(120, 76)
        Me.btnVolver.TabIndex = 13
        Me.btnVolver.Text = "+ Productos"
        Me.btnVolver.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnVolver.UseVisualStyleBackColor = True
        '
        'btnCobrar
        '
        Me.btnCobrar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCobrar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnCobrar.Image = CType(resources.GetObject("btnCobrar.Image"), System.Drawing.Image)
        Me.btnCobrar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCobrar.Location = New System.Drawing.Point(397, 311)
        Me.btnCobrar.Name = "btnCobrar"
        Me.btnCobrar.Size = New System.Drawing.Size(114, 75)
        Me.btnCobrar.TabIndex = 10
        Me.btnCobrar.Text = "Cobrar"
        Me.btnCobrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCobrar.UseVisualStyleBackColor = True
        '
        'txtPuntosGenerados
        '
        Me.txtPuntosGenerados.BackColor = System.Drawing.SystemColors.Window
        Me.txtPuntosGenerados.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.txtPuntosGenerados.Location = New System.Drawing.Point(388, 9)
        Me.txtPuntosGenerados.Name = "txtPuntosGenerados"
        Me.txtPuntosGenerados.ReadOnly = True
        Me.txtPuntosGenerados.Size = New System.Drawing.Size(123, 32)
        Me.txtPuntosGenerados.TabIndex = 4
        Me.txtPuntosGenerados.TabStop = False
        Me.txtPuntosGenerados.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.Label5.Location = New System.Drawing.Point(213, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(168, 25)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "Puntos generados:"
        '
        'txtPuntosGastados
        '
        Me.txtPuntosGastados.BackColor = System.Drawing.SystemColors.Window
        Me.txtPuntosGastados.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.txtPuntosGastados.Location = New System.Drawing.Point(388, 55)
        Me.txtPuntosGastados.Name = "txtPuntosGastados"
        Me.txtPuntosGastados.ReadOnly = True
        Me.txtPuntosGastados.Size = New System.Drawing.Size(123, 32)
        Me.txtPuntosGastados.TabIndex = 5
        Me.txtPuntosGastados.TabStop = False
        Me.txtPuntosGastados.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.Label2.Location = New System.Drawing.Point(228, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(154, 25)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Puntos gastados:"
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape5, Me.LineShape3})
        Me.ShapeContainer2.Size = New System.Drawing.Size(524, 393)
        Me.ShapeContainer2.TabIndex = 45
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape5
        '
        Me.LineShape5.Name = "LineShape5"
        Me.LineShape5.X1 = -3
        Me.LineShape5.X2 = 528
        Me.LineShape5.Y1 = 162
        Me.LineShape5.Y2 = 162
        '
        'LineShape3
        '
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = -6
        Me.LineShape3.X2 = 525
        Me.LineShape3.Y1 = 103
        Me.LineShape3.Y2 = 103
        '
        'panelCortesias
        '
        Me.panelCortesias.BackColor = System.Drawing.SystemColors.Control
        Me.panelCortesias.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelCortesias.Controls.Add(Me.chkRegalo)
        Me.panelCortesias.Controls.Add(Me.lbIDCortesia)
        Me.panelCortesias.Controls.Add(Me.checkCortesia)
        Me.panelCortesias.Controls.Add(Me.txtMotivoCortesia)
        Me.panelCortesias.Controls.Add(Me.Label33)
        Me.panelCortesias.Controls.Add(Me.lbIDSuc)
        Me.panelCortesias.Controls.Add(Me.txtAutoriza)
        Me.panelCortesias.Controls.Add(Me.txtPara)
        Me.panelCortesias.Controls.Add(Me.Label28)
        Me.panelCortesias.Controls.Add(Me.Label27)
        Me.panelCortesias.Controls.Add(Me.btnCancelarCortesía)
        Me.panelCortesias.Controls.Add(Me.btnAplicaCortesia)
        Me.panelCortesias.Controls.Add(Me.txtFolioCortesia)
        Me.panelCortesias.Controls.Add(Me.Label31)
        Me.panelCortesias.Controls.Add(Me.panel9)
        Me.panelCortesias.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panelCortesias.Location = New System.Drawing.Point(503, 124)
        Me.panelCortesias.Name = "panelCortesias"
        Me.panelCortesias.Size = New System.Drawing.Size(504, 359)
        Me.panelCortesias.TabIndex = 102
        Me.panelCortesias.Visible = False
        '
        'chkRegalo
        '
        Me.chkRegalo.AutoSize = True
        Me.chkRegalo.Image = CType(resources.GetObject("chkRegalo.Image"), System.Drawing.Image)
        Me.chkRegalo.Location = New System.Drawing.Point(398, 36)
        Me.chkRegalo.Name = "chkRegalo"
        Me.chkRegalo.Size = New System.Drawing.Size(77, 75)
        Me.chkRegalo.TabIndex = 16
        Me.chkRegalo.Text = "Regalo"
        Me.chkRegalo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkRegalo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.chkRegalo.UseVisualStyleBackColor = True
        Me.chkRegalo.Visible = False
        '
        'lbIDCortesia
        '
        Me.lbIDCortesia.AutoSize = True
        Me.lbIDCortesia.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbIDCortesia.Location = New System.Drawing.Point(67, 43)
        Me.lbIDCortesia.Name = "lbIDCortesia"
        Me.lbIDCortesia.Size = New System.Drawing.Size(71, 15)
        Me.lbIDCortesia.TabIndex = 12
        Me.lbIDCortesia.Text = "lbIDCortesia"
        Me.lbIDCortesia.Visible = False
        '
        'checkCortesia
        '
        Me.checkCortesia.AutoSize = True
        Me.checkCortesia.Image = CType(resources.GetObject("checkCortesia.Image"), System.Drawing.Image)
        Me.checkCortesia.Location = New System.Drawing.Point(313, 38)
        Me.checkCortesia.Name = "checkCortesia"
        Me.checkCortesia.Size = New System.Drawing.Size(77, 73)
        Me.checkCortesia.TabIndex = 11
        Me.checkCortesia.Text = "Cliente"
        Me.checkCortesia.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.checkCortesia.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.checkCortesia.UseVisualStyleBackColor = True
        '
        'txtMotivoCortesia
        '
        Me.txtMotivoCortesia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMotivoCortesia.Location = New System.Drawing.Point(98, 194)
        Me.txtMotivoCortesia.MaxLength = 300
        Me.txtMotivoCortesia.Multiline = True
        Me.txtMotivoCortesia.Name = "txtMotivoCortesia"
        Me.txtMotivoCortesia.Size = New System.Drawing.Size(392, 57)
        Me.txtMotivoCortesia.TabIndex = 4
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(34, 192)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(62, 21)
        Me.Label33.TabIndex = 9
        Me.Label33.Text = "Motivo:"
        '
        'lbIDSuc
        '
        Me.lbIDSuc.AutoSize = True
        Me.lbIDSuc.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbIDSuc.Location = New System.Drawing.Point(10, 43)
        Me.lbIDSuc.Name = "lbIDSuc"
        Me.lbIDSuc.Size = New System.Drawing.Size(47, 15)
        Me.lbIDSuc.TabIndex = 8
        Me.lbIDSuc.Text = "lbIDSuc"
        Me.lbIDSuc.Visible = False
        '
        'txtAutoriza
        '
        Me.txtAutoriza.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAutoriza.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAutoriza.Location = New System.Drawing.Point(100, 154)
        Me.txtAutoriza.MaxLength = 100
        Me.txtAutoriza.Name = "txtAutoriza"
        Me.txtAutoriza.Size = New System.Drawing.Size(390, 29)
        Me.txtAutoriza.TabIndex = 3
        '
        'txtPara
        '
        Me.txtPara.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPara.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPara.Location = New System.Drawing.Point(100, 115)
        Me.txtPara.MaxLength = 100
        Me.txtPara.Name = "txtPara"
        Me.txtPara.Size = New System.Drawing.Size(390, 29)
        Me.txtPara.TabIndex = 2
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(25, 154)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(71, 21)
        Me.Label28.TabIndex = 5
        Me.Label28.Text = "Autoriza:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(50, 114)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(43, 21)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "Para:"
        '
        'btnCancelarCortesía
        '
        Me.btnCancelarCortesía.BackColor = System.Drawing.SystemColors.Window
        Me.btnCancelarCortesía.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelarCortesía.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnCancelarCortesía.Image = CType(resources.GetObject("btnCancelarCortesía.Image"), System.Drawing.Image)
        Me.btnCancelarCortesía.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelarCortesía.Location = New System.Drawing.Point(302, 278)
        Me.btnCancelarCortesía.Name = "btnCancelarCortesía"
        Me.btnCancelarCortesía.Size = New System.Drawing.Size(128, 57)
        Me.btnCancelarCortesía.TabIndex = 6
        Me.btnCancelarCortesía.Text = "Cancelar"
        Me.btnCancelarCortesía.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancelarCortesía.UseVisualStyleBackColor = False
        '
        'btnAplicaCortesia
        '
        Me.btnAplicaCortesia.BackColor = System.Drawing.SystemColors.Window
        Me.btnAplicaCortesia.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAplicaCortesia.Enabled = False
        Me.btnAplicaCortesia.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnAplicaCortesia.Image = CType(resources.GetObject("btnAplicaCortesia.Image"), System.Drawing.Image)
        Me.btnAplicaCortesia.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAplicaCortesia.Location = New System.Drawing.Point(135, 278)
        Me.btnAplicaCortesia.Name = "btnAplicaCortesia"
        Me.btnAplicaCortesia.Size = New System.Drawing.Size(128, 57)
        Me.btnAplicaCortesia.TabIndex = 5
        Me.btnAplicaCortesia.Text = "Cortesía"
        Me.btnAplicaCortesia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAplicaCortesia.UseVisualStyleBackColor = False
        '
        'txtFolioCortesia
        '
        Me.txtFolioCortesia.Location = New System.Drawing.Point(97, 72)
        Me.txtFolioCortesia.MaxLength = 100
        Me.txtFolioCortesia.Name = "txtFolioCortesia"
        Me.txtFolioCortesia.Size = New System.Drawing.Size(194, 29)
        Me.txtFolioCortesia.TabIndex = 1
        Me.txtFolioCortesia.UseSystemPasswordChar = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(31, 77)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(63, 21)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "Codigo:"
        '
        'panel9
        '
        Me.panel9.BackColor = System.Drawing.SystemColors.Highlight
        Me.panel9.Controls.Add(Me.Label32)
        Me.panel9.Controls.Add(Me.imgCerrarCortesia)
        Me.panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.panel9.Location = New System.Drawing.Point(0, 0)
        Me.panel9.Name = "panel9"
        Me.panel9.Size = New System.Drawing.Size(502, 34)
        Me.panel9.TabIndex = 3
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(5, 7)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(94, 21)
        Me.Label32.TabIndex = 1
        Me.Label32.Text = "CORTESÍAS"
        '
        'imgCerrarCortesia
        '
        Me.imgCerrarCortesia.Image = CType(resources.GetObject("imgCerrarCortesia.Image"), System.Drawing.Image)
        Me.imgCerrarCortesia.Location = New System.Drawing.Point(466, 1)
        Me.imgCerrarCortesia.Name = "imgCerrarCortesia"
        Me.imgCerrarCortesia.Size = New System.Drawing.Size(32, 31)
        Me.imgCerrarCortesia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgCerrarCortesia.TabIndex = 0
        Me.imgCerrarCortesia.TabStop = False
        '
        'lblD_Venta
        '
        Me.lblD_Venta.AutoSize = True
        Me.lblD_Venta.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblD_Venta.ForeColor = System.Drawing.Color.Red
        Me.lblD_Venta.Location = New System.Drawing.Point(145, 37)
        Me.lblD_Venta.Name = "lblD_Venta"
        Me.lblD_Venta.Size = New System.Drawing.Size(107, 25)
        Me.lblD_Venta.TabIndex = 105
        Me.lblD_Venta.Text = "lblD_Venta"
        '
        'txtTarjetaPuntos
        '
        Me.txtTarjetaPuntos.AccessibleName = "1"
        Me.txtTarjetaPuntos.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTarjetaPuntos.Location = New System.Drawing.Point(10, 84)
        Me.txtTarjetaPuntos.MaxLength = 10
        Me.txtTarjetaPuntos.Name = "txtTarjetaPuntos"
        Me.txtTarjetaPuntos.Size = New System.Drawing.Size(325, 31)
        Me.txtTarjetaPuntos.TabIndex = 1
        Me.txtTarjetaPuntos.Tag = "TARJETA DE PUNTOS"
        Me.txtTarjetaPuntos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(428, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 21)
        Me.Label4.TabIndex = 92
        Me.Label4.Text = "Saldo:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(202, 63)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(131, 21)
        Me.Label6.TabIndex = 89
        Me.Label6.Text = "Tarjeta de Puntos:"
        '
        'txtSaldo
        '
        Me.txtSaldo.BackColor = System.Drawing.SystemColors.Window
        Me.txtSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldo.Location = New System.Drawing.Point(340, 83)
        Me.txtSaldo.Name = "txtSaldo"
        Me.txtSaldo.ReadOnly = True
        Me.txtSaldo.Size = New System.Drawing.Size(135, 31)
        Me.txtSaldo.TabIndex = 2
        Me.txtSaldo.TabStop = False
        Me.txtSaldo.Tag = "SALDO "
        Me.txtSaldo.Text = "0"
        Me.txtSaldo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(413, 122)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 21)
        Me.Label1.TabIndex = 94
        Me.Label1.Text = "Cliente:"
        '
        'txtCliente
        '
        Me.txtCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCliente.Location = New System.Drawing.Point(9, 141)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(465, 31)
        Me.txtCliente.TabIndex = 3
        Me.txtCliente.Tag = "NOMBRE DEL CLIENTE"
        Me.txtCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PanelVentaFinal
        '
        Me.PanelVentaFinal.AutoScroll = True
        Me.PanelVentaFinal.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.PanelVentaFinal.Controls.Add(Me.txt_ComisionTarjeta)
        Me.PanelVentaFinal.Controls.Add(Me.lbl_ESVENTAAPP)
        Me.PanelVentaFinal.Controls.Add(Me.lbl_ID_VentaWeb)
        Me.PanelVentaFinal.Controls.Add(Me.lbl_IDClienteRemoto)
        Me.PanelVentaFinal.Controls.Add(Me.Label41)
        Me.PanelVentaFinal.Controls.Add(Me.btnCliente)
        Me.PanelVentaFinal.Controls.Add(Me.lbIDTarjetaPuntosSuc)
        Me.PanelVentaFinal.Controls.Add(Me.lbIDClienteSuc)
        Me.PanelVentaFinal.Controls.Add(Me.lbTipoVenta)
        Me.PanelVentaFinal.Controls.Add(Me.Panel1)
        Me.PanelVentaFinal.Controls.Add(Me.lblD_Venta)
        Me.PanelVentaFinal.Controls.Add(Me.lbIDCliente)
        Me.PanelVentaFinal.Controls.Add(Me.lbIDTarjeta)
        Me.PanelVentaFinal.Controls.Add(Me.txtCliente)
        Me.PanelVentaFinal.Controls.Add(Me.Label1)
        Me.PanelVentaFinal.Controls.Add(Me.txtSaldo)
        Me.PanelVentaFinal.Controls.Add(Me.PictureBox5)
        Me.PanelVentaFinal.Controls.Add(Me.Label6)
        Me.PanelVentaFinal.Controls.Add(Me.Label4)
        Me.PanelVentaFinal.Controls.Add(Me.txtTarjetaPuntos)
        Me.PanelVentaFinal.Controls.Add(Me.PanelTotalVenta)
        Me.PanelVentaFinal.Location = New System.Drawing.Point(483, 15)
        Me.PanelVentaFinal.Name = "PanelVentaFinal"
        Me.PanelVentaFinal.Size = New System.Drawing.Size(540, 577)
        Me.PanelVentaFinal.TabIndex = 8
        Me.PanelVentaFinal.Visible = False
        '
        'lbl_IDClienteRemoto
        '
        Me.lbl_IDClienteRemoto.AutoSize = True
        Me.lbl_IDClienteRemoto.Location = New System.Drawing.Point(366, 53)
        Me.lbl_IDClienteRemoto.Name = "lbl_IDClienteRemoto"
        Me.lbl_IDClienteRemoto.Size = New System.Drawing.Size(0, 13)
        Me.lbl_IDClienteRemoto.TabIndex = 160
        Me.lbl_IDClienteRemoto.Visible = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label41.Location = New System.Drawing.Point(28, 39)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(115, 21)
        Me.Label41.TabIndex = 159
        Me.Label41.Text = "Folio Temporal:"
        '
        'btnCliente
        '
        Me.btnCliente.Image = CType(resources.GetObject("btnCliente.Image"), System.Drawing.Image)
        Me.btnCliente.Location = New System.Drawing.Point(477, 121)
        Me.btnCliente.Name = "btnCliente"
        Me.btnCliente.Size = New System.Drawing.Size(56, 51)
        Me.btnCliente.TabIndex = 104
        Me.btnCliente.UseVisualStyleBackColor = True
        '
        'lbIDTarjetaPuntosSuc
        '
        Me.lbIDTarjetaPuntosSuc.AutoSize = True
        Me.lbIDTarjetaPuntosSuc.Location = New System.Drawing.Point(31, 68)
        Me.lbIDTarjetaPuntosSuc.Name = "lbIDTarjetaPuntosSuc"
        Me.lbIDTarjetaPuntosSuc.Size = New System.Drawing.Size(111, 13)
        Me.lbIDTarjetaPuntosSuc.TabIndex = 103
        Me.lbIDTarjetaPuntosSuc.Text = "lbIDTarjetaPuntosSuc"
        Me.lbIDTarjetaPuntosSuc.Visible = False
        '
        'lbIDClienteSuc
        '
        Me.lbIDClienteSuc.AutoSize = True
        Me.lbIDClienteSuc.Location = New System.Drawing.Point(275, 125)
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
        Me.lbTipoVenta.Text = "1"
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
        Me.Panel1.Size = New System.Drawing.Size(540, 34)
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
        Me.lbIDCliente.Location = New System.Drawing.Point(362, 125)
        Me.lbIDCliente.Name = "lbIDCliente"
        Me.lbIDCliente.Size = New System.Drawing.Size(13, 13)
        Me.lbIDCliente.TabIndex = 98
        Me.lbIDCliente.Text = "0"
        Me.lbIDCliente.Visible = False
        '
        'lbIDTarjeta
        '
        Me.lbIDTarjeta.AutoSize = True
        Me.lbIDTarjeta.Location = New System.Drawing.Point(151, 69)
        Me.lbIDTarjeta.Name = "lbIDTarjeta"
        Me.lbIDTarjeta.Size = New System.Drawing.Size(13, 13)
        Me.lbIDTarjeta.TabIndex = 97
        Me.lbIDTarjeta.Text = "0"
        Me.lbIDTarjeta.Visible = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox5.ErrorImage = Nothing
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(480, 65)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(52, 52)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 91
        Me.PictureBox5.TabStop = False
        '
        'panelConsultaPuntos
        '
        Me.panelConsultaPuntos.BackColor = System.Drawing.SystemColors.Control
        Me.panelConsultaPuntos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelConsultaPuntos.Controls.Add(Me.btnAltaTarjeta)
        Me.panelConsultaPuntos.Controls.Add(Me.Label17)
        Me.panelConsultaPuntos.Controls.Add(Me.txtSucursalPuntos)
        Me.panelConsultaPuntos.Controls.Add(Me.btnOkPuntos)
        Me.panelConsultaPuntos.Controls.Add(Me.fechaAltaPuntos)
        Me.panelConsultaPuntos.Controls.Add(Me.Label19)
        Me.panelConsultaPuntos.Controls.Add(Me.txtSaldoActual)
        Me.panelConsultaPuntos.Controls.Add(Me.Label21)
        Me.panelConsultaPuntos.Controls.Add(Me.txtClientePuntos)
        Me.panelConsultaPuntos.Controls.Add(Me.Label22)
        Me.panelConsultaPuntos.Controls.Add(Me.btnConsultaPuntos)
        Me.panelConsultaPuntos.Controls.Add(Me.txtNumTarjeta)
        Me.panelConsultaPuntos.Controls.Add(Me.Label23)
        Me.panelConsultaPuntos.Controls.Add(Me.Panel8)
        Me.panelConsultaPuntos.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panelConsultaPuntos.Location = New System.Drawing.Point(480, 152)
        Me.panelConsultaPuntos.Name = "panelConsultaPuntos"
        Me.panelConsultaPuntos.Size = New System.Drawing.Size(540, 340)
        Me.panelConsultaPuntos.TabIndex = 99
        Me.panelConsultaPuntos.Visible = False
        '
        'btnAltaTarjeta
        '
        Me.btnAltaTarjeta.BackColor = System.Drawing.SystemColors.Window
        Me.btnAltaTarjeta.Enabled = False
        Me.btnAltaTarjeta.Image = CType(resources.GetObject("btnAltaTarjeta.Image"), System.Drawing.Image)
        Me.btnAltaTarjeta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAltaTarjeta.Location = New System.Drawing.Point(296, 270)
        Me.btnAltaTarjeta.Name = "btnAltaTarjeta"
        Me.btnAltaTarjeta.Size = New System.Drawing.Size(107, 59)
        Me.btnAltaTarjeta.TabIndex = 21
        Me.btnAltaTarjeta.Text = "Alta"
        Me.btnAltaTarjeta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAltaTarjeta.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(70, 176)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(124, 21)
        Me.Label17.TabIndex = 20
        Me.Label17.Text = "Sucursal de Alta:"
        '
        'txtSucursalPuntos
        '
        Me.txtSucursalPuntos.Location = New System.Drawing.Point(196, 171)
        Me.txtSucursalPuntos.Name = "txtSucursalPuntos"
        Me.txtSucursalPuntos.ReadOnly = True
        Me.txtSucursalPuntos.Size = New System.Drawing.Size(295, 29)
        Me.txtSucursalPuntos.TabIndex = 19
        '
        'btnOkPuntos
        '
        Me.btnOkPuntos.BackColor = System.Drawing.SystemColors.Window
        Me.btnOkPuntos.Image = CType(resources.GetObject("btnOkPuntos.Image"), System.Drawing.Image)
        Me.btnOkPuntos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOkPuntos.Location = New System.Drawing.Point(145, 271)
        Me.btnOkPuntos.Name = "btnOkPuntos"
        Me.btnOkPuntos.Size = New System.Drawing.Size(107, 59)
        Me.btnOkPuntos.TabIndex = 18
        Me.btnOkPuntos.Text = "Ok !"
        Me.btnOkPuntos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOkPuntos.UseVisualStyleBackColor = False
        '
        'fechaAltaPuntos
        '
        Me.fechaAltaPuntos.Enabled = False
        Me.fechaAltaPuntos.Location = New System.Drawing.Point(195, 92)
        Me.fechaAltaPuntos.Name = "fechaAltaPuntos"
        Me.fechaAltaPuntos.Size = New System.Drawing.Size(295, 29)
        Me.fechaAltaPuntos.TabIndex = 17
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label19.Location = New System.Drawing.Point(167, 234)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(190, 21)
        Me.Label19.TabIndex = 10
        Me.Label19.Text = "Saldo Actual de Puntos:"
        '
        'txtSaldoActual
        '
        Me.txtSaldoActual.Font = New System.Drawing.Font("Segoe UI", 25.0!, System.Drawing.FontStyle.Bold)
        Me.txtSaldoActual.Location = New System.Drawing.Point(363, 209)
        Me.txtSaldoActual.Name = "txtSaldoActual"
        Me.txtSaldoActual.ReadOnly = True
        Me.txtSaldoActual.Size = New System.Drawing.Size(127, 52)
        Me.txtSaldoActual.TabIndex = 9
        Me.txtSaldoActual.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(132, 135)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(61, 21)
        Me.Label21.TabIndex = 6
        Me.Label21.Text = "Cliente:"
        '
        'txtClientePuntos
        '
        Me.txtClientePuntos.Location = New System.Drawing.Point(195, 133)
        Me.txtClientePuntos.Name = "txtClientePuntos"
        Me.txtClientePuntos.ReadOnly = True
        Me.txtClientePuntos.Size = New System.Drawing.Size(295, 29)
        Me.txtClientePuntos.TabIndex = 5
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(63, 98)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(132, 21)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "Fecha de registro:"
        '
        'btnConsultaPuntos
        '
        Me.btnConsultaPuntos.Image = CType(resources.GetObject("btnConsultaPuntos.Image"), System.Drawing.Image)
        Me.btnConsultaPuntos.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnConsultaPuntos.Location = New System.Drawing.Point(391, 43)
        Me.btnConsultaPuntos.Name = "btnConsultaPuntos"
        Me.btnConsultaPuntos.Size = New System.Drawing.Size(99, 39)
        Me.btnConsultaPuntos.TabIndex = 2
        Me.btnConsultaPuntos.Text = "Buscar"
        Me.btnConsultaPuntos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnConsultaPuntos.UseVisualStyleBackColor = True
        '
        'txtNumTarjeta
        '
        Me.txtNumTarjeta.Location = New System.Drawing.Point(195, 49)
        Me.txtNumTarjeta.MaxLength = 10
        Me.txtNumTarjeta.Name = "txtNumTarjeta"
        Me.txtNumTarjeta.Size = New System.Drawing.Size(191, 29)
        Me.txtNumTarjeta.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(52, 52)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(141, 21)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Número de Tarjeta:"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.SystemColors.Highlight
        Me.Panel8.Controls.Add(Me.Label24)
        Me.Panel8.Controls.Add(Me.closeConsultaPuntos)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(538, 34)
        Me.Panel8.TabIndex = 3
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(8, 6)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(185, 21)
        Me.Label24.TabIndex = 1
        Me.Label24.Text = "CONSULTA DE PUNTOS"
        '
        'closeConsultaPuntos
        '
        Me.closeConsultaPuntos.Image = CType(resources.GetObject("closeConsultaPuntos.Image"), System.Drawing.Image)
        Me.closeConsultaPuntos.Location = New System.Drawing.Point(501, 1)
        Me.closeConsultaPuntos.Name = "closeConsultaPuntos"
        Me.closeConsultaPuntos.Size = New System.Drawing.Size(32, 31)
        Me.closeConsultaPuntos.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.closeConsultaPuntos.TabIndex = 0
        Me.closeConsultaPuntos.TabStop = False
        '
        'PanelPideConsumo
        '
        Me.PanelPideConsumo.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.PanelPideConsumo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelPideConsumo.Controls.Add(Me.Panel7)
        Me.PanelPideConsumo.Controls.Add(Me.btnCancelarConsumo)
        Me.PanelPideConsumo.Controls.Add(Me.Label18)
        Me.PanelPideConsumo.Controls.Add(Me.lbArticulo)
        Me.PanelPideConsumo.Controls.Add(Me.lbIDCambio)
        Me.PanelPideConsumo.Controls.Add(Me.lbIDArticulo)
        Me.PanelPideConsumo.Controls.Add(Me.txtNombreConsumo)
        Me.PanelPideConsumo.Controls.Add(Me.Label20)
        Me.PanelPideConsumo.Controls.Add(Me.btnAgregaConsumo)
        Me.PanelPideConsumo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelPideConsumo.Location = New System.Drawing.Point(231, 112)
        Me.PanelPideConsumo.Name = "PanelPideConsumo"
        Me.PanelPideConsumo.Size = New System.Drawing.Size(387, 216)
        Me.PanelPideConsumo.TabIndex = 100
        Me.PanelPideConsumo.Visible = False
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.SystemColors.Highlight
        Me.Panel7.Controls.Add(Me.Label25)
        Me.Panel7.Controls.Add(Me.imgCerrarClienteConsumo)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(0, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(385, 34)
        Me.Panel7.TabIndex = 9
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(5, 7)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(223, 21)
        Me.Label25.TabIndex = 1
        Me.Label25.Text = "¿QUIÉN PIDE EL CONSUMO?"
        '
        'imgCerrarClienteConsumo
        '
        Me.imgCerrarClienteConsumo.Image = CType(resources.GetObject("imgCerrarClienteConsumo.Image"), System.Drawing.Image)
        Me.imgCerrarClienteConsumo.Location = New System.Drawing.Point(345, 0)
        Me.imgCerrarClienteConsumo.Name = "imgCerrarClienteConsumo"
        Me.imgCerrarClienteConsumo.Size = New System.Drawing.Size(32, 31)
        Me.imgCerrarClienteConsumo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgCerrarClienteConsumo.TabIndex = 0
        Me.imgCerrarClienteConsumo.TabStop = False
        '
        'btnCancelarConsumo
        '
        Me.btnCancelarConsumo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnCancelarConsumo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelarConsumo.Image = CType(resources.GetObject("btnCancelarConsumo.Image"), System.Drawing.Image)
        Me.btnCancelarConsumo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelarConsumo.Location = New System.Drawing.Point(207, 123)
        Me.btnCancelarConsumo.Name = "btnCancelarConsumo"
        Me.btnCancelarConsumo.Size = New System.Drawing.Size(128, 62)
        Me.btnCancelarConsumo.TabIndex = 3
        Me.btnCancelarConsumo.Text = "Cancelar"
        Me.btnCancelarConsumo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancelarConsumo.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(16, 44)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(84, 21)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "Producto:"
        '
        'lbArticulo
        '
        Me.lbArticulo.AutoSize = True
        Me.lbArticulo.Location = New System.Drawing.Point(98, 44)
        Me.lbArticulo.Name = "lbArticulo"
        Me.lbArticulo.Size = New System.Drawing.Size(73, 21)
        Me.lbArticulo.TabIndex = 6
        Me.lbArticulo.Text = "Producto"
        '
        'lbIDCambio
        '
        Me.lbIDCambio.AutoSize = True
        Me.lbIDCambio.Location = New System.Drawing.Point(108, 11)
        Me.lbIDCambio.Name = "lbIDCambio"
        Me.lbIDCambio.Size = New System.Drawing.Size(90, 21)
        Me.lbIDCambio.TabIndex = 7
        Me.lbIDCambio.Text = "lbIdCambio"
        Me.lbIDCambio.Visible = False
        '
        'lbIDArticulo
        '
        Me.lbIDArticulo.AutoSize = True
        Me.lbIDArticulo.Location = New System.Drawing.Point(23, 10)
        Me.lbIDArticulo.Name = "lbIDArticulo"
        Me.lbIDArticulo.Size = New System.Drawing.Size(77, 21)
        Me.lbIDArticulo.TabIndex = 4
        Me.lbIDArticulo.Text = "IdArticulo"
        Me.lbIDArticulo.Visible = False
        '
        'txtNombreConsumo
        '
        Me.txtNombreConsumo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombreConsumo.Location = New System.Drawing.Point(98, 79)
        Me.txtNombreConsumo.Name = "txtNombreConsumo"
        Me.txtNombreConsumo.Size = New System.Drawing.Size(263, 29)
        Me.txtNombreConsumo.TabIndex = 1
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(23, 81)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(77, 21)
        Me.Label20.TabIndex = 8
        Me.Label20.Text = "Nombre:"
        '
        'btnAgregaConsumo
        '
        Me.btnAgregaConsumo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAgregaConsumo.Image = CType(resources.GetObject("btnAgregaConsumo.Image"), System.Drawing.Image)
        Me.btnAgregaConsumo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAgregaConsumo.Location = New System.Drawing.Point(42, 123)
        Me.btnAgregaConsumo.Name = "btnAgregaConsumo"
        Me.btnAgregaConsumo.Size = New System.Drawing.Size(125, 62)
        Me.btnAgregaConsumo.TabIndex = 2
        Me.btnAgregaConsumo.Text = "Agregar"
        Me.btnAgregaConsumo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAgregaConsumo.UseVisualStyleBackColor = True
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
        'PanelVentasPendientes
        '
        Me.PanelVentasPendientes.BackColor = System.Drawing.SystemColors.Highlight
        Me.PanelVentasPendientes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelVentasPendientes.Controls.Add(Me.Panel2)
        Me.PanelVentasPendientes.Controls.Add(Me.panelMuestraVentasPendientes)
        Me.PanelVentasPendientes.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelVentasPendientes.Location = New System.Drawing.Point(477, 13)
        Me.PanelVentasPendientes.Name = "PanelVentasPendientes"
        Me.PanelVentasPendientes.Size = New System.Drawing.Size(550, 583)
        Me.PanelVentasPendientes.TabIndex = 105
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Highlight
        Me.Panel2.Controls.Add(Me.Label46)
        Me.Panel2.Controls.Add(Me.imgCerrarVentasPendientes)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(548, 34)
        Me.Panel2.TabIndex = 3
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(5, 7)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(173, 21)
        Me.Label46.TabIndex = 1
        Me.Label46.Text = "VENTAS PENDIENTES"
        '
        'imgCerrarVentasPendientes
        '
        Me.imgCerrarVentasPendientes.Image = CType(resources.GetObject("imgCerrarVentasPendientes.Image"), System.Drawing.Image)
        Me.imgCerrarVentasPendientes.Location = New System.Drawing.Point(508, 1)
        Me.imgCerrarVentasPendientes.Name = "imgCerrarVentasPendientes"
        Me.imgCerrarVentasPendientes.Size = New System.Drawing.Size(36, 33)
        Me.imgCerrarVentasPendientes.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgCerrarVentasPendientes.TabIndex = 0
        Me.imgCerrarVentasPendientes.TabStop = False
        '
        'panelMuestraVentasPendientes
        '
        Me.panelMuestraVentasPendientes.BackColor = System.Drawing.SystemColors.Control
        Me.panelMuestraVentasPendientes.Location = New System.Drawing.Point(3, 34)
        Me.panelMuestraVentasPendientes.Name = "panelMuestraVentasPendientes"
        Me.panelMuestraVentasPendientes.Size = New System.Drawing.Size(542, 543)
        Me.panelMuestraVentasPendientes.TabIndex = 4
        '
        'timerPendientes
        '
        Me.timerPendientes.Enabled = True
        Me.timerPendientes.Interval = 1000
        '
        'lbl_ID_VentaWeb
        '
        Me.lbl_ID_VentaWeb.AutoSize = True
        Me.lbl_ID_VentaWeb.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ID_VentaWeb.ForeColor = System.Drawing.Color.Red
        Me.lbl_ID_VentaWeb.Location = New System.Drawing.Point(259, 37)
        Me.lbl_ID_VentaWeb.Name = "lbl_ID_VentaWeb"
        Me.lbl_ID_VentaWeb.Size = New System.Drawing.Size(23, 25)
        Me.lbl_ID_VentaWeb.TabIndex = 169
        Me.lbl_ID_VentaWeb.Text = "0"
        Me.lbl_ID_VentaWeb.Visible = False
        '
        'lbl_ESVENTAAPP
        '
        Me.lbl_ESVENTAAPP.AutoSize = True
        Me.lbl_ESVENTAAPP.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ESVENTAAPP.ForeColor = System.Drawing.Color.Red
        Me.lbl_ESVENTAAPP.Location = New System.Drawing.Point(316, 37)
        Me.lbl_ESVENTAAPP.Name = "lbl_ESVENTAAPP"
        Me.lbl_ESVENTAAPP.Size = New System.Drawing.Size(23, 25)
        Me.lbl_ESVENTAAPP.TabIndex = 170
        Me.lbl_ESVENTAAPP.Text = "0"
        Me.lbl_ESVENTAAPP.Visible = False
        '
        'txt_ComisionTarjeta
        '
        Me.txt_ComisionTarjeta.AutoSize = True
        Me.txt_ComisionTarjeta.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_ComisionTarjeta.ForeColor = System.Drawing.Color.Red
        Me.txt_ComisionTarjeta.Location = New System.Drawing.Point(374, 36)
        Me.txt_ComisionTarjeta.Name = "txt_ComisionTarjeta"
        Me.txt_ComisionTarjeta.Size = New System.Drawing.Size(23, 25)
        Me.txt_ComisionTarjeta.TabIndex = 171
        Me.txt_ComisionTarjeta.Text = "0"
        Me.txt_ComisionTarjeta.Visible = False
        '
        'FormVentaNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(1031, 705)
        Me.ControlBox = False
        Me.Controls.Add(Me.panelCortesias)
        Me.Controls.Add(Me.PanelVentaFinal)
        Me.Controls.Add(Me.PanelPideConsumo)
        Me.Controls.Add(Me.panelConsultaPuntos)
        Me.Controls.Add(Me.PanelVentasPendientes)
        Me.Controls.Add(Me.PanelBotonesArribaAbajo)
        Me.Controls.Add(Me.panelListaVenta)
        Me.Controls.Add(Me.panelBotonesMenu)
        Me.Controls.Add(Me.PanelSaldoVenta)
        Me.Controls.Add(Me.PanelArticulosGral)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormVentaNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Venta Mostrador"
        Me.panelBotonesMenu.ResumeLayout(False)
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
        Me.PanelTotalVenta.ResumeLayout(False)
        Me.PanelTotalVenta.PerformLayout()
        Me.panelTodoPagado.ResumeLayout(False)
        Me.panelTodoPagado.PerformLayout()
        Me.panelhora.ResumeLayout(False)
        Me.panelhora.PerformLayout()
        Me.panelCortesias.ResumeLayout(False)
        Me.panelCortesias.PerformLayout()
        Me.panel9.ResumeLayout(False)
        Me.panel9.PerformLayout()
        CType(Me.imgCerrarCortesia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelVentaFinal.ResumeLayout(False)
        Me.PanelVentaFinal.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelConsultaPuntos.ResumeLayout(False)
        Me.panelConsultaPuntos.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.closeConsultaPuntos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelPideConsumo.ResumeLayout(False)
        Me.PanelPideConsumo.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.imgCerrarClienteConsumo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelVentasPendientes.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.imgCerrarVentasPendientes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
