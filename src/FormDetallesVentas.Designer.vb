<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDetallesVentas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDetallesVentas))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lbIdVenta = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.txtObservacion = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.gridDetalles = New System.Windows.Forms.DataGridView()
        Me.Cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cantidad_extra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID_ARTICULO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Precio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PRECIOUNITARIO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.compuesto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_depende = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_cambio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cantidadProducto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.puntos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.promo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_promocion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.observacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COMPRAMINIMA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.APLICA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.gridDetalles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbIdVenta
        '
        Me.lbIdVenta.AutoSize = True
        Me.lbIdVenta.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIdVenta.Location = New System.Drawing.Point(173, 23)
        Me.lbIdVenta.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbIdVenta.Name = "lbIdVenta"
        Me.lbIdVenta.Size = New System.Drawing.Size(109, 30)
        Me.lbIdVenta.TabIndex = 2
        Me.lbIdVenta.Text = "00000000"
        Me.lbIdVenta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.SystemColors.Window
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Location = New System.Drawing.Point(0, 1)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(657, 218)
        Me.Panel2.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Window
        Me.GroupBox1.Controls.Add(Me.btnSalir)
        Me.GroupBox1.Controls.Add(Me.txtObservacion)
        Me.GroupBox1.Controls.Add(Me.lbIdVenta)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(648, 210)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Datos de la Venta"
        '
        'btnSalir
        '
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSalir.Location = New System.Drawing.Point(551, 15)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(88, 40)
        Me.btnSalir.TabIndex = 6
        Me.btnSalir.Text = "Salir"
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalir.UseVisualStyleBackColor = True
        '
        'txtObservacion
        '
        Me.txtObservacion.BackColor = System.Drawing.SystemColors.Window
        Me.txtObservacion.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservacion.Location = New System.Drawing.Point(4, 59)
        Me.txtObservacion.Multiline = True
        Me.txtObservacion.Name = "txtObservacion"
        Me.txtObservacion.ReadOnly = True
        Me.txtObservacion.Size = New System.Drawing.Size(638, 146)
        Me.txtObservacion.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(163, 30)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Folio temporal:"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'gridDetalles
        '
        Me.gridDetalles.AllowUserToAddRows = False
        Me.gridDetalles.AllowUserToDeleteRows = False
        Me.gridDetalles.AllowUserToResizeColumns = False
        Me.gridDetalles.AllowUserToResizeRows = False
        Me.gridDetalles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridDetalles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridDetalles.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Cantidad, Me.cantidad_extra, Me.ID_ARTICULO, Me.Articulo, Me.Precio, Me.PRECIOUNITARIO, Me.compuesto, Me.id_depende, Me.id_cambio, Me.cantidadProducto, Me.puntos, Me.promo, Me.id_promocion, Me.observacion, Me.COMPRAMINIMA, Me.APLICA})
        Me.gridDetalles.Location = New System.Drawing.Point(0, 217)
        Me.gridDetalles.MultiSelect = False
        Me.gridDetalles.Name = "gridDetalles"
        Me.gridDetalles.ReadOnly = True
        Me.gridDetalles.RowHeadersVisible = False
        Me.gridDetalles.RowHeadersWidth = 80
        Me.gridDetalles.RowTemplate.DividerHeight = 1
        Me.gridDetalles.RowTemplate.Height = 30
        Me.gridDetalles.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridDetalles.Size = New System.Drawing.Size(657, 317)
        Me.gridDetalles.TabIndex = 3
        '
        'Cantidad
        '
        Me.Cantidad.DataPropertyName = "Cantidad"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Cantidad.DefaultCellStyle = DataGridViewCellStyle1
        Me.Cantidad.HeaderText = "Cant."
        Me.Cantidad.Name = "Cantidad"
        Me.Cantidad.ReadOnly = True
        Me.Cantidad.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Cantidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Cantidad.Width = 50
        '
        'cantidad_extra
        '
        Me.cantidad_extra.DataPropertyName = "cantidad_extra"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.cantidad_extra.DefaultCellStyle = DataGridViewCellStyle2
        Me.cantidad_extra.HeaderText = "Extra"
        Me.cantidad_extra.Name = "cantidad_extra"
        Me.cantidad_extra.ReadOnly = True
        Me.cantidad_extra.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cantidad_extra.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.cantidad_extra.Width = 50
        '
        'ID_ARTICULO
        '
        Me.ID_ARTICULO.DataPropertyName = "ID_ARTICULO"
        Me.ID_ARTICULO.HeaderText = "id_articulo"
        Me.ID_ARTICULO.Name = "ID_ARTICULO"
        Me.ID_ARTICULO.ReadOnly = True
        Me.ID_ARTICULO.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ID_ARTICULO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ID_ARTICULO.Visible = False
        '
        'Articulo
        '
        Me.Articulo.DataPropertyName = "Articulo"
        Me.Articulo.HeaderText = "Artículo"
        Me.Articulo.Name = "Articulo"
        Me.Articulo.ReadOnly = True
        Me.Articulo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Articulo.Width = 245
        '
        'Precio
        '
        Me.Precio.DataPropertyName = "Precio"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.NullValue = "0"
        Me.Precio.DefaultCellStyle = DataGridViewCellStyle3
        Me.Precio.HeaderText = "Precio"
        Me.Precio.Name = "Precio"
        Me.Precio.ReadOnly = True
        Me.Precio.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Precio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Precio.Width = 80
        '
        'PRECIOUNITARIO
        '
        Me.PRECIOUNITARIO.DataPropertyName = "PRECIOUNITARIO"
        DataGridViewCellStyle4.NullValue = "0"
        Me.PRECIOUNITARIO.DefaultCellStyle = DataGridViewCellStyle4
        Me.PRECIOUNITARIO.HeaderText = "PRECIOUNITARIO"
        Me.PRECIOUNITARIO.Name = "PRECIOUNITARIO"
        Me.PRECIOUNITARIO.ReadOnly = True
        Me.PRECIOUNITARIO.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PRECIOUNITARIO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.PRECIOUNITARIO.Visible = False
        '
        'compuesto
        '
        Me.compuesto.DataPropertyName = "compuesto"
        Me.compuesto.HeaderText = "compuesto"
        Me.compuesto.Name = "compuesto"
        Me.compuesto.ReadOnly = True
        Me.compuesto.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.compuesto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.compuesto.Visible = False
        '
        'id_depende
        '
        Me.id_depende.DataPropertyName = "id_depende"
        Me.id_depende.HeaderText = "id_depende"
        Me.id_depende.Name = "id_depende"
        Me.id_depende.ReadOnly = True
        Me.id_depende.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.id_depende.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.id_depende.Visible = False
        '
        'id_cambio
        '
        Me.id_cambio.DataPropertyName = "id_cambio"
        Me.id_cambio.HeaderText = "id_cambio"
        Me.id_cambio.Name = "id_cambio"
        Me.id_cambio.ReadOnly = True
        Me.id_cambio.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.id_cambio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.id_cambio.Visible = False
        '
        'cantidadProducto
        '
        Me.cantidadProducto.DataPropertyName = "cantidadProducto"
        DataGridViewCellStyle5.NullValue = "1"
        Me.cantidadProducto.DefaultCellStyle = DataGridViewCellStyle5
        Me.cantidadProducto.HeaderText = "cantidadProducto"
        Me.cantidadProducto.Name = "cantidadProducto"
        Me.cantidadProducto.ReadOnly = True
        Me.cantidadProducto.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cantidadProducto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.cantidadProducto.Visible = False
        Me.cantidadProducto.Width = 80
        '
        'puntos
        '
        Me.puntos.DataPropertyName = "puntos"
        Me.puntos.HeaderText = "Puntos"
        Me.puntos.Name = "puntos"
        Me.puntos.ReadOnly = True
        Me.puntos.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.puntos.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.puntos.Visible = False
        Me.puntos.Width = 60
        '
        'promo
        '
        Me.promo.DataPropertyName = "promo"
        Me.promo.HeaderText = "promo"
        Me.promo.Name = "promo"
        Me.promo.ReadOnly = True
        Me.promo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.promo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.promo.Visible = False
        '
        'id_promocion
        '
        Me.id_promocion.DataPropertyName = "id_promocion"
        Me.id_promocion.HeaderText = "id_promocion"
        Me.id_promocion.Name = "id_promocion"
        Me.id_promocion.ReadOnly = True
        Me.id_promocion.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.id_promocion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.id_promocion.Visible = False
        '
        'observacion
        '
        Me.observacion.DataPropertyName = "observacion"
        Me.observacion.HeaderText = "Observación"
        Me.observacion.Name = "observacion"
        Me.observacion.ReadOnly = True
        Me.observacion.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.observacion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.observacion.Width = 200
        '
        'COMPRAMINIMA
        '
        Me.COMPRAMINIMA.DataPropertyName = "compraminima"
        Me.COMPRAMINIMA.HeaderText = "COMPRAMINIMA"
        Me.COMPRAMINIMA.Name = "COMPRAMINIMA"
        Me.COMPRAMINIMA.ReadOnly = True
        Me.COMPRAMINIMA.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.COMPRAMINIMA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.COMPRAMINIMA.Visible = False
        '
        'APLICA
        '
        Me.APLICA.DataPropertyName = "aplica"
        Me.APLICA.HeaderText = "APLICA"
        Me.APLICA.Name = "APLICA"
        Me.APLICA.ReadOnly = True
        Me.APLICA.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.APLICA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.APLICA.Visible = False
        '
        'FormDetallesVentas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(657, 533)
        Me.ControlBox = False
        Me.Controls.Add(Me.gridDetalles)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MinimumSize = New System.Drawing.Size(500, 39)
        Me.Name = "FormDetallesVentas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Detalles del Pedido"
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.gridDetalles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbIdVenta As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As Timer
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txtObservacion As TextBox
    Friend WithEvents gridDetalles As DataGridView
    Friend WithEvents Cantidad As DataGridViewTextBoxColumn
    Friend WithEvents cantidad_extra As DataGridViewTextBoxColumn
    Friend WithEvents ID_ARTICULO As DataGridViewTextBoxColumn
    Friend WithEvents Articulo As DataGridViewTextBoxColumn
    Friend WithEvents Precio As DataGridViewTextBoxColumn
    Friend WithEvents PRECIOUNITARIO As DataGridViewTextBoxColumn
    Friend WithEvents compuesto As DataGridViewTextBoxColumn
    Friend WithEvents id_depende As DataGridViewTextBoxColumn
    Friend WithEvents id_cambio As DataGridViewTextBoxColumn
    Friend WithEvents cantidadProducto As DataGridViewTextBoxColumn
    Friend WithEvents puntos As DataGridViewTextBoxColumn
    Friend WithEvents promo As DataGridViewTextBoxColumn
    Friend WithEvents id_promocion As DataGridViewTextBoxColumn
    Friend WithEvents observacion As DataGridViewTextBoxColumn
    Friend WithEvents COMPRAMINIMA As DataGridViewTextBoxColumn
    Friend WithEvents APLICA As DataGridViewTextBoxColumn
    Friend WithEvents btnSalir As Button
End Class
