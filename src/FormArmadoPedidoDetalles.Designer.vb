<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormArmadoPedidoDetalles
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormArmadoPedidoDetalles))
        Me.gridDetalles = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnDisminuye = New System.Windows.Forms.Button()
        Me.btnAumenta = New System.Windows.Forms.Button()
        Me.txtBolsa = New System.Windows.Forms.TextBox()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.btnArmado = New System.Windows.Forms.Button()
        Me.lbIdVenta = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtObservacion = New System.Windows.Forms.TextBox()
        Me.lbTiempo = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.id_detalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cantidad_extra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.observacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.compuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.gridDetalles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gridDetalles
        '
        Me.gridDetalles.AllowUserToAddRows = False
        Me.gridDetalles.AllowUserToDeleteRows = False
        Me.gridDetalles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridDetalles.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.gridDetalles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridDetalles.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_detalle, Me.cantidad, Me.cantidad_extra, Me.id_articulo, Me.articulo, Me.observacion, Me.compuesto})
        Me.gridDetalles.Location = New System.Drawing.Point(1, 221)
        Me.gridDetalles.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.gridDetalles.Name = "gridDetalles"
        Me.gridDetalles.ReadOnly = True
        Me.gridDetalles.RowHeadersVisible = False
        Me.gridDetalles.Size = New System.Drawing.Size(651, 351)
        Me.gridDetalles.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.Info
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.btnDisminuye)
        Me.Panel1.Controls.Add(Me.btnAumenta)
        Me.Panel1.Controls.Add(Me.txtBolsa)
        Me.Panel1.Controls.Add(Me.btnSalir)
        Me.Panel1.Controls.Add(Me.btnArmado)
        Me.Panel1.Location = New System.Drawing.Point(1, 573)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(656, 87)
        Me.Panel1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(108, 5)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(154, 21)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Cantidad de Bolsas"
        '
        'btnDisminuye
        '
        Me.btnDisminuye.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnDisminuye.Image = CType(resources.GetObject("btnDisminuye.Image"), System.Drawing.Image)
        Me.btnDisminuye.Location = New System.Drawing.Point(92, 30)
        Me.btnDisminuye.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnDisminuye.Name = "btnDisminuye"
        Me.btnDisminuye.Size = New System.Drawing.Size(55, 54)
        Me.btnDisminuye.TabIndex = 5
        Me.btnDisminuye.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDisminuye.UseVisualStyleBackColor = True
        '
        'btnAumenta
        '
        Me.btnAumenta.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnAumenta.BackColor = System.Drawing.SystemColors.Control
        Me.btnAumenta.Image = CType(resources.GetObject("btnAumenta.Image"), System.Drawing.Image)
        Me.btnAumenta.Location = New System.Drawing.Point(222, 30)
        Me.btnAumenta.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnAumenta.Name = "btnAumenta"
        Me.btnAumenta.Size = New System.Drawing.Size(53, 54)
        Me.btnAumenta.TabIndex = 4
        Me.btnAumenta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAumenta.UseVisualStyleBackColor = False
        '
        'txtBolsa
        '
        Me.txtBolsa.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.txtBolsa.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBolsa.Location = New System.Drawing.Point(152, 32)
        Me.txtBolsa.Name = "txtBolsa"
        Me.txtBolsa.Size = New System.Drawing.Size(64, 50)
        Me.txtBolsa.TabIndex = 3
        Me.txtBolsa.Text = "1"
        Me.txtBolsa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnSalir
        '
        Me.btnSalir.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSalir.BackColor = System.Drawing.SystemColors.Window
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalir.Location = New System.Drawing.Point(439, 7)
        Me.btnSalir.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(108, 75)
        Me.btnSalir.TabIndex = 1
        Me.btnSalir.Text = "Cerrar"
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSalir.UseVisualStyleBackColor = False
        '
        'btnArmado
        '
        Me.btnArmado.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnArmado.BackColor = System.Drawing.SystemColors.Window
        Me.btnArmado.Image = CType(resources.GetObject("btnArmado.Image"), System.Drawing.Image)
        Me.btnArmado.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArmado.Location = New System.Drawing.Point(297, 6)
        Me.btnArmado.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnArmado.Name = "btnArmado"
        Me.btnArmado.Size = New System.Drawing.Size(108, 75)
        Me.btnArmado.TabIndex = 0
        Me.btnArmado.Text = "Bolsa"
        Me.btnArmado.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnArmado.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnArmado.UseVisualStyleBackColor = False
        '
        'lbIdVenta
        '
        Me.lbIdVenta.AutoSize = True
        Me.lbIdVenta.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIdVenta.Location = New System.Drawing.Point(85, 23)
        Me.lbIdVenta.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbIdVenta.Name = "lbIdVenta"
        Me.lbIdVenta.Size = New System.Drawing.Size(109, 30)
        Me.lbIdVenta.TabIndex = 2
        Me.lbIdVenta.Text = "00000000"
        Me.lbIdVenta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbIdVenta.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.Info
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Location = New System.Drawing.Point(0, 1)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(656, 218)
        Me.Panel2.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txtObservacion)
        Me.GroupBox1.Controls.Add(Me.lbTiempo)
        Me.GroupBox1.Controls.Add(Me.lbIdVenta)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(647, 210)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Datos de la Venta"
        '
        'txtObservacion
        '
        Me.txtObservacion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtObservacion.BackColor = System.Drawing.SystemColors.Window
        Me.txtObservacion.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservacion.Location = New System.Drawing.Point(4, 59)
        Me.txtObservacion.Multiline = True
        Me.txtObservacion.Name = "txtObservacion"
        Me.txtObservacion.ReadOnly = True
        Me.txtObservacion.Size = New System.Drawing.Size(639, 146)
        Me.txtObservacion.TabIndex = 5
        '
        'lbTiempo
        '
        Me.lbTiempo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbTiempo.AutoSize = True
        Me.lbTiempo.Font = New System.Drawing.Font("Segoe UI", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTiempo.Location = New System.Drawing.Point(502, 21)
        Me.lbTiempo.Name = "lbTiempo"
        Me.lbTiempo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbTiempo.Size = New System.Drawing.Size(135, 40)
        Me.lbTiempo.TabIndex = 4
        Me.lbTiempo.Text = "00:00:00"
        Me.lbTiempo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 30)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Folio:"
        Me.Label2.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'id_detalle
        '
        Me.id_detalle.DataPropertyName = "id_detalle"
        Me.id_detalle.HeaderText = "id_detalle"
        Me.id_detalle.Name = "id_detalle"
        Me.id_detalle.ReadOnly = True
        Me.id_detalle.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.id_detalle.Visible = False
        '
        'cantidad
        '
        Me.cantidad.DataPropertyName = "cantidad"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.cantidad.DefaultCellStyle = DataGridViewCellStyle7
        Me.cantidad.FillWeight = 40.0!
        Me.cantidad.HeaderText = "CAN."
        Me.cantidad.Name = "cantidad"
        Me.cantidad.ReadOnly = True
        Me.cantidad.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cantidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.cantidad.Width = 50
        '
        'cantidad_extra
        '
        Me.cantidad_extra.DataPropertyName = "cantidad_extra"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.cantidad_extra.DefaultCellStyle = DataGridViewCellStyle8
        Me.cantidad_extra.FillWeight = 40.0!
        Me.cantidad_extra.HeaderText = "EX."
        Me.cantidad_extra.Name = "cantidad_extra"
        Me.cantidad_extra.ReadOnly = True
        Me.cantidad_extra.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cantidad_extra.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.cantidad_extra.Width = 40
        '
        'id_articulo
        '
        Me.id_articulo.DataPropertyName = "id_articulo"
        Me.id_articulo.HeaderText = "id_articulo"
        Me.id_articulo.Name = "id_articulo"
        Me.id_articulo.ReadOnly = True
        Me.id_articulo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.id_articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.id_articulo.Visible = False
        '
        'articulo
        '
        Me.articulo.DataPropertyName = "articulo"
        Me.articulo.HeaderText = "PRODUCTO"
        Me.articulo.Name = "articulo"
        Me.articulo.ReadOnly = True
        Me.articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.articulo.Width = 300
        '
        'observacion
        '
        Me.observacion.DataPropertyName = "observacion"
        Me.observacion.FillWeight = 200.0!
        Me.observacion.HeaderText = "OBSERVACIONES DEL PRODUCTO"
        Me.observacion.Name = "observacion"
        Me.observacion.ReadOnly = True
        Me.observacion.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.observacion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.observacion.Width = 250
        '
        'compuesto
        '
        Me.compuesto.DataPropertyName = "compuesto"
        Me.compuesto.HeaderText = "compuesto"
        Me.compuesto.Name = "compuesto"
        Me.compuesto.ReadOnly = True
        Me.compuesto.Visible = False
        '
        'FormArmadoPedidoDetalles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(656, 661)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.gridDetalles)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MinimumSize = New System.Drawing.Size(500, 39)
        Me.Name = "FormArmadoPedidoDetalles"
        Me.Text = "Detalles del Pedido"
        CType(Me.gridDetalles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gridDetalles As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents btnArmado As System.Windows.Forms.Button
    Friend WithEvents lbIdVenta As System.Windows.Forms.Label
    Friend WithEvents btnDisminuye As System.Windows.Forms.Button
    Friend WithEvents btnAumenta As System.Windows.Forms.Button
    Friend WithEvents txtBolsa As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbTiempo As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtObservacion As System.Windows.Forms.TextBox
    Friend WithEvents id_detalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cantidad_extra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents observacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents compuesto As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
