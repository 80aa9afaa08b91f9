<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormModificarFormaPago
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormModificarFormaPago))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TSLimpiar = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.LbNombreRepartidor = New System.Windows.Forms.Label()
        Me.btnNewCliente = New System.Windows.Forms.Button()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.gridVentas = New System.Windows.Forms.DataGridView()
        Me.id_venta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.repartidor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pagototal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.efectivo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tarjeta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.actualizar = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.gridVentas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.Yellow
        Me.Panel4.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel4.Location = New System.Drawing.Point(1, 99)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(923, 6)
        Me.Panel4.TabIndex = 50
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.Navy
        Me.Panel3.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel3.Location = New System.Drawing.Point(1, 91)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(925, 10)
        Me.Panel3.TabIndex = 49
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSLimpiar, Me.TSSalir})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(1, 1)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(925, 90)
        Me.ToolStrip1.TabIndex = 48
        Me.ToolStrip1.Text = "ToolStrip"
        '
        'TSLimpiar
        '
        Me.TSLimpiar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSLimpiar.Image = My.Resources.Resources.limpiar
        Me.TSLimpiar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSLimpiar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSLimpiar.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSLimpiar.Name = "TSLimpiar"
        Me.TSLimpiar.Size = New System.Drawing.Size(72, 87)
        Me.TSLimpiar.Text = "Limpiar"
        Me.TSLimpiar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSLimpiar.ToolTipText = "Limpiar los datos"
        '
        'TSSalir
        '
        Me.TSSalir.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSalir.Image = My.Resources.Resources.logout_icon
        Me.TSSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSalir.Name = "TSSalir"
        Me.TSSalir.Size = New System.Drawing.Size(68, 87)
        Me.TSSalir.Text = "Salir"
        Me.TSSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSSalir.ToolTipText = "Salir de Ventana"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtID)
        Me.GroupBox1.Controls.Add(Me.LbNombreRepartidor)
        Me.GroupBox1.Controls.Add(Me.btnNewCliente)
        Me.GroupBox1.Controls.Add(Me.txtUsuario)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 109)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(919, 73)
        Me.GroupBox1.TabIndex = 189
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Buscar Repartidores"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(330, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 21)
        Me.Label2.TabIndex = 142
        Me.Label2.Text = "Nombre:"
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(182, 28)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(12, 29)
        Me.txtID.TabIndex = 141
        Me.txtID.Visible = False
        '
        'LbNombreRepartidor
        '
        Me.LbNombreRepartidor.AutoSize = True
        Me.LbNombreRepartidor.Location = New System.Drawing.Point(407, 32)
        Me.LbNombreRepartidor.Name = "LbNombreRepartidor"
        Me.LbNombreRepartidor.Size = New System.Drawing.Size(171, 21)
        Me.LbNombreRepartidor.TabIndex = 140
        Me.LbNombreRepartidor.Text = "Nombre del Repartidor"
        '
        'btnNewCliente
        '
        Me.btnNewCliente.Image = My.Resources.Resources.google_web_search_32
        Me.btnNewCliente.Location = New System.Drawing.Point(286, 24)
        Me.btnNewCliente.Name = "btnNewCliente"
        Me.btnNewCliente.Size = New System.Drawing.Size(38, 35)
        Me.btnNewCliente.TabIndex = 139
        Me.btnNewCliente.UseVisualStyleBackColor = True
        '
        'txtUsuario
        '
        Me.txtUsuario.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUsuario.Location = New System.Drawing.Point(181, 28)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(100, 29)
        Me.txtUsuario.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(32, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Usuario Repartidor:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.gridVentas)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 190)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(919, 408)
        Me.GroupBox2.TabIndex = 190
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Folios de Venta"
        '
        'gridVentas
        '
        Me.gridVentas.AllowUserToAddRows = False
        Me.gridVentas.AllowUserToDeleteRows = False
        Me.gridVentas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridVentas.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.gridVentas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridVentas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_venta, Me.repartidor, Me.pagototal, Me.efectivo, Me.tarjeta, Me.actualizar})
        Me.gridVentas.Location = New System.Drawing.Point(6, 28)
        Me.gridVentas.MultiSelect = False
        Me.gridVentas.Name = "gridVentas"
        Me.gridVentas.RowHeadersVisible = False
        Me.gridVentas.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.gridVentas.RowTemplate.Height = 30
        Me.gridVentas.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridVentas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.gridVentas.Size = New System.Drawing.Size(907, 372)
        Me.gridVentas.TabIndex = 0
        '
        'id_venta
        '
        Me.id_venta.HeaderText = "FOLIO"
        Me.id_venta.Name = "id_venta"
        Me.id_venta.ReadOnly = True
        Me.id_venta.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.id_venta.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.id_venta.Width = 150
        '
        'repartidor
        '
        Me.repartidor.HeaderText = "REPARTIDOR"
        Me.repartidor.Name = "repartidor"
        Me.repartidor.ReadOnly = True
        Me.repartidor.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.repartidor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.repartidor.Width = 150
        '
        'pagototal
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.pagototal.DefaultCellStyle = DataGridViewCellStyle5
        Me.pagototal.HeaderText = "TOTAL DE VENTA"
        Me.pagototal.Name = "pagototal"
        Me.pagototal.ReadOnly = True
        Me.pagototal.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.pagototal.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.pagototal.Width = 150
        '
        'efectivo
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.efectivo.DefaultCellStyle = DataGridViewCellStyle6
        Me.efectivo.HeaderText = "PAGO EN EFECTIVO"
        Me.efectivo.Name = "efectivo"
        Me.efectivo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.efectivo.Width = 150
        '
        'tarjeta
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.tarjeta.DefaultCellStyle = DataGridViewCellStyle7
        Me.tarjeta.HeaderText = "PAGO CON TARJETA"
        Me.tarjeta.Name = "tarjeta"
        Me.tarjeta.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.tarjeta.Width = 150
        '
        'actualizar
        '
        Me.actualizar.HeaderText = "ACTUALIZAR"
        Me.actualizar.Name = "actualizar"
        Me.actualizar.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.actualizar.Text = "Actualizar"
        Me.actualizar.UseColumnTextForButtonValue = True
        Me.actualizar.Width = 150
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(776, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(147, 97)
        Me.PictureBox1.TabIndex = 188
        Me.PictureBox1.TabStop = False
        '
        'FormModificarFormaPago
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(924, 602)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "FormModificarFormaPago"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modificar Forma de Pago"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.gridVentas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnNewCliente As System.Windows.Forms.Button
    Friend WithEvents LbNombreRepartidor As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents gridVentas As System.Windows.Forms.DataGridView
    Friend WithEvents id_venta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents repartidor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pagototal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents efectivo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tarjeta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents actualizar As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TSLimpiar As System.Windows.Forms.ToolStripButton
End Class
