<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAltaCiudad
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAltaCiudad))
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.btnBuscar = New System.Windows.Forms.Button()
    Me.btnNuevo = New System.Windows.Forms.Button()
    Me.Label20 = New System.Windows.Forms.Label()
    Me.txtID = New System.Windows.Forms.TextBox()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.comboEstado = New System.Windows.Forms.ComboBox()
    Me.txtCiudad = New System.Windows.Forms.TextBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.GroupBox2 = New System.Windows.Forms.GroupBox()
    Me.comboCriterio = New System.Windows.Forms.ComboBox()
    Me.txtBuscar = New System.Windows.Forms.TextBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.DataGridCiudad = New System.Windows.Forms.DataGridView()
    Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.CIUDAD = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.ESTADO = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
    Me.Panel3 = New System.Windows.Forms.Panel()
    Me.Panel4 = New System.Windows.Forms.Panel()
    Me.ProgressBarCiudad = New System.Windows.Forms.ProgressBar()
    Me.lblPorcentaje = New System.Windows.Forms.Label()
    Me.Label15 = New System.Windows.Forms.Label()
    Me.btnBusca = New System.Windows.Forms.Button()
    Me.cbBool = New System.Windows.Forms.ComboBox()
    Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
    Me.GroupBox1.SuspendLayout()
    Me.GroupBox2.SuspendLayout()
    CType(Me.DataGridCiudad, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.ToolStrip.SuspendLayout()
    Me.SuspendLayout()
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.btnBuscar)
    Me.GroupBox1.Controls.Add(Me.btnNuevo)
    Me.GroupBox1.Controls.Add(Me.txtID)
    Me.GroupBox1.Controls.Add(Me.comboEstado)
    Me.GroupBox1.Controls.Add(Me.txtCiudad)
    Me.GroupBox1.Controls.Add(Me.Label1)
    Me.GroupBox1.Controls.Add(Me.Label20)
    Me.GroupBox1.Controls.Add(Me.Label2)
    Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GroupBox1.Location = New System.Drawing.Point(8, 102)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(526, 148)
    Me.GroupBox1.TabIndex = 46
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "Alta"
    '
    'btnBuscar
    '
    Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
    Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
    Me.btnBuscar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnBuscar.Location = New System.Drawing.Point(241, 19)
    Me.btnBuscar.Name = "btnBuscar"
    Me.btnBuscar.Size = New System.Drawing.Size(45, 29)
    Me.btnBuscar.TabIndex = 113
    Me.btnBuscar.UseVisualStyleBackColor = True
    '
    'btnNuevo
    '
    Me.btnNuevo.Location = New System.Drawing.Point(289, 20)
    Me.btnNuevo.Name = "btnNuevo"
    Me.btnNuevo.Size = New System.Drawing.Size(55, 29)
    Me.btnNuevo.TabIndex = 85
    Me.btnNuevo.Text = ">>>"
    Me.btnNuevo.UseVisualStyleBackColor = True
    '
    'Label20
    '
    Me.Label20.AutoSize = True
    Me.Label20.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label20.Location = New System.Drawing.Point(24, 23)
    Me.Label20.Name = "Label20"
    Me.Label20.Size = New System.Drawing.Size(48, 21)
    Me.Label20.TabIndex = 83
    Me.Label20.Text = "Num:"
    '
    'txtID
    '
    Me.txtID.AccessibleName = "1"
    Me.txtID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.txtID.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtID.ForeColor = System.Drawing.Color.Navy
    Me.txtID.Location = New System.Drawing.Point(71, 20)
    Me.txtID.Name = "txtID"
    Me.txtID.Size = New System.Drawing.Size(165, 29)
    Me.txtID.TabIndex = 1
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.Location = New System.Drawing.Point(13, 106)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(59, 21)
    Me.Label2.TabIndex = 3
    Me.Label2.Text = "Estado:"
    '
    'comboEstado
    '
    Me.comboEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.comboEstado.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.comboEstado.ForeColor = System.Drawing.Color.Navy
    Me.comboEstado.FormattingEnabled = True
    Me.comboEstado.Location = New System.Drawing.Point(71, 103)
    Me.comboEstado.Name = "comboEstado"
    Me.comboEstado.Size = New System.Drawing.Size(342, 29)
    Me.comboEstado.TabIndex = 3
    '
    'txtCiudad
    '
    Me.txtCiudad.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.txtCiudad.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtCiudad.ForeColor = System.Drawing.Color.Navy
    Me.txtCiudad.Location = New System.Drawing.Point(71, 65)
    Me.txtCiudad.Name = "txtCiudad"
    Me.txtCiudad.Size = New System.Drawing.Size(342, 29)
    Me.txtCiudad.TabIndex = 2
    Me.txtCiudad.Tag = "Ciudad"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Location = New System.Drawing.Point(10, 69)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(62, 21)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "Ciudad:"
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.comboCriterio)
    Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GroupBox2.Location = New System.Drawing.Point(8, 327)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(526, 68)
    Me.GroupBox2.TabIndex = 52
    Me.GroupBox2.TabStop = False
    Me.GroupBox2.Text = "Criterio de Busqueda"
    Me.GroupBox2.Visible = False
    '
    'comboCriterio
    '
    Me.comboCriterio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.comboCriterio.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.comboCriterio.ForeColor = System.Drawing.Color.Navy
    Me.comboCriterio.FormattingEnabled = True
    Me.comboCriterio.Location = New System.Drawing.Point(12, 28)
    Me.comboCriterio.Name = "comboCriterio"
    Me.comboCriterio.Size = New System.Drawing.Size(496, 29)
    Me.comboCriterio.TabIndex = 0
    '
    'txtBuscar
    '
    Me.txtBuscar.AccessibleName = "1"
    Me.txtBuscar.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
    Me.txtBuscar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtBuscar.ForeColor = System.Drawing.Color.Navy
    Me.txtBuscar.Location = New System.Drawing.Point(65, 400)
    Me.txtBuscar.Name = "txtBuscar"
    Me.txtBuscar.Size = New System.Drawing.Size(469, 29)
    Me.txtBuscar.TabIndex = 53
    Me.txtBuscar.Visible = False
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.Location = New System.Drawing.Point(8, 403)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(59, 21)
    Me.Label3.TabIndex = 55
    Me.Label3.Text = "Buscar:"
    Me.Label3.Visible = False
    '
    'DataGridCiudad
    '
    Me.DataGridCiudad.AllowUserToAddRows = False
    Me.DataGridCiudad.AllowUserToDeleteRows = False
    Me.DataGridCiudad.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.DataGridCiudad.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.CIUDAD, Me.ESTADO, Me.STATUS})
    Me.DataGridCiudad.Location = New System.Drawing.Point(8, 433)
    Me.DataGridCiudad.Name = "DataGridCiudad"
    Me.DataGridCiudad.ReadOnly = True
    Me.DataGridCiudad.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.DataGridCiudad.Size = New System.Drawing.Size(526, 244)
    Me.DataGridCiudad.TabIndex = 54
    Me.DataGridCiudad.Visible = False
    '
    'ID
    '
    Me.ID.DataPropertyName = "ID_CIUDAD"
    Me.ID.HeaderText = "ID"
    Me.ID.Name = "ID"
    Me.ID.ReadOnly = True
    '
    'CIUDAD
    '
    Me.CIUDAD.DataPropertyName = "CIUDAD"
    Me.CIUDAD.HeaderText = "CIUDAD"
    Me.CIUDAD.Name = "CIUDAD"
    Me.CIUDAD.ReadOnly = True
    Me.CIUDAD.Width = 150
    '
    'ESTADO
    '
    Me.ESTADO.DataPropertyName = "ESTADO"
    Me.ESTADO.HeaderText = "ESTADO"
    Me.ESTADO.Name = "ESTADO"
    Me.ESTADO.ReadOnly = True
    Me.ESTADO.Width = 150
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
    Me.PictureBox1.Location = New System.Drawing.Point(368, 8)
    Me.PictureBox1.Name = "PictureBox1"
    Me.PictureBox1.Size = New System.Drawing.Size(166, 65)
    Me.PictureBox1.TabIndex = 59
    Me.PictureBox1.TabStop = False
    '
    'Panel2
    '
    Me.Panel2.BackColor = System.Drawing.Color.Yellow
    Me.Panel2.ForeColor = System.Drawing.SystemColors.HotTrack
    Me.Panel2.Location = New System.Drawing.Point(-3, 91)
    Me.Panel2.Name = "Panel2"
    Me.Panel2.Size = New System.Drawing.Size(591, 5)
    Me.Panel2.TabIndex = 58
    '
    'Panel1
    '
    Me.Panel1.BackColor = System.Drawing.Color.Navy
    Me.Panel1.ForeColor = System.Drawing.SystemColors.HotTrack
    Me.Panel1.Location = New System.Drawing.Point(-3, 79)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(591, 13)
    Me.Panel1.TabIndex = 57
    '
    'ToolStrip
    '
    Me.ToolStrip.AutoSize = False
    Me.ToolStrip.BackColor = System.Drawing.Color.White
    Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
    Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSInsertar, Me.TSGuardar, Me.TSEliminar, Me.TSExcel, Me.TSSalir})
    Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
    Me.ToolStrip.Location = New System.Drawing.Point(-6, -4)
    Me.ToolStrip.Name = "ToolStrip"
    Me.ToolStrip.Size = New System.Drawing.Size(591, 96)
    Me.ToolStrip.TabIndex = 56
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
    'Panel3
    '
    Me.Panel3.BackColor = System.Drawing.Color.Yellow
    Me.Panel3.ForeColor = System.Drawing.SystemColors.HotTrack
    Me.Panel3.Location = New System.Drawing.Point(-25, 268)
    Me.Panel3.Name = "Panel3"
    Me.Panel3.Size = New System.Drawing.Size(591, 5)
    Me.Panel3.TabIndex = 61
    '
    'Panel4
    '
    Me.Panel4.BackColor = System.Drawing.Color.Navy
    Me.Panel4.ForeColor = System.Drawing.SystemColors.HotTrack
    Me.Panel4.Location = New System.Drawing.Point(-25, 256)
    Me.Panel4.Name = "Panel4"
    Me.Panel4.Size = New System.Drawing.Size(591, 13)
    Me.Panel4.TabIndex = 60
    '
    'ProgressBarCiudad
    '
    Me.ProgressBarCiudad.Location = New System.Drawing.Point(38, 683)
    Me.ProgressBarCiudad.Name = "ProgressBarCiudad"
    Me.ProgressBarCiudad.Size = New System.Drawing.Size(492, 16)
    Me.ProgressBarCiudad.TabIndex = 62
    Me.ProgressBarCiudad.Visible = False
    '
    'lblPorcentaje
    '
    Me.lblPorcentaje.AutoSize = True
    Me.lblPorcentaje.BackColor = System.Drawing.Color.Transparent
    Me.lblPorcentaje.Location = New System.Drawing.Point(9, 686)
    Me.lblPorcentaje.Name = "lblPorcentaje"
    Me.lblPorcentaje.Size = New System.Drawing.Size(13, 13)
    Me.lblPorcentaje.TabIndex = 87
    Me.lblPorcentaje.Text = "0"
    Me.lblPorcentaje.Visible = False
    '
    'Label15
    '
    Me.Label15.AutoSize = True
    Me.Label15.BackColor = System.Drawing.Color.Transparent
    Me.Label15.Location = New System.Drawing.Point(20, 686)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(15, 13)
    Me.Label15.TabIndex = 86
    Me.Label15.Text = "%"
    Me.Label15.Visible = False
    '
    'btnBusca
    '
    Me.btnBusca.Location = New System.Drawing.Point(459, 400)
    Me.btnBusca.Name = "btnBusca"
    Me.btnBusca.Size = New System.Drawing.Size(75, 29)
    Me.btnBusca.TabIndex = 88
    Me.btnBusca.Text = "Buscar"
    Me.btnBusca.UseVisualStyleBackColor = True
    Me.btnBusca.Visible = False
    '
    'cbBool
    '
    Me.cbBool.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cbBool.FormattingEnabled = True
    Me.cbBool.Items.AddRange(New Object() {"Si", "No"})
    Me.cbBool.Location = New System.Drawing.Point(65, 405)
    Me.cbBool.Name = "cbBool"
    Me.cbBool.Size = New System.Drawing.Size(366, 21)
    Me.cbBool.TabIndex = 89
    Me.cbBool.Visible = False
    '
    'dtpFecha
    '
    Me.dtpFecha.Location = New System.Drawing.Point(65, 405)
    Me.dtpFecha.Name = "dtpFecha"
    Me.dtpFecha.Size = New System.Drawing.Size(366, 20)
    Me.dtpFecha.TabIndex = 90
    Me.dtpFecha.Visible = False
    '
    'FormAltaCiudad
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
    Me.BackColor = System.Drawing.SystemColors.Control
    Me.ClientSize = New System.Drawing.Size(546, 283)
    Me.ControlBox = False
    Me.Controls.Add(Me.lblPorcentaje)
    Me.Controls.Add(Me.Label15)
    Me.Controls.Add(Me.ProgressBarCiudad)
    Me.Controls.Add(Me.Panel3)
    Me.Controls.Add(Me.Panel4)
    Me.Controls.Add(Me.PictureBox1)
    Me.Controls.Add(Me.Panel2)
    Me.Controls.Add(Me.Panel1)
    Me.Controls.Add(Me.ToolStrip)
    Me.Controls.Add(Me.GroupBox2)
    Me.Controls.Add(Me.txtBuscar)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.DataGridCiudad)
    Me.Controls.Add(Me.GroupBox1)
    Me.Controls.Add(Me.cbBool)
    Me.Controls.Add(Me.dtpFecha)
    Me.Controls.Add(Me.btnBusca)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MaximizeBox = False
    Me.Name = "FormAltaCiudad"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Alta Ciudad"
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    Me.GroupBox2.ResumeLayout(False)
    CType(Me.DataGridCiudad, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ToolStrip.ResumeLayout(False)
    Me.ToolStrip.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents comboEstado As System.Windows.Forms.ComboBox
  Friend WithEvents txtCiudad As System.Windows.Forms.TextBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Label20 As System.Windows.Forms.Label
  Friend WithEvents txtID As System.Windows.Forms.TextBox
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents comboCriterio As System.Windows.Forms.ComboBox
  Friend WithEvents txtBuscar As System.Windows.Forms.TextBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents DataGridCiudad As System.Windows.Forms.DataGridView
  Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
  Friend WithEvents Panel2 As System.Windows.Forms.Panel
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
  Friend WithEvents TSInsertar As System.Windows.Forms.ToolStripButton
  Friend WithEvents TSGuardar As System.Windows.Forms.ToolStripButton
  Friend WithEvents TSEliminar As System.Windows.Forms.ToolStripButton
  Friend WithEvents TSExcel As System.Windows.Forms.ToolStripButton
  Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
  Friend WithEvents Panel3 As System.Windows.Forms.Panel
  Friend WithEvents Panel4 As System.Windows.Forms.Panel
  Friend WithEvents btnNuevo As System.Windows.Forms.Button
  Friend WithEvents ProgressBarCiudad As System.Windows.Forms.ProgressBar
  Friend WithEvents lblPorcentaje As System.Windows.Forms.Label
  Friend WithEvents Label15 As System.Windows.Forms.Label
  Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents CIUDAD As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents ESTADO As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents STATUS As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents btnBusca As System.Windows.Forms.Button
  Private WithEvents cbBool As System.Windows.Forms.ComboBox
  Private WithEvents dtpFecha As System.Windows.Forms.DateTimePicker
  Friend WithEvents btnBuscar As Button
End Class
