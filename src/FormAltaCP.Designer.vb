<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAltaCP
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAltaCP))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.comboCiudad = New System.Windows.Forms.ComboBox()
        Me.comboSucursal = New System.Windows.Forms.ComboBox()
        Me.txtCP = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtBuscar = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DataGridCP = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SUCURSAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.STATUS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSInsertar = New System.Windows.Forms.ToolStripButton()
        Me.TSGuardar = New System.Windows.Forms.ToolStripButton()
        Me.TSEliminar = New System.Windows.Forms.ToolStripButton()
        Me.TSExcel = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.ProgressBarCP = New System.Windows.Forms.ProgressBar()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ComboCriterio = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckSucursal = New System.Windows.Forms.CheckBox()
        Me.ComboFiltrarSucursal = New System.Windows.Forms.ComboBox()
        Me.lblPorcentaje = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridCP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnBuscar)
        Me.GroupBox1.Controls.Add(Me.btnNuevo)
        Me.GroupBox1.Controls.Add(Me.txtID)
        Me.GroupBox1.Controls.Add(Me.comboCiudad)
        Me.GroupBox1.Controls.Add(Me.comboSucursal)
        Me.GroupBox1.Controls.Add(Me.txtCP)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(7, 104)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(583, 185)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Codigo Postal"
        '
        'btnBuscar
        '
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBuscar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscar.Location = New System.Drawing.Point(250, 22)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(45, 29)
        Me.btnBuscar.TabIndex = 112
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'btnNuevo
        '
        Me.btnNuevo.Location = New System.Drawing.Point(301, 22)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(55, 29)
        Me.btnNuevo.TabIndex = 96
        Me.btnNuevo.Text = ">>>"
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'txtID
        '
        Me.txtID.AccessibleName = "1"
        Me.txtID.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtID.ForeColor = System.Drawing.Color.Navy
        Me.txtID.Location = New System.Drawing.Point(121, 23)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(123, 29)
        Me.txtID.TabIndex = 88
        '
        'comboCiudad
        '
        Me.comboCiudad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboCiudad.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboCiudad.ForeColor = System.Drawing.Color.Navy
        Me.comboCiudad.FormattingEnabled = True
        Me.comboCiudad.Location = New System.Drawing.Point(121, 96)
        Me.comboCiudad.Name = "comboCiudad"
        Me.comboCiudad.Size = New System.Drawing.Size(358, 29)
        Me.comboCiudad.TabIndex = 91
        '
        'comboSucursal
        '
        Me.comboSucursal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboSucursal.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboSucursal.ForeColor = System.Drawing.Color.Navy
        Me.comboSucursal.FormattingEnabled = True
        Me.comboSucursal.Location = New System.Drawing.Point(121, 136)
        Me.comboSucursal.Name = "comboSucursal"
        Me.comboSucursal.Size = New System.Drawing.Size(358, 29)
        Me.comboSucursal.TabIndex = 92
        '
        'txtCP
        '
        Me.txtCP.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCP.ForeColor = System.Drawing.Color.Navy
        Me.txtCP.Location = New System.Drawing.Point(121, 60)
        Me.txtCP.Name = "txtCP"
        Me.txtCP.Size = New System.Drawing.Size(358, 29)
        Me.txtCP.TabIndex = 90
        Me.txtCP.Tag = "Codigo Postal"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 21)
        Me.Label1.TabIndex = 87
        Me.Label1.Text = "Codigo Postal:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(50, 140)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 21)
        Me.Label2.TabIndex = 89
        Me.Label2.Text = "Sucursal:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(61, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 21)
        Me.Label3.TabIndex = 93
        Me.Label3.Text = "Ciudad:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(75, 26)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(48, 21)
        Me.Label20.TabIndex = 94
        Me.Label20.Text = "Num:"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Yellow
        Me.Panel3.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel3.Location = New System.Drawing.Point(-11, 307)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(614, 5)
        Me.Panel3.TabIndex = 89
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Navy
        Me.Panel4.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel4.Location = New System.Drawing.Point(-11, 295)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(614, 13)
        Me.Panel4.TabIndex = 88
        '
        'txtBuscar
        '
        Me.txtBuscar.AccessibleName = "1"
        Me.txtBuscar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBuscar.ForeColor = System.Drawing.Color.Navy
        Me.txtBuscar.Location = New System.Drawing.Point(99, 423)
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(490, 29)
        Me.txtBuscar.TabIndex = 4
        Me.txtBuscar.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 426)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 21)
        Me.Label4.TabIndex = 91
        Me.Label4.Text = "Busqueda:"
        Me.Label4.Visible = False
        '
        'DataGridCP
        '
        Me.DataGridCP.AllowUserToAddRows = False
        Me.DataGridCP.AllowUserToDeleteRows = False
        Me.DataGridCP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridCP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.CP, Me.SUCURSAL, Me.STATUS})
        Me.DataGridCP.Location = New System.Drawing.Point(12, 458)
        Me.DataGridCP.Name = "DataGridCP"
        Me.DataGridCP.ReadOnly = True
        Me.DataGridCP.Size = New System.Drawing.Size(578, 217)
        Me.DataGridCP.TabIndex = 90
        Me.DataGridCP.Visible = False
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Width = 120
        '
        'CP
        '
        Me.CP.DataPropertyName = "CP"
        Me.CP.HeaderText = "CP"
        Me.CP.Name = "CP"
        Me.CP.ReadOnly = True
        Me.CP.Width = 150
        '
        'SUCURSAL
        '
        Me.SUCURSAL.DataPropertyName = "SUCURSAL"
        Me.SUCURSAL.HeaderText = "SUCURSAL"
        Me.SUCURSAL.Name = "SUCURSAL"
        Me.SUCURSAL.ReadOnly = True
        Me.SUCURSAL.Width = 230
        '
        'STATUS
        '
        Me.STATUS.DataPropertyName = "STATUS"
        Me.STATUS.HeaderText = "STATUS"
        Me.STATUS.Name = "STATUS"
        Me.STATUS.ReadOnly = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Location = New System.Drawing.Point(424, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(166, 65)
        Me.PictureBox1.TabIndex = 96
        Me.PictureBox1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Yellow
        Me.Panel2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel2.Location = New System.Drawing.Point(-5, 95)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(608, 5)
        Me.Panel2.TabIndex = 95
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel1.Location = New System.Drawing.Point(-5, 83)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(608, 13)
        Me.Panel1.TabIndex = 94
        '
        'ToolStrip
        '
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.BackColor = System.Drawing.Color.White
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSInsertar, Me.TSGuardar, Me.TSEliminar, Me.TSExcel, Me.TSSalir})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(-8, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(611, 96)
        Me.ToolStrip.TabIndex = 93
        Me.ToolStrip.Text = "ToolStrip"
        '
        'TSInsertar
        '
        Me.TSInsertar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSInsertar.Image = CType(resources.GetObject("TSInsertar.Image"), System.Drawing.Image)
        Me.TSInsertar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSInsertar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSInsertar.Name = "TSInsertar"
        Me.TSInsertar.Size = New System.Drawing.Size(65, 93)
        Me.TSInsertar.Text = "Alta"
        Me.TSInsertar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSInsertar.ToolTipText = "Alta de Registro"
        '
        'TSGuardar
        '
        Me.TSGuardar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSGuardar.Image = My.Resources.Resources.floppy
        Me.TSGuardar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSGuardar.Name = "TSGuardar"
        Me.TSGuardar.Size = New System.Drawing.Size(87, 93)
        Me.TSGuardar.Text = "Modificación"
        Me.TSGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSGuardar.ToolTipText = "Modificar Registro"
        '
        'TSEliminar
        '
        Me.TSEliminar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSEliminar.Image = My.Resources.Resources.delete
        Me.TSEliminar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSEliminar.Name = "TSEliminar"
        Me.TSEliminar.Size = New System.Drawing.Size(68, 93)
        Me.TSEliminar.Text = "Eliminar"
        Me.TSEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSEliminar.ToolTipText = "Eliminar Registro"
        '
        'TSExcel
        '
        Me.TSExcel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSExcel.Image = CType(resources.GetObject("TSExcel.Image"), System.Drawing.Image)
        Me.TSExcel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSExcel.ImageTransparentColor = System.Drawing.Color.Magenta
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
        Me.TSSalir.Image = My.Resources.Resources.salir
        Me.TSSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSalir.Name = "TSSalir"
        Me.TSSalir.Size = New System.Drawing.Size(68, 93)
        Me.TSSalir.Text = "Salir"
        Me.TSSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSSalir.ToolTipText = "Salir de Ventana"
        '
        'ProgressBarCP
        '
        Me.ProgressBarCP.Location = New System.Drawing.Point(35, 681)
        Me.ProgressBarCP.Name = "ProgressBarCP"
        Me.ProgressBarCP.Size = New System.Drawing.Size(555, 14)
        Me.ProgressBarCP.TabIndex = 97
        Me.ProgressBarCP.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ComboCriterio)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(7, 355)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(275, 55)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Criterio de Busqueda:"
        Me.GroupBox3.Visible = False
        '
        'ComboCriterio
        '
        Me.ComboCriterio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCriterio.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboCriterio.ForeColor = System.Drawing.Color.Navy
        Me.ComboCriterio.FormattingEnabled = True
        Me.ComboCriterio.Items.AddRange(New Object() {"TODOS", "ID", "CP"})
        Me.ComboCriterio.Location = New System.Drawing.Point(12, 20)
        Me.ComboCriterio.Name = "ComboCriterio"
        Me.ComboCriterio.Size = New System.Drawing.Size(251, 29)
        Me.ComboCriterio.TabIndex = 3
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckSucursal)
        Me.GroupBox2.Controls.Add(Me.ComboFiltrarSucursal)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(288, 355)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(301, 55)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Filtrar por:"
        Me.GroupBox2.Visible = False
        '
        'CheckSucursal
        '
        Me.CheckSucursal.AutoSize = True
        Me.CheckSucursal.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckSucursal.Location = New System.Drawing.Point(6, 22)
        Me.CheckSucursal.Name = "CheckSucursal"
        Me.CheckSucursal.Size = New System.Drawing.Size(88, 25)
        Me.CheckSucursal.TabIndex = 4
        Me.CheckSucursal.Text = "Sucursal"
        Me.CheckSucursal.UseVisualStyleBackColor = True
        '
        'ComboFiltrarSucursal
        '
        Me.ComboFiltrarSucursal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFiltrarSucursal.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboFiltrarSucursal.ForeColor = System.Drawing.Color.Navy
        Me.ComboFiltrarSucursal.FormattingEnabled = True
        Me.ComboFiltrarSucursal.Location = New System.Drawing.Point(100, 20)
        Me.ComboFiltrarSucursal.Name = "ComboFiltrarSucursal"
        Me.ComboFiltrarSucursal.Size = New System.Drawing.Size(195, 29)
        Me.ComboFiltrarSucursal.TabIndex = 3
        '
        'lblPorcentaje
        '
        Me.lblPorcentaje.AutoSize = True
        Me.lblPorcentaje.BackColor = System.Drawing.Color.Transparent
        Me.lblPorcentaje.Location = New System.Drawing.Point(9, 681)
        Me.lblPorcentaje.Name = "lblPorcentaje"
        Me.lblPorcentaje.Size = New System.Drawing.Size(13, 13)
        Me.lblPorcentaje.TabIndex = 99
        Me.lblPorcentaje.Text = "0"
        Me.lblPorcentaje.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(20, 681)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(15, 13)
        Me.Label15.TabIndex = 98
        Me.Label15.Text = "%"
        Me.Label15.Visible = False
        '
        'FormAltaCP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(602, 317)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblPorcentaje)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.ProgressBarCP)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.txtBuscar)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DataGridCP)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "FormAltaCP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Alta Codigo Postal"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridCP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents comboCiudad As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents comboSucursal As System.Windows.Forms.ComboBox
    Friend WithEvents txtCP As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtBuscar As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DataGridCP As System.Windows.Forms.DataGridView
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents TSInsertar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents ProgressBarCP As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboCriterio As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckSucursal As System.Windows.Forms.CheckBox
    Friend WithEvents ComboFiltrarSucursal As System.Windows.Forms.ComboBox
    Friend WithEvents lblPorcentaje As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SUCURSAL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents STATUS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnBuscar As Button
End Class
