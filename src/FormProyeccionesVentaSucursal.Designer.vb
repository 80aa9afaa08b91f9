<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormProyeccionesVentaSucursal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormProyeccionesVentaSucursal))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSGenerar = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.fecha2 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.fecha1 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gridProyeccion = New System.Windows.Forms.DataGridView()
        Me.id_sucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.producto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.proyeccion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.porcentaje30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.porcentaje50 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.porcentaje20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbSucursal = New System.Windows.Forms.ComboBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.gridProyeccion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Yellow
        Me.Panel2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel2.Location = New System.Drawing.Point(5, 97)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(750, 5)
        Me.Panel2.TabIndex = 183
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel1.Location = New System.Drawing.Point(5, 89)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(750, 8)
        Me.Panel1.TabIndex = 182
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(625, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(130, 90)
        Me.PictureBox1.TabIndex = 184
        Me.PictureBox1.TabStop = False
        '
        'ToolStrip
        '
        Me.ToolStrip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.BackColor = System.Drawing.Color.White
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSGenerar, Me.TSSalir})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(2, 2)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(753, 96)
        Me.ToolStrip.TabIndex = 181
        Me.ToolStrip.Text = "ToolStrip"
        '
        'TSGenerar
        '
        Me.TSGenerar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSGenerar.Image = My.Resources.Resources.buscar64x64
        Me.TSGenerar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSGenerar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSGenerar.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSGenerar.Name = "TSGenerar"
        Me.TSGenerar.Size = New System.Drawing.Size(85, 93)
        Me.TSGenerar.Text = "Generar - F1"
        Me.TSGenerar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSGenerar.ToolTipText = "Alta de Registro"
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
        'fecha2
        '
        Me.fecha2.Location = New System.Drawing.Point(432, 106)
        Me.fecha2.Name = "fecha2"
        Me.fecha2.Size = New System.Drawing.Size(284, 29)
        Me.fecha2.TabIndex = 210
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(404, 110)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 21)
        Me.Label2.TabIndex = 209
        Me.Label2.Text = "al:"
        '
        'fecha1
        '
        Me.fecha1.Location = New System.Drawing.Point(113, 106)
        Me.fecha1.Name = "fecha1"
        Me.fecha1.Size = New System.Drawing.Size(284, 29)
        Me.fecha1.TabIndex = 208
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 111)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 21)
        Me.Label1.TabIndex = 207
        Me.Label1.Text = "Periodo del:"
        '
        'gridProyeccion
        '
        Me.gridProyeccion.AllowUserToAddRows = False
        Me.gridProyeccion.AllowUserToDeleteRows = False
        Me.gridProyeccion.AllowUserToResizeRows = False
        Me.gridProyeccion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridProyeccion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridProyeccion.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_sucursal, Me.sucursal, Me.producto, Me.proyeccion, Me.porcentaje30, Me.porcentaje50, Me.porcentaje20})
        Me.gridProyeccion.Location = New System.Drawing.Point(3, 175)
        Me.gridProyeccion.Name = "gridProyeccion"
        Me.gridProyeccion.RowHeadersVisible = False
        Me.gridProyeccion.RowTemplate.Height = 30
        Me.gridProyeccion.Size = New System.Drawing.Size(750, 364)
        Me.gridProyeccion.TabIndex = 206
        '
        'id_sucursal
        '
        Me.id_sucursal.DataPropertyName = "id_sucursal"
        Me.id_sucursal.Frozen = True
        Me.id_sucursal.HeaderText = "id_sucursal"
        Me.id_sucursal.Name = "id_sucursal"
        Me.id_sucursal.ReadOnly = True
        Me.id_sucursal.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.id_sucursal.Visible = False
        '
        'sucursal
        '
        Me.sucursal.DataPropertyName = "sucursal"
        Me.sucursal.Frozen = True
        Me.sucursal.HeaderText = "Sucursal"
        Me.sucursal.Name = "sucursal"
        Me.sucursal.ReadOnly = True
        Me.sucursal.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.sucursal.Width = 150
        '
        'producto
        '
        Me.producto.DataPropertyName = "producto"
        Me.producto.Frozen = True
        Me.producto.HeaderText = "Producto"
        Me.producto.Name = "producto"
        Me.producto.ReadOnly = True
        Me.producto.Width = 300
        '
        'proyeccion
        '
        Me.proyeccion.DataPropertyName = "proyeccion"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.proyeccion.DefaultCellStyle = DataGridViewCellStyle5
        Me.proyeccion.Frozen = True
        Me.proyeccion.HeaderText = "Proyección"
        Me.proyeccion.Name = "proyeccion"
        Me.proyeccion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.proyeccion.Width = 90
        '
        'porcentaje30
        '
        Me.porcentaje30.DataPropertyName = "porcentaje30"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.porcentaje30.DefaultCellStyle = DataGridViewCellStyle6
        Me.porcentaje30.HeaderText = "30%"
        Me.porcentaje30.Name = "porcentaje30"
        Me.porcentaje30.ReadOnly = True
        Me.porcentaje30.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.porcentaje30.Width = 60
        '
        'porcentaje50
        '
        Me.porcentaje50.DataPropertyName = "porcentaje50"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.porcentaje50.DefaultCellStyle = DataGridViewCellStyle7
        Me.porcentaje50.HeaderText = "50%"
        Me.porcentaje50.Name = "porcentaje50"
        Me.porcentaje50.ReadOnly = True
        Me.porcentaje50.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.porcentaje50.Width = 60
        '
        'porcentaje20
        '
        Me.porcentaje20.DataPropertyName = "porcentaje20"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.porcentaje20.DefaultCellStyle = DataGridViewCellStyle8
        Me.porcentaje20.HeaderText = "20%"
        Me.porcentaje20.Name = "porcentaje20"
        Me.porcentaje20.ReadOnly = True
        Me.porcentaje20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.porcentaje20.Width = 60
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(38, 143)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 21)
        Me.Label3.TabIndex = 211
        Me.Label3.Text = "Sucursal:"
        '
        'cmbSucursal
        '
        Me.cmbSucursal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSucursal.FormattingEnabled = True
        Me.cmbSucursal.Location = New System.Drawing.Point(113, 139)
        Me.cmbSucursal.Name = "cmbSucursal"
        Me.cmbSucursal.Size = New System.Drawing.Size(284, 29)
        Me.cmbSucursal.TabIndex = 212
        '
        'FormProyeccionesVentaSucursal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(756, 543)
        Me.Controls.Add(Me.cmbSucursal)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.fecha2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.fecha1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.gridProyeccion)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormProyeccionesVentaSucursal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Proyecciones de Venta para sucursal"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.gridProyeccion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents TSGenerar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents fecha2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents fecha1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gridProyeccion As System.Windows.Forms.DataGridView
    Friend WithEvents id_sucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents producto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents proyeccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents porcentaje30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents porcentaje50 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents porcentaje20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbSucursal As System.Windows.Forms.ComboBox
End Class
