<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCortedeCaja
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCortedeCaja))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TSGuardar = New System.Windows.Forms.ToolStripButton()
        Me.TSCorregir = New System.Windows.Forms.ToolStripButton()
        Me.TSFaltantes = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtUtelefono = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSupervisor = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnUtelefono = New System.Windows.Forms.Button()
        Me.txtIDTelefono = New System.Windows.Forms.TextBox()
        Me.lbIDtelefonoSuc = New System.Windows.Forms.Label()
        Me.btnUsupervisor = New System.Windows.Forms.Button()
        Me.txtIDsupervisor = New System.Windows.Forms.TextBox()
        Me.lbIDsupervisorSuc = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDiferenciaT = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.gridCorteCaja = New System.Windows.Forms.DataGridView()
        Me.RESPONSABLE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DIFERENCIA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.INICIO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HORACORTE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.gridGasto = New System.Windows.Forms.DataGridView()
        Me.detalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gasto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_gasto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtTotalGasto = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.gridCorteCaja, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.gridGasto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.Yellow
        Me.Panel4.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel4.Location = New System.Drawing.Point(-4, 96)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(849, 5)
        Me.Panel4.TabIndex = 44
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.Navy
        Me.Panel3.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel3.Location = New System.Drawing.Point(-4, 85)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(849, 12)
        Me.Panel3.TabIndex = 43
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Window
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSGuardar, Me.TSCorregir, Me.TSFaltantes, Me.TSSalir})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(-5, 1)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1292, 96)
        Me.ToolStrip1.TabIndex = 12
        Me.ToolStrip1.Text = "ToolStrip"
        '
        'TSGuardar
        '
        Me.TSGuardar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSGuardar.Image = My.Resources.Resources._1390967628_save
        Me.TSGuardar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSGuardar.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSGuardar.Name = "TSGuardar"
        Me.TSGuardar.Size = New System.Drawing.Size(96, 93)
        Me.TSGuardar.Text = "Realizar Corte"
        Me.TSGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSGuardar.ToolTipText = "Realizar el corte"
        '
        'TSCorregir
        '
        Me.TSCorregir.Enabled = False
        Me.TSCorregir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSCorregir.Image = CType(resources.GetObject("TSCorregir.Image"), System.Drawing.Image)
        Me.TSCorregir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSCorregir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSCorregir.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSCorregir.Name = "TSCorregir"
        Me.TSCorregir.Size = New System.Drawing.Size(111, 93)
        Me.TSCorregir.Text = "Editar Inv. Fisico"
        Me.TSCorregir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSCorregir.ToolTipText = "Editar el inventario físico una vez enviado"
        Me.TSCorregir.Visible = False
        '
        'TSFaltantes
        '
        Me.TSFaltantes.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSFaltantes.Image = My.Resources.Resources.falta
        Me.TSFaltantes.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSFaltantes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSFaltantes.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSFaltantes.Name = "TSFaltantes"
        Me.TSFaltantes.Size = New System.Drawing.Size(68, 93)
        Me.TSFaltantes.Text = "Faltantes"
        Me.TSFaltantes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSFaltantes.ToolTipText = "Faltantes de Sucursal"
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
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 7000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Breve explicación."
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(699, -3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(147, 97)
        Me.PictureBox1.TabIndex = 186
        Me.PictureBox1.TabStop = False
        '
        'txtUtelefono
        '
        Me.txtUtelefono.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUtelefono.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUtelefono.Location = New System.Drawing.Point(405, 14)
        Me.txtUtelefono.Name = "txtUtelefono"
        Me.txtUtelefono.ReadOnly = True
        Me.txtUtelefono.Size = New System.Drawing.Size(378, 29)
        Me.txtUtelefono.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(117, 17)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(282, 21)
        Me.Label6.TabIndex = 57
        Me.Label6.Text = "RESPONSABLE EN TELEMARKETING:"
        '
        'txtSupervisor
        '
        Me.txtSupervisor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSupervisor.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSupervisor.Location = New System.Drawing.Point(405, 444)
        Me.txtSupervisor.Name = "txtSupervisor"
        Me.txtSupervisor.ReadOnly = True
        Me.txtSupervisor.Size = New System.Drawing.Size(378, 29)
        Me.txtSupervisor.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(152, 447)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(247, 21)
        Me.Label7.TabIndex = 59
        Me.Label7.Text = "COORDINADOR RESPONSABLE:"
        '
        'btnUtelefono
        '
        Me.btnUtelefono.BackgroundImage = CType(resources.GetObject("btnUtelefono.BackgroundImage"), System.Drawing.Image)
        Me.btnUtelefono.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnUtelefono.Location = New System.Drawing.Point(792, 13)
        Me.btnUtelefono.Name = "btnUtelefono"
        Me.btnUtelefono.Size = New System.Drawing.Size(34, 31)
        Me.btnUtelefono.TabIndex = 5
        Me.btnUtelefono.TabStop = False
        Me.btnUtelefono.UseVisualStyleBackColor = True
        '
        'txtIDTelefono
        '
        Me.txtIDTelefono.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIDTelefono.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIDTelefono.Location = New System.Drawing.Point(20, 51)
        Me.txtIDTelefono.Name = "txtIDTelefono"
        Me.txtIDTelefono.ReadOnly = True
        Me.txtIDTelefono.Size = New System.Drawing.Size(24, 29)
        Me.txtIDTelefono.TabIndex = 104
        Me.txtIDTelefono.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtIDTelefono.Visible = False
        '
        'lbIDtelefonoSuc
        '
        Me.lbIDtelefonoSuc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbIDtelefonoSuc.AutoSize = True
        Me.lbIDtelefonoSuc.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIDtelefonoSuc.Location = New System.Drawing.Point(48, 52)
        Me.lbIDtelefonoSuc.Name = "lbIDtelefonoSuc"
        Me.lbIDtelefonoSuc.Size = New System.Drawing.Size(120, 21)
        Me.lbIDtelefonoSuc.TabIndex = 106
        Me.lbIDtelefonoSuc.Text = "lbIDtelefonoSuc"
        Me.lbIDtelefonoSuc.Visible = False
        '
        'btnUsupervisor
        '
        Me.btnUsupervisor.BackgroundImage = CType(resources.GetObject("btnUsupervisor.BackgroundImage"), System.Drawing.Image)
        Me.btnUsupervisor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnUsupervisor.Location = New System.Drawing.Point(789, 444)
        Me.btnUsupervisor.Name = "btnUsupervisor"
        Me.btnUsupervisor.Size = New System.Drawing.Size(34, 31)
        Me.btnUsupervisor.TabIndex = 111
        Me.btnUsupervisor.TabStop = False
        Me.btnUsupervisor.UseVisualStyleBackColor = True
        '
        'txtIDsupervisor
        '
        Me.txtIDsupervisor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIDsupervisor.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIDsupervisor.Location = New System.Drawing.Point(20, 77)
        Me.txtIDsupervisor.Name = "txtIDsupervisor"
        Me.txtIDsupervisor.ReadOnly = True
        Me.txtIDsupervisor.Size = New System.Drawing.Size(24, 29)
        Me.txtIDsupervisor.TabIndex = 112
        Me.txtIDsupervisor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtIDsupervisor.Visible = False
        '
        'lbIDsupervisorSuc
        '
        Me.lbIDsupervisorSuc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbIDsupervisorSuc.AutoSize = True
        Me.lbIDsupervisorSuc.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIDsupervisorSuc.Location = New System.Drawing.Point(48, 78)
        Me.lbIDsupervisorSuc.Name = "lbIDsupervisorSuc"
        Me.lbIDsupervisorSuc.Size = New System.Drawing.Size(136, 21)
        Me.lbIDsupervisorSuc.TabIndex = 113
        Me.lbIDsupervisorSuc.Text = "lbIDsupervisorSuc"
        Me.lbIDsupervisorSuc.Visible = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(436, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(251, 21)
        Me.Label2.TabIndex = 116
        Me.Label2.Text = "DIFERENCIA TELEMARKETING: $"
        '
        'txtDiferenciaT
        '
        Me.txtDiferenciaT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDiferenciaT.BackColor = System.Drawing.SystemColors.Window
        Me.txtDiferenciaT.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiferenciaT.Location = New System.Drawing.Point(691, 64)
        Me.txtDiferenciaT.Name = "txtDiferenciaT"
        Me.txtDiferenciaT.ReadOnly = True
        Me.txtDiferenciaT.Size = New System.Drawing.Size(132, 39)
        Me.txtDiferenciaT.TabIndex = 117
        Me.txtDiferenciaT.Text = "0"
        Me.txtDiferenciaT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.gridCorteCaja)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(11, 112)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(818, 158)
        Me.GroupBox1.TabIndex = 118
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "INFORMACIÓN DE CORTE(S) DE CAJA REALIZADO(S)"
        '
        'gridCorteCaja
        '
        Me.gridCorteCaja.AllowUserToAddRows = False
        Me.gridCorteCaja.AllowUserToDeleteRows = False
        Me.gridCorteCaja.BackgroundColor = System.Drawing.SystemColors.Window
        Me.gridCorteCaja.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridCorteCaja.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RESPONSABLE, Me.DIFERENCIA, Me.INICIO, Me.HORACORTE})
        Me.gridCorteCaja.Location = New System.Drawing.Point(7, 19)
        Me.gridCorteCaja.Name = "gridCorteCaja"
        Me.gridCorteCaja.ReadOnly = True
        Me.gridCorteCaja.RowHeadersVisible = False
        Me.gridCorteCaja.RowTemplate.Height = 35
        Me.gridCorteCaja.RowTemplate.ReadOnly = True
        Me.gridCorteCaja.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridCorteCaja.Size = New System.Drawing.Size(805, 133)
        Me.gridCorteCaja.TabIndex = 0
        '
        'RESPONSABLE
        '
        Me.RESPONSABLE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.RESPONSABLE.DataPropertyName = "responsable"
        Me.RESPONSABLE.HeaderText = "RESPONSABLE CAJA"
        Me.RESPONSABLE.Name = "RESPONSABLE"
        Me.RESPONSABLE.ReadOnly = True
        Me.RESPONSABLE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'DIFERENCIA
        '
        Me.DIFERENCIA.DataPropertyName = "diferencia"
        Me.DIFERENCIA.HeaderText = "DIFERENCIA MOSTRADOR"
        Me.DIFERENCIA.Name = "DIFERENCIA"
        Me.DIFERENCIA.ReadOnly = True
        Me.DIFERENCIA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.DIFERENCIA.Width = 150
        '
        'INICIO
        '
        Me.INICIO.DataPropertyName = "inicio"
        Me.INICIO.HeaderText = "INICIO"
        Me.INICIO.Name = "INICIO"
        Me.INICIO.ReadOnly = True
        Me.INICIO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.INICIO.Width = 150
        '
        'HORACORTE
        '
        Me.HORACORTE.DataPropertyName = "horacorte"
        Me.HORACORTE.HeaderText = "HORA CORTE"
        Me.HORACORTE.Name = "HORACORTE"
        Me.HORACORTE.ReadOnly = True
        Me.HORACORTE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.HORACORTE.Width = 150
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel1.Controls.Add(Me.DataGridView1)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.txtDiferenciaT)
        Me.Panel1.Controls.Add(Me.txtSupervisor)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.btnUsupervisor)
        Me.Panel1.Controls.Add(Me.lbIDsupervisorSuc)
        Me.Panel1.Controls.Add(Me.txtIDsupervisor)
        Me.Panel1.Controls.Add(Me.lbIDtelefonoSuc)
        Me.Panel1.Controls.Add(Me.txtIDTelefono)
        Me.Panel1.Controls.Add(Me.btnUtelefono)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtUtelefono)
        Me.Panel1.Location = New System.Drawing.Point(0, 104)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(843, 487)
        Me.Panel1.TabIndex = 187
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(849, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(240, 150)
        Me.DataGridView1.TabIndex = 210
        Me.DataGridView1.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.gridGasto)
        Me.GroupBox2.Controls.Add(Me.txtTotalGasto)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(11, 274)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(817, 159)
        Me.GroupBox2.TabIndex = 209
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "INFORMACIÓN DE LOS GASTOS DE SUCURSAL REALIZADOS EN EL DÍA"
        '
        'gridGasto
        '
        Me.gridGasto.AllowUserToAddRows = False
        Me.gridGasto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridGasto.BackgroundColor = System.Drawing.SystemColors.Window
        Me.gridGasto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridGasto.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.detalle, Me.gasto, Me.id_gasto})
        Me.gridGasto.Location = New System.Drawing.Point(10, 17)
        Me.gridGasto.Name = "gridGasto"
        Me.gridGasto.ReadOnly = True
        Me.gridGasto.RowHeadersVisible = False
        Me.gridGasto.RowTemplate.Height = 35
        Me.gridGasto.RowTemplate.ReadOnly = True
        Me.gridGasto.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridGasto.Size = New System.Drawing.Size(797, 102)
        Me.gridGasto.TabIndex = 8
        '
        'detalle
        '
        Me.detalle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.detalle.HeaderText = "DETALLE DEL GASTO"
        Me.detalle.Name = "detalle"
        Me.detalle.ReadOnly = True
        '
        'gasto
        '
        DataGridViewCellStyle1.Format = "C2"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.gasto.DefaultCellStyle = DataGridViewCellStyle1
        Me.gasto.HeaderText = "GASTO"
        Me.gasto.MaxInputLength = 5
        Me.gasto.Name = "gasto"
        Me.gasto.ReadOnly = True
        Me.gasto.Width = 150
        '
        'id_gasto
        '
        Me.id_gasto.HeaderText = "id_gasto"
        Me.id_gasto.Name = "id_gasto"
        Me.id_gasto.ReadOnly = True
        Me.id_gasto.Visible = False
        '
        'txtTotalGasto
        '
        Me.txtTotalGasto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotalGasto.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalGasto.Location = New System.Drawing.Point(676, 124)
        Me.txtTotalGasto.Name = "txtTotalGasto"
        Me.txtTotalGasto.ReadOnly = True
        Me.txtTotalGasto.Size = New System.Drawing.Size(132, 29)
        Me.txtTotalGasto.TabIndex = 8
        Me.txtTotalGasto.Text = "0"
        Me.txtTotalGasto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(440, 129)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(231, 21)
        Me.Label3.TabIndex = 52
        Me.Label3.Text = "TOTAL DE GASTOS DEL DÍA:  $"
        '
        'FormCortedeCaja
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(846, 591)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FormCortedeCaja"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Corte de Caja"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.gridCorteCaja, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.gridGasto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TSGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSCorregir As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TSFaltantes As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtUtelefono As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSupervisor As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnUtelefono As System.Windows.Forms.Button
    Friend WithEvents txtIDTelefono As System.Windows.Forms.TextBox
    Friend WithEvents lbIDtelefonoSuc As System.Windows.Forms.Label
    Friend WithEvents btnUsupervisor As System.Windows.Forms.Button
    Friend WithEvents txtIDsupervisor As System.Windows.Forms.TextBox
    Friend WithEvents lbIDsupervisorSuc As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDiferenciaT As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents gridCorteCaja As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents gridGasto As System.Windows.Forms.DataGridView
    Friend WithEvents detalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gasto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_gasto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtTotalGasto As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RESPONSABLE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DIFERENCIA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents INICIO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HORACORTE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
End Class
