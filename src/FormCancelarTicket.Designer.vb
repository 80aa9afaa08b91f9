<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCancelarTicket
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCancelarTicket))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TSCancelar = New System.Windows.Forms.ToolStripButton()
        Me.TSCancelarCorte = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFolio = New System.Windows.Forms.TextBox()
        Me.txtFecha = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtMotivo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbIdCaja = New System.Windows.Forms.Label()
        Me.lbIdCajaSuc = New System.Windows.Forms.Label()
        Me.DataGridVenta = New System.Windows.Forms.DataGridView()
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
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.FechaVenta = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridVenta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.Yellow
        Me.Panel4.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel4.Location = New System.Drawing.Point(-246, 100)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(923, 6)
        Me.Panel4.TabIndex = 47
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.Navy
        Me.Panel3.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel3.Location = New System.Drawing.Point(-221, 92)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(898, 10)
        Me.Panel3.TabIndex = 46
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSCancelar, Me.TSCancelarCorte, Me.TSSalir})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(-6, 2)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(683, 91)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip"
        '
        'TSCancelar
        '
        Me.TSCancelar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSCancelar.Image = My.Resources.Resources.delete
        Me.TSCancelar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSCancelar.Name = "TSCancelar"
        Me.TSCancelar.Size = New System.Drawing.Size(80, 88)
        Me.TSCancelar.Text = "Cancelar"
        Me.TSCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSCancelar.ToolTipText = "CANCELAR"
        '
        'TSCancelarCorte
        '
        Me.TSCancelarCorte.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSCancelarCorte.Image = My.Resources.Resources.Save_as
        Me.TSCancelarCorte.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSCancelarCorte.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSCancelarCorte.Name = "TSCancelarCorte"
        Me.TSCancelarCorte.Size = New System.Drawing.Size(125, 88)
        Me.TSCancelarCorte.Text = "Cancelar Corte"
        Me.TSCancelarCorte.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSCancelarCorte.ToolTipText = "CANCELAR CORTE"
        '
        'TSSalir
        '
        Me.TSSalir.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSalir.Image = My.Resources.Resources.salir
        Me.TSSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSalir.Name = "TSSalir"
        Me.TSSalir.Size = New System.Drawing.Size(68, 88)
        Me.TSSalir.Text = "Salir"
        Me.TSSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSSalir.ToolTipText = "Salir de Ventana"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 117)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 21)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "Folio:"
        '
        'txtFolio
        '
        Me.txtFolio.Location = New System.Drawing.Point(77, 113)
        Me.txtFolio.Name = "txtFolio"
        Me.txtFolio.Size = New System.Drawing.Size(128, 29)
        Me.txtFolio.TabIndex = 1
        '
        'txtFecha
        '
        Me.txtFecha.Location = New System.Drawing.Point(76, 153)
        Me.txtFecha.Name = "txtFecha"
        Me.txtFecha.ReadOnly = True
        Me.txtFecha.Size = New System.Drawing.Size(128, 29)
        Me.txtFecha.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 157)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 21)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "Fecha:"
        '
        'txtTotal
        '
        Me.txtTotal.Location = New System.Drawing.Point(278, 114)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(128, 29)
        Me.txtTotal.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(226, 118)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 21)
        Me.Label3.TabIndex = 52
        Me.Label3.Text = "Total:"
        '
        'txtMotivo
        '
        Me.txtMotivo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMotivo.Location = New System.Drawing.Point(78, 194)
        Me.txtMotivo.Multiline = True
        Me.txtMotivo.Name = "txtMotivo"
        Me.txtMotivo.Size = New System.Drawing.Size(596, 70)
        Me.txtMotivo.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 193)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 21)
        Me.Label4.TabIndex = 54
        Me.Label4.Text = "Motivo:"
        '
        'lbIdCaja
        '
        Me.lbIdCaja.AutoSize = True
        Me.lbIdCaja.Location = New System.Drawing.Point(362, 157)
        Me.lbIdCaja.Name = "lbIdCaja"
        Me.lbIdCaja.Size = New System.Drawing.Size(66, 21)
        Me.lbIdCaja.TabIndex = 56
        Me.lbIdCaja.Text = "lbIdCaja"
        Me.lbIdCaja.Visible = False
        '
        'lbIdCajaSuc
        '
        Me.lbIdCajaSuc.AutoSize = True
        Me.lbIdCajaSuc.Location = New System.Drawing.Point(430, 157)
        Me.lbIdCajaSuc.Name = "lbIdCajaSuc"
        Me.lbIdCajaSuc.Size = New System.Drawing.Size(91, 21)
        Me.lbIdCajaSuc.TabIndex = 57
        Me.lbIdCajaSuc.Text = "lbIdCajaSuc"
        Me.lbIdCajaSuc.Visible = False
        '
        'DataGridVenta
        '
        Me.DataGridVenta.AllowUserToAddRows = False
        Me.DataGridVenta.AllowUserToDeleteRows = False
        Me.DataGridVenta.AllowUserToResizeColumns = False
        Me.DataGridVenta.AllowUserToResizeRows = False
        Me.DataGridVenta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DataGridVenta.ColumnHeadersHeight = 30
        Me.DataGridVenta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridVenta.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Cantidad, Me.cantidad_extra, Me.ID_ARTICULO, Me.Articulo, Me.Precio, Me.PRECIOUNITARIO, Me.compuesto, Me.id_depende, Me.id_cambio, Me.cantidadProducto, Me.puntos, Me.promo, Me.id_promocion, Me.observacion, Me.COMPRAMINIMA, Me.APLICA})
        Me.DataGridVenta.Location = New System.Drawing.Point(2, 270)
        Me.DataGridVenta.MultiSelect = False
        Me.DataGridVenta.Name = "DataGridVenta"
        Me.DataGridVenta.ReadOnly = True
        Me.DataGridVenta.RowHeadersVisible = False
        Me.DataGridVenta.RowHeadersWidth = 70
        Me.DataGridVenta.RowTemplate.DividerHeight = 1
        Me.DataGridVenta.RowTemplate.Height = 30
        Me.DataGridVenta.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridVenta.Size = New System.Drawing.Size(675, 335)
        Me.DataGridVenta.TabIndex = 58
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
        Me.Cantidad.Width = 45
        '
        'cantidad_extra
        '
        Me.cantidad_extra.DataPropertyName = "cantidad_extra"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.cantidad_extra.DefaultCellStyle = DataGridViewCellStyle2
        Me.cantidad_extra.HeaderText = "Extra"
        Me.cantidad_extra.Name = "cantidad_extra"
        Me.cantidad_extra.ReadOnly = True
        Me.cantidad_extra.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cantidad_extra.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.cantidad_extra.Width = 45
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
        Me.Articulo.HeaderText = "Articulo"
        Me.Articulo.Name = "Articulo"
        Me.Articulo.ReadOnly = True
        Me.Articulo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Articulo.Width = 350
        '
        'Precio
        '
        Me.Precio.DataPropertyName = "Precio"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Precio.DefaultCellStyle = DataGridViewCellStyle3
        Me.Precio.HeaderText = "Precio"
        Me.Precio.Name = "Precio"
        Me.Precio.ReadOnly = True
        Me.Precio.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Precio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Precio.Width = 55
        '
        'PRECIOUNITARIO
        '
        Me.PRECIOUNITARIO.DataPropertyName = "PRECIOUNITARIO"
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
        Me.observacion.HeaderText = "observacion"
        Me.observacion.Name = "observacion"
        Me.observacion.ReadOnly = True
        Me.observacion.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.observacion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.observacion.Visible = False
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
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(532, -1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(147, 97)
        Me.PictureBox1.TabIndex = 187
        Me.PictureBox1.TabStop = False
        '
        'FechaVenta
        '
        Me.FechaVenta.Location = New System.Drawing.Point(278, 156)
        Me.FechaVenta.Name = "FechaVenta"
        Me.FechaVenta.Size = New System.Drawing.Size(297, 29)
        Me.FechaVenta.TabIndex = 188
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(224, 161)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 21)
        Me.Label5.TabIndex = 189
        Me.Label5.Text = "Corte:"
        '
        'FormCancelarTicket
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(680, 607)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.FechaVenta)
        Me.Controls.Add(Me.DataGridVenta)
        Me.Controls.Add(Me.lbIdCajaSuc)
        Me.Controls.Add(Me.lbIdCaja)
        Me.Controls.Add(Me.txtMotivo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtTotal)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtFecha)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtFolio)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCancelarTicket"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cancelar Ticket Venta"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridVenta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSCancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFolio As System.Windows.Forms.TextBox
    Friend WithEvents txtFecha As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMotivo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbIdCaja As System.Windows.Forms.Label
    Friend WithEvents lbIdCajaSuc As System.Windows.Forms.Label
    Friend WithEvents DataGridVenta As System.Windows.Forms.DataGridView
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cantidad_extra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID_ARTICULO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Precio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PRECIOUNITARIO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents compuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_depende As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_cambio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cantidadProducto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents puntos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents promo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_promocion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents observacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents COMPRAMINIMA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents APLICA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TSCancelarCorte As System.Windows.Forms.ToolStripButton
    Friend WithEvents FechaVenta As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
