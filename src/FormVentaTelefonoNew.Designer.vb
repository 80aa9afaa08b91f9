Partial Class FormVentaTelefonoNew
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormVentaTelefonoNew))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.panelBotonesMenu = New System.Windows.Forms.Panel()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.btnCerrarCaja = New System.Windows.Forms.Button()
        Me.btnCortesias = New System.Windows.Forms.Button()
        Me.BtnApartado = New System.Windows.Forms.Button()
        Me.btnConsumos = New System.Windows.Forms.Button()
        Me.btnPromociones = New System.Windows.Forms.Button()
        Me.btnBuscaVenta = New System.Windows.Forms.Button()
        Me.btnPendientes = New System.Windows.Forms.Button()
        Me.btnPagar = New System.Windows.Forms.Button()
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
        Me.txt_ComisionTarjeta = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.txtTotalVenta = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.PanelBotonesArribaAbajo = New System.Windows.Forms.Panel()
        Me.btnLimpiaLista = New System.Windows.Forms.Button()
        Me.btnInicio = New System.Windows.Forms.Button()
        Me.btnLimpiar = New System.Windows.Forms.Button()
        Me.btnElimina = New System.Windows.Forms.Button()
        Me.btnUltimo = New System.Windows.Forms.Button()
        Me.btnArriba = New System.Windows.Forms.Button()
        Me.btnAbajo = New System.Windows.Forms.Button()
        Me.btnPrimero = New System.Windows.Forms.Button()
        Me.btnAgrega = New System.Windows.Forms.Button()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.PanelArticulos = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.PanelVentaFinal = New System.Windows.Forms.Panel()
        Me.pnlOperativoEvento = New System.Windows.Forms.Panel()
        Me.cmbOperativoEvento = New System.Windows.Forms.ComboBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnAceptaOperativo = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnCancelarPendiente = New System.Windows.Forms.Button()
        Me.btnPendiente = New System.Windows.Forms.Button()
        Me.btnVolver = New System.Windows.Forms.Button()
        Me.btnCobrar = New System.Windows.Forms.Button()
        Me.lbTipoVenta = New System.Windows.Forms.Label()
        Me.groupDatosClientes = New System.Windows.Forms.GroupBox()
        Me.lblPrecioColonia = New System.Windows.Forms.Label()
        Me.lbl_ESVENTAAPP = New System.Windows.Forms.Label()
        Me.lbl_ID_VentaWeb = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbPlataformas = New System.Windows.Forms.ComboBox()
        Me.chkRappi = New System.Windows.Forms.CheckBox()
        Me.ckbSucursales = New System.Windows.Forms.CheckBox()
        Me.lbl_IDClienteremoto = New System.Windows.Forms.Label()
        Me.checkHora = New System.Windows.Forms.CheckBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtComentarios = New System.Windows.Forms.RichTextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDetalles = New System.Windows.Forms.RichTextBox()
        Me.txtTelefono = New System.Windows.Forms.TextBox()
        Me.btnNewCliente = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.panelHora = New System.Windows.Forms.Panel()
        Me.FechaEntrega = New System.Windows.Forms.DateTimePicker()
        Me.txtMinutos = New System.Windows.Forms.TextBox()
        Me.cmbampm = New System.Windows.Forms.ComboBox()
        Me.txtHora = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtApellido = New System.Windows.Forms.TextBox()
        Me.lbIDVentaSuc = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lbIDColSuc = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.lbIDClienteSuc = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.checkPasoporel = New System.Windows.Forms.CheckBox()
        Me.txtCalle = New System.Windows.Forms.TextBox()
        Me.txtCP = New System.Windows.Forms.TextBox()
        Me.gridCalles = New System.Windows.Forms.DataGridView()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.checkTodoPagado = New System.Windows.Forms.CheckBox()
        Me.txtColonia = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbSucursales = New System.Windows.Forms.ComboBox()
        Me.txtNumero = New System.Windows.Forms.TextBox()
        Me.lblD_Venta = New System.Windows.Forms.Label()
        Me.txtnumInt = New System.Windows.Forms.TextBox()
        Me.txtExtension = New System.Windows.Forms.TextBox()
        Me.gridTelefono = New System.Windows.Forms.DataGridView()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.gridColonia = New System.Windows.Forms.DataGridView()
        Me.btnLimpiarCliente = New System.Windows.Forms.Button()
        Me.lbIDCliente = New System.Windows.Forms.Label()
        Me.lbIDColonia = New System.Windows.Forms.Label()
        Me.cmbLocalidad = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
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
        Me.panelCortesias = New System.Windows.Forms.Panel()
        Me.chkRegalo = New System.Windows.Forms.CheckBox()
        Me.lbIDCortesia = New System.Windows.Forms.Label()
        Me.checkCortesia = New System.Windows.Forms.CheckBox()
        Me.txtMotivoCortesia = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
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
        Me.ListaImagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelVentasPendientes = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.imgCerrarVentasPendientes = New System.Windows.Forms.PictureBox()
        Me.panelMuestraVentasPendientes = New System.Windows.Forms.Panel()
        Me.timerPendientes = New System.Windows.Forms.Timer(Me.components)
        Me.panelArticulosGral = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbTitulo = New System.Windows.Forms.Label()
        Me.TimerMoverPanel = New System.Windows.Forms.Timer(Me.components)
        Me.panelNotas = New System.Windows.Forms.Panel()
        Me.txtNotas = New System.Windows.Forms.RichTextBox()
        Me.btnOcultaNota = New System.Windows.Forms.Button()
        Me.btnLimpiaNota = New System.Windows.Forms.Button()
        Me.TimerCreaPendientes = New System.Windows.Forms.Timer(Me.components)
        Me.panelBotonesMenu.SuspendLayout()
        Me.panelListaVenta.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridVenta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSaldoVenta.SuspendLayout()
        Me.PanelBotonesArribaAbajo.SuspendLayout()
        Me.PanelVentaFinal.SuspendLayout()
        Me.pnlOperativoEvento.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupDatosClientes.SuspendLayout()
        Me.panelHora.SuspendLayout()
        CType(Me.gridCalles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridTelefono, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridColonia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelConsultaPuntos.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.closeConsultaPuntos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelPideConsumo.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.imgCerrarClienteConsumo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelCortesias.SuspendLayout()
        Me.panel9.SuspendLayout()
        CType(Me.imgCerrarCortesia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelVentasPendientes.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.imgCerrarVentasPendientes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelArticulosGral.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.panelNotas.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelBotonesMenu
        '
        Me.panelBotonesMenu.BackColor = System.Drawing.Color.Transparent
        Me.panelBotonesMenu.Controls.Add(Me.btnSalir)
        Me.panelBotonesMenu.Controls.Add(Me.btnCerrarCaja)
        Me.panelBotonesMenu.Controls.Add(Me.btnCortesias)
        Me.panelBotonesMenu.Controls.Add(Me.BtnApartado)
        Me.panelBotonesMenu.Controls.Add(Me.btnConsumos)
        Me.panelBotonesMenu.Controls.Add(Me.btnPromociones)
        Me.panelBotonesMenu.Controls.Add(Me.btnBuscaVenta)
        Me.panelBotonesMenu.Controls.Add(Me.btnPendientes)
        Me.panelBotonesMenu.Controls.Add(Me.btnPagar)
        Me.panelBotonesMenu.Location = New System.Drawing.Point(0, 618)
        Me.panelBotonesMenu.Name = "panelBotonesMenu"
        Me.panelBotonesMenu.Size = New System.Drawing.Size(1129, 84)
        Me.panelBotonesMenu.TabIndex = 3
        '
        'btnSalir
        '
        Me.btnSalir.BackColor = System.Drawing.Color.White
        Me.btnSalir.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.Location = New System.Drawing.Point(1038, 4)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(83, 76)
        Me.btnSalir.TabIndex = 30
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.UseVisualStyleBackColor = False
        '
        'btnCerrarCaja
        '
        Me.btnCerrarCaja.BackColor = System.Drawing.Color.White
        Me.btnCerrarCaja.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnCerrarCaja.ForeColor = System.Drawing.Color.Black
        Me.btnCerrarCaja.Image = CType(resources.GetObject("btnCerrarCaja.Image"), System.Drawing.Image)
        Me.btnCerrarCaja.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCerrarCaja.Location = New System.Drawing.Point(912, 4)
        Me.btnCerrarCaja.Name = "btnCerrarCaja"
        Me.btnCerrarCaja.Size = New System.Drawing.Size(109, 76)
        Me.btnCerrarCaja.TabIndex = 28
        Me.btnCerrarCaja.Text = "Cerrar sesión"
        Me.btnCerrarCaja.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCerrarCaja.UseVisualStyleBackColor = False
        '
        'btnCortesias
        '
        Me.btnCortesias.BackColor = System.Drawing.Color.White
        Me.btnCortesias.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnCortesias.Image = CType(resources.GetObject("btnCortesias.Image"), System.Drawing.Image)
        Me.btnCortesias.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCortesias.Location = New System.Drawing.Point(513, 5)
        Me.btnCortesias.Name = "btnCortesias"
        Me.btnCortesias.Size = New System.Drawing.Size(117, 76)
        Me.btnCortesias.TabIndex = 27
        Me.btnCortesias.Text = "Cortesías"
        Me.btnCortesias.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCortesias.UseVisualStyleBackColor = False
        '
        'BtnApartado
        '
        Me.BtnApartado.BackColor = System.Drawing.Color.White
        Me.BtnApartado.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.BtnApartado.Image = CType(resources.GetObject("BtnApartado.Image"), System.Drawing.Image)
        Me.BtnApartado.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.BtnApartado.Location = New System.Drawing.Point(778, 5)
        Me.BtnApartado.Name = "BtnApartado"
        Me.BtnApartado.Size = New System.Drawing.Size(117, 76)
        Me.BtnApartado.TabIndex = 26
        Me.BtnApartado.Text = "Apartado"
        Me.BtnApartado.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BtnApartado.UseVisualStyleBackColor = False
        '
        'btnConsumos
        '
        Me.btnConsumos.BackColor = System.Drawing.Color.White
        Me.btnConsumos.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnConsumos.Image = CType(resources.GetObject("btnConsumos.Image"), System.Drawing.Image)
        Me.btnConsumos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnConsumos.Location = New System.Drawing.Point(258, 3)
        Me.btnConsumos.Name = "btnConsumos"
        Me.btnConsumos.Size = New System.Drawing.Size(104, 76)
        Me.btnConsumos.TabIndex = 25
        Me.btnConsumos.Text = "Consumos"
        Me.btnConsumos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConsumos.UseVisualStyleBackColor = False
        '
        'btnPromociones
        '
        Me.btnPromociones.BackColor = System.Drawing.Color.White
        Me.btnPromociones.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnPromociones.Image = CType(resources.GetObject("btnPromociones.Image"), System.Drawing.Image)
        Me.btnPromociones.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPromociones.Location = New System.Drawing.Point(123, 3)
        Me.btnPromociones.Name = "btnPromociones"
        Me.btnPromociones.Size = New System.Drawing.Size(117, 76)
        Me.btnPromociones.TabIndex = 24
        Me.btnPromociones.Text = "Promociones"
        Me.btnPromociones.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPromociones.UseVisualStyleBackColor = False
        '
        'btnBuscaVenta
        '
        Me.btnBuscaVenta.BackColor = System.Drawing.Color.White
        Me.btnBuscaVenta.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnBuscaVenta.Image = CType(resources.GetObject("btnBuscaVenta.Image"), System.Drawing.Image)
        Me.btnBuscaVenta.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBuscaVenta.Location = New System.Drawing.Point(379, 4)
        Me.btnBuscaVenta.Name = "btnBuscaVenta"
        Me.btnBuscaVenta.Size = New System.Drawing.Size(117, 76)
        Me.btnBuscaVenta.TabIndex = 23
        Me.btnBuscaVenta.Text = "Buscar Venta"
        Me.btnBuscaVenta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBuscaVenta.UseVisualStyleBackColor = False
        '
        'btnPendientes
        '
        Me.btnPendientes.BackColor = System.Drawing.Color.White
        Me.btnPendientes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPendientes.Image = CType(resources.GetObject("btnPendientes.Image"), System.Drawing.Image)
        Me.btnPendientes.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPendientes.Location = New System.Drawing.Point(646, 4)
        Me.btnPendientes.Name = "btnPendientes"
        Me.btnPendientes.Size = New System.Drawing.Size(114, 76)
        Me.btnPendientes.TabIndex = 22
        Me.btnPendientes.Tag = ""
        Me.btnPendientes.Text = "Pendientes (F8)"
        Me.btnPendientes.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPendientes.UseVisualStyleBackColor = False
        '
        'btnPagar
        '
        Me.btnPagar.BackColor = System.Drawing.Color.White
        Me.btnPagar.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnPagar.Image = CType(resources.GetObject("btnPagar.Image"), System.Drawing.Image)
        Me.btnPagar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPagar.Location = New System.Drawing.Point(3, 3)
        Me.btnPagar.Name = "btnPagar"
        Me.btnPagar.Size = New System.Drawing.Size(104, 76)
        Me.btnPagar.TabIndex = 21
        Me.btnPagar.Text = "Pagar (F5)"
        Me.btnPagar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPagar.UseVisualStyleBackColor = False
        '
        'panelListaVenta
        '
        Me.panelListaVenta.Controls.Add(Me.GroupBox1)
        Me.panelListaVenta.Controls.Add(Me.DataGridVenta)
        Me.panelListaVenta.Location = New System.Drawing.Point(2, 100)
        Me.panelListaVenta.Name = "panelListaVenta"
        Me.panelListaVenta.Size = New System.Drawing.Size(483, 499)
        Me.panelListaVenta.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtObservacion)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(4, 418)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(476, 77)
        Me.GroupBox1.TabIndex = 2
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
        Me.txtObservacion.Size = New System.Drawing.Size(465, 56)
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
        Me.DataGridVenta.Location = New System.Drawing.Point(2, 0)
        Me.DataGridVenta.MultiSelect = False
        Me.DataGridVenta.Name = "DataGridVenta"
        Me.DataGridVenta.RowHeadersVisible = False
        Me.DataGridVenta.RowHeadersWidth = 70
        Me.DataGridVenta.RowTemplate.DividerHeight = 1
        Me.DataGridVenta.RowTemplate.Height = 30
        Me.DataGridVenta.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridVenta.Size = New System.Drawing.Size(483, 414)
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
        DataGridViewCellStyle6.NullValue = "1"
        Me.cantidadProducto.DefaultCellStyle = DataGridViewCellStyle6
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
        Me.PanelSaldoVenta.Controls.Add(Me.txt_ComisionTarjeta)
        Me.PanelSaldoVenta.Controls.Add(Me.TextBox3)
        Me.PanelSaldoVenta.Controls.Add(Me.txtTotalVenta)
        Me.PanelSaldoVenta.Controls.Add(Me.TextBox1)
        Me.PanelSaldoVenta.Location = New System.Drawing.Point(5, 9)
        Me.PanelSaldoVenta.Name = "PanelSaldoVenta"
        Me.PanelSaldoVenta.Size = New System.Drawing.Size(482, 91)
        Me.PanelSaldoVenta.TabIndex = 5
        '
        'txt_ComisionTarjeta
        '
        Me.txt_ComisionTarjeta.BackColor = System.Drawing.SystemColors.WindowText
        Me.txt_ComisionTarjeta.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_ComisionTarjeta.ForeColor = System.Drawing.SystemColors.Window
        Me.txt_ComisionTarjeta.Location = New System.Drawing.Point(338, 29)
        Me.txt_ComisionTarjeta.Name = "txt_ComisionTarjeta"
        Me.txt_ComisionTarjeta.ReadOnly = True
        Me.txt_ComisionTarjeta.Size = New System.Drawing.Size(144, 61)
        Me.txt_ComisionTarjeta.TabIndex = 3
        Me.txt_ComisionTarjeta.TabStop = False
        Me.txt_ComisionTarjeta.Text = "00.00"
        Me.txt_ComisionTarjeta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.SystemColors.Highlight
        Me.TextBox3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(338, 2)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(146, 27)
        Me.TextBox3.TabIndex = 2
        Me.TextBox3.TabStop = False
        Me.TextBox3.Text = "COM TARJETA:"
        '
        'txtTotalVenta
        '
        Me.txtTotalVenta.BackColor = System.Drawing.SystemColors.WindowText
        Me.txtTotalVenta.Font = New System.Drawing.Font("Segoe UI", 30.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalVenta.ForeColor = System.Drawing.SystemColors.Window
        Me.txtTotalVenta.Location = New System.Drawing.Point(2, 29)
        Me.txtTotalVenta.Name = "txtTotalVenta"
        Me.txtTotalVenta.ReadOnly = True
        Me.txtTotalVenta.Size = New System.Drawing.Size(332, 61)
        Me.txtTotalVenta.TabIndex = 1
        Me.txtTotalVenta.TabStop = False
        Me.txtTotalVenta.Text = "00.00"
        Me.txtTotalVenta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Highlight
        Me.TextBox1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(2, 2)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(332, 27)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "TOTAL DE LA VENTA:"
        '
        'PanelBotonesArribaAbajo
        '
        Me.PanelBotonesArribaAbajo.Controls.Add(Me.btnLimpiaLista)
        Me.PanelBotonesArribaAbajo.Controls.Add(Me.btnInicio)
        Me.PanelBotonesArribaAbajo.Controls.Add(Me.btnLimpiar)
        Me.PanelBotonesArribaAbajo.Controls.Add(Me.btnElimina)
        Me.PanelBotonesArribaAbajo.Controls.Add(Me.btnUltimo)
        Me.PanelBotonesArribaAbajo.Controls.Add(Me.btnArriba)
        Me.PanelBotonesArribaAbajo.Controls.Add(Me.btnAbajo)
        Me.PanelBotonesArribaAbajo.Controls.Add(Me.btnPrimero)
        Me.PanelBotonesArribaAbajo.Controls.Add(Me.btnAgrega)
        Me.PanelBotonesArribaAbajo.Location = New System.Drawing.Point(490, 14)
        Me.PanelBotonesArribaAbajo.Name = "PanelBotonesArribaAbajo"
        Me.PanelBotonesArribaAbajo.Size = New System.Drawing.Size(85, 584)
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
        Me.btnLimpiaLista.TabIndex = 32
        Me.btnLimpiaLista.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnLimpiaLista.UseVisualStyleBackColor = False
        '
        'btnInicio
        '
        Me.btnInicio.BackColor = System.Drawing.Color.DimGray
        Me.btnInicio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInicio.Image = CType(resources.GetObject("btnInicio.Image"), System.Drawing.Image)
        Me.btnInicio.Location = New System.Drawing.Point(3, -2)
        Me.btnInicio.Name = "btnInicio"
        Me.btnInicio.Size = New System.Drawing.Size(80, 77)
        Me.btnInicio.TabIndex = 31
        Me.btnInicio.UseVisualStyleBackColor = False
        '
        'btnLimpiar
        '
        Me.btnLimpiar.BackColor = System.Drawing.Color.DimGray
        Me.btnLimpiar.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnLimpiar.Image = CType(resources.GetObject("btnLimpiar.Image"), System.Drawing.Image)
        Me.btnLimpiar.Location = New System.Drawing.Point(2, 508)
        Me.btnLimpiar.Name = "btnLimpiar"
        Me.btnLimpiar.Size = New System.Drawing.Size(80, 75)
        Me.btnLimpiar.TabIndex = 29
        Me.btnLimpiar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnLimpiar.UseVisualStyleBackColor = False
        '
        'btnElimina
        '
        Me.btnElimina.BackColor = System.Drawing.Color.DimGray
        Me.btnElimina.Font = New System.Drawing.Font("Segoe UI", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnElimina.Image = CType(resources.GetObject("btnElimina.Image"), System.Drawing.Image)
        Me.btnElimina.Location = New System.Drawing.Point(3, 380)
        Me.btnElimina.Name = "btnElimina"
        Me.btnElimina.Size = New System.Drawing.Size(80, 60)
        Me.btnElimina.TabIndex = 9
        Me.btnElimina.UseVisualStyleBackColor = False
        '
        'btnUltimo
        '
        Me.btnUltimo.BackColor = System.Drawing.Color.DimGray
        Me.btnUltimo.Font = New System.Drawing.Font("Segoe UI", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUltimo.Image = CType(resources.GetObject("btnUltimo.Image"), System.Drawing.Image)
        Me.btnUltimo.Location = New System.Drawing.Point(1, 256)
        Me.btnUltimo.Name = "btnUltimo"
        Me.btnUltimo.Size = New System.Drawing.Size(80, 60)
        Me.btnUltimo.TabIndex = 8
        Me.btnUltimo.UseVisualStyleBackColor = False
        '
        'btnArriba
        '
        Me.btnArriba.BackColor = System.Drawing.Color.DimGray
        Me.btnArriba.Image = CType(resources.GetObject("btnArriba.Image"), System.Drawing.Image)
        Me.btnArriba.Location = New System.Drawing.Point(2, 137)
        Me.btnArriba.Name = "btnArriba"
        Me.btnArriba.Size = New System.Drawing.Size(80, 57)
        Me.btnArriba.TabIndex = 6
        Me.btnArriba.UseVisualStyleBackColor = False
        '
        'btnAbajo
        '
        Me.btnAbajo.BackColor = System.Drawing.Color.DimGray
        Me.btnAbajo.Image = CType(resources.GetObject("btnAbajo.Image"), System.Drawing.Image)
        Me.btnAbajo.Location = New System.Drawing.Point(2, 195)
        Me.btnAbajo.Name = "btnAbajo"
        Me.btnAbajo.Size = New System.Drawing.Size(80, 57)
        Me.btnAbajo.TabIndex = 3
        Me.btnAbajo.UseVisualStyleBackColor = False
        '
        'btnPrimero
        '
        Me.btnPrimero.BackColor = System.Drawing.Color.DimGray
        Me.btnPrimero.Image = CType(resources.GetObject("btnPrimero.Image"), System.Drawing.Image)
        Me.btnPrimero.Location = New System.Drawing.Point(2, 77)
        Me.btnPrimero.Name = "btnPrimero"
        Me.btnPrimero.Size = New System.Drawing.Size(80, 59)
        Me.btnPrimero.TabIndex = 2
        Me.btnPrimero.UseVisualStyleBackColor = False
        '
        'btnAgrega
        '
        Me.btnAgrega.BackColor = System.Drawing.Color.DimGray
        Me.btnAgrega.Font = New System.Drawing.Font("Segoe UI", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAgrega.Image = CType(resources.GetObject("btnAgrega.Image"), System.Drawing.Image)
        Me.btnAgrega.Location = New System.Drawing.Point(2, 318)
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
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape3, Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1138, 705)
        Me.ShapeContainer1.TabIndex = 60
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape3
        '
        Me.LineShape3.BorderColor = System.Drawing.SystemColors.Highlight
        Me.LineShape3.BorderWidth = 8
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = -6
        Me.LineShape3.X2 = 1036
        Me.LineShape3.Y1 = 4
        Me.LineShape3.Y2 = 4
        '
        'LineShape2
        '
        Me.LineShape2.BorderColor = System.Drawing.SystemColors.Highlight
        Me.LineShape2.BorderWidth = 5
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = -5
        Me.LineShape2.X2 = 1039
        Me.LineShape2.Y1 = 614
        Me.LineShape2.Y2 = 614
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.SystemColors.Highlight
        Me.LineShape1.BorderWidth = 8
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = -2
        Me.LineShape1.X2 = 1040
        Me.LineShape1.Y1 = 605
        Me.LineShape1.Y2 = 603
        '
        'PanelArticulos
        '
        Me.PanelArticulos.AutoScroll = True
        Me.PanelArticulos.BackColor = System.Drawing.SystemColors.Control
        Me.PanelArticulos.Location = New System.Drawing.Point(4, 36)
        Me.PanelArticulos.Name = "PanelArticulos"
        Me.PanelArticulos.Size = New System.Drawing.Size(544, 546)
        Me.PanelArticulos.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(51, 81)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 21)
        Me.Label1.TabIndex = 94
        Me.Label1.Text = "Nombre:"
        '
        'txtNombre
        '
        Me.txtNombre.AccessibleName = ""
        Me.txtNombre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombre.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtNombre.Location = New System.Drawing.Point(123, 77)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(171, 29)
        Me.txtNombre.TabIndex = 3
        Me.txtNombre.Tag = "NOMBRE"
        '
        'PanelVentaFinal
        '
        Me.PanelVentaFinal.AutoScroll = True
        Me.PanelVentaFinal.Controls.Add(Me.pnlOperativoEvento)
        Me.PanelVentaFinal.Controls.Add(Me.Panel3)
        Me.PanelVentaFinal.Controls.Add(Me.btnCancelarPendiente)
        Me.PanelVentaFinal.Controls.Add(Me.btnPendiente)
        Me.PanelVentaFinal.Controls.Add(Me.btnVolver)
        Me.PanelVentaFinal.Controls.Add(Me.btnCobrar)
        Me.PanelVentaFinal.Controls.Add(Me.lbTipoVenta)
        Me.PanelVentaFinal.Controls.Add(Me.groupDatosClientes)
        Me.PanelVentaFinal.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelVentaFinal.Location = New System.Drawing.Point(578, 10)
        Me.PanelVentaFinal.Name = "PanelVentaFinal"
        Me.PanelVentaFinal.Size = New System.Drawing.Size(551, 585)
        Me.PanelVentaFinal.TabIndex = 8
        Me.PanelVentaFinal.Visible = False
        '
        'pnlOperativoEvento
        '
        Me.pnlOperativoEvento.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.pnlOperativoEvento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlOperativoEvento.Controls.Add(Me.cmbOperativoEvento)
        Me.pnlOperativoEvento.Controls.Add(Me.Panel5)
        Me.pnlOperativoEvento.Controls.Add(Me.Label9)
        Me.pnlOperativoEvento.Controls.Add(Me.Label10)
        Me.pnlOperativoEvento.Controls.Add(Me.Label12)
        Me.pnlOperativoEvento.Controls.Add(Me.btnAceptaOperativo)
        Me.pnlOperativoEvento.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlOperativoEvento.Location = New System.Drawing.Point(75, 176)
        Me.pnlOperativoEvento.Name = "pnlOperativoEvento"
        Me.pnlOperativoEvento.Size = New System.Drawing.Size(385, 216)
        Me.pnlOperativoEvento.TabIndex = 160
        Me.pnlOperativoEvento.Visible = False
        '
        'cmbOperativoEvento
        '
        Me.cmbOperativoEvento.FormattingEnabled = True
        Me.cmbOperativoEvento.Location = New System.Drawing.Point(98, 66)
        Me.cmbOperativoEvento.Name = "cmbOperativoEvento"
        Me.cmbOperativoEvento.Size = New System.Drawing.Size(263, 29)
        Me.cmbOperativoEvento.TabIndex = 10
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.Highlight
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Controls.Add(Me.PictureBox2)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(383, 34)
        Me.Panel5.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(5, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(173, 21)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "ELIGE UN OPERATIVO"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(345, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 31)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(108, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 21)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "lbIdCambio"
        Me.Label9.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(23, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 21)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "IdArticulo"
        Me.Label10.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(22, 69)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(77, 21)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Nombre:"
        '
        'btnAceptaOperativo
        '
        Me.btnAceptaOperativo.Image = CType(resources.GetObject("btnAceptaOperativo.Image"), System.Drawing.Image)
        Me.btnAceptaOperativo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAceptaOperativo.Location = New System.Drawing.Point(145, 129)
        Me.btnAceptaOperativo.Name = "btnAceptaOperativo"
        Me.btnAceptaOperativo.Size = New System.Drawing.Size(125, 62)
        Me.btnAceptaOperativo.TabIndex = 2
        Me.btnAceptaOperativo.Text = "Aceptar"
        Me.btnAceptaOperativo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAceptaOperativo.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Highlight
        Me.Panel3.Controls.Add(Me.Label38)
        Me.Panel3.Controls.Add(Me.PictureBox1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(551, 30)
        Me.Panel3.TabIndex = 133
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(5, 7)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(165, 21)
        Me.Label38.TabIndex = 1
        Me.Label38.Text = "DATOS DEL CLIENTE."
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(517, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(30, 27)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'btnCancelarPendiente
        '
        Me.btnCancelarPendiente.Enabled = False
        Me.btnCancelarPendiente.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnCancelarPendiente.Image = CType(resources.GetObject("btnCancelarPendiente.Image"), System.Drawing.Image)
        Me.btnCancelarPendiente.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCancelarPendiente.Location = New System.Drawing.Point(165, 514)
        Me.btnCancelarPendiente.Name = "btnCancelarPendiente"
        Me.btnCancelarPendiente.Size = New System.Drawing.Size(115, 67)
        Me.btnCancelarPendiente.TabIndex = 17
        Me.btnCancelarPendiente.Text = "Cancelar"
        Me.btnCancelarPendiente.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancelarPendiente.UseVisualStyleBackColor = True
        '
        'btnPendiente
        '
        Me.btnPendiente.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnPendiente.Image = CType(resources.GetObject("btnPendiente.Image"), System.Drawing.Image)
        Me.btnPendiente.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPendiente.Location = New System.Drawing.Point(291, 514)
        Me.btnPendiente.Name = "btnPendiente"
        Me.btnPendiente.Size = New System.Drawing.Size(112, 67)
        Me.btnPendiente.TabIndex = 16
        Me.btnPendiente.Text = "Guardar"
        Me.btnPendiente.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPendiente.UseVisualStyleBackColor = True
        '
        'btnVolver
        '
        Me.btnVolver.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnVolver.Image = CType(resources.GetObject("btnVolver.Image"), System.Drawing.Image)
        Me.btnVolver.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnVolver.Location = New System.Drawing.Point(17, 514)
        Me.btnVolver.Name = "btnVolver"
        Me.btnVolver.Size = New System.Drawing.Size(136, 67)
        Me.btnVolver.TabIndex = 18
        Me.btnVolver.Text = "Más productos"
        Me.btnVolver.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnVolver.UseVisualStyleBackColor = True
        '
        'btnCobrar
        '
        Me.btnCobrar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnCobrar.Image = CType(resources.GetObject("btnCobrar.Image"), System.Drawing.Image)
        Me.btnCobrar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCobrar.Location = New System.Drawing.Point(414, 514)
        Me.btnCobrar.Name = "btnCobrar"
        Me.btnCobrar.Size = New System.Drawing.Size(117, 66)
        Me.btnCobrar.TabIndex = 15
        Me.btnCobrar.Text = "Cobrar"
        Me.btnCobrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCobrar.UseVisualStyleBackColor = True
        '
        'lbTipoVenta
        '
        Me.lbTipoVenta.AutoSize = True
        Me.lbTipoVenta.Location = New System.Drawing.Point(5, 37)
        Me.lbTipoVenta.Name = "lbTipoVenta"
        Me.lbTipoVenta.Size = New System.Drawing.Size(13, 13)
        Me.lbTipoVenta.TabIndex = 101
        Me.lbTipoVenta.Text = "1"
        Me.lbTipoVenta.Visible = False
        '
        'groupDatosClientes
        '
        Me.groupDatosClientes.Controls.Add(Me.lblPrecioColonia)
        Me.groupDatosClientes.Controls.Add(Me.lbl_ESVENTAAPP)
        Me.groupDatosClientes.Controls.Add(Me.lbl_ID_VentaWeb)
        Me.groupDatosClientes.Controls.Add(Me.Label7)
        Me.groupDatosClientes.Controls.Add(Me.cmbPlataformas)
        Me.groupDatosClientes.Controls.Add(Me.chkRappi)
        Me.groupDatosClientes.Controls.Add(Me.ckbSucursales)
        Me.groupDatosClientes.Controls.Add(Me.lbl_IDClienteremoto)
        Me.groupDatosClientes.Controls.Add(Me.checkHora)
        Me.groupDatosClientes.Controls.Add(Me.Label41)
        Me.groupDatosClientes.Controls.Add(Me.Label1)
        Me.groupDatosClientes.Controls.Add(Me.txtComentarios)
        Me.groupDatosClientes.Controls.Add(Me.txtNombre)
        Me.groupDatosClientes.Controls.Add(Me.Label40)
        Me.groupDatosClientes.Controls.Add(Me.Label2)
        Me.groupDatosClientes.Controls.Add(Me.txtDetalles)
        Me.groupDatosClientes.Controls.Add(Me.txtTelefono)
        Me.groupDatosClientes.Controls.Add(Me.btnNewCliente)
        Me.groupDatosClientes.Controls.Add(Me.Label4)
        Me.groupDatosClientes.Controls.Add(Me.panelHora)
        Me.groupDatosClientes.Controls.Add(Me.txtApellido)
        Me.groupDatosClientes.Controls.Add(Me.lbIDVentaSuc)
        Me.groupDatosClientes.Controls.Add(Me.Label35)
        Me.groupDatosClientes.Controls.Add(Me.lbIDColSuc)
        Me.groupDatosClientes.Controls.Add(Me.Label34)
        Me.groupDatosClientes.Controls.Add(Me.lbIDClienteSuc)
        Me.groupDatosClientes.Controls.Add(Me.Label33)
        Me.groupDatosClientes.Controls.Add(Me.checkPasoporel)
        Me.groupDatosClientes.Controls.Add(Me.txtCalle)
        Me.groupDatosClientes.Controls.Add(Me.txtCP)
        Me.groupDatosClientes.Controls.Add(Me.gridCalles)
        Me.groupDatosClientes.Controls.Add(Me.Label30)
        Me.groupDatosClientes.Controls.Add(Me.checkTodoPagado)
        Me.groupDatosClientes.Controls.Add(Me.txtColonia)
        Me.groupDatosClientes.Controls.Add(Me.Label6)
        Me.groupDatosClientes.Controls.Add(Me.Label37)
        Me.groupDatosClientes.Controls.Add(Me.Label5)
        Me.groupDatosClientes.Controls.Add(Me.cmbSucursales)
        Me.groupDatosClientes.Controls.Add(Me.txtNumero)
        Me.groupDatosClientes.Controls.Add(Me.lblD_Venta)
        Me.groupDatosClientes.Controls.Add(Me.txtnumInt)
        Me.groupDatosClientes.Controls.Add(Me.txtExtension)
        Me.groupDatosClientes.Controls.Add(Me.gridTelefono)
        Me.groupDatosClientes.Controls.Add(Me.Label14)
        Me.groupDatosClientes.Controls.Add(Me.gridColonia)
        Me.groupDatosClientes.Controls.Add(Me.btnLimpiarCliente)
        Me.groupDatosClientes.Controls.Add(Me.lbIDCliente)
        Me.groupDatosClientes.Controls.Add(Me.lbIDColonia)
        Me.groupDatosClientes.Controls.Add(Me.cmbLocalidad)
        Me.groupDatosClientes.Controls.Add(Me.Label29)
        Me.groupDatosClientes.Location = New System.Drawing.Point(12, 34)
        Me.groupDatosClientes.Name = "groupDatosClientes"
        Me.groupDatosClientes.Size = New System.Drawing.Size(532, 475)
        Me.groupDatosClientes.TabIndex = 159
        Me.groupDatosClientes.TabStop = False
        '
        'lblPrecioColonia
        '
        Me.lblPrecioColonia.AutoSize = True
        Me.lblPrecioColonia.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrecioColonia.ForeColor = System.Drawing.Color.Red
        Me.lblPrecioColonia.Location = New System.Drawing.Point(424, 11)
        Me.lblPrecioColonia.Name = "lblPrecioColonia"
        Me.lblPrecioColonia.Size = New System.Drawing.Size(23, 25)
        Me.lblPrecioColonia.TabIndex = 170
        Me.lblPrecioColonia.Text = "0"
        Me.lblPrecioColonia.Visible = False
        '
        'lbl_ESVENTAAPP
        '
        Me.lbl_ESVENTAAPP.AutoSize = True
        Me.lbl_ESVENTAAPP.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ESVENTAAPP.ForeColor = System.Drawing.Color.Red
        Me.lbl_ESVENTAAPP.Location = New System.Drawing.Point(481, 11)
        Me.lbl_ESVENTAAPP.Name = "lbl_ESVENTAAPP"
        Me.lbl_ESVENTAAPP.Size = New System.Drawing.Size(23, 25)
        Me.lbl_ESVENTAAPP.TabIndex = 169
        Me.lbl_ESVENTAAPP.Text = "0"
        Me.lbl_ESVENTAAPP.Visible = False
        '
        'lbl_ID_VentaWeb
        '
        Me.lbl_ID_VentaWeb.AutoSize = True
        Me.lbl_ID_VentaWeb.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ID_VentaWeb.ForeColor = System.Drawing.Color.Red
        Me.lbl_ID_VentaWeb.Location = New System.Drawing.Point(450, 11)
        Me.lbl_ID_VentaWeb.Name = "lbl_ID_VentaWeb"
        Me.lbl_ID_VentaWeb.Size = New System.Drawing.Size(23, 25)
        Me.lbl_ID_VentaWeb.TabIndex = 168
        Me.lbl_ID_VentaWeb.Text = "0"
        Me.lbl_ID_VentaWeb.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(26, 444)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 21)
        Me.Label7.TabIndex = 167
        Me.Label7.Text = "Plataforma:"
        '
        'cmbPlataformas
        '
        Me.cmbPlataformas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPlataformas.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.cmbPlataformas.FormattingEnabled = True
        Me.cmbPlataformas.Location = New System.Drawing.Point(121, 441)
        Me.cmbPlataformas.Name = "cmbPlataformas"
        Me.cmbPlataformas.Size = New System.Drawing.Size(219, 29)
        Me.cmbPlataformas.TabIndex = 166
        '
        'chkRappi
        '
        Me.chkRappi.AutoSize = True
        Me.chkRappi.Enabled = False
        Me.chkRappi.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.chkRappi.Location = New System.Drawing.Point(356, 460)
        Me.chkRappi.Name = "chkRappi"
        Me.chkRappi.Size = New System.Drawing.Size(81, 29)
        Me.chkRappi.TabIndex = 165
        Me.chkRappi.Text = "RAPPI"
        Me.chkRappi.UseVisualStyleBackColor = True
        Me.chkRappi.Visible = False
        '
        'ckbSucursales
        '
        Me.ckbSucursales.AutoSize = True
        Me.ckbSucursales.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.ckbSucursales.Location = New System.Drawing.Point(3, 406)
        Me.ckbSucursales.Name = "ckbSucursales"
        Me.ckbSucursales.Size = New System.Drawing.Size(116, 25)
        Me.ckbSucursales.TabIndex = 164
        Me.ckbSucursales.Text = "Enviar a Suc:"
        Me.ckbSucursales.UseVisualStyleBackColor = True
        '
        'lbl_IDClienteremoto
        '
        Me.lbl_IDClienteremoto.AutoSize = True
        Me.lbl_IDClienteremoto.Location = New System.Drawing.Point(457, 18)
        Me.lbl_IDClienteremoto.Name = "lbl_IDClienteremoto"
        Me.lbl_IDClienteremoto.Size = New System.Drawing.Size(0, 13)
        Me.lbl_IDClienteremoto.TabIndex = 163
        Me.lbl_IDClienteremoto.Visible = False
        '
        'checkHora
        '
        Me.checkHora.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.checkHora.Location = New System.Drawing.Point(2, 350)
        Me.checkHora.Name = "checkHora"
        Me.checkHora.Size = New System.Drawing.Size(117, 49)
        Me.checkHora.TabIndex = 162
        Me.checkHora.Text = "Pedido para más tarde:"
        Me.checkHora.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.checkHora.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label41.Location = New System.Drawing.Point(5, 15)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(115, 21)
        Me.Label41.TabIndex = 158
        Me.Label41.Text = "Folio Temporal:"
        '
        'txtComentarios
        '
        Me.txtComentarios.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtComentarios.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComentarios.Location = New System.Drawing.Point(121, 294)
        Me.txtComentarios.MaxLength = 400
        Me.txtComentarios.Name = "txtComentarios"
        Me.txtComentarios.Size = New System.Drawing.Size(404, 55)
        Me.txtComentarios.TabIndex = 11
        Me.txtComentarios.Text = ""
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(17, 297)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(101, 45)
        Me.Label40.TabIndex = 156
        Me.Label40.Text = "Comentarios del Cliente:"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(50, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 21)
        Me.Label2.TabIndex = 95
        Me.Label2.Text = "Teléfono:"
        '
        'txtDetalles
        '
        Me.txtDetalles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDetalles.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDetalles.Location = New System.Drawing.Point(122, 225)
        Me.txtDetalles.MaxLength = 400
        Me.txtDetalles.Name = "txtDetalles"
        Me.txtDetalles.Size = New System.Drawing.Size(404, 63)
        Me.txtDetalles.TabIndex = 10
        Me.txtDetalles.Text = ""
        '
        'txtTelefono
        '
        Me.txtTelefono.AccessibleName = "1"
        Me.txtTelefono.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTelefono.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtTelefono.Location = New System.Drawing.Point(123, 40)
        Me.txtTelefono.MaxLength = 10
        Me.txtTelefono.Name = "txtTelefono"
        Me.txtTelefono.Size = New System.Drawing.Size(170, 29)
        Me.txtTelefono.TabIndex = 1
        Me.txtTelefono.Tag = "TELÉFONO"
        '
        'btnNewCliente
        '
        Me.btnNewCliente.Image = CType(resources.GetObject("btnNewCliente.Image"), System.Drawing.Image)
        Me.btnNewCliente.Location = New System.Drawing.Point(1, 71)
        Me.btnNewCliente.Name = "btnNewCliente"
        Me.btnNewCliente.Size = New System.Drawing.Size(47, 45)
        Me.btnNewCliente.TabIndex = 138
        Me.btnNewCliente.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(298, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 21)
        Me.Label4.TabIndex = 98
        Me.Label4.Text = "Apellido:"
        '
        'panelHora
        '
        Me.panelHora.Controls.Add(Me.FechaEntrega)
        Me.panelHora.Controls.Add(Me.txtMinutos)
        Me.panelHora.Controls.Add(Me.cmbampm)
        Me.panelHora.Controls.Add(Me.txtHora)
        Me.panelHora.Controls.Add(Me.Label11)
        Me.panelHora.Controls.Add(Me.Label39)
        Me.panelHora.Location = New System.Drawing.Point(121, 357)
        Me.panelHora.Name = "panelHora"
        Me.panelHora.Size = New System.Drawing.Size(405, 40)
        Me.panelHora.TabIndex = 13
        '
        'FechaEntrega
        '
        Me.FechaEntrega.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FechaEntrega.Location = New System.Drawing.Point(3, 5)
        Me.FechaEntrega.Name = "FechaEntrega"
        Me.FechaEntrega.Size = New System.Drawing.Size(212, 29)
        Me.FechaEntrega.TabIndex = 148
        '
        'txtMinutos
        '
        Me.txtMinutos.AccessibleName = "1"
        Me.txtMinutos.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtMinutos.Location = New System.Drawing.Point(304, 6)
        Me.txtMinutos.MaxLength = 2
        Me.txtMinutos.Name = "txtMinutos"
        Me.txtMinutos.Size = New System.Drawing.Size(29, 29)
        Me.txtMinutos.TabIndex = 2
        Me.txtMinutos.Tag = "MINUTOS"
        Me.txtMinutos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbampm
        '
        Me.cmbampm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbampm.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.cmbampm.FormattingEnabled = True
        Me.cmbampm.Items.AddRange(New Object() {"AM", "PM"})
        Me.cmbampm.Location = New System.Drawing.Point(337, 6)
        Me.cmbampm.Name = "cmbampm"
        Me.cmbampm.Size = New System.Drawing.Size(61, 29)
        Me.cmbampm.TabIndex = 3
        '
        'txtHora
        '
        Me.txtHora.AccessibleName = "1"
        Me.txtHora.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtHora.Location = New System.Drawing.Point(267, 6)
        Me.txtHora.MaxLength = 2
        Me.txtHora.Name = "txtHora"
        Me.txtHora.Size = New System.Drawing.Size(29, 29)
        Me.txtHora.TabIndex = 1
        Me.txtHora.Tag = "HORA"
        Me.txtHora.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label11.Location = New System.Drawing.Point(221, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(47, 21)
        Me.Label11.TabIndex = 145
        Me.Label11.Text = "Hora:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label39.Location = New System.Drawing.Point(294, 9)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(13, 21)
        Me.Label39.TabIndex = 147
        Me.Label39.Text = ":"
        '
        'txtApellido
        '
        Me.txtApellido.AccessibleName = "1"
        Me.txtApellido.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtApellido.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtApellido.Location = New System.Drawing.Point(370, 77)
        Me.txtApellido.Name = "txtApellido"
        Me.txtApellido.Size = New System.Drawing.Size(155, 29)
        Me.txtApellido.TabIndex = 4
        Me.txtApellido.Tag = "APELLIDO"
        '
        'lbIDVentaSuc
        '
        Me.lbIDVentaSuc.AutoSize = True
        Me.lbIDVentaSuc.Location = New System.Drawing.Point(260, 18)
        Me.lbIDVentaSuc.Name = "lbIDVentaSuc"
        Me.lbIDVentaSuc.Size = New System.Drawing.Size(75, 13)
        Me.lbIDVentaSuc.TabIndex = 137
        Me.lbIDVentaSuc.Text = "lbIDVentaSuc"
        Me.lbIDVentaSuc.Visible = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(393, 192)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(32, 21)
        Me.Label35.TabIndex = 109
        Me.Label35.Text = "CP:"
        '
        'lbIDColSuc
        '
        Me.lbIDColSuc.AutoSize = True
        Me.lbIDColSuc.Location = New System.Drawing.Point(512, 450)
        Me.lbIDColSuc.Name = "lbIDColSuc"
        Me.lbIDColSuc.Size = New System.Drawing.Size(63, 13)
        Me.lbIDColSuc.TabIndex = 136
        Me.lbIDColSuc.Text = "lbIDColSuc"
        Me.lbIDColSuc.Visible = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(75, 118)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(47, 21)
        Me.Label34.TabIndex = 107
        Me.Label34.Text = "Calle:"
        '
        'lbIDClienteSuc
        '
        Me.lbIDClienteSuc.AutoSize = True
        Me.lbIDClienteSuc.Location = New System.Drawing.Point(512, 418)
        Me.lbIDClienteSuc.Name = "lbIDClienteSuc"
        Me.lbIDClienteSuc.Size = New System.Drawing.Size(82, 13)
        Me.lbIDClienteSuc.TabIndex = 135
        Me.lbIDClienteSuc.Text = "lbIDClienteSuc"
        Me.lbIDClienteSuc.Visible = False
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(11, 233)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(109, 44)
        Me.Label33.TabIndex = 106
        Me.Label33.Text = "Referencias del domicilio:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'checkPasoporel
        '
        Me.checkPasoporel.AutoSize = True
        Me.checkPasoporel.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.checkPasoporel.Location = New System.Drawing.Point(355, 434)
        Me.checkPasoporel.Name = "checkPasoporel"
        Me.checkPasoporel.Size = New System.Drawing.Size(142, 29)
        Me.checkPasoporel.TabIndex = 134
        Me.checkPasoporel.Text = "PASO POR EL"
        Me.checkPasoporel.UseVisualStyleBackColor = True
        '
        'txtCalle
        '
        Me.txtCalle.AccessibleName = ""
        Me.txtCalle.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCalle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCalle.ForeColor = System.Drawing.Color.Black
        Me.txtCalle.Location = New System.Drawing.Point(123, 115)
        Me.txtCalle.MaxLength = 180
        Me.txtCalle.Name = "txtCalle"
        Me.txtCalle.Size = New System.Drawing.Size(403, 29)
        Me.txtCalle.TabIndex = 5
        Me.txtCalle.Tag = "CALLE"
        '
        'txtCP
        '
        Me.txtCP.AccessibleName = "1"
        Me.txtCP.Enabled = False
        Me.txtCP.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCP.ForeColor = System.Drawing.Color.Black
        Me.txtCP.Location = New System.Drawing.Point(432, 187)
        Me.txtCP.MaxLength = 7
        Me.txtCP.Name = "txtCP"
        Me.txtCP.ReadOnly = True
        Me.txtCP.Size = New System.Drawing.Size(93, 29)
        Me.txtCP.TabIndex = 9
        Me.txtCP.Tag = "CODIGO POSTAL"
        '
        'gridCalles
        '
        Me.gridCalles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridCalles.Location = New System.Drawing.Point(399, 158)
        Me.gridCalles.Name = "gridCalles"
        Me.gridCalles.Size = New System.Drawing.Size(41, 20)
        Me.gridCalles.TabIndex = 132
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(57, 190)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(66, 21)
        Me.Label30.TabIndex = 108
        Me.Label30.Text = "Colonia:"
        '
        'checkTodoPagado
        '
        Me.checkTodoPagado.AutoSize = True
        Me.checkTodoPagado.Font = New System.Drawing.Font("Segoe UI", 14.0!)
        Me.checkTodoPagado.Location = New System.Drawing.Point(355, 402)
        Me.checkTodoPagado.Name = "checkTodoPagado"
        Me.checkTodoPagado.Size = New System.Drawing.Size(160, 29)
        Me.checkTodoPagado.TabIndex = 131
        Me.checkTodoPagado.Text = "TODO PAGADO"
        Me.checkTodoPagado.UseVisualStyleBackColor = True
        '
        'txtColonia
        '
        Me.txtColonia.AccessibleName = ""
        Me.txtColonia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtColonia.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColonia.ForeColor = System.Drawing.Color.Black
        Me.txtColonia.Location = New System.Drawing.Point(124, 187)
        Me.txtColonia.Name = "txtColonia"
        Me.txtColonia.Size = New System.Drawing.Size(266, 29)
        Me.txtColonia.TabIndex = 8
        Me.txtColonia.Tag = "COLONIA"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(52, 153)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 21)
        Me.Label6.TabIndex = 111
        Me.Label6.Text = "Numero:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label37.Location = New System.Drawing.Point(523, 466)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(72, 21)
        Me.Label37.TabIndex = 130
        Me.Label37.Text = "Sucursal:"
        Me.Label37.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(234, 154)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 21)
        Me.Label5.TabIndex = 112
        Me.Label5.Text = "Interior:"
        Me.Label5.Visible = False
        '
        'cmbSucursales
        '
        Me.cmbSucursales.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSucursales.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.cmbSucursales.FormattingEnabled = True
        Me.cmbSucursales.Location = New System.Drawing.Point(121, 404)
        Me.cmbSucursales.Name = "cmbSucursales"
        Me.cmbSucursales.Size = New System.Drawing.Size(219, 29)
        Me.cmbSucursales.TabIndex = 12
        '
        'txtNumero
        '
        Me.txtNumero.AccessibleName = ""
        Me.txtNumero.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNumero.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumero.ForeColor = System.Drawing.Color.Black
        Me.txtNumero.Location = New System.Drawing.Point(124, 150)
        Me.txtNumero.MaxLength = 12
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(106, 29)
        Me.txtNumero.TabIndex = 6
        Me.txtNumero.Tag = "NUMERO"
        '
        'lblD_Venta
        '
        Me.lblD_Venta.AutoSize = True
        Me.lblD_Venta.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblD_Venta.ForeColor = System.Drawing.Color.Red
        Me.lblD_Venta.Location = New System.Drawing.Point(126, 12)
        Me.lblD_Venta.Name = "lblD_Venta"
        Me.lblD_Venta.Size = New System.Drawing.Size(107, 25)
        Me.lblD_Venta.TabIndex = 128
        Me.lblD_Venta.Text = "lblD_Venta"
        '
        'txtnumInt
        '
        Me.txtnumInt.AccessibleName = "1"
        Me.txtnumInt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtnumInt.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnumInt.ForeColor = System.Drawing.Color.Black
        Me.txtnumInt.Location = New System.Drawing.Point(299, 150)
        Me.txtnumInt.MaxLength = 12
        Me.txtnumInt.Name = "txtnumInt"
        Me.txtnumInt.Size = New System.Drawing.Size(92, 29)
        Me.txtnumInt.TabIndex = 7
        Me.txtnumInt.Tag = "NUM. INTERIOR"
        Me.txtnumInt.Visible = False
        '
        'txtExtension
        '
        Me.txtExtension.AccessibleName = "1"
        Me.txtExtension.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtExtension.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtExtension.Location = New System.Drawing.Point(371, 40)
        Me.txtExtension.MaxLength = 10
        Me.txtExtension.Name = "txtExtension"
        Me.txtExtension.Size = New System.Drawing.Size(94, 29)
        Me.txtExtension.TabIndex = 2
        Me.txtExtension.Tag = "EXTENSIÓN"
        '
        'gridTelefono
        '
        Me.gridTelefono.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridTelefono.Location = New System.Drawing.Point(492, 158)
        Me.gridTelefono.Name = "gridTelefono"
        Me.gridTelefono.Size = New System.Drawing.Size(41, 20)
        Me.gridTelefono.TabIndex = 119
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(293, 44)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(79, 21)
        Me.Label14.TabIndex = 125
        Me.Label14.Text = "Extensión:"
        '
        'gridColonia
        '
        Me.gridColonia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridColonia.Location = New System.Drawing.Point(438, 158)
        Me.gridColonia.Name = "gridColonia"
        Me.gridColonia.Size = New System.Drawing.Size(41, 20)
        Me.gridColonia.TabIndex = 120
        '
        'btnLimpiarCliente
        '
        Me.btnLimpiarCliente.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.btnLimpiarCliente.Image = CType(resources.GetObject("btnLimpiarCliente.Image"), System.Drawing.Image)
        Me.btnLimpiarCliente.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnLimpiarCliente.Location = New System.Drawing.Point(478, 39)
        Me.btnLimpiarCliente.Name = "btnLimpiarCliente"
        Me.btnLimpiarCliente.Size = New System.Drawing.Size(46, 32)
        Me.btnLimpiarCliente.TabIndex = 18
        Me.btnLimpiarCliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLimpiarCliente.UseVisualStyleBackColor = True
        '
        'lbIDCliente
        '
        Me.lbIDCliente.AutoSize = True
        Me.lbIDCliente.Location = New System.Drawing.Point(512, 403)
        Me.lbIDCliente.Name = "lbIDCliente"
        Me.lbIDCliente.Size = New System.Drawing.Size(64, 13)
        Me.lbIDCliente.TabIndex = 121
        Me.lbIDCliente.Text = "lbIDCliente"
        Me.lbIDCliente.Visible = False
        '
        'lbIDColonia
        '
        Me.lbIDColonia.AutoSize = True
        Me.lbIDColonia.Location = New System.Drawing.Point(512, 435)
        Me.lbIDColonia.Name = "lbIDColonia"
        Me.lbIDColonia.Size = New System.Drawing.Size(68, 13)
        Me.lbIDColonia.TabIndex = 122
        Me.lbIDColonia.Text = "lbIDColonia"
        Me.lbIDColonia.Visible = False
        '
        'cmbLocalidad
        '
        Me.cmbLocalidad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLocalidad.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.cmbLocalidad.ForeColor = System.Drawing.Color.Black
        Me.cmbLocalidad.FormattingEnabled = True
        Me.cmbLocalidad.Location = New System.Drawing.Point(343, 363)
        Me.cmbLocalidad.Name = "cmbLocalidad"
        Me.cmbLocalidad.Size = New System.Drawing.Size(181, 29)
        Me.cmbLocalidad.TabIndex = 10
        Me.cmbLocalidad.Tag = "LOCALIDAD"
        Me.cmbLocalidad.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(279, 368)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(62, 21)
        Me.Label29.TabIndex = 110
        Me.Label29.Text = "Ciudad:"
        Me.Label29.Visible = False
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
        Me.panelConsultaPuntos.Location = New System.Drawing.Point(581, 152)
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
        Me.PanelPideConsumo.Location = New System.Drawing.Point(372, 154)
        Me.PanelPideConsumo.Name = "PanelPideConsumo"
        Me.PanelPideConsumo.Size = New System.Drawing.Size(385, 216)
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
        Me.Panel7.Size = New System.Drawing.Size(383, 34)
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
        'panelCortesias
        '
        Me.panelCortesias.BackColor = System.Drawing.SystemColors.Control
        Me.panelCortesias.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelCortesias.Controls.Add(Me.chkRegalo)
        Me.panelCortesias.Controls.Add(Me.lbIDCortesia)
        Me.panelCortesias.Controls.Add(Me.checkCortesia)
        Me.panelCortesias.Controls.Add(Me.txtMotivoCortesia)
        Me.panelCortesias.Controls.Add(Me.Label36)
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
        Me.panelCortesias.Location = New System.Drawing.Point(605, 154)
        Me.panelCortesias.Name = "panelCortesias"
        Me.panelCortesias.Size = New System.Drawing.Size(490, 367)
        Me.panelCortesias.TabIndex = 102
        Me.panelCortesias.Visible = False
        '
        'chkRegalo
        '
        Me.chkRegalo.AutoSize = True
        Me.chkRegalo.Image = CType(resources.GetObject("chkRegalo.Image"), System.Drawing.Image)
        Me.chkRegalo.Location = New System.Drawing.Point(355, 42)
        Me.chkRegalo.Name = "chkRegalo"
        Me.chkRegalo.Size = New System.Drawing.Size(77, 75)
        Me.chkRegalo.TabIndex = 15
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
        Me.lbIDCortesia.Location = New System.Drawing.Point(85, 47)
        Me.lbIDCortesia.Name = "lbIDCortesia"
        Me.lbIDCortesia.Size = New System.Drawing.Size(71, 15)
        Me.lbIDCortesia.TabIndex = 14
        Me.lbIDCortesia.Text = "lbIDCortesia"
        Me.lbIDCortesia.Visible = False
        '
        'checkCortesia
        '
        Me.checkCortesia.AutoSize = True
        Me.checkCortesia.Image = CType(resources.GetObject("checkCortesia.Image"), System.Drawing.Image)
        Me.checkCortesia.Location = New System.Drawing.Point(263, 44)
        Me.checkCortesia.Name = "checkCortesia"
        Me.checkCortesia.Size = New System.Drawing.Size(77, 73)
        Me.checkCortesia.TabIndex = 13
        Me.checkCortesia.Text = "Cliente"
        Me.checkCortesia.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.checkCortesia.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.checkCortesia.UseVisualStyleBackColor = True
        '
        'txtMotivoCortesia
        '
        Me.txtMotivoCortesia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMotivoCortesia.Location = New System.Drawing.Point(96, 204)
        Me.txtMotivoCortesia.MaxLength = 300
        Me.txtMotivoCortesia.Multiline = True
        Me.txtMotivoCortesia.Name = "txtMotivoCortesia"
        Me.txtMotivoCortesia.Size = New System.Drawing.Size(377, 57)
        Me.txtMotivoCortesia.TabIndex = 4
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(32, 202)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(62, 21)
        Me.Label36.TabIndex = 11
        Me.Label36.Text = "Motivo:"
        '
        'lbIDSuc
        '
        Me.lbIDSuc.AutoSize = True
        Me.lbIDSuc.Location = New System.Drawing.Point(10, 45)
        Me.lbIDSuc.Name = "lbIDSuc"
        Me.lbIDSuc.Size = New System.Drawing.Size(63, 21)
        Me.lbIDSuc.TabIndex = 8
        Me.lbIDSuc.Text = "lbIDSuc"
        Me.lbIDSuc.Visible = False
        '
        'txtAutoriza
        '
        Me.txtAutoriza.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAutoriza.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAutoriza.Location = New System.Drawing.Point(96, 160)
        Me.txtAutoriza.MaxLength = 100
        Me.txtAutoriza.Name = "txtAutoriza"
        Me.txtAutoriza.Size = New System.Drawing.Size(377, 29)
        Me.txtAutoriza.TabIndex = 3
        '
        'txtPara
        '
        Me.txtPara.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPara.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPara.Location = New System.Drawing.Point(96, 123)
        Me.txtPara.MaxLength = 100
        Me.txtPara.Name = "txtPara"
        Me.txtPara.Size = New System.Drawing.Size(377, 29)
        Me.txtPara.TabIndex = 2
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(21, 160)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(71, 21)
        Me.Label28.TabIndex = 5
        Me.Label28.Text = "Autoriza:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(46, 122)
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
        Me.btnCancelarCortesía.Location = New System.Drawing.Point(293, 286)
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
        Me.btnAplicaCortesia.Location = New System.Drawing.Point(135, 286)
        Me.btnAplicaCortesia.Name = "btnAplicaCortesia"
        Me.btnAplicaCortesia.Size = New System.Drawing.Size(128, 57)
        Me.btnAplicaCortesia.TabIndex = 5
        Me.btnAplicaCortesia.Text = "Cortesía"
        Me.btnAplicaCortesia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAplicaCortesia.UseVisualStyleBackColor = False
        '
        'txtFolioCortesia
        '
        Me.txtFolioCortesia.Location = New System.Drawing.Point(96, 70)
        Me.txtFolioCortesia.MaxLength = 100
        Me.txtFolioCortesia.Name = "txtFolioCortesia"
        Me.txtFolioCortesia.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtFolioCortesia.Size = New System.Drawing.Size(149, 29)
        Me.txtFolioCortesia.TabIndex = 1
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(27, 75)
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
        Me.panel9.Size = New System.Drawing.Size(488, 34)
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
        Me.imgCerrarCortesia.Location = New System.Drawing.Point(453, 2)
        Me.imgCerrarCortesia.Name = "imgCerrarCortesia"
        Me.imgCerrarCortesia.Size = New System.Drawing.Size(32, 31)
        Me.imgCerrarCortesia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgCerrarCortesia.TabIndex = 0
        Me.imgCerrarCortesia.TabStop = False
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
        Me.PanelVentasPendientes.Location = New System.Drawing.Point(578, 10)
        Me.PanelVentasPendientes.Name = "PanelVentasPendientes"
        Me.PanelVentasPendientes.Size = New System.Drawing.Size(550, 583)
        Me.PanelVentasPendientes.TabIndex = 104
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
        Me.panelMuestraVentasPendientes.BackColor = System.Drawing.SystemColors.Window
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
        'panelArticulosGral
        '
        Me.panelArticulosGral.BackColor = System.Drawing.SystemColors.Highlight
        Me.panelArticulosGral.Controls.Add(Me.PanelArticulos)
        Me.panelArticulosGral.Controls.Add(Me.Panel1)
        Me.panelArticulosGral.Location = New System.Drawing.Point(576, 9)
        Me.panelArticulosGral.Name = "panelArticulosGral"
        Me.panelArticulosGral.Size = New System.Drawing.Size(553, 587)
        Me.panelArticulosGral.TabIndex = 105
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Highlight
        Me.Panel1.Controls.Add(Me.lbTitulo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(553, 34)
        Me.Panel1.TabIndex = 100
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
        'panelNotas
        '
        Me.panelNotas.BackColor = System.Drawing.SystemColors.WindowFrame
        Me.panelNotas.BackgroundImage = CType(resources.GetObject("panelNotas.BackgroundImage"), System.Drawing.Image)
        Me.panelNotas.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panelNotas.Controls.Add(Me.txtNotas)
        Me.panelNotas.Controls.Add(Me.btnOcultaNota)
        Me.panelNotas.Controls.Add(Me.btnLimpiaNota)
        Me.panelNotas.Cursor = System.Windows.Forms.Cursors.Hand
        Me.panelNotas.Location = New System.Drawing.Point(5, 148)
        Me.panelNotas.Name = "panelNotas"
        Me.panelNotas.Size = New System.Drawing.Size(377, 282)
        Me.panelNotas.TabIndex = 106
        '
        'txtNotas
        '
        Me.txtNotas.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNotas.Location = New System.Drawing.Point(7, 9)
        Me.txtNotas.Name = "txtNotas"
        Me.txtNotas.Size = New System.Drawing.Size(361, 213)
        Me.txtNotas.TabIndex = 2
        Me.txtNotas.Text = ""
        '
        'btnOcultaNota
        '
        Me.btnOcultaNota.Location = New System.Drawing.Point(218, 230)
        Me.btnOcultaNota.Name = "btnOcultaNota"
        Me.btnOcultaNota.Size = New System.Drawing.Size(116, 42)
        Me.btnOcultaNota.TabIndex = 1
        Me.btnOcultaNota.Text = "Ocultar Nota"
        Me.btnOcultaNota.UseVisualStyleBackColor = True
        '
        'btnLimpiaNota
        '
        Me.btnLimpiaNota.Location = New System.Drawing.Point(29, 231)
        Me.btnLimpiaNota.Name = "btnLimpiaNota"
        Me.btnLimpiaNota.Size = New System.Drawing.Size(114, 41)
        Me.btnLimpiaNota.TabIndex = 0
        Me.btnLimpiaNota.Text = "Limpiar Nota"
        Me.btnLimpiaNota.UseVisualStyleBackColor = True
        '
        'TimerCreaPendientes
        '
        Me.TimerCreaPendientes.Enabled = True
        Me.TimerCreaPendientes.Interval = 15000
        '
        'FormVentaTelefonoNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1138, 705)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelVentaFinal)
        Me.Controls.Add(Me.panelCortesias)
        Me.Controls.Add(Me.PanelVentasPendientes)
        Me.Controls.Add(Me.PanelPideConsumo)
        Me.Controls.Add(Me.panelNotas)
        Me.Controls.Add(Me.panelConsultaPuntos)
        Me.Controls.Add(Me.PanelBotonesArribaAbajo)
        Me.Controls.Add(Me.PanelSaldoVenta)
        Me.Controls.Add(Me.panelListaVenta)
        Me.Controls.Add(Me.panelBotonesMenu)
        Me.Controls.Add(Me.panelArticulosGral)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FormVentaTelefonoNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Venta Teléfono"
        Me.panelBotonesMenu.ResumeLayout(False)
        Me.panelListaVenta.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridVenta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelSaldoVenta.ResumeLayout(False)
        Me.PanelSaldoVenta.PerformLayout()
        Me.PanelBotonesArribaAbajo.ResumeLayout(False)
        Me.PanelVentaFinal.ResumeLayout(False)
        Me.PanelVentaFinal.PerformLayout()
        Me.pnlOperativoEvento.ResumeLayout(False)
        Me.pnlOperativoEvento.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupDatosClientes.ResumeLayout(False)
        Me.groupDatosClientes.PerformLayout()
        Me.panelHora.ResumeLayout(False)
        Me.panelHora.PerformLayout()
        CType(Me.gridCalles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridTelefono, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridColonia, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.panelCortesias.ResumeLayout(False)
        Me.panelCortesias.PerformLayout()
        Me.panel9.ResumeLayout(False)
        Me.panel9.PerformLayout()
        CType(Me.imgCerrarCortesia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelVentasPendientes.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.imgCerrarVentasPendientes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelArticulosGral.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.panelNotas.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
