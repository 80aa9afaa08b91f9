Partial Class FormVenta
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormVenta))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.panelCarrucel = New System.Windows.Forms.Panel()
        Me.PanelBotones = New System.Windows.Forms.Panel()
        Me.btnRecorrerDer = New System.Windows.Forms.Button()
        Me.btnRecorrerIzq = New System.Windows.Forms.Button()
        Me.PanelTeclado = New System.Windows.Forms.Panel()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.Button35 = New System.Windows.Forms.Button()
        Me.Button41 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.panelBotonesMenu = New System.Windows.Forms.Panel()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.btnLimpiar = New System.Windows.Forms.Button()
        Me.btnCerrarCaja = New System.Windows.Forms.Button()
        Me.btnCortesias = New System.Windows.Forms.Button()
        Me.btnRetiroCaja = New System.Windows.Forms.Button()
        Me.btnConsumos = New System.Windows.Forms.Button()
        Me.btnPromociones = New System.Windows.Forms.Button()
        Me.btnBuscaVenta = New System.Windows.Forms.Button()
        Me.btnPuntos = New System.Windows.Forms.Button()
        Me.btnPagar = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.panelBotonesSupervisor = New System.Windows.Forms.Panel()
        Me.btnSigSupervisor = New System.Windows.Forms.Button()
        Me.btnAntSupervisor = New System.Windows.Forms.Button()
        Me.panelListaVenta = New System.Windows.Forms.Panel()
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
        Me.PanelTecladoNumerico = New System.Windows.Forms.Panel()
        Me.btn0 = New System.Windows.Forms.Button()
        Me.btn9 = New System.Windows.Forms.Button()
        Me.btn8 = New System.Windows.Forms.Button()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.btn7 = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btn5 = New System.Windows.Forms.Button()
        Me.btn6 = New System.Windows.Forms.Button()
        Me.btn4 = New System.Windows.Forms.Button()
        Me.btn3 = New System.Windows.Forms.Button()
        Me.btn2 = New System.Windows.Forms.Button()
        Me.btn1 = New System.Windows.Forms.Button()
        Me.PanelBotonesArribaAbajo = New System.Windows.Forms.Panel()
        Me.btnElimina = New System.Windows.Forms.Button()
        Me.btnUltimo = New System.Windows.Forms.Button()
        Me.btnArriba = New System.Windows.Forms.Button()
        Me.btnAbajo = New System.Windows.Forms.Button()
        Me.btnPrimero = New System.Windows.Forms.Button()
        Me.btnAgrega = New System.Windows.Forms.Button()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.PanelArticulos = New System.Windows.Forms.Panel()
        Me.PanelTotalVenta = New System.Windows.Forms.Panel()
        Me.txtEfectivo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnAplicaPuntos = New System.Windows.Forms.Button()
        Me.lblFeria = New System.Windows.Forms.TextBox()
        Me.lblTotalVenta = New System.Windows.Forms.TextBox()
        Me.btnVolver = New System.Windows.Forms.Button()
        Me.btnCobrar = New System.Windows.Forms.Button()
        Me.txtPuntosGenerados = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPuntosGastados = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.txtTarjetaPuntos = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.txtSaldo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCliente = New System.Windows.Forms.TextBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PanelVentaFinal = New System.Windows.Forms.Panel()
        Me.lbIDTarjetaPuntosSuc = New System.Windows.Forms.Label()
        Me.lbIDClienteSuc = New System.Windows.Forms.Label()
        Me.lbIDCliente = New System.Windows.Forms.Label()
        Me.lbIDTarjeta = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.closeConsultaVenta = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtFolio = New System.Windows.Forms.TextBox()
        Me.btnBuscaFolio = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtClienteVenta = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtNtarjeta = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnReimprimir = New System.Windows.Forms.Button()
        Me.btnCancelaVenta = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtTotalVentaR = New System.Windows.Forms.TextBox()
        Me.txtPGastados = New System.Windows.Forms.TextBox()
        Me.txtPGenerados = New System.Windows.Forms.TextBox()
        Me.panelConsulta = New System.Windows.Forms.Panel()
        Me.lbFolio = New System.Windows.Forms.Label()
        Me.txtTipoVenta = New System.Windows.Forms.TextBox()
        Me.txtMotivo = New System.Windows.Forms.RichTextBox()
        Me.Label26 = New System.Windows.Forms.Label()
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
        Me.lbTipoVenta = New System.Windows.Forms.Label()
        Me.panelCortesias = New System.Windows.Forms.Panel()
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnSupervisor = New System.Windows.Forms.ToolStripButton()
        Me.btnSConsumo = New System.Windows.Forms.ToolStripButton()
        Me.btnSBucarFolio = New System.Windows.Forms.ToolStripButton()
        Me.btnSRetiro = New System.Windows.Forms.ToolStripButton()
        Me.btnSCortesia = New System.Windows.Forms.ToolStripButton()
        Me.btnSCerrarCaja = New System.Windows.Forms.ToolStripButton()
        Me.ListaImagenes = New System.Windows.Forms.ImageList(Me.components)
        Me.lbTipoPago = New System.Windows.Forms.Label()
        Me.panelCarrucel.SuspendLayout()
        Me.PanelTeclado.SuspendLayout()
        Me.panelBotonesMenu.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.panelListaVenta.SuspendLayout()
        CType(Me.DataGridVenta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSaldoVenta.SuspendLayout()
        Me.PanelTecladoNumerico.SuspendLayout()
        Me.PanelBotonesArribaAbajo.SuspendLayout()
        Me.PanelTotalVenta.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelVentaFinal.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.closeConsultaVenta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelConsulta.SuspendLayout()
        Me.panelConsultaPuntos.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.closeConsultaPuntos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelPideConsumo.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.imgCerrarClienteConsumo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelCortesias.SuspendLayout()
        Me.panel9.SuspendLayout()
        CType(Me.imgCerrarCortesia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelCarrucel
        '
        Me.panelCarrucel.Controls.Add(Me.PanelBotones)
        Me.panelCarrucel.Controls.Add(Me.btnRecorrerDer)
        Me.panelCarrucel.Controls.Add(Me.btnRecorrerIzq)
        Me.panelCarrucel.Location = New System.Drawing.Point(395, 3)
        Me.panelCarrucel.Name = "panelCarrucel"
        Me.panelCarrucel.Size = New System.Drawing.Size(627, 113)
        Me.panelCarrucel.TabIndex = 1
        '
        'PanelBotones
        '
        Me.PanelBotones.Location = New System.Drawing.Point(81, 4)
        Me.PanelBotones.Name = "PanelBotones"
        Me.PanelBotones.Size = New System.Drawing.Size(471, 105)
        Me.PanelBotones.TabIndex = 63
        '
        'btnRecorrerDer
        '
        Me.btnRecorrerDer.Font = New System.Drawing.Font("Segoe UI", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRecorrerDer.Image = CType(resources.GetObject("btnRecorrerDer.Image"), System.Drawing.Image)
        Me.btnRecorrerDer.Location = New System.Drawing.Point(552, 18)
        Me.btnRecorrerDer.Name = "btnRecorrerDer"
        Me.btnRecorrerDer.Size = New System.Drawing.Size(76, 77)
        Me.btnRecorrerDer.TabIndex = 5
        Me.btnRecorrerDer.UseVisualStyleBackColor = True
        '
        'btnRecorrerIzq
        '
        Me.btnRecorrerIzq.Font = New System.Drawing.Font("Segoe UI", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRecorrerIzq.Image = CType(resources.GetObject("btnRecorrerIzq.Image"), System.Drawing.Image)
        Me.btnRecorrerIzq.Location = New System.Drawing.Point(1, 18)
        Me.btnRecorrerIzq.Name = "btnRecorrerIzq"
        Me.btnRecorrerIzq.Size = New System.Drawing.Size(79, 77)
        Me.btnRecorrerIzq.TabIndex = 0
        Me.btnRecorrerIzq.UseVisualStyleBackColor = True
        '
        'PanelTeclado
        '
        Me.PanelTeclado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelTeclado.Controls.Add(Me.Button23)
        Me.PanelTeclado.Controls.Add(Me.Button22)
        Me.PanelTeclado.Controls.Add(Me.Button21)
        Me.PanelTeclado.Controls.Add(Me.Button24)
        Me.PanelTeclado.Controls.Add(Me.Button25)
        Me.PanelTeclado.Controls.Add(Me.Button26)
        Me.PanelTeclado.Controls.Add(Me.Button33)
        Me.PanelTeclado.Controls.Add(Me.Button34)
        Me.PanelTeclado.Controls.Add(Me.Button35)
        Me.PanelTeclado.Controls.Add(Me.Button41)
        Me.PanelTeclado.Controls.Add(Me.Button11)
        Me.PanelTeclado.Controls.Add(Me.Button12)
        Me.PanelTeclado.Controls.Add(Me.Button13)
        Me.PanelTeclado.Controls.Add(Me.Button14)
        Me.PanelTeclado.Controls.Add(Me.Button15)
        Me.PanelTeclado.Controls.Add(Me.Button16)
        Me.PanelTeclado.Controls.Add(Me.Button17)
        Me.PanelTeclado.Controls.Add(Me.Button18)
        Me.PanelTeclado.Controls.Add(Me.Button19)
        Me.PanelTeclado.Controls.Add(Me.Button20)
        Me.PanelTeclado.Controls.Add(Me.Button10)
        Me.PanelTeclado.Controls.Add(Me.Button9)
        Me.PanelTeclado.Controls.Add(Me.Button8)
        Me.PanelTeclado.Controls.Add(Me.Button7)
        Me.PanelTeclado.Controls.Add(Me.Button6)
        Me.PanelTeclado.Controls.Add(Me.Button5)
        Me.PanelTeclado.Controls.Add(Me.Button4)
        Me.PanelTeclado.Controls.Add(Me.Button3)
        Me.PanelTeclado.Controls.Add(Me.Button1)
        Me.PanelTeclado.Controls.Add(Me.Button2)
        Me.PanelTeclado.Location = New System.Drawing.Point(0, 0)
        Me.PanelTeclado.Name = "PanelTeclado"
        Me.PanelTeclado.Size = New System.Drawing.Size(559, 221)
        Me.PanelTeclado.TabIndex = 107
        Me.PanelTeclado.Visible = False
        '
        'Button23
        '
        Me.Button23.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.Location = New System.Drawing.Point(120, 175)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(277, 41)
        Me.Button23.TabIndex = 41
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button22.Location = New System.Drawing.Point(496, 8)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(54, 51)
        Me.Button22.TabIndex = 40
        Me.Button22.Text = "<-"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.Location = New System.Drawing.Point(400, 119)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(111, 51)
        Me.Button21.TabIndex = 38
        Me.Button21.Text = "Entrar"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button24.Location = New System.Drawing.Point(350, 119)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(44, 51)
        Me.Button24.TabIndex = 37
        Me.Button24.Text = "m"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button25.Location = New System.Drawing.Point(300, 119)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(44, 51)
        Me.Button25.TabIndex = 36
        Me.Button25.Text = "n"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button26.Location = New System.Drawing.Point(250, 119)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(44, 51)
        Me.Button26.TabIndex = 35
        Me.Button26.Text = "b"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Button33
        '
        Me.Button33.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button33.Location = New System.Drawing.Point(200, 119)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(44, 51)
        Me.Button33.TabIndex = 34
        Me.Button33.Text = "v"
        Me.Button33.UseVisualStyleBackColor = True
        '
        'Button34
        '
        Me.Button34.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button34.Location = New System.Drawing.Point(150, 119)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(44, 51)
        Me.Button34.TabIndex = 33
        Me.Button34.Text = "c"
        Me.Button34.UseVisualStyleBackColor = True
        '
        'Button35
        '
        Me.Button35.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button35.Location = New System.Drawing.Point(100, 119)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(44, 51)
        Me.Button35.TabIndex = 32
        Me.Button35.Text = "x"
        Me.Button35.UseVisualStyleBackColor = True
        '
        'Button41
        '
        Me.Button41.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button41.Location = New System.Drawing.Point(50, 119)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(44, 51)
        Me.Button41.TabIndex = 31
        Me.Button41.Text = "z"
        Me.Button41.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Location = New System.Drawing.Point(467, 63)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(44, 51)
        Me.Button11.TabIndex = 30
        Me.Button11.Text = "ñ"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.Location = New System.Drawing.Point(420, 63)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(44, 51)
        Me.Button12.TabIndex = 29
        Me.Button12.Text = "l"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.Location = New System.Drawing.Point(370, 63)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(44, 51)
        Me.Button13.TabIndex = 28
        Me.Button13.Text = "k"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.Location = New System.Drawing.Point(320, 63)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(44, 51)
        Me.Button14.TabIndex = 27
        Me.Button14.Text = "j"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.Location = New System.Drawing.Point(270, 63)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(44, 51)
        Me.Button15.TabIndex = 26
        Me.Button15.Text = "h"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.Location = New System.Drawing.Point(220, 63)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(44, 51)
        Me.Button16.TabIndex = 25
        Me.Button16.Text = "g"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.Location = New System.Drawing.Point(170, 63)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(44, 51)
        Me.Button17.TabIndex = 24
        Me.Button17.Text = "f"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.Location = New System.Drawing.Point(120, 63)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(44, 51)
        Me.Button18.TabIndex = 23
        Me.Button18.Text = "d"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.Location = New System.Drawing.Point(70, 63)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(44, 51)
        Me.Button19.TabIndex = 22
        Me.Button19.Text = "s"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.Location = New System.Drawing.Point(20, 63)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(44, 51)
        Me.Button20.TabIndex = 21
        Me.Button20.Text = "a"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(450, 8)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(44, 51)
        Me.Button10.TabIndex = 20
        Me.Button10.Text = "p"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(403, 8)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(44, 51)
        Me.Button9.TabIndex = 19
        Me.Button9.Text = "o"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(353, 8)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(44, 51)
        Me.Button8.TabIndex = 18
        Me.Button8.Text = "i"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(303, 8)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(44, 51)
        Me.Button7.TabIndex = 17
        Me.Button7.Text = "u"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(253, 8)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(44, 51)
        Me.Button6.TabIndex = 16
        Me.Button6.Text = "y"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(203, 8)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(44, 51)
        Me.Button5.TabIndex = 15
        Me.Button5.Text = "t"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(153, 8)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(44, 51)
        Me.Button4.TabIndex = 14
        Me.Button4.Text = "r"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(103, 8)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(44, 51)
        Me.Button3.TabIndex = 13
        Me.Button3.Text = "e"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(53, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(44, 51)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "w"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(3, 8)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(44, 51)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "q"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'panelBotonesMenu
        '
        Me.panelBotonesMenu.BackColor = System.Drawing.Color.Transparent
        Me.panelBotonesMenu.Controls.Add(Me.btnSalir)
        Me.panelBotonesMenu.Controls.Add(Me.btnLimpiar)
        Me.panelBotonesMenu.Controls.Add(Me.btnCerrarCaja)
        Me.panelBotonesMenu.Controls.Add(Me.btnCortesias)
        Me.panelBotonesMenu.Controls.Add(Me.btnRetiroCaja)
        Me.panelBotonesMenu.Controls.Add(Me.btnConsumos)
        Me.panelBotonesMenu.Controls.Add(Me.btnPromociones)
        Me.panelBotonesMenu.Controls.Add(Me.btnBuscaVenta)
        Me.panelBotonesMenu.Controls.Add(Me.btnPuntos)
        Me.panelBotonesMenu.Controls.Add(Me.btnPagar)
        Me.panelBotonesMenu.Controls.Add(Me.Panel1)
        Me.panelBotonesMenu.Location = New System.Drawing.Point(413, 530)
        Me.panelBotonesMenu.Name = "panelBotonesMenu"
        Me.panelBotonesMenu.Size = New System.Drawing.Size(610, 172)
        Me.panelBotonesMenu.TabIndex = 3
        '
        'btnSalir
        '
        Me.btnSalir.BackColor = System.Drawing.Color.White
        Me.btnSalir.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnSalir.Image = My.Resources.Resources.salir
        Me.btnSalir.Location = New System.Drawing.Point(491, 3)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(117, 76)
        Me.btnSalir.TabIndex = 30
        Me.btnSalir.Text = "Salir"
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.UseVisualStyleBackColor = False
        '
        'btnLimpiar
        '
        Me.btnLimpiar.BackColor = System.Drawing.Color.White
        Me.btnLimpiar.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnLimpiar.Image = CType(resources.GetObject("btnLimpiar.Image"), System.Drawing.Image)
        Me.btnLimpiar.Location = New System.Drawing.Point(370, 2)
        Me.btnLimpiar.Name = "btnLimpiar"
        Me.btnLimpiar.Size = New System.Drawing.Size(117, 76)
        Me.btnLimpiar.TabIndex = 29
        Me.btnLimpiar.Text = "Limpiar"
        Me.btnLimpiar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnLimpiar.UseVisualStyleBackColor = False
        '
        'btnCerrarCaja
        '
        Me.btnCerrarCaja.BackColor = System.Drawing.Color.White
        Me.btnCerrarCaja.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnCerrarCaja.ForeColor = System.Drawing.Color.Black
        Me.btnCerrarCaja.Image = CType(resources.GetObject("btnCerrarCaja.Image"), System.Drawing.Image)
        Me.btnCerrarCaja.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCerrarCaja.Location = New System.Drawing.Point(492, 90)
        Me.btnCerrarCaja.Name = "btnCerrarCaja"
        Me.btnCerrarCaja.Size = New System.Drawing.Size(117, 76)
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
        Me.btnCortesias.Location = New System.Drawing.Point(247, 89)
        Me.btnCortesias.Name = "btnCortesias"
        Me.btnCortesias.Size = New System.Drawing.Size(117, 76)
        Me.btnCortesias.TabIndex = 27
        Me.btnCortesias.Text = "Cortesías"
        Me.btnCortesias.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCortesias.UseVisualStyleBackColor = False
        '
        'btnRetiroCaja
        '
        Me.btnRetiroCaja.BackColor = System.Drawing.Color.White
        Me.btnRetiroCaja.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnRetiroCaja.Image = CType(resources.GetObject("btnRetiroCaja.Image"), System.Drawing.Image)
        Me.btnRetiroCaja.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRetiroCaja.Location = New System.Drawing.Point(370, 89)
        Me.btnRetiroCaja.Name = "btnRetiroCaja"
        Me.btnRetiroCaja.Size = New System.Drawing.Size(117, 76)
        Me.btnRetiroCaja.TabIndex = 26
        Me.btnRetiroCaja.Text = "Retiro de Caja"
        Me.btnRetiroCaja.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRetiroCaja.UseVisualStyleBackColor = False
        '
        'btnConsumos
        '
        Me.btnConsumos.BackColor = System.Drawing.Color.White
        Me.btnConsumos.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnConsumos.Image = CType(resources.GetObject("btnConsumos.Image"), System.Drawing.Image)
        Me.btnConsumos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnConsumos.Location = New System.Drawing.Point(4, 89)
        Me.btnConsumos.Name = "btnConsumos"
        Me.btnConsumos.Size = New System.Drawing.Size(117, 76)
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
        Me.btnPromociones.Location = New System.Drawing.Point(126, 2)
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
        Me.btnBuscaVenta.Location = New System.Drawing.Point(126, 89)
        Me.btnBuscaVenta.Name = "btnBuscaVenta"
        Me.btnBuscaVenta.Size = New System.Drawing.Size(117, 76)
        Me.btnBuscaVenta.TabIndex = 23
        Me.btnBuscaVenta.Text = "Buscar Venta"
        Me.btnBuscaVenta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBuscaVenta.UseVisualStyleBackColor = False
        '
        'btnPuntos
        '
        Me.btnPuntos.BackColor = System.Drawing.Color.White
        Me.btnPuntos.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnPuntos.Image = CType(resources.GetObject("btnPuntos.Image"), System.Drawing.Image)
        Me.btnPuntos.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPuntos.Location = New System.Drawing.Point(247, 2)
        Me.btnPuntos.Name = "btnPuntos"
        Me.btnPuntos.Size = New System.Drawing.Size(117, 76)
        Me.btnPuntos.TabIndex = 22
        Me.btnPuntos.Text = "Puntos"
        Me.btnPuntos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPuntos.UseVisualStyleBackColor = False
        '
        'btnPagar
        '
        Me.btnPagar.BackColor = System.Drawing.Color.White
        Me.btnPagar.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btnPagar.Image = CType(resources.GetObject("btnPagar.Image"), System.Drawing.Image)
        Me.btnPagar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnPagar.Location = New System.Drawing.Point(3, 2)
        Me.btnPagar.Name = "btnPagar"
        Me.btnPagar.Size = New System.Drawing.Size(117, 76)
        Me.btnPagar.TabIndex = 21
        Me.btnPagar.Text = "Pagar"
        Me.btnPagar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPagar.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.panelBotonesSupervisor)
        Me.Panel1.Controls.Add(Me.btnSigSupervisor)
        Me.Panel1.Controls.Add(Me.btnAntSupervisor)
        Me.Panel1.Location = New System.Drawing.Point(4, 78)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(604, 91)
        Me.Panel1.TabIndex = 108
        Me.Panel1.Visible = False
        '
        'panelBotonesSupervisor
        '
        Me.panelBotonesSupervisor.Location = New System.Drawing.Point(46, 3)
        Me.panelBotonesSupervisor.Name = "panelBotonesSupervisor"
        Me.panelBotonesSupervisor.Size = New System.Drawing.Size(512, 88)
        Me.panelBotonesSupervisor.TabIndex = 0
        '
        'btnSigSupervisor
        '
        Me.btnSigSupervisor.Font = New System.Drawing.Font("Segoe UI", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSigSupervisor.Image = CType(resources.GetObject("btnSigSupervisor.Image"), System.Drawing.Image)
        Me.btnSigSupervisor.Location = New System.Drawing.Point(562, 2)
        Me.btnSigSupervisor.Name = "btnSigSupervisor"
        Me.btnSigSupervisor.Size = New System.Drawing.Size(38, 89)
        Me.btnSigSupervisor.TabIndex = 6
        Me.btnSigSupervisor.UseVisualStyleBackColor = True
        '
        'btnAntSupervisor
        '
        Me.btnAntSupervisor.Font = New System.Drawing.Font("Segoe UI", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAntSupervisor.Image = CType(resources.GetObject("btnAntSupervisor.Image"), System.Drawing.Image)
        Me.btnAntSupervisor.Location = New System.Drawing.Point(4, 2)
        Me.btnAntSupervisor.Name = "btnAntSupervisor"
        Me.btnAntSupervisor.Size = New System.Drawing.Size(38, 89)
        Me.btnAntSupervisor.TabIndex = 1
        Me.btnAntSupervisor.UseVisualStyleBackColor = True
        '
        'panelListaVenta
        '
        Me.panelListaVenta.Controls.Add(Me.DataGridVenta)
        Me.panelListaVenta.Location = New System.Drawing.Point(7, 138)
        Me.panelListaVenta.Name = "panelListaVenta"
        Me.panelListaVenta.Size = New System.Drawing.Size(383, 390)
        Me.panelListaVenta.TabIndex = 4
        '
        'DataGridVenta
        '
        Me.DataGridVenta.AllowUserToAddRows = False
        Me.DataGridVenta.AllowUserToDeleteRows = False
        Me.DataGridVenta.AllowUserToOrderColumns = True
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridVenta.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridVenta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridVenta.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Cantidad, Me.cantidad_extra, Me.ID_ARTICULO, Me.Articulo, Me.Precio, Me.PRECIOUNITARIO, Me.compuesto, Me.id_depende, Me.id_cambio, Me.cantidadProducto, Me.puntos, Me.promo, Me.id_promocion, Me.observacion, Me.COMPRAMINIMA, Me.APLICA})
        Me.DataGridVenta.Location = New System.Drawing.Point(2, 0)
        Me.DataGridVenta.MultiSelect = False
        Me.DataGridVenta.Name = "DataGridVenta"
        Me.DataGridVenta.ReadOnly = True
        Me.DataGridVenta.RowHeadersVisible = False
        Me.DataGridVenta.RowHeadersWidth = 70
        Me.DataGridVenta.RowTemplate.DividerHeight = 1
        Me.DataGridVenta.RowTemplate.Height = 30
        Me.DataGridVenta.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridVenta.Size = New System.Drawing.Size(379, 386)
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
        Me.Cantidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Cantidad.Width = 40
        '
        'cantidad_extra
        '
        Me.cantidad_extra.DataPropertyName = "cantidad_extra"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.cantidad_extra.DefaultCellStyle = DataGridViewCellStyle3
        Me.cantidad_extra.HeaderText = "Extra"
        Me.cantidad_extra.Name = "cantidad_extra"
        Me.cantidad_extra.ReadOnly = True
        Me.cantidad_extra.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.cantidad_extra.Width = 40
        '
        'ID_ARTICULO
        '
        Me.ID_ARTICULO.DataPropertyName = "ID_ARTICULO"
        Me.ID_ARTICULO.HeaderText = "id_articulo"
        Me.ID_ARTICULO.Name = "ID_ARTICULO"
        Me.ID_ARTICULO.ReadOnly = True
        Me.ID_ARTICULO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ID_ARTICULO.Visible = False
        '
        'Articulo
        '
        Me.Articulo.DataPropertyName = "Articulo"
        Me.Articulo.HeaderText = "Articulo"
        Me.Articulo.Name = "Articulo"
        Me.Articulo.ReadOnly = True
        Me.Articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Articulo.Width = 245
        '
        'Precio
        '
        Me.Precio.DataPropertyName = "Precio"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Precio.DefaultCellStyle = DataGridViewCellStyle4
        Me.Precio.HeaderText = "Precio"
        Me.Precio.Name = "Precio"
        Me.Precio.ReadOnly = True
        Me.Precio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Precio.Width = 50
        '
        'PRECIOUNITARIO
        '
        Me.PRECIOUNITARIO.DataPropertyName = "PRECIOUNITARIO"
        Me.PRECIOUNITARIO.HeaderText = "PRECIOUNITARIO"
        Me.PRECIOUNITARIO.Name = "PRECIOUNITARIO"
        Me.PRECIOUNITARIO.ReadOnly = True
        Me.PRECIOUNITARIO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.PRECIOUNITARIO.Visible = False
        '
        'compuesto
        '
        Me.compuesto.DataPropertyName = "compuesto"
        Me.compuesto.HeaderText = "compuesto"
        Me.compuesto.Name = "compuesto"
        Me.compuesto.ReadOnly = True
        Me.compuesto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.compuesto.Visible = False
        '
        'id_depende
        '
        Me.id_depende.DataPropertyName = "id_depende"
        Me.id_depende.HeaderText = "id_depende"
        Me.id_depende.Name = "id_depende"
        Me.id_depende.ReadOnly = True
        Me.id_depende.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.id_depende.Visible = False
        '
        'id_cambio
        '
        Me.id_cambio.DataPropertyName = "id_cambio"
        Me.id_cambio.HeaderText = "id_cambio"
        Me.id_cambio.Name = "id_cambio"
        Me.id_cambio.ReadOnly = True
        Me.id_cambio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.id_cambio.Visible = False
        '
        'cantidadProducto
        '
        Me.cantidadProducto.DataPropertyName = "cantidadProducto"
        Me.cantidadProducto.HeaderText = "cantidadProducto"
        Me.cantidadProducto.Name = "cantidadProducto"
        Me.cantidadProducto.ReadOnly = True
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
        Me.promo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.promo.Visible = False
        '
        'id_promocion
        '
        Me.id_promocion.DataPropertyName = "id_promocion"
        Me.id_promocion.HeaderText = "id_promocion"
        Me.id_promocion.Name = "id_promocion"
        Me.id_promocion.ReadOnly = True
        Me.id_promocion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.id_promocion.Visible = False
        '
        'observacion
        '
        Me.observacion.DataPropertyName = "observacion"
        Me.observacion.HeaderText = "observacion"
        Me.observacion.Name = "observacion"
        Me.observacion.ReadOnly = True
        Me.observacion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'COMPRAMINIMA
        '
        Me.COMPRAMINIMA.DataPropertyName = "compraminima"
        Me.COMPRAMINIMA.HeaderText = "COMPRAMINIMA"
        Me.COMPRAMINIMA.Name = "COMPRAMINIMA"
        Me.COMPRAMINIMA.ReadOnly = True
        Me.COMPRAMINIMA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.COMPRAMINIMA.Visible = False
        '
        'APLICA
        '
        Me.APLICA.DataPropertyName = "aplica"
        Me.APLICA.HeaderText = "APLICA"
        Me.APLICA.Name = "APLICA"
        Me.APLICA.ReadOnly = True
        Me.APLICA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.APLICA.Visible = False
        '
        'PanelSaldoVenta
        '
        Me.PanelSaldoVenta.Controls.Add(Me.txtTotalVenta)
        Me.PanelSaldoVenta.Controls.Add(Me.TextBox1)
        Me.PanelSaldoVenta.Location = New System.Drawing.Point(7, 3)
        Me.PanelSaldoVenta.Name = "PanelSaldoVenta"
        Me.PanelSaldoVenta.Size = New System.Drawing.Size(379, 113)
        Me.PanelSaldoVenta.TabIndex = 5
        '
        'txtTotalVenta
        '
        Me.txtTotalVenta.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.txtTotalVenta.Font = New System.Drawing.Font("Segoe UI", 34.0!, System.Drawing.FontStyle.Bold)
        Me.txtTotalVenta.ForeColor = System.Drawing.Color.LightBlue
        Me.txtTotalVenta.Location = New System.Drawing.Point(2, 43)
        Me.txtTotalVenta.Multiline = True
        Me.txtTotalVenta.Name = "txtTotalVenta"
        Me.txtTotalVenta.ReadOnly = True
        Me.txtTotalVenta.Size = New System.Drawing.Size(374, 66)
        Me.txtTotalVenta.TabIndex = 1
        Me.txtTotalVenta.TabStop = False
        Me.txtTotalVenta.Text = "00.00"
        Me.txtTotalVenta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Highlight
        Me.TextBox1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(2, 10)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(374, 34)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "TOTAL DE LA VENTA:"
        '
        'PanelTecladoNumerico
        '
        Me.PanelTecladoNumerico.Controls.Add(Me.btn0)
        Me.PanelTecladoNumerico.Controls.Add(Me.btn9)
        Me.PanelTecladoNumerico.Controls.Add(Me.btn8)
        Me.PanelTecladoNumerico.Controls.Add(Me.btnDel)
        Me.PanelTecladoNumerico.Controls.Add(Me.btn7)
        Me.PanelTecladoNumerico.Controls.Add(Me.btnOk)
        Me.PanelTecladoNumerico.Controls.Add(Me.btn5)
        Me.PanelTecladoNumerico.Controls.Add(Me.btn6)
        Me.PanelTecladoNumerico.Controls.Add(Me.btn4)
        Me.PanelTecladoNumerico.Controls.Add(Me.btn3)
        Me.PanelTecladoNumerico.Controls.Add(Me.btn2)
        Me.PanelTecladoNumerico.Controls.Add(Me.btn1)
        Me.PanelTecladoNumerico.Location = New System.Drawing.Point(5, 531)
        Me.PanelTecladoNumerico.Name = "PanelTecladoNumerico"
        Me.PanelTecladoNumerico.Size = New System.Drawing.Size(395, 173)
        Me.PanelTecladoNumerico.TabIndex = 6
        '
        'btn0
        '
        Me.btn0.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn0.Location = New System.Drawing.Point(299, 117)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(93, 49)
        Me.btn0.TabIndex = 20
        Me.btn0.Text = "0"
        Me.btn0.UseVisualStyleBackColor = True
        '
        'btn9
        '
        Me.btn9.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn9.Location = New System.Drawing.Point(200, 117)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(93, 49)
        Me.btn9.TabIndex = 19
        Me.btn9.Text = "9"
        Me.btn9.UseVisualStyleBackColor = True
        '
        'btn8
        '
        Me.btn8.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn8.Location = New System.Drawing.Point(101, 117)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(93, 49)
        Me.btn8.TabIndex = 18
        Me.btn8.Text = "8"
        Me.btn8.UseVisualStyleBackColor = True
        '
        'btnDel
        '
        Me.btnDel.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDel.Location = New System.Drawing.Point(299, 62)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(93, 49)
        Me.btnDel.TabIndex = 17
        Me.btnDel.Text = "Del"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'btn7
        '
        Me.btn7.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn7.Location = New System.Drawing.Point(1, 117)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(93, 49)
        Me.btn7.TabIndex = 16
        Me.btn7.Text = "7"
        Me.btn7.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.Location = New System.Drawing.Point(299, 7)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(93, 49)
        Me.btnOk.TabIndex = 15
        Me.btnOk.Text = "Ok"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btn5
        '
        Me.btn5.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn5.Location = New System.Drawing.Point(101, 62)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(93, 49)
        Me.btn5.TabIndex = 14
        Me.btn5.Text = "5"
        Me.btn5.UseVisualStyleBackColor = True
        '
        'btn6
        '
        Me.btn6.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn6.Location = New System.Drawing.Point(200, 62)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(93, 49)
        Me.btn6.TabIndex = 13
        Me.btn6.Text = "6"
        Me.btn6.UseVisualStyleBackColor = True
        '
        'btn4
        '
        Me.btn4.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4.Location = New System.Drawing.Point(1, 62)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(93, 49)
        Me.btn4.TabIndex = 12
        Me.btn4.Text = "4"
        Me.btn4.UseVisualStyleBackColor = True
        '
        'btn3
        '
        Me.btn3.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3.Location = New System.Drawing.Point(200, 7)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(93, 49)
        Me.btn3.TabIndex = 11
        Me.btn3.Text = "3"
        Me.btn3.UseVisualStyleBackColor = True
        '
        'btn2
        '
        Me.btn2.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn2.Location = New System.Drawing.Point(101, 7)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(93, 49)
        Me.btn2.TabIndex = 10
        Me.btn2.Text = "2"
        Me.btn2.UseVisualStyleBackColor = True
        '
        'btn1
        '
        Me.btn1.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1.Location = New System.Drawing.Point(1, 7)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(93, 49)
        Me.btn1.TabIndex = 9
        Me.btn1.Text = "1"
        Me.btn1.UseVisualStyleBackColor = True
        '
        'PanelBotonesArribaAbajo
        '
        Me.PanelBotonesArribaAbajo.Controls.Add(Me.btnElimina)
        Me.PanelBotonesArribaAbajo.Controls.Add(Me.btnUltimo)
        Me.PanelBotonesArribaAbajo.Controls.Add(Me.btnArriba)
        Me.PanelBotonesArribaAbajo.Controls.Add(Me.btnAbajo)
        Me.PanelBotonesArribaAbajo.Controls.Add(Me.btnPrimero)
        Me.PanelBotonesArribaAbajo.Controls.Add(Me.btnAgrega)
        Me.PanelBotonesArribaAbajo.Location = New System.Drawing.Point(391, 138)
        Me.PanelBotonesArribaAbajo.Name = "PanelBotonesArribaAbajo"
        Me.PanelBotonesArribaAbajo.Size = New System.Drawing.Size(85, 390)
        Me.PanelBotonesArribaAbajo.TabIndex = 7
        '
        'btnElimina
        '
        Me.btnElimina.Font = New System.Drawing.Font("Segoe UI", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnElimina.Image = CType(resources.GetObject("btnElimina.Image"), System.Drawing.Image)
        Me.btnElimina.Location = New System.Drawing.Point(5, 326)
        Me.btnElimina.Name = "btnElimina"
        Me.btnElimina.Size = New System.Drawing.Size(80, 61)
        Me.btnElimina.TabIndex = 9
        Me.btnElimina.UseVisualStyleBackColor = True
        '
        'btnUltimo
        '
        Me.btnUltimo.Font = New System.Drawing.Font("Segoe UI", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUltimo.Image = CType(resources.GetObject("btnUltimo.Image"), System.Drawing.Image)
        Me.btnUltimo.Location = New System.Drawing.Point(3, 196)
        Me.btnUltimo.Name = "btnUltimo"
        Me.btnUltimo.Size = New System.Drawing.Size(80, 61)
        Me.btnUltimo.TabIndex = 8
        Me.btnUltimo.UseVisualStyleBackColor = True
        '
        'btnArriba
        '
        Me.btnArriba.Image = CType(resources.GetObject("btnArriba.Image"), System.Drawing.Image)
        Me.btnArriba.Location = New System.Drawing.Point(4, 66)
        Me.btnArriba.Name = "btnArriba"
        Me.btnArriba.Size = New System.Drawing.Size(79, 61)
        Me.btnArriba.TabIndex = 6
        Me.btnArriba.UseVisualStyleBackColor = True
        '
        'btnAbajo
        '
        Me.btnAbajo.Image = CType(resources.GetObject("btnAbajo.Image"), System.Drawing.Image)
        Me.btnAbajo.Location = New System.Drawing.Point(4, 131)
        Me.btnAbajo.Name = "btnAbajo"
        Me.btnAbajo.Size = New System.Drawing.Size(79, 61)
        Me.btnAbajo.TabIndex = 3
        Me.btnAbajo.UseVisualStyleBackColor = True
        '
        'btnPrimero
        '
        Me.btnPrimero.Image = CType(resources.GetObject("btnPrimero.Image"), System.Drawing.Image)
        Me.btnPrimero.Location = New System.Drawing.Point(4, 1)
        Me.btnPrimero.Name = "btnPrimero"
        Me.btnPrimero.Size = New System.Drawing.Size(79, 61)
        Me.btnPrimero.TabIndex = 2
        Me.btnPrimero.UseVisualStyleBackColor = True
        '
        'btnAgrega
        '
        Me.btnAgrega.Font = New System.Drawing.Font("Segoe UI", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAgrega.Image = CType(resources.GetObject("btnAgrega.Image"), System.Drawing.Image)
        Me.btnAgrega.Location = New System.Drawing.Point(4, 261)
        Me.btnAgrega.Name = "btnAgrega"
        Me.btnAgrega.Size = New System.Drawing.Size(80, 61)
        Me.btnAgrega.TabIndex = 7
        Me.btnAgrega.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1031, 705)
        Me.ShapeContainer1.TabIndex = 60
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape2
        '
        Me.LineShape2.BorderColor = System.Drawing.SystemColors.Highlight
        Me.LineShape2.BorderWidth = 5
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = -5
        Me.LineShape2.X2 = 1039
        Me.LineShape2.Y1 = 134
        Me.LineShape2.Y2 = 134
        '
        'LineShape1
        '
        Me.LineShape1.BorderColor = System.Drawing.SystemColors.Highlight
        Me.LineShape1.BorderWidth = 8
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = -2
        Me.LineShape1.X2 = 1040
        Me.LineShape1.Y1 = 125
        Me.LineShape1.Y2 = 123
        '
        'PanelArticulos
        '
        Me.PanelArticulos.AutoScroll = True
        Me.PanelArticulos.Location = New System.Drawing.Point(480, 140)
        Me.PanelArticulos.Name = "PanelArticulos"
        Me.PanelArticulos.Size = New System.Drawing.Size(542, 384)
        Me.PanelArticulos.TabIndex = 2
        '
        'PanelTotalVenta
        '
        Me.PanelTotalVenta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelTotalVenta.Controls.Add(Me.txtEfectivo)
        Me.PanelTotalVenta.Controls.Add(Me.Label3)
        Me.PanelTotalVenta.Controls.Add(Me.btnAplicaPuntos)
        Me.PanelTotalVenta.Controls.Add(Me.lblFeria)
        Me.PanelTotalVenta.Controls.Add(Me.lblTotalVenta)
        Me.PanelTotalVenta.Controls.Add(Me.btnVolver)
        Me.PanelTotalVenta.Controls.Add(Me.btnCobrar)
        Me.PanelTotalVenta.Controls.Add(Me.txtPuntosGenerados)
        Me.PanelTotalVenta.Controls.Add(Me.Label5)
        Me.PanelTotalVenta.Controls.Add(Me.txtPuntosGastados)
        Me.PanelTotalVenta.Controls.Add(Me.Label2)
        Me.PanelTotalVenta.Controls.Add(Me.Label14)
        Me.PanelTotalVenta.Controls.Add(Me.Label11)
        Me.PanelTotalVenta.Controls.Add(Me.ShapeContainer2)
        Me.PanelTotalVenta.Location = New System.Drawing.Point(5, 129)
        Me.PanelTotalVenta.Name = "PanelTotalVenta"
        Me.PanelTotalVenta.Size = New System.Drawing.Size(526, 249)
        Me.PanelTotalVenta.TabIndex = 9
        '
        'txtEfectivo
        '
        Me.txtEfectivo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEfectivo.Location = New System.Drawing.Point(386, 40)
        Me.txtEfectivo.MaxLength = 10
        Me.txtEfectivo.Name = "txtEfectivo"
        Me.txtEfectivo.Size = New System.Drawing.Size(121, 29)
        Me.txtEfectivo.TabIndex = 4
        Me.txtEfectivo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 15.75!)
        Me.Label3.Location = New System.Drawing.Point(283, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 30)
        Me.Label3.TabIndex = 104
        Me.Label3.Text = "Efectivo: $"
        '
        'btnAplicaPuntos
        '
        Me.btnAplicaPuntos.AutoEllipsis = True
        Me.btnAplicaPuntos.Enabled = False
        Me.btnAplicaPuntos.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnAplicaPuntos.Location = New System.Drawing.Point(26, 29)
        Me.btnAplicaPuntos.Name = "btnAplicaPuntos"
        Me.btnAplicaPuntos.Size = New System.Drawing.Size(143, 62)
        Me.btnAplicaPuntos.TabIndex = 9
        Me.btnAplicaPuntos.Text = "Aplicar Puntos"
        Me.btnAplicaPuntos.UseVisualStyleBackColor = True
        '
        'lblFeria
        '
        Me.lblFeria.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblFeria.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblFeria.ForeColor = System.Drawing.Color.Maroon
        Me.lblFeria.Location = New System.Drawing.Point(386, 71)
        Me.lblFeria.Name = "lblFeria"
        Me.lblFeria.ReadOnly = True
        Me.lblFeria.Size = New System.Drawing.Size(120, 28)
        Me.lblFeria.TabIndex = 102
        Me.lblFeria.TabStop = False
        Me.lblFeria.Text = "00.00"
        Me.lblFeria.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTotalVenta
        '
        Me.lblTotalVenta.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblTotalVenta.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold)
        Me.lblTotalVenta.Location = New System.Drawing.Point(386, 6)
        Me.lblTotalVenta.Name = "lblTotalVenta"
        Me.lblTotalVenta.ReadOnly = True
        Me.lblTotalVenta.Size = New System.Drawing.Size(120, 28)
        Me.lblTotalVenta.TabIndex = 101
        Me.lblTotalVenta.TabStop = False
        Me.lblTotalVenta.Text = "00.00"
        Me.lblTotalVenta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnVolver
        '
        Me.btnVolver.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnVolver.Image = CType(resources.GetObject("btnVolver.Image"), System.Drawing.Image)
        Me.btnVolver.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVolver.Location = New System.Drawing.Point(224, 195)
        Me.btnVolver.Name = "btnVolver"
        Me.btnVolver.Size = New System.Drawing.Size(139, 45)
        Me.btnVolver.TabIndex = 8
        Me.btnVolver.Text = " + productos"
        Me.btnVolver.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVolver.UseVisualStyleBackColor = True
        '
        'btnCobrar
        '
        Me.btnCobrar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnCobrar.Image = CType(resources.GetObject("btnCobrar.Image"), System.Drawing.Image)
        Me.btnCobrar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCobrar.Location = New System.Drawing.Point(377, 194)
        Me.btnCobrar.Name = "btnCobrar"
        Me.btnCobrar.Size = New System.Drawing.Size(129, 46)
        Me.btnCobrar.TabIndex = 7
        Me.btnCobrar.Text = "Cobrar"
        Me.btnCobrar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCobrar.UseVisualStyleBackColor = True
        '
        'txtPuntosGenerados
        '
        Me.txtPuntosGenerados.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPuntosGenerados.Location = New System.Drawing.Point(330, 122)
        Me.txtPuntosGenerados.Name = "txtPuntosGenerados"
        Me.txtPuntosGenerados.ReadOnly = True
        Me.txtPuntosGenerados.Size = New System.Drawing.Size(176, 29)
        Me.txtPuntosGenerados.TabIndex = 5
        Me.txtPuntosGenerados.TabStop = False
        Me.txtPuntosGenerados.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(195, 125)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(138, 21)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "Puntos generados:"
        '
        'txtPuntosGastados
        '
        Me.txtPuntosGastados.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPuntosGastados.Location = New System.Drawing.Point(330, 156)
        Me.txtPuntosGastados.Name = "txtPuntosGastados"
        Me.txtPuntosGastados.ReadOnly = True
        Me.txtPuntosGastados.Size = New System.Drawing.Size(176, 29)
        Me.txtPuntosGastados.TabIndex = 6
        Me.txtPuntosGastados.TabStop = False
        Me.txtPuntosGastados.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(205, 159)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(127, 21)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Puntos gastados:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(285, 71)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(106, 30)
        Me.Label14.TabIndex = 39
        Me.Label14.Text = "Cambio: $"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(199, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(192, 30)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "Total de la Venta: $"
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape3})
        Me.ShapeContainer2.Size = New System.Drawing.Size(524, 247)
        Me.ShapeContainer2.TabIndex = 45
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape3
        '
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = -6
        Me.LineShape3.X2 = 525
        Me.LineShape3.Y1 = 113
        Me.LineShape3.Y2 = 113
        '
        'txtTarjetaPuntos
        '
        Me.txtTarjetaPuntos.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTarjetaPuntos.Location = New System.Drawing.Point(9, 30)
        Me.txtTarjetaPuntos.MaxLength = 10
        Me.txtTarjetaPuntos.Name = "txtTarjetaPuntos"
        Me.txtTarjetaPuntos.Size = New System.Drawing.Size(325, 31)
        Me.txtTarjetaPuntos.TabIndex = 1
        Me.txtTarjetaPuntos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(427, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 21)
        Me.Label4.TabIndex = 92
        Me.Label4.Text = "Saldo:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(201, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(133, 21)
        Me.Label6.TabIndex = 89
        Me.Label6.Text = "Tarjeta de Puntos:"
        '
        'PictureBox5
        '
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox5.ErrorImage = Nothing
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(479, 11)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(52, 52)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 91
        Me.PictureBox5.TabStop = False
        '
        'txtSaldo
        '
        Me.txtSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSaldo.Location = New System.Drawing.Point(339, 29)
        Me.txtSaldo.Name = "txtSaldo"
        Me.txtSaldo.ReadOnly = True
        Me.txtSaldo.Size = New System.Drawing.Size(135, 31)
        Me.txtSaldo.TabIndex = 2
        Me.txtSaldo.TabStop = False
        Me.txtSaldo.Text = "0"
        Me.txtSaldo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(412, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 21)
        Me.Label1.TabIndex = 94
        Me.Label1.Text = "Cliente:"
        '
        'txtCliente
        '
        Me.txtCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCliente.Location = New System.Drawing.Point(8, 89)
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(465, 31)
        Me.txtCliente.TabIndex = 3
        Me.txtCliente.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PictureBox4
        '
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.ErrorImage = Nothing
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.InitialImage = Nothing
        Me.PictureBox4.Location = New System.Drawing.Point(479, 70)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(52, 52)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 96
        Me.PictureBox4.TabStop = False
        '
        'PanelVentaFinal
        '
        Me.PanelVentaFinal.AutoScroll = True
        Me.PanelVentaFinal.Controls.Add(Me.lbTipoPago)
        Me.PanelVentaFinal.Controls.Add(Me.lbIDTarjetaPuntosSuc)
        Me.PanelVentaFinal.Controls.Add(Me.lbIDClienteSuc)
        Me.PanelVentaFinal.Controls.Add(Me.lbIDCliente)
        Me.PanelVentaFinal.Controls.Add(Me.lbIDTarjeta)
        Me.PanelVentaFinal.Controls.Add(Me.PictureBox4)
        Me.PanelVentaFinal.Controls.Add(Me.txtCliente)
        Me.PanelVentaFinal.Controls.Add(Me.Label1)
        Me.PanelVentaFinal.Controls.Add(Me.txtSaldo)
        Me.PanelVentaFinal.Controls.Add(Me.PictureBox5)
        Me.PanelVentaFinal.Controls.Add(Me.Label6)
        Me.PanelVentaFinal.Controls.Add(Me.Label4)
        Me.PanelVentaFinal.Controls.Add(Me.txtTarjetaPuntos)
        Me.PanelVentaFinal.Controls.Add(Me.PanelTotalVenta)
        Me.PanelVentaFinal.Location = New System.Drawing.Point(481, 143)
        Me.PanelVentaFinal.Name = "PanelVentaFinal"
        Me.PanelVentaFinal.Size = New System.Drawing.Size(540, 385)
        Me.PanelVentaFinal.TabIndex = 8
        Me.PanelVentaFinal.Visible = False
        '
        'lbIDTarjetaPuntosSuc
        '
        Me.lbIDTarjetaPuntosSuc.AutoSize = True
        Me.lbIDTarjetaPuntosSuc.Location = New System.Drawing.Point(88, 15)
        Me.lbIDTarjetaPuntosSuc.Name = "lbIDTarjetaPuntosSuc"
        Me.lbIDTarjetaPuntosSuc.Size = New System.Drawing.Size(111, 13)
        Me.lbIDTarjetaPuntosSuc.TabIndex = 100
        Me.lbIDTarjetaPuntosSuc.Text = "lbIDTarjetaPuntosSuc"
        '
        'lbIDClienteSuc
        '
        Me.lbIDClienteSuc.AutoSize = True
        Me.lbIDClienteSuc.Location = New System.Drawing.Point(276, 74)
        Me.lbIDClienteSuc.Name = "lbIDClienteSuc"
        Me.lbIDClienteSuc.Size = New System.Drawing.Size(77, 13)
        Me.lbIDClienteSuc.TabIndex = 99
        Me.lbIDClienteSuc.Text = "lbIDClienteSuc"
        '
        'lbIDCliente
        '
        Me.lbIDCliente.AutoSize = True
        Me.lbIDCliente.Location = New System.Drawing.Point(361, 73)
        Me.lbIDCliente.Name = "lbIDCliente"
        Me.lbIDCliente.Size = New System.Drawing.Size(13, 13)
        Me.lbIDCliente.TabIndex = 98
        Me.lbIDCliente.Text = "0"
        Me.lbIDCliente.Visible = False
        '
        'lbIDTarjeta
        '
        Me.lbIDTarjeta.AutoSize = True
        Me.lbIDTarjeta.Location = New System.Drawing.Point(150, 15)
        Me.lbIDTarjeta.Name = "lbIDTarjeta"
        Me.lbIDTarjeta.Size = New System.Drawing.Size(13, 13)
        Me.lbIDTarjeta.TabIndex = 97
        Me.lbIDTarjeta.Text = "0"
        Me.lbIDTarjeta.Visible = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.Highlight
        Me.Panel5.Controls.Add(Me.Label16)
        Me.Panel5.Controls.Add(Me.closeConsultaVenta)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(538, 34)
        Me.Panel5.TabIndex = 3
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(5, 7)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(173, 21)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "CONSULTA DE VENTA"
        '
        'closeConsultaVenta
        '
        Me.closeConsultaVenta.Image = My.Resources.Resources.delete
        Me.closeConsultaVenta.Location = New System.Drawing.Point(501, 1)
        Me.closeConsultaVenta.Name = "closeConsultaVenta"
        Me.closeConsultaVenta.Size = New System.Drawing.Size(32, 31)
        Me.closeConsultaVenta.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.closeConsultaVenta.TabIndex = 0
        Me.closeConsultaVenta.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(117, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 21)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Folio:"
        '
        'txtFolio
        '
        Me.txtFolio.Location = New System.Drawing.Point(166, 47)
        Me.txtFolio.MaxLength = 10
        Me.txtFolio.Name = "txtFolio"
        Me.txtFolio.Size = New System.Drawing.Size(127, 29)
        Me.txtFolio.TabIndex = 1
        '
        'btnBuscaFolio
        '
        Me.btnBuscaFolio.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBuscaFolio.Image = CType(resources.GetObject("btnBuscaFolio.Image"), System.Drawing.Image)
        Me.btnBuscaFolio.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscaFolio.Location = New System.Drawing.Point(300, 41)
        Me.btnBuscaFolio.Name = "btnBuscaFolio"
        Me.btnBuscaFolio.Size = New System.Drawing.Size(98, 39)
        Me.btnBuscaFolio.TabIndex = 0
        Me.btnBuscaFolio.Text = "Buscar"
        Me.btnBuscaFolio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBuscaFolio.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(56, 86)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(108, 21)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Tipo de Venta:"
        '
        'txtClienteVenta
        '
        Me.txtClienteVenta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtClienteVenta.Location = New System.Drawing.Point(166, 119)
        Me.txtClienteVenta.Name = "txtClienteVenta"
        Me.txtClienteVenta.ReadOnly = True
        Me.txtClienteVenta.Size = New System.Drawing.Size(329, 29)
        Me.txtClienteVenta.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(103, 121)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(61, 21)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Cliente:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 17.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(214, 268)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(165, 31)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Total Venta: $ "
        '
        'txtNtarjeta
        '
        Me.txtNtarjeta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNtarjeta.Location = New System.Drawing.Point(166, 159)
        Me.txtNtarjeta.Name = "txtNtarjeta"
        Me.txtNtarjeta.ReadOnly = True
        Me.txtNtarjeta.Size = New System.Drawing.Size(119, 29)
        Me.txtNtarjeta.TabIndex = 4
        Me.txtNtarjeta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(33, 159)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(133, 21)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "Tarjeta de Puntos:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(27, 196)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(140, 21)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Puntos Generados:"
        '
        'btnReimprimir
        '
        Me.btnReimprimir.BackColor = System.Drawing.SystemColors.Window
        Me.btnReimprimir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnReimprimir.Enabled = False
        Me.btnReimprimir.Image = CType(resources.GetObject("btnReimprimir.Image"), System.Drawing.Image)
        Me.btnReimprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnReimprimir.Location = New System.Drawing.Point(112, 317)
        Me.btnReimprimir.Name = "btnReimprimir"
        Me.btnReimprimir.Size = New System.Drawing.Size(141, 57)
        Me.btnReimprimir.TabIndex = 9
        Me.btnReimprimir.Text = "Reimprimir"
        Me.btnReimprimir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnReimprimir.UseVisualStyleBackColor = False
        '
        'btnCancelaVenta
        '
        Me.btnCancelaVenta.BackColor = System.Drawing.SystemColors.Window
        Me.btnCancelaVenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelaVenta.Enabled = False
        Me.btnCancelaVenta.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnCancelaVenta.Image = CType(resources.GetObject("btnCancelaVenta.Image"), System.Drawing.Image)
        Me.btnCancelaVenta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelaVenta.Location = New System.Drawing.Point(307, 318)
        Me.btnCancelaVenta.Name = "btnCancelaVenta"
        Me.btnCancelaVenta.Size = New System.Drawing.Size(141, 57)
        Me.btnCancelaVenta.TabIndex = 10
        Me.btnCancelaVenta.Text = "Cancelar "
        Me.btnCancelaVenta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancelaVenta.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(39, 234)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(129, 21)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "Puntos Gastados:"
        '
        'txtTotalVentaR
        '
        Me.txtTotalVentaR.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTotalVentaR.Font = New System.Drawing.Font("Segoe UI", 17.0!, System.Drawing.FontStyle.Bold)
        Me.txtTotalVentaR.Location = New System.Drawing.Point(377, 267)
        Me.txtTotalVentaR.Name = "txtTotalVentaR"
        Me.txtTotalVentaR.ReadOnly = True
        Me.txtTotalVentaR.Size = New System.Drawing.Size(120, 31)
        Me.txtTotalVentaR.TabIndex = 8
        Me.txtTotalVentaR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPGastados
        '
        Me.txtPGastados.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPGastados.Location = New System.Drawing.Point(166, 230)
        Me.txtPGastados.Name = "txtPGastados"
        Me.txtPGastados.ReadOnly = True
        Me.txtPGastados.Size = New System.Drawing.Size(118, 29)
        Me.txtPGastados.TabIndex = 6
        Me.txtPGastados.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPGenerados
        '
        Me.txtPGenerados.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPGenerados.Location = New System.Drawing.Point(166, 194)
        Me.txtPGenerados.Name = "txtPGenerados"
        Me.txtPGenerados.ReadOnly = True
        Me.txtPGenerados.Size = New System.Drawing.Size(118, 29)
        Me.txtPGenerados.TabIndex = 5
        Me.txtPGenerados.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'panelConsulta
        '
        Me.panelConsulta.BackColor = System.Drawing.SystemColors.Control
        Me.panelConsulta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelConsulta.Controls.Add(Me.lbFolio)
        Me.panelConsulta.Controls.Add(Me.txtTipoVenta)
        Me.panelConsulta.Controls.Add(Me.txtMotivo)
        Me.panelConsulta.Controls.Add(Me.Label26)
        Me.panelConsulta.Controls.Add(Me.txtPGenerados)
        Me.panelConsulta.Controls.Add(Me.txtPGastados)
        Me.panelConsulta.Controls.Add(Me.txtTotalVentaR)
        Me.panelConsulta.Controls.Add(Me.Label15)
        Me.panelConsulta.Controls.Add(Me.btnCancelaVenta)
        Me.panelConsulta.Controls.Add(Me.btnReimprimir)
        Me.panelConsulta.Controls.Add(Me.Label13)
        Me.panelConsulta.Controls.Add(Me.Label12)
        Me.panelConsulta.Controls.Add(Me.txtNtarjeta)
        Me.panelConsulta.Controls.Add(Me.Label10)
        Me.panelConsulta.Controls.Add(Me.Label9)
        Me.panelConsulta.Controls.Add(Me.txtClienteVenta)
        Me.panelConsulta.Controls.Add(Me.Label8)
        Me.panelConsulta.Controls.Add(Me.btnBuscaFolio)
        Me.panelConsulta.Controls.Add(Me.txtFolio)
        Me.panelConsulta.Controls.Add(Me.Label7)
        Me.panelConsulta.Controls.Add(Me.Panel5)
        Me.panelConsulta.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panelConsulta.Location = New System.Drawing.Point(482, 140)
        Me.panelConsulta.Name = "panelConsulta"
        Me.panelConsulta.Size = New System.Drawing.Size(540, 385)
        Me.panelConsulta.TabIndex = 9
        '
        'lbFolio
        '
        Me.lbFolio.AutoSize = True
        Me.lbFolio.Location = New System.Drawing.Point(410, 50)
        Me.lbFolio.Name = "lbFolio"
        Me.lbFolio.Size = New System.Drawing.Size(65, 21)
        Me.lbFolio.TabIndex = 21
        Me.lbFolio.Text = "Label27"
        Me.lbFolio.Visible = False
        '
        'txtTipoVenta
        '
        Me.txtTipoVenta.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTipoVenta.Location = New System.Drawing.Point(167, 87)
        Me.txtTipoVenta.MaxLength = 10
        Me.txtTipoVenta.Name = "txtTipoVenta"
        Me.txtTipoVenta.ReadOnly = True
        Me.txtTipoVenta.Size = New System.Drawing.Size(231, 22)
        Me.txtTipoVenta.TabIndex = 2
        '
        'txtMotivo
        '
        Me.txtMotivo.Location = New System.Drawing.Point(303, 175)
        Me.txtMotivo.MaxLength = 500
        Me.txtMotivo.Name = "txtMotivo"
        Me.txtMotivo.Size = New System.Drawing.Size(197, 87)
        Me.txtMotivo.TabIndex = 7
        Me.txtMotivo.Text = ""
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(302, 154)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(170, 21)
        Me.Label26.TabIndex = 18
        Me.Label26.Text = "Motivo de Cancelación:"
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
        Me.Label23.Size = New System.Drawing.Size(143, 21)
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
        Me.closeConsultaPuntos.Image = My.Resources.Resources.delete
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
        Me.PanelPideConsumo.Location = New System.Drawing.Point(169, 221)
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
        Me.imgCerrarClienteConsumo.Image = My.Resources.Resources.delete
        Me.imgCerrarClienteConsumo.Location = New System.Drawing.Point(345, 0)
        Me.imgCerrarClienteConsumo.Name = "imgCerrarClienteConsumo"
        Me.imgCerrarClienteConsumo.Size = New System.Drawing.Size(32, 31)
        Me.imgCerrarClienteConsumo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgCerrarClienteConsumo.TabIndex = 0
        Me.imgCerrarClienteConsumo.TabStop = False
        '
        'btnCancelarConsumo
        '
        Me.btnCancelarConsumo.Image = My.Resources.Resources.delete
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
        'lbTipoVenta
        '
        Me.lbTipoVenta.AutoSize = True
        Me.lbTipoVenta.Location = New System.Drawing.Point(1023, 44)
        Me.lbTipoVenta.Name = "lbTipoVenta"
        Me.lbTipoVenta.Size = New System.Drawing.Size(13, 13)
        Me.lbTipoVenta.TabIndex = 101
        Me.lbTipoVenta.Text = "1"
        Me.lbTipoVenta.Visible = False
        '
        'panelCortesias
        '
        Me.panelCortesias.BackColor = System.Drawing.SystemColors.Control
        Me.panelCortesias.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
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
        Me.panelCortesias.Location = New System.Drawing.Point(590, 214)
        Me.panelCortesias.Name = "panelCortesias"
        Me.panelCortesias.Size = New System.Drawing.Size(351, 228)
        Me.panelCortesias.TabIndex = 102
        Me.panelCortesias.Visible = False
        '
        'txtAutoriza
        '
        Me.txtAutoriza.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAutoriza.Location = New System.Drawing.Point(100, 122)
        Me.txtAutoriza.Name = "txtAutoriza"
        Me.txtAutoriza.ReadOnly = True
        Me.txtAutoriza.Size = New System.Drawing.Size(240, 22)
        Me.txtAutoriza.TabIndex = 7
        '
        'txtPara
        '
        Me.txtPara.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPara.Location = New System.Drawing.Point(100, 85)
        Me.txtPara.Name = "txtPara"
        Me.txtPara.ReadOnly = True
        Me.txtPara.Size = New System.Drawing.Size(240, 22)
        Me.txtPara.TabIndex = 6
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(25, 122)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(71, 21)
        Me.Label28.TabIndex = 5
        Me.Label28.Text = "Autoriza:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(50, 84)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(44, 21)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "Para:"
        '
        'btnCancelarCortesía
        '
        Me.btnCancelarCortesía.BackColor = System.Drawing.SystemColors.Window
        Me.btnCancelarCortesía.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelarCortesía.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnCancelarCortesía.Image = My.Resources.Resources.delete
        Me.btnCancelarCortesía.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelarCortesía.Location = New System.Drawing.Point(194, 160)
        Me.btnCancelarCortesía.Name = "btnCancelarCortesía"
        Me.btnCancelarCortesía.Size = New System.Drawing.Size(128, 57)
        Me.btnCancelarCortesía.TabIndex = 3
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
        Me.btnAplicaCortesia.Location = New System.Drawing.Point(36, 160)
        Me.btnAplicaCortesia.Name = "btnAplicaCortesia"
        Me.btnAplicaCortesia.Size = New System.Drawing.Size(128, 57)
        Me.btnAplicaCortesia.TabIndex = 2
        Me.btnAplicaCortesia.Text = "Cortesía"
        Me.btnAplicaCortesia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAplicaCortesia.UseVisualStyleBackColor = False
        '
        'txtFolioCortesia
        '
        Me.txtFolioCortesia.Location = New System.Drawing.Point(100, 43)
        Me.txtFolioCortesia.MaxLength = 20
        Me.txtFolioCortesia.Name = "txtFolioCortesia"
        Me.txtFolioCortesia.Size = New System.Drawing.Size(155, 29)
        Me.txtFolioCortesia.TabIndex = 1
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(31, 48)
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
        Me.panel9.Size = New System.Drawing.Size(349, 34)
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
        Me.imgCerrarCortesia.Image = My.Resources.Resources.delete
        Me.imgCerrarCortesia.Location = New System.Drawing.Point(314, 0)
        Me.imgCerrarCortesia.Name = "imgCerrarCortesia"
        Me.imgCerrarCortesia.Size = New System.Drawing.Size(32, 31)
        Me.imgCerrarCortesia.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgCerrarCortesia.TabIndex = 0
        Me.imgCerrarCortesia.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSupervisor, Me.btnSConsumo, Me.btnSBucarFolio, Me.btnSRetiro, Me.btnSCortesia, Me.btnSCerrarCaja})
        Me.ToolStrip1.Location = New System.Drawing.Point(417, 612)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(560, 91)
        Me.ToolStrip1.TabIndex = 103
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnSupervisor
        '
        Me.btnSupervisor.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSupervisor.Image = CType(resources.GetObject("btnSupervisor.Image"), System.Drawing.Image)
        Me.btnSupervisor.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSupervisor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSupervisor.Name = "btnSupervisor"
        Me.btnSupervisor.Size = New System.Drawing.Size(88, 88)
        Me.btnSupervisor.Text = "Supervisor"
        Me.btnSupervisor.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSupervisor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnSConsumo
        '
        Me.btnSConsumo.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSConsumo.Image = CType(resources.GetObject("btnSConsumo.Image"), System.Drawing.Image)
        Me.btnSConsumo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSConsumo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSConsumo.Name = "btnSConsumo"
        Me.btnSConsumo.Size = New System.Drawing.Size(86, 88)
        Me.btnSConsumo.Text = "Consumos"
        Me.btnSConsumo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSConsumo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnSBucarFolio
        '
        Me.btnSBucarFolio.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSBucarFolio.Image = CType(resources.GetObject("btnSBucarFolio.Image"), System.Drawing.Image)
        Me.btnSBucarFolio.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSBucarFolio.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSBucarFolio.Name = "btnSBucarFolio"
        Me.btnSBucarFolio.Size = New System.Drawing.Size(98, 88)
        Me.btnSBucarFolio.Text = "Buscar Folio"
        Me.btnSBucarFolio.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSBucarFolio.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnSRetiro
        '
        Me.btnSRetiro.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSRetiro.Image = CType(resources.GetObject("btnSRetiro.Image"), System.Drawing.Image)
        Me.btnSRetiro.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSRetiro.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSRetiro.Name = "btnSRetiro"
        Me.btnSRetiro.Size = New System.Drawing.Size(110, 88)
        Me.btnSRetiro.Text = "Retiro de Caja"
        Me.btnSRetiro.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnSCortesia
        '
        Me.btnSCortesia.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSCortesia.Image = CType(resources.GetObject("btnSCortesia.Image"), System.Drawing.Image)
        Me.btnSCortesia.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSCortesia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSCortesia.Name = "btnSCortesia"
        Me.btnSCortesia.Size = New System.Drawing.Size(77, 88)
        Me.btnSCortesia.Text = "Cortesías"
        Me.btnSCortesia.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnSCerrarCaja
        '
        Me.btnSCerrarCaja.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSCerrarCaja.Image = CType(resources.GetObject("btnSCerrarCaja.Image"), System.Drawing.Image)
        Me.btnSCerrarCaja.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSCerrarCaja.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSCerrarCaja.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSCerrarCaja.Name = "btnSCerrarCaja"
        Me.btnSCerrarCaja.Size = New System.Drawing.Size(89, 88)
        Me.btnSCerrarCaja.Text = "Cerrar Caja"
        Me.btnSCerrarCaja.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'lbTipoPago
        '
        Me.lbTipoPago.AutoSize = True
        Me.lbTipoPago.Location = New System.Drawing.Point(13, 70)
        Me.lbTipoPago.Name = "lbTipoPago"
        Me.lbTipoPago.Size = New System.Drawing.Size(45, 13)
        Me.lbTipoPago.TabIndex = 101
        Me.lbTipoPago.Text = "Label29"
        '
        'FormVenta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1031, 705)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelVentaFinal)
        Me.Controls.Add(Me.panelConsulta)
        Me.Controls.Add(Me.panelCortesias)
        Me.Controls.Add(Me.panelConsultaPuntos)
        Me.Controls.Add(Me.PanelPideConsumo)
        Me.Controls.Add(Me.lbTipoVenta)
        Me.Controls.Add(Me.PanelBotonesArribaAbajo)
        Me.Controls.Add(Me.PanelTecladoNumerico)
        Me.Controls.Add(Me.PanelSaldoVenta)
        Me.Controls.Add(Me.panelListaVenta)
        Me.Controls.Add(Me.panelBotonesMenu)
        Me.Controls.Add(Me.panelCarrucel)
        Me.Controls.Add(Me.PanelArticulos)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PanelTeclado)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "FormVenta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Venta Mostrador"
        Me.panelCarrucel.ResumeLayout(False)
        Me.PanelTeclado.ResumeLayout(False)
        Me.panelBotonesMenu.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.panelListaVenta.ResumeLayout(False)
        CType(Me.DataGridVenta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelSaldoVenta.ResumeLayout(False)
        Me.PanelSaldoVenta.PerformLayout()
        Me.PanelTecladoNumerico.ResumeLayout(False)
        Me.PanelBotonesArribaAbajo.ResumeLayout(False)
        Me.PanelTotalVenta.ResumeLayout(False)
        Me.PanelTotalVenta.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelVentaFinal.ResumeLayout(False)
        Me.PanelVentaFinal.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.closeConsultaVenta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelConsulta.ResumeLayout(False)
        Me.panelConsulta.PerformLayout()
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
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
