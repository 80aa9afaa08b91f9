<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormVentasCortesias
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
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormVentasCortesias))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSGuardar = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.gridVenta = New System.Windows.Forms.DataGridView()
        Me.ID_ARTICULO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CANTIDAD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NOMBRE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PRECIO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TOTAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupArticulos = New System.Windows.Forms.GroupBox()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.txtPrecio = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.gridArticulo = New System.Windows.Forms.DataGridView()
        Me.btnAgregar = New System.Windows.Forms.Button()
        Me.lblIDArticulo = New System.Windows.Forms.Label()
        Me.txtNombreArticulo = New System.Windows.Forms.TextBox()
        Me.txtCantidad = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtMotivo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lbAutoriza = New System.Windows.Forms.Label()
        Me.ToolStrip.SuspendLayout()
        CType(Me.gridVenta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupArticulos.SuspendLayout()
        CType(Me.gridArticulo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Yellow
        Me.Panel2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel2.Location = New System.Drawing.Point(0, 94)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(916, 5)
        Me.Panel2.TabIndex = 142
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel1.Location = New System.Drawing.Point(0, 82)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(916, 13)
        Me.Panel1.TabIndex = 141
        '
        'ToolStrip
        '
        Me.ToolStrip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.BackColor = System.Drawing.Color.White
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSGuardar, Me.TSSalir})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(-3, 2)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(697, 82)
        Me.ToolStrip.TabIndex = 140
        Me.ToolStrip.Text = "ToolStrip"
        '
        'TSGuardar
        '
        Me.TSGuardar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSGuardar.Image = My.Resources.Resources.Save_as
        Me.TSGuardar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSGuardar.Name = "TSGuardar"
        Me.TSGuardar.Size = New System.Drawing.Size(68, 79)
        Me.TSGuardar.Text = "Guardar"
        Me.TSGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSGuardar.ToolTipText = "Guardar Registro"
        '
        'TSSalir
        '
        Me.TSSalir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSalir.Image = My.Resources.Resources.salir
        Me.TSSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSalir.Name = "TSSalir"
        Me.TSSalir.Size = New System.Drawing.Size(68, 79)
        Me.TSSalir.Text = "Salir"
        Me.TSSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSSalir.ToolTipText = "Salir de Ventana"
        '
        'gridVenta
        '
        Me.gridVenta.AllowUserToAddRows = False
        Me.gridVenta.AllowUserToDeleteRows = False
        Me.gridVenta.AllowUserToResizeRows = False
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.gridVenta.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle24
        Me.gridVenta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridVenta.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_ARTICULO, Me.CANTIDAD, Me.NOMBRE, Me.PRECIO, Me.TOTAL})
        Me.gridVenta.Location = New System.Drawing.Point(3, 201)
        Me.gridVenta.Name = "gridVenta"
        Me.gridVenta.RowHeadersVisible = False
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.LightBlue
        Me.gridVenta.RowsDefaultCellStyle = DataGridViewCellStyle27
        Me.gridVenta.RowTemplate.DividerHeight = 2
        Me.gridVenta.RowTemplate.Height = 30
        Me.gridVenta.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridVenta.Size = New System.Drawing.Size(687, 287)
        Me.gridVenta.TabIndex = 5
        '
        'ID_ARTICULO
        '
        Me.ID_ARTICULO.DataPropertyName = "ID_ARTICULO"
        Me.ID_ARTICULO.HeaderText = "ID_ARTICULO"
        Me.ID_ARTICULO.Name = "ID_ARTICULO"
        Me.ID_ARTICULO.ReadOnly = True
        Me.ID_ARTICULO.Visible = False
        Me.ID_ARTICULO.Width = 60
        '
        'CANTIDAD
        '
        Me.CANTIDAD.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CANTIDAD.DefaultCellStyle = DataGridViewCellStyle25
        Me.CANTIDAD.HeaderText = "CANTIDAD"
        Me.CANTIDAD.Name = "CANTIDAD"
        Me.CANTIDAD.ReadOnly = True
        Me.CANTIDAD.Width = 120
        '
        'NOMBRE
        '
        Me.NOMBRE.DataPropertyName = "NOMBRE"
        Me.NOMBRE.HeaderText = "NOMBRE"
        Me.NOMBRE.Name = "NOMBRE"
        Me.NOMBRE.ReadOnly = True
        Me.NOMBRE.Width = 230
        '
        'PRECIO
        '
        Me.PRECIO.DataPropertyName = "PRECIO"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PRECIO.DefaultCellStyle = DataGridViewCellStyle26
        Me.PRECIO.HeaderText = "PRECIO"
        Me.PRECIO.Name = "PRECIO"
        '
        'TOTAL
        '
        Me.TOTAL.DataPropertyName = "TOTAL"
        Me.TOTAL.HeaderText = "TOTAL"
        Me.TOTAL.Name = "TOTAL"
        '
        'GroupArticulos
        '
        Me.GroupArticulos.BackColor = System.Drawing.Color.Transparent
        Me.GroupArticulos.Controls.Add(Me.btnNuevo)
        Me.GroupArticulos.Controls.Add(Me.txtPrecio)
        Me.GroupArticulos.Controls.Add(Me.Label2)
        Me.GroupArticulos.Controls.Add(Me.gridArticulo)
        Me.GroupArticulos.Controls.Add(Me.btnAgregar)
        Me.GroupArticulos.Controls.Add(Me.lblIDArticulo)
        Me.GroupArticulos.Controls.Add(Me.txtNombreArticulo)
        Me.GroupArticulos.Controls.Add(Me.txtCantidad)
        Me.GroupArticulos.Controls.Add(Me.Label1)
        Me.GroupArticulos.Controls.Add(Me.Label3)
        Me.GroupArticulos.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupArticulos.Location = New System.Drawing.Point(6, 104)
        Me.GroupArticulos.Name = "GroupArticulos"
        Me.GroupArticulos.Size = New System.Drawing.Size(681, 84)
        Me.GroupArticulos.TabIndex = 0
        Me.GroupArticulos.TabStop = False
        Me.GroupArticulos.Text = "Articulo"
        '
        'btnNuevo
        '
        Me.btnNuevo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNuevo.Location = New System.Drawing.Point(339, 40)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(53, 29)
        Me.btnNuevo.TabIndex = 8
        Me.btnNuevo.Text = ">>>"
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'txtPrecio
        '
        Me.txtPrecio.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrecio.Location = New System.Drawing.Point(425, 41)
        Me.txtPrecio.Name = "txtPrecio"
        Me.txtPrecio.ReadOnly = True
        Me.txtPrecio.Size = New System.Drawing.Size(85, 29)
        Me.txtPrecio.TabIndex = 2
        Me.txtPrecio.Tag = "Cantidad"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(421, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 21)
        Me.Label2.TabIndex = 122
        Me.Label2.Text = "Precio:"
        '
        'gridArticulo
        '
        Me.gridArticulo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridArticulo.Location = New System.Drawing.Point(235, 14)
        Me.gridArticulo.Name = "gridArticulo"
        Me.gridArticulo.Size = New System.Drawing.Size(41, 20)
        Me.gridArticulo.TabIndex = 120
        '
        'btnAgregar
        '
        Me.btnAgregar.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.btnAgregar.BackgroundImage = CType(resources.GetObject("btnAgregar.BackgroundImage"), System.Drawing.Image)
        Me.btnAgregar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAgregar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAgregar.Location = New System.Drawing.Point(620, 21)
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(50, 49)
        Me.btnAgregar.TabIndex = 4
        Me.btnAgregar.UseVisualStyleBackColor = False
        '
        'lblIDArticulo
        '
        Me.lblIDArticulo.AutoSize = True
        Me.lblIDArticulo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIDArticulo.Location = New System.Drawing.Point(10, 8)
        Me.lblIDArticulo.Name = "lblIDArticulo"
        Me.lblIDArticulo.Size = New System.Drawing.Size(0, 21)
        Me.lblIDArticulo.TabIndex = 49
        Me.lblIDArticulo.Visible = False
        '
        'txtNombreArticulo
        '
        Me.txtNombreArticulo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombreArticulo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreArticulo.Location = New System.Drawing.Point(7, 40)
        Me.txtNombreArticulo.Name = "txtNombreArticulo"
        Me.txtNombreArticulo.Size = New System.Drawing.Size(323, 29)
        Me.txtNombreArticulo.TabIndex = 1
        Me.txtNombreArticulo.Tag = "Nombre Articulo"
        '
        'txtCantidad
        '
        Me.txtCantidad.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCantidad.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCantidad.Location = New System.Drawing.Point(529, 41)
        Me.txtCantidad.MaxLength = 10
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(85, 29)
        Me.txtCantidad.TabIndex = 3
        Me.txtCantidad.Tag = "Cantidad"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(525, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 21)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "Cantidad:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 21)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "Nombre:"
        '
        'txtTotal
        '
        Me.txtTotal.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(575, 580)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(112, 29)
        Me.txtTotal.TabIndex = 7
        Me.txtTotal.Tag = "Cantidad"
        Me.txtTotal.Text = "0"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(441, 584)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 21)
        Me.Label4.TabIndex = 153
        Me.Label4.Text = "Total de cortesía:"
        '
        'txtMotivo
        '
        Me.txtMotivo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMotivo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMotivo.Location = New System.Drawing.Point(71, 502)
        Me.txtMotivo.MaxLength = 400
        Me.txtMotivo.Multiline = True
        Me.txtMotivo.Name = "txtMotivo"
        Me.txtMotivo.Size = New System.Drawing.Size(613, 64)
        Me.txtMotivo.TabIndex = 6
        Me.txtMotivo.Tag = "Nombre Articulo"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 503)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 21)
        Me.Label5.TabIndex = 156
        Me.Label5.Text = "Motivo:"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(551, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(144, 90)
        Me.PictureBox1.TabIndex = 143
        Me.PictureBox1.TabStop = False
        '
        'lbAutoriza
        '
        Me.lbAutoriza.AutoSize = True
        Me.lbAutoriza.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAutoriza.Location = New System.Drawing.Point(16, 586)
        Me.lbAutoriza.Name = "lbAutoriza"
        Me.lbAutoriza.Size = New System.Drawing.Size(0, 21)
        Me.lbAutoriza.TabIndex = 157
        '
        'FormVentasCortesias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(697, 621)
        Me.Controls.Add(Me.lbAutoriza)
        Me.Controls.Add(Me.txtMotivo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtTotal)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.gridVenta)
        Me.Controls.Add(Me.GroupArticulos)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "FormVentasCortesias"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Cortesias"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.gridVenta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupArticulos.ResumeLayout(False)
        Me.GroupArticulos.PerformLayout()
        CType(Me.gridArticulo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents TSGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents gridVenta As System.Windows.Forms.DataGridView
    Friend WithEvents GroupArticulos As System.Windows.Forms.GroupBox
    Friend WithEvents btnAgregar As System.Windows.Forms.Button
    Friend WithEvents lblIDArticulo As System.Windows.Forms.Label
    Friend WithEvents txtNombreArticulo As System.Windows.Forms.TextBox
    Friend WithEvents txtCantidad As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents gridArticulo As System.Windows.Forms.DataGridView
    Friend WithEvents txtPrecio As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ID_ARTICULO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CANTIDAD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NOMBRE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PRECIO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TOTAL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtMotivo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbAutoriza As System.Windows.Forms.Label
End Class
