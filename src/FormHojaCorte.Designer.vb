<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormHojaCorte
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormHojaCorte))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TSGuardar = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.grpPrincipal = New System.Windows.Forms.GroupBox()
        Me.lblTotalCorteTelemarketing = New System.Windows.Forms.Label()
        Me.lblTotalGastos = New System.Windows.Forms.Label()
        Me.lblRecoleccionFinalTelemarketing = New System.Windows.Forms.Label()
        Me.lblTotalRecoleccionMostrador = New System.Windows.Forms.Label()
        Me.lblEfectivoTelemarketing = New System.Windows.Forms.Label()
        Me.txtRetiroEfectivoMostrador = New System.Windows.Forms.TextBox()
        Me.lblGasto3 = New System.Windows.Forms.Label()
        Me.txtRecoleccionFinal = New System.Windows.Forms.TextBox()
        Me.txtGasto2 = New System.Windows.Forms.TextBox()
        Me.txtGasto1 = New System.Windows.Forms.TextBox()
        Me.txtGasto3 = New System.Windows.Forms.TextBox()
        Me.lblGasto2 = New System.Windows.Forms.Label()
        Me.lblGasto1 = New System.Windows.Forms.Label()
        Me.txtTotalRecoleccionMostrador = New System.Windows.Forms.TextBox()
        Me.txtEfectivoTelemarketing = New System.Windows.Forms.TextBox()
        Me.txtTotalGastos = New System.Windows.Forms.TextBox()
        Me.grpGastos = New System.Windows.Forms.GroupBox()
        Me.grpTelemarketing = New System.Windows.Forms.GroupBox()
        Me.grpMostrador = New System.Windows.Forms.GroupBox()
        Me.lblRecoleccionFinal = New System.Windows.Forms.Label()
        Me.txtTotalCorteTelemarketing = New System.Windows.Forms.TextBox()
        Me.lblRetiroEfectivoMostrador = New System.Windows.Forms.Label()
        Me.txtRecoleccionFinalTelemarketing = New System.Windows.Forms.TextBox()
        Me.lblNota = New System.Windows.Forms.Label()
        Me.lblSucursal = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSucursal = New System.Windows.Forms.TextBox()
        Me.txtFecha = New System.Windows.Forms.TextBox()
        Me.PanelDetalles = New System.Windows.Forms.Panel()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.txtObservaciones = New System.Windows.Forms.TextBox()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDetalles.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Window
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSGuardar, Me.TSSalir})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(2, 2)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(507, 96)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip"
        '
        'TSGuardar
        '
        Me.TSGuardar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSGuardar.ForeColor = System.Drawing.Color.Black
        Me.TSGuardar.Image = My.Resources.Resources._1390967628_save
        Me.TSGuardar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSGuardar.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSGuardar.Name = "TSGuardar"
        Me.TSGuardar.Size = New System.Drawing.Size(68, 93)
        Me.TSGuardar.Text = "Autorizar"
        Me.TSGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSGuardar.ToolTipText = "Realizar el corte"
        '
        'TSSalir
        '
        Me.TSSalir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSalir.ForeColor = System.Drawing.Color.Black
        Me.TSSalir.Image = My.Resources.Resources.logout_icon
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
        Me.PictureBox1.Location = New System.Drawing.Point(362, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(147, 97)
        Me.PictureBox1.TabIndex = 195
        Me.PictureBox1.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.Navy
        Me.Panel3.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel3.Location = New System.Drawing.Point(2, 98)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(506, 9)
        Me.Panel3.TabIndex = 1
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.Yellow
        Me.Panel4.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel4.Location = New System.Drawing.Point(2, 106)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(506, 5)
        Me.Panel4.TabIndex = 2
        '
        'grpPrincipal
        '
        Me.grpPrincipal.Location = New System.Drawing.Point(12, 218)
        Me.grpPrincipal.Name = "grpPrincipal"
        Me.grpPrincipal.Size = New System.Drawing.Size(483, 384)
        Me.grpPrincipal.TabIndex = 4
        Me.grpPrincipal.TabStop = False
        '
        'lblTotalCorteTelemarketing
        '
        Me.lblTotalCorteTelemarketing.AutoSize = True
        Me.lblTotalCorteTelemarketing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalCorteTelemarketing.Location = New System.Drawing.Point(52, 559)
        Me.lblTotalCorteTelemarketing.Name = "lblTotalCorteTelemarketing"
        Me.lblTotalCorteTelemarketing.Size = New System.Drawing.Size(97, 13)
        Me.lblTotalCorteTelemarketing.TabIndex = 28
        Me.lblTotalCorteTelemarketing.Text = "TOTAL CORTE:"
        '
        'lblTotalGastos
        '
        Me.lblTotalGastos.AutoSize = True
        Me.lblTotalGastos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalGastos.Location = New System.Drawing.Point(52, 444)
        Me.lblTotalGastos.Name = "lblTotalGastos"
        Me.lblTotalGastos.Size = New System.Drawing.Size(126, 13)
        Me.lblTotalGastos.TabIndex = 23
        Me.lblTotalGastos.Text = "TOTAL DE GASTOS:"
        '
        'lblRecoleccionFinalTelemarketing
        '
        Me.lblRecoleccionFinalTelemarketing.AutoSize = True
        Me.lblRecoleccionFinalTelemarketing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecoleccionFinalTelemarketing.Location = New System.Drawing.Point(52, 533)
        Me.lblRecoleccionFinalTelemarketing.Name = "lblRecoleccionFinalTelemarketing"
        Me.lblRecoleccionFinalTelemarketing.Size = New System.Drawing.Size(137, 13)
        Me.lblRecoleccionFinalTelemarketing.TabIndex = 27
        Me.lblRecoleccionFinalTelemarketing.Text = "RECOLECCION FINAL:"
        '
        'lblTotalRecoleccionMostrador
        '
        Me.lblTotalRecoleccionMostrador.AutoSize = True
        Me.lblTotalRecoleccionMostrador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalRecoleccionMostrador.Location = New System.Drawing.Point(52, 313)
        Me.lblTotalRecoleccionMostrador.Name = "lblTotalRecoleccionMostrador"
        Me.lblTotalRecoleccionMostrador.Size = New System.Drawing.Size(225, 13)
        Me.lblTotalRecoleccionMostrador.TabIndex = 24
        Me.lblTotalRecoleccionMostrador.Text = "TOTAL RECOLECCION MOSTRADOR:"
        '
        'lblEfectivoTelemarketing
        '
        Me.lblEfectivoTelemarketing.AutoSize = True
        Me.lblEfectivoTelemarketing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEfectivoTelemarketing.Location = New System.Drawing.Point(52, 507)
        Me.lblEfectivoTelemarketing.Name = "lblEfectivoTelemarketing"
        Me.lblEfectivoTelemarketing.Size = New System.Drawing.Size(143, 13)
        Me.lblEfectivoTelemarketing.TabIndex = 26
        Me.lblEfectivoTelemarketing.Text = "RETIRO DE EFECTIVO:"
        '
        'txtRetiroEfectivoMostrador
        '
        Me.txtRetiroEfectivoMostrador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRetiroEfectivoMostrador.Location = New System.Drawing.Point(332, 258)
        Me.txtRetiroEfectivoMostrador.Name = "txtRetiroEfectivoMostrador"
        Me.txtRetiroEfectivoMostrador.Size = New System.Drawing.Size(100, 20)
        Me.txtRetiroEfectivoMostrador.TabIndex = 5
        Me.txtRetiroEfectivoMostrador.Tag = "Retiro de Efectivo de Mostrador"
        Me.txtRetiroEfectivoMostrador.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblGasto3
        '
        Me.lblGasto3.AutoSize = True
        Me.lblGasto3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasto3.Location = New System.Drawing.Point(49, 417)
        Me.lblGasto3.Name = "lblGasto3"
        Me.lblGasto3.Size = New System.Drawing.Size(64, 13)
        Me.lblGasto3.TabIndex = 21
        Me.lblGasto3.Text = "GASTO 3:"
        '
        'txtRecoleccionFinal
        '
        Me.txtRecoleccionFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRecoleccionFinal.Location = New System.Drawing.Point(332, 284)
        Me.txtRecoleccionFinal.Name = "txtRecoleccionFinal"
        Me.txtRecoleccionFinal.Size = New System.Drawing.Size(100, 20)
        Me.txtRecoleccionFinal.TabIndex = 6
        Me.txtRecoleccionFinal.Tag = "Recolección Final de Mostrador"
        Me.txtRecoleccionFinal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGasto2
        '
        Me.txtGasto2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGasto2.Location = New System.Drawing.Point(332, 389)
        Me.txtGasto2.Name = "txtGasto2"
        Me.txtGasto2.Size = New System.Drawing.Size(100, 20)
        Me.txtGasto2.TabIndex = 9
        Me.txtGasto2.Tag = "Gasto 2"
        Me.txtGasto2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGasto1
        '
        Me.txtGasto1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGasto1.Location = New System.Drawing.Point(332, 363)
        Me.txtGasto1.Name = "txtGasto1"
        Me.txtGasto1.Size = New System.Drawing.Size(100, 20)
        Me.txtGasto1.TabIndex = 8
        Me.txtGasto1.Tag = "Gasto 1"
        Me.txtGasto1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtGasto3
        '
        Me.txtGasto3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGasto3.Location = New System.Drawing.Point(332, 415)
        Me.txtGasto3.Name = "txtGasto3"
        Me.txtGasto3.Size = New System.Drawing.Size(100, 20)
        Me.txtGasto3.TabIndex = 10
        Me.txtGasto3.Tag = "Gasto 3"
        Me.txtGasto3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblGasto2
        '
        Me.lblGasto2.AutoSize = True
        Me.lblGasto2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasto2.Location = New System.Drawing.Point(49, 392)
        Me.lblGasto2.Name = "lblGasto2"
        Me.lblGasto2.Size = New System.Drawing.Size(64, 13)
        Me.lblGasto2.TabIndex = 20
        Me.lblGasto2.Text = "GASTO 2:"
        '
        'lblGasto1
        '
        Me.lblGasto1.AutoSize = True
        Me.lblGasto1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGasto1.Location = New System.Drawing.Point(49, 368)
        Me.lblGasto1.Name = "lblGasto1"
        Me.lblGasto1.Size = New System.Drawing.Size(64, 13)
        Me.lblGasto1.TabIndex = 19
        Me.lblGasto1.Text = "GASTO 1:"
        '
        'txtTotalRecoleccionMostrador
        '
        Me.txtTotalRecoleccionMostrador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalRecoleccionMostrador.Location = New System.Drawing.Point(332, 310)
        Me.txtTotalRecoleccionMostrador.Name = "txtTotalRecoleccionMostrador"
        Me.txtTotalRecoleccionMostrador.Size = New System.Drawing.Size(100, 20)
        Me.txtTotalRecoleccionMostrador.TabIndex = 7
        Me.txtTotalRecoleccionMostrador.Tag = "Total de Recolección de Mostrador"
        Me.txtTotalRecoleccionMostrador.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEfectivoTelemarketing
        '
        Me.txtEfectivoTelemarketing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEfectivoTelemarketing.Location = New System.Drawing.Point(332, 504)
        Me.txtEfectivoTelemarketing.Name = "txtEfectivoTelemarketing"
        Me.txtEfectivoTelemarketing.Size = New System.Drawing.Size(100, 20)
        Me.txtEfectivoTelemarketing.TabIndex = 12
        Me.txtEfectivoTelemarketing.Tag = "Retiro de Efectivo de Telemárketing"
        Me.txtEfectivoTelemarketing.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalGastos
        '
        Me.txtTotalGastos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalGastos.Location = New System.Drawing.Point(332, 441)
        Me.txtTotalGastos.Name = "txtTotalGastos"
        Me.txtTotalGastos.Size = New System.Drawing.Size(100, 20)
        Me.txtTotalGastos.TabIndex = 11
        Me.txtTotalGastos.Tag = "Total de Gastos"
        Me.txtTotalGastos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grpGastos
        '
        Me.grpGastos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpGastos.Location = New System.Drawing.Point(22, 345)
        Me.grpGastos.Name = "grpGastos"
        Me.grpGastos.Size = New System.Drawing.Size(459, 130)
        Me.grpGastos.TabIndex = 18
        Me.grpGastos.TabStop = False
        Me.grpGastos.Text = "GASTOS"
        '
        'grpTelemarketing
        '
        Me.grpTelemarketing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTelemarketing.Location = New System.Drawing.Point(22, 482)
        Me.grpTelemarketing.Name = "grpTelemarketing"
        Me.grpTelemarketing.Size = New System.Drawing.Size(459, 104)
        Me.grpTelemarketing.TabIndex = 25
        Me.grpTelemarketing.TabStop = False
        Me.grpTelemarketing.Text = "TELEMARKETING"
        '
        'grpMostrador
        '
        Me.grpMostrador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpMostrador.Location = New System.Drawing.Point(20, 238)
        Me.grpMostrador.Name = "grpMostrador"
        Me.grpMostrador.Size = New System.Drawing.Size(459, 103)
        Me.grpMostrador.TabIndex = 15
        Me.grpMostrador.TabStop = False
        Me.grpMostrador.Text = "MOSTRADOR"
        '
        'lblRecoleccionFinal
        '
        Me.lblRecoleccionFinal.AutoSize = True
        Me.lblRecoleccionFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecoleccionFinal.Location = New System.Drawing.Point(50, 287)
        Me.lblRecoleccionFinal.Name = "lblRecoleccionFinal"
        Me.lblRecoleccionFinal.Size = New System.Drawing.Size(137, 13)
        Me.lblRecoleccionFinal.TabIndex = 17
        Me.lblRecoleccionFinal.Text = "RECOLECCION FINAL:"
        '
        'txtTotalCorteTelemarketing
        '
        Me.txtTotalCorteTelemarketing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalCorteTelemarketing.Location = New System.Drawing.Point(332, 556)
        Me.txtTotalCorteTelemarketing.Name = "txtTotalCorteTelemarketing"
        Me.txtTotalCorteTelemarketing.Size = New System.Drawing.Size(100, 20)
        Me.txtTotalCorteTelemarketing.TabIndex = 14
        Me.txtTotalCorteTelemarketing.Tag = "Total de Corte de Telemárketing"
        Me.txtTotalCorteTelemarketing.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRetiroEfectivoMostrador
        '
        Me.lblRetiroEfectivoMostrador.AutoSize = True
        Me.lblRetiroEfectivoMostrador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRetiroEfectivoMostrador.Location = New System.Drawing.Point(50, 261)
        Me.lblRetiroEfectivoMostrador.Name = "lblRetiroEfectivoMostrador"
        Me.lblRetiroEfectivoMostrador.Size = New System.Drawing.Size(143, 13)
        Me.lblRetiroEfectivoMostrador.TabIndex = 16
        Me.lblRetiroEfectivoMostrador.Text = "RETIRO DE EFECTIVO:"
        '
        'txtRecoleccionFinalTelemarketing
        '
        Me.txtRecoleccionFinalTelemarketing.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRecoleccionFinalTelemarketing.Location = New System.Drawing.Point(332, 530)
        Me.txtRecoleccionFinalTelemarketing.Name = "txtRecoleccionFinalTelemarketing"
        Me.txtRecoleccionFinalTelemarketing.Size = New System.Drawing.Size(100, 20)
        Me.txtRecoleccionFinalTelemarketing.TabIndex = 13
        Me.txtRecoleccionFinalTelemarketing.Tag = "Recolección Final de Telemárketing"
        Me.txtRecoleccionFinalTelemarketing.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNota
        '
        Me.lblNota.AutoSize = True
        Me.lblNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNota.ForeColor = System.Drawing.Color.DarkRed
        Me.lblNota.Location = New System.Drawing.Point(12, 162)
        Me.lblNota.Name = "lblNota"
        Me.lblNota.Size = New System.Drawing.Size(453, 60)
        Me.lblNota.TabIndex = 3
        Me.lblNota.Text = "Nota: Para autorizar la información es necesario que " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "el coordinado" &
    "r o suplente y cajero capturen su usuario, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "contraseña y huella."
        '
        'lblSucursal
        '
        Me.lblSucursal.AutoSize = True
        Me.lblSucursal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSucursal.Location = New System.Drawing.Point(13, 132)
        Me.lblSucursal.Name = "lblSucursal"
        Me.lblSucursal.Size = New System.Drawing.Size(95, 17)
        Me.lblSucursal.TabIndex = 196
        Me.lblSucursal.Text = "SUCURSAL:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(329, 132)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 17)
        Me.Label1.TabIndex = 197
        Me.Label1.Text = "FECHA:"
        '
        'txtSucursal
        '
        Me.txtSucursal.Enabled = False
        Me.txtSucursal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSucursal.Location = New System.Drawing.Point(114, 131)
        Me.txtSucursal.Name = "txtSucursal"
        Me.txtSucursal.Size = New System.Drawing.Size(209, 23)
        Me.txtSucursal.TabIndex = 198
        Me.txtSucursal.Text = "LOPEZ MATEOS"
        '
        'txtFecha
        '
        Me.txtFecha.Enabled = False
        Me.txtFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFecha.Location = New System.Drawing.Point(398, 131)
        Me.txtFecha.Name = "txtFecha"
        Me.txtFecha.Size = New System.Drawing.Size(97, 23)
        Me.txtFecha.TabIndex = 199
        Me.txtFecha.Text = "24/05/2018"
        '
        'PanelDetalles
        '
        Me.PanelDetalles.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.PanelDetalles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelDetalles.Controls.Add(Me.lblTitulo)
        Me.PanelDetalles.Controls.Add(Me.txtObservaciones)
        Me.PanelDetalles.Controls.Add(Me.btnAceptar)
        Me.PanelDetalles.Location = New System.Drawing.Point(28, 234)
        Me.PanelDetalles.Name = "PanelDetalles"
        Me.PanelDetalles.Size = New System.Drawing.Size(448, 138)
        Me.PanelDetalles.TabIndex = 234
        Me.PanelDetalles.Visible = False
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.Location = New System.Drawing.Point(18, 7)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(154, 17)
        Me.lblTitulo.TabIndex = 3
        Me.lblTitulo.Text = "¿Alguna Incidencia?"
        '
        'txtObservaciones
        '
        Me.txtObservaciones.Location = New System.Drawing.Point(14, 28)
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
        Me.btnAceptar.Location = New System.Drawing.Point(350, 97)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(87, 36)
        Me.btnAceptar.TabIndex = 1
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'FormHojaCorte
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(511, 613)
        Me.Controls.Add(Me.PanelDetalles)
        Me.Controls.Add(Me.txtFecha)
        Me.Controls.Add(Me.txtSucursal)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblSucursal)
        Me.Controls.Add(Me.txtRetiroEfectivoMostrador)
        Me.Controls.Add(Me.txtRecoleccionFinal)
        Me.Controls.Add(Me.txtGasto1)
        Me.Controls.Add(Me.txtGasto2)
        Me.Controls.Add(Me.txtGasto3)
        Me.Controls.Add(Me.txtTotalGastos)
        Me.Controls.Add(Me.txtTotalRecoleccionMostrador)
        Me.Controls.Add(Me.txtEfectivoTelemarketing)
        Me.Controls.Add(Me.txtRecoleccionFinalTelemarketing)
        Me.Controls.Add(Me.txtTotalCorteTelemarketing)
        Me.Controls.Add(Me.lblTotalCorteTelemarketing)
        Me.Controls.Add(Me.lblRecoleccionFinalTelemarketing)
        Me.Controls.Add(Me.lblEfectivoTelemarketing)
        Me.Controls.Add(Me.grpTelemarketing)
        Me.Controls.Add(Me.lblTotalGastos)
        Me.Controls.Add(Me.lblTotalRecoleccionMostrador)
        Me.Controls.Add(Me.lblGasto3)
        Me.Controls.Add(Me.lblGasto2)
        Me.Controls.Add(Me.lblGasto1)
        Me.Controls.Add(Me.grpGastos)
        Me.Controls.Add(Me.lblRetiroEfectivoMostrador)
        Me.Controls.Add(Me.lblRecoleccionFinal)
        Me.Controls.Add(Me.lblNota)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.grpMostrador)
        Me.Controls.Add(Me.grpPrincipal)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormHojaCorte"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Hoja de Corte Virtual"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDetalles.ResumeLayout(False)
        Me.PanelDetalles.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents grpPrincipal As System.Windows.Forms.GroupBox
    Friend WithEvents lblNota As System.Windows.Forms.Label
    Friend WithEvents lblTotalGastos As System.Windows.Forms.Label
    Friend WithEvents lblTotalRecoleccionMostrador As System.Windows.Forms.Label
    Friend WithEvents txtGasto2 As System.Windows.Forms.TextBox
    Friend WithEvents txtGasto3 As System.Windows.Forms.TextBox
    Friend WithEvents grpMostrador As System.Windows.Forms.GroupBox
    Friend WithEvents lblRecoleccionFinal As System.Windows.Forms.Label
    Friend WithEvents txtTotalCorteTelemarketing As System.Windows.Forms.TextBox
    Friend WithEvents lblRetiroEfectivoMostrador As System.Windows.Forms.Label
    Friend WithEvents txtRecoleccionFinalTelemarketing As System.Windows.Forms.TextBox
    Friend WithEvents grpTelemarketing As System.Windows.Forms.GroupBox
    Friend WithEvents lblTotalCorteTelemarketing As System.Windows.Forms.Label
    Friend WithEvents lblRecoleccionFinalTelemarketing As System.Windows.Forms.Label
    Friend WithEvents lblEfectivoTelemarketing As System.Windows.Forms.Label
    Friend WithEvents txtRetiroEfectivoMostrador As System.Windows.Forms.TextBox
    Friend WithEvents txtRecoleccionFinal As System.Windows.Forms.TextBox
    Friend WithEvents txtGasto1 As System.Windows.Forms.TextBox
    Friend WithEvents grpGastos As System.Windows.Forms.GroupBox
    Friend WithEvents lblGasto3 As System.Windows.Forms.Label
    Friend WithEvents lblGasto2 As System.Windows.Forms.Label
    Friend WithEvents lblGasto1 As System.Windows.Forms.Label
    Friend WithEvents txtTotalRecoleccionMostrador As System.Windows.Forms.TextBox
    Friend WithEvents txtEfectivoTelemarketing As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalGastos As System.Windows.Forms.TextBox
    Friend WithEvents lblSucursal As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSucursal As System.Windows.Forms.TextBox
    Friend WithEvents txtFecha As System.Windows.Forms.TextBox
    Friend WithEvents PanelDetalles As System.Windows.Forms.Panel
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
End Class
