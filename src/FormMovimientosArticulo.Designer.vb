<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMovimientosArticulo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMovimientosArticulo))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSInsertar = New System.Windows.Forms.ToolStripButton()
        Me.TSGuardar = New System.Windows.Forms.ToolStripButton()
        Me.TSEliminar = New System.Windows.Forms.ToolStripButton()
        Me.TSExcel = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.GroupArticulos = New System.Windows.Forms.GroupBox()
        Me.GroupMovimientos = New System.Windows.Forms.GroupBox()
        Me.txtNombreArticulo = New System.Windows.Forms.TextBox()
        Me.btnBusquedaArticulo = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtIDArticulo = New System.Windows.Forms.TextBox()
        Me.DataGridMovimientoArticulo = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TIPOMOVIMIENTO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Unidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.GroupArticulos.SuspendLayout()
        Me.GroupMovimientos.SuspendLayout()
        CType(Me.DataGridMovimientoArticulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Location = New System.Drawing.Point(578, 9)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(166, 65)
        Me.PictureBox1.TabIndex = 139
        Me.PictureBox1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Yellow
        Me.Panel2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel2.Location = New System.Drawing.Point(-1, 93)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(770, 5)
        Me.Panel2.TabIndex = 138
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel1.Location = New System.Drawing.Point(-1, 81)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(770, 13)
        Me.Panel1.TabIndex = 137
        '
        'ToolStrip
        '
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.BackColor = System.Drawing.Color.White
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSInsertar, Me.TSGuardar, Me.TSEliminar, Me.TSExcel, Me.TSSalir})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(-4, -2)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(770, 96)
        Me.ToolStrip.TabIndex = 136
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
        Me.TSInsertar.Text = "Insertar"
        Me.TSInsertar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSInsertar.ToolTipText = "Modificar Area"
        Me.TSInsertar.Visible = False
        '
        'TSGuardar
        '
        Me.TSGuardar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSGuardar.Image = Global.WindowsApplication1.My.Resources.Resources.floppy
        Me.TSGuardar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSGuardar.Name = "TSGuardar"
        Me.TSGuardar.Size = New System.Drawing.Size(68, 93)
        Me.TSGuardar.Text = "Guardar"
        Me.TSGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSGuardar.ToolTipText = "Guardar "
        Me.TSGuardar.Visible = False
        '
        'TSEliminar
        '
        Me.TSEliminar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSEliminar.Image = Global.WindowsApplication1.My.Resources.Resources.delete
        Me.TSEliminar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSEliminar.Name = "TSEliminar"
        Me.TSEliminar.Size = New System.Drawing.Size(68, 93)
        Me.TSEliminar.Text = "Eliminar"
        Me.TSEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSEliminar.ToolTipText = "Eliminar Area"
        Me.TSEliminar.Visible = False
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
        Me.TSSalir.Image = Global.WindowsApplication1.My.Resources.Resources.salir
        Me.TSSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSalir.Name = "TSSalir"
        Me.TSSalir.Size = New System.Drawing.Size(68, 93)
        Me.TSSalir.Text = "Salir"
        Me.TSSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSSalir.ToolTipText = "Salir de Ventana"
        '
        'GroupArticulos
        '
        Me.GroupArticulos.Controls.Add(Me.DateTimePicker2)
        Me.GroupArticulos.Controls.Add(Me.DateTimePicker1)
        Me.GroupArticulos.Controls.Add(Me.txtNombreArticulo)
        Me.GroupArticulos.Controls.Add(Me.btnBusquedaArticulo)
        Me.GroupArticulos.Controls.Add(Me.Label4)
        Me.GroupArticulos.Controls.Add(Me.txtIDArticulo)
        Me.GroupArticulos.Controls.Add(Me.Label2)
        Me.GroupArticulos.Controls.Add(Me.Label1)
        Me.GroupArticulos.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupArticulos.Location = New System.Drawing.Point(12, 104)
        Me.GroupArticulos.Name = "GroupArticulos"
        Me.GroupArticulos.Size = New System.Drawing.Size(732, 109)
        Me.GroupArticulos.TabIndex = 140
        Me.GroupArticulos.TabStop = False
        Me.GroupArticulos.Text = "Articulo"
        '
        'GroupMovimientos
        '
        Me.GroupMovimientos.Controls.Add(Me.DataGridMovimientoArticulo)
        Me.GroupMovimientos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupMovimientos.Location = New System.Drawing.Point(12, 219)
        Me.GroupMovimientos.Name = "GroupMovimientos"
        Me.GroupMovimientos.Size = New System.Drawing.Size(732, 298)
        Me.GroupMovimientos.TabIndex = 141
        Me.GroupMovimientos.TabStop = False
        Me.GroupMovimientos.Text = "Movimientos"
        '
        'txtNombreArticulo
        '
        Me.txtNombreArticulo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreArticulo.Location = New System.Drawing.Point(178, 29)
        Me.txtNombreArticulo.Name = "txtNombreArticulo"
        Me.txtNombreArticulo.ReadOnly = True
        Me.txtNombreArticulo.Size = New System.Drawing.Size(535, 29)
        Me.txtNombreArticulo.TabIndex = 47
        Me.txtNombreArticulo.Tag = "Nombre Articulo"
        '
        'btnBusquedaArticulo
        '
        Me.btnBusquedaArticulo.BackgroundImage = CType(resources.GetObject("btnBusquedaArticulo.BackgroundImage"), System.Drawing.Image)
        Me.btnBusquedaArticulo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBusquedaArticulo.Location = New System.Drawing.Point(127, 28)
        Me.btnBusquedaArticulo.Name = "btnBusquedaArticulo"
        Me.btnBusquedaArticulo.Size = New System.Drawing.Size(45, 31)
        Me.btnBusquedaArticulo.TabIndex = 46
        Me.btnBusquedaArticulo.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(32, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 21)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "ID:"
        '
        'txtIDArticulo
        '
        Me.txtIDArticulo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIDArticulo.Location = New System.Drawing.Point(60, 29)
        Me.txtIDArticulo.Name = "txtIDArticulo"
        Me.txtIDArticulo.Size = New System.Drawing.Size(64, 29)
        Me.txtIDArticulo.TabIndex = 45
        Me.txtIDArticulo.Tag = "ID Articulo"
        '
        'DataGridMovimientoArticulo
        '
        Me.DataGridMovimientoArticulo.AllowUserToAddRows = False
        Me.DataGridMovimientoArticulo.AllowUserToDeleteRows = False
        Me.DataGridMovimientoArticulo.AllowUserToOrderColumns = True
        Me.DataGridMovimientoArticulo.AllowUserToResizeRows = False
        Me.DataGridMovimientoArticulo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridMovimientoArticulo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Fecha, Me.TIPOMOVIMIENTO, Me.Cantidad, Me.Precio, Me.Unidad})
        Me.DataGridMovimientoArticulo.Location = New System.Drawing.Point(24, 29)
        Me.DataGridMovimientoArticulo.Name = "DataGridMovimientoArticulo"
        Me.DataGridMovimientoArticulo.RowHeadersVisible = False
        Me.DataGridMovimientoArticulo.Size = New System.Drawing.Size(689, 251)
        Me.DataGridMovimientoArticulo.TabIndex = 0
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.Width = 60
        '
        'Fecha
        '
        Me.Fecha.HeaderText = "Fecha"
        Me.Fecha.Name = "Fecha"
        Me.Fecha.Width = 115
        '
        'TIPOMOVIMIENTO
        '
        Me.TIPOMOVIMIENTO.HeaderText = "Tipo de Movimiento"
        Me.TIPOMOVIMIENTO.Name = "TIPOMOVIMIENTO"
        Me.TIPOMOVIMIENTO.Width = 180
        '
        'Cantidad
        '
        Me.Cantidad.HeaderText = "Cantidad"
        Me.Cantidad.Name = "Cantidad"
        '
        'Precio
        '
        Me.Precio.HeaderText = "Precio"
        Me.Precio.Name = "Precio"
        Me.Precio.Width = 115
        '
        'Unidad
        '
        Me.Unidad.HeaderText = "Unidad"
        Me.Unidad.Name = "Unidad"
        Me.Unidad.Width = 115
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(423, 64)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(290, 29)
        Me.DateTimePicker1.TabIndex = 49
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Location = New System.Drawing.Point(60, 65)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(281, 29)
        Me.DateTimePicker2.TabIndex = 50
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(32, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 21)
        Me.Label1.TabIndex = 51
        Me.Label1.Text = "De:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(375, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 21)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "Hasta:"
        '
        'FormMovimientosArticulo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(763, 529)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupMovimientos)
        Me.Controls.Add(Me.GroupArticulos)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormMovimientosArticulo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Movimientos de Articulo"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.GroupArticulos.ResumeLayout(False)
        Me.GroupArticulos.PerformLayout()
        Me.GroupMovimientos.ResumeLayout(False)
        CType(Me.DataGridMovimientoArticulo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents TSInsertar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupArticulos As System.Windows.Forms.GroupBox
    Friend WithEvents GroupMovimientos As System.Windows.Forms.GroupBox
    Friend WithEvents txtNombreArticulo As System.Windows.Forms.TextBox
    Friend WithEvents btnBusquedaArticulo As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtIDArticulo As System.Windows.Forms.TextBox
    Friend WithEvents DataGridMovimientoArticulo As System.Windows.Forms.DataGridView
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TIPOMOVIMIENTO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Precio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Unidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
