<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRepartidoresSucursal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRepartidoresSucursal))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSInsertar = New System.Windows.Forms.ToolStripButton()
        Me.TSEliminar = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.gridSucursales = New System.Windows.Forms.DataGridView()
        Me.id_sucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hora_entrada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hora_salida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.hora_serviciodomicilio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.num_repartidores = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbSucursal = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNumRepartidores = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TimeApertura = New System.Windows.Forms.DateTimePicker()
        Me.TimeCierre = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TimeServicio = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.ToolStrip.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridSucursales, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Yellow
        Me.Panel2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel2.Location = New System.Drawing.Point(1, 95)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(777, 4)
        Me.Panel2.TabIndex = 90
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel1.Location = New System.Drawing.Point(1, 88)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(777, 7)
        Me.Panel1.TabIndex = 89
        '
        'ToolStrip
        '
        Me.ToolStrip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.BackColor = System.Drawing.Color.White
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSInsertar, Me.TSEliminar, Me.TSSalir})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(0, 2)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(765, 96)
        Me.ToolStrip.TabIndex = 88
        Me.ToolStrip.Text = "ToolStrip"
        '
        'TSInsertar
        '
        Me.TSInsertar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSInsertar.Image = My.Resources.Resources._1390967628_save
        Me.TSInsertar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSInsertar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSInsertar.Name = "TSInsertar"
        Me.TSInsertar.Size = New System.Drawing.Size(68, 93)
        Me.TSInsertar.Text = "Guardar"
        Me.TSInsertar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSInsertar.ToolTipText = "Guardar el Registro "
        '
        'TSEliminar
        '
        Me.TSEliminar.Enabled = False
        Me.TSEliminar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSEliminar.Image = My.Resources.Resources.delete
        Me.TSEliminar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSEliminar.Name = "TSEliminar"
        Me.TSEliminar.Size = New System.Drawing.Size(68, 93)
        Me.TSEliminar.Text = "Baja"
        Me.TSEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSEliminar.ToolTipText = "Eliminar Registro"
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
        Me.PictureBox1.Location = New System.Drawing.Point(628, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(136, 90)
        Me.PictureBox1.TabIndex = 180
        Me.PictureBox1.TabStop = False
        '
        'gridSucursales
        '
        Me.gridSucursales.AllowUserToAddRows = False
        Me.gridSucursales.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gridSucursales.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gridSucursales.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridSucursales.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridSucursales.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_sucursal, Me.sucursal, Me.hora_entrada, Me.hora_salida, Me.hora_serviciodomicilio, Me.num_repartidores})
        Me.gridSucursales.Location = New System.Drawing.Point(3, 233)
        Me.gridSucursales.Name = "gridSucursales"
        Me.gridSucursales.ReadOnly = True
        Me.gridSucursales.RowHeadersVisible = False
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gridSucursales.RowsDefaultCellStyle = DataGridViewCellStyle7
        Me.gridSucursales.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gridSucursales.RowTemplate.DividerHeight = 2
        Me.gridSucursales.RowTemplate.Height = 30
        Me.gridSucursales.Size = New System.Drawing.Size(760, 328)
        Me.gridSucursales.TabIndex = 5
        '
        'id_sucursal
        '
        Me.id_sucursal.DataPropertyName = "id_sucursal"
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.id_sucursal.DefaultCellStyle = DataGridViewCellStyle2
        Me.id_sucursal.HeaderText = "ID_SUCURSAL"
        Me.id_sucursal.Name = "id_sucursal"
        Me.id_sucursal.ReadOnly = True
        Me.id_sucursal.Visible = False
        '
        'sucursal
        '
        Me.sucursal.DataPropertyName = "nombre"
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sucursal.DefaultCellStyle = DataGridViewCellStyle3
        Me.sucursal.HeaderText = "SUCURSAL"
        Me.sucursal.MinimumWidth = 300
        Me.sucursal.Name = "sucursal"
        Me.sucursal.ReadOnly = True
        Me.sucursal.Width = 300
        '
        'hora_entrada
        '
        Me.hora_entrada.DataPropertyName = "hora_entrada"
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hora_entrada.DefaultCellStyle = DataGridViewCellStyle4
        Me.hora_entrada.HeaderText = "HORA ENTRADA"
        Me.hora_entrada.MinimumWidth = 100
        Me.hora_entrada.Name = "hora_entrada"
        Me.hora_entrada.ReadOnly = True
        '
        'hora_salida
        '
        Me.hora_salida.DataPropertyName = "hora_salida"
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hora_salida.DefaultCellStyle = DataGridViewCellStyle5
        Me.hora_salida.HeaderText = "HORA CIERRE"
        Me.hora_salida.MinimumWidth = 100
        Me.hora_salida.Name = "hora_salida"
        Me.hora_salida.ReadOnly = True
        '
        'hora_serviciodomicilio
        '
        Me.hora_serviciodomicilio.DataPropertyName = "hora_serviciodomicilio"
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hora_serviciodomicilio.DefaultCellStyle = DataGridViewCellStyle6
        Me.hora_serviciodomicilio.HeaderText = "HORA SERVICIO A DOMICILIO"
        Me.hora_serviciodomicilio.MinimumWidth = 100
        Me.hora_serviciodomicilio.Name = "hora_serviciodomicilio"
        Me.hora_serviciodomicilio.ReadOnly = True
        '
        'num_repartidores
        '
        Me.num_repartidores.DataPropertyName = "num_repartidores"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.num_repartidores.DefaultCellStyle = DataGridViewCellStyle8
        Me.num_repartidores.HeaderText = "NUM. REPARTIDORES"
        Me.num_repartidores.MinimumWidth = 100
        Me.num_repartidores.Name = "num_repartidores"
        Me.num_repartidores.ReadOnly = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(42, 114)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(165, 21)
        Me.Label1.TabIndex = 182
        Me.Label1.Text = "Seleccione la Sucursal:"
        '
        'cmbSucursal
        '
        Me.cmbSucursal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSucursal.Enabled = False
        Me.cmbSucursal.FormattingEnabled = True
        Me.cmbSucursal.Location = New System.Drawing.Point(210, 111)
        Me.cmbSucursal.Name = "cmbSucursal"
        Me.cmbSucursal.Size = New System.Drawing.Size(312, 29)
        Me.cmbSucursal.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(368, 199)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(144, 21)
        Me.Label2.TabIndex = 184
        Me.Label2.Text = "Num. Repartidores:"
        '
        'txtNumRepartidores
        '
        Me.txtNumRepartidores.Location = New System.Drawing.Point(515, 195)
        Me.txtNumRepartidores.MaxLength = 10
        Me.txtNumRepartidores.Name = "txtNumRepartidores"
        Me.txtNumRepartidores.Size = New System.Drawing.Size(130, 29)
        Me.txtNumRepartidores.TabIndex = 4
        Me.txtNumRepartidores.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(74, 156)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(133, 21)
        Me.Label3.TabIndex = 186
        Me.Label3.Text = "Hora de Apertura:"
        '
        'TimeApertura
        '
        Me.TimeApertura.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.TimeApertura.Location = New System.Drawing.Point(210, 152)
        Me.TimeApertura.Name = "TimeApertura"
        Me.TimeApertura.ShowUpDown = True
        Me.TimeApertura.Size = New System.Drawing.Size(138, 29)
        Me.TimeApertura.TabIndex = 1
        '
        'TimeCierre
        '
        Me.TimeCierre.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.TimeCierre.Location = New System.Drawing.Point(515, 152)
        Me.TimeCierre.Name = "TimeCierre"
        Me.TimeCierre.ShowUpDown = True
        Me.TimeCierre.Size = New System.Drawing.Size(130, 29)
        Me.TimeCierre.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(393, 156)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 21)
        Me.Label4.TabIndex = 191
        Me.Label4.Text = "Hora de  Cierre:"
        '
        'TimeServicio
        '
        Me.TimeServicio.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.TimeServicio.Location = New System.Drawing.Point(210, 196)
        Me.TimeServicio.Name = "TimeServicio"
        Me.TimeServicio.ShowUpDown = True
        Me.TimeServicio.Size = New System.Drawing.Size(138, 29)
        Me.TimeServicio.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(57, 200)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(150, 21)
        Me.Label5.TabIndex = 193
        Me.Label5.Text = "Servicio a Domicilio:"
        '
        'btnNuevo
        '
        Me.btnNuevo.Location = New System.Drawing.Point(539, 109)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(106, 33)
        Me.btnNuevo.TabIndex = 6
        Me.btnNuevo.Text = ">>>"
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'FormRepartidoresSucursal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(764, 562)
        Me.Controls.Add(Me.btnNuevo)
        Me.Controls.Add(Me.TimeServicio)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TimeCierre)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TimeApertura)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtNumRepartidores)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbSucursal)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.gridSucursales)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "FormRepartidoresSucursal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Número de Repartidores por sucursal"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridSucursales, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents TSInsertar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents gridSucursales As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbSucursal As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNumRepartidores As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TimeApertura As System.Windows.Forms.DateTimePicker
    Friend WithEvents TimeCierre As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TimeServicio As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TSEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents id_sucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hora_entrada As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hora_salida As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents hora_serviciodomicilio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents num_repartidores As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
End Class
