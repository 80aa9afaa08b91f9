<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormComprasInterna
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormComprasInterna))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSGuardar = New System.Windows.Forms.ToolStripButton()
        Me.TSManual = New System.Windows.Forms.ToolStripButton()
        Me.TSNota = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtFechaActual = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtIDCompra = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGridCompra = New System.Windows.Forms.DataGridView()
        Me.ID_ARTICULO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID_LOTE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID_CODIGOBARRA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NOMBRE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CANTIDAD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UNIDAD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CANTIDADTOTAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtCodigoBarra = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtFecha = New System.Windows.Forms.TextBox()
        Me.btnMostrarPedido = New System.Windows.Forms.Button()
        Me.ComboSucursal = New System.Windows.Forms.ComboBox()
        Me.txtDetalles = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtIDVenta = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PanelNota = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lbIdSurte = New System.Windows.Forms.Label()
        Me.lbSurte = New System.Windows.Forms.Label()
        Me.lbFolio = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnLimpiar = New System.Windows.Forms.Button()
        Me.txtNota = New System.Windows.Forms.RichTextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PanelDetalles = New System.Windows.Forms.Panel()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblDetalles2 = New System.Windows.Forms.Label()
        Me.lblDetalles = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DataDetalles = New System.Windows.Forms.DataGridView()
        Me.IDARTICULO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CODIGO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ARTICULO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LOTE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CODIGOBARRA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridCompra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.PanelNota.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDetalles.SuspendLayout()
        CType(Me.DataDetalles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Yellow
        Me.Panel2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel2.Location = New System.Drawing.Point(-1, 103)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(916, 5)
        Me.Panel2.TabIndex = 152
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel1.Location = New System.Drawing.Point(-1, 90)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(916, 13)
        Me.Panel1.TabIndex = 151
        '
        'ToolStrip
        '
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.BackColor = System.Drawing.Color.White
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSGuardar, Me.TSManual, Me.TSNota, Me.TSSalir})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(-4, -1)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(702, 108)
        Me.ToolStrip.TabIndex = 150
        Me.ToolStrip.Text = "ToolStrip"
        '
        'TSGuardar
        '
        Me.TSGuardar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSGuardar.Image = Global.WindowsApplication1.My.Resources.Resources.comprainterna
        Me.TSGuardar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSGuardar.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSGuardar.Name = "TSGuardar"
        Me.TSGuardar.Size = New System.Drawing.Size(72, 105)
        Me.TSGuardar.Text = "Comprar"
        Me.TSGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSGuardar.ToolTipText = "Guardar Registro"
        '
        'TSManual
        '
        Me.TSManual.Enabled = False
        Me.TSManual.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSManual.Image = CType(resources.GetObject("TSManual.Image"), System.Drawing.Image)
        Me.TSManual.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TSManual.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSManual.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSManual.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSManual.Name = "TSManual"
        Me.TSManual.Size = New System.Drawing.Size(110, 105)
        Me.TSManual.Text = "Cargado Manual"
        Me.TSManual.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSManual.ToolTipText = "El folio ya se ha cargado manualmente"
        Me.TSManual.Visible = False
        '
        'TSNota
        '
        Me.TSNota.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSNota.Image = Global.WindowsApplication1.My.Resources.Resources.note
        Me.TSNota.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSNota.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSNota.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSNota.Name = "TSNota"
        Me.TSNota.Size = New System.Drawing.Size(106, 105)
        Me.TSNota.Text = "Nota Pendiente"
        Me.TSNota.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSNota.ToolTipText = "Crear una nota o detalle del folio "
        '
        'TSSalir
        '
        Me.TSSalir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSalir.Image = Global.WindowsApplication1.My.Resources.Resources.salir
        Me.TSSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSalir.Name = "TSSalir"
        Me.TSSalir.Size = New System.Drawing.Size(68, 105)
        Me.TSSalir.Text = "Salir"
        Me.TSSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSSalir.ToolTipText = "Salir de Ventana"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtFechaActual)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtIDCompra)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(4, 111)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(684, 67)
        Me.GroupBox2.TabIndex = 181
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Folio de Compra"
        '
        'txtFechaActual
        '
        Me.txtFechaActual.AccessibleName = ""
        Me.txtFechaActual.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFechaActual.Location = New System.Drawing.Point(443, 27)
        Me.txtFechaActual.Name = "txtFechaActual"
        Me.txtFechaActual.ReadOnly = True
        Me.txtFechaActual.Size = New System.Drawing.Size(230, 29)
        Me.txtFechaActual.TabIndex = 151
        Me.txtFechaActual.Text = "DD/MM/YYYY"
        Me.txtFechaActual.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(334, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 21)
        Me.Label3.TabIndex = 152
        Me.Label3.Text = "Fecha Compra:"
        '
        'txtIDCompra
        '
        Me.txtIDCompra.AccessibleName = "1"
        Me.txtIDCompra.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIDCompra.Location = New System.Drawing.Point(111, 27)
        Me.txtIDCompra.Name = "txtIDCompra"
        Me.txtIDCompra.ReadOnly = True
        Me.txtIDCompra.Size = New System.Drawing.Size(162, 29)
        Me.txtIDCompra.TabIndex = 150
        Me.txtIDCompra.Tag = "ID de Articulo"
        Me.txtIDCompra.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 21)
        Me.Label1.TabIndex = 149
        Me.Label1.Text = "Folio Compra:"
        '
        'DataGridCompra
        '
        Me.DataGridCompra.AllowUserToAddRows = False
        Me.DataGridCompra.AllowUserToDeleteRows = False
        Me.DataGridCompra.AllowUserToResizeRows = False
        Me.DataGridCompra.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridCompra.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_ARTICULO, Me.ID_LOTE, Me.ID_CODIGOBARRA, Me.NOMBRE, Me.CANTIDAD, Me.UNIDAD, Me.CANTIDADTOTAL})
        Me.DataGridCompra.Location = New System.Drawing.Point(-1, 305)
        Me.DataGridCompra.Name = "DataGridCompra"
        Me.DataGridCompra.ReadOnly = True
        Me.DataGridCompra.RowHeadersVisible = False
        Me.DataGridCompra.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridCompra.Size = New System.Drawing.Size(699, 345)
        Me.DataGridCompra.TabIndex = 180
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
        'ID_LOTE
        '
        Me.ID_LOTE.DataPropertyName = "ID_LOTE"
        Me.ID_LOTE.HeaderText = "ID_LOTE"
        Me.ID_LOTE.Name = "ID_LOTE"
        Me.ID_LOTE.ReadOnly = True
        Me.ID_LOTE.Visible = False
        '
        'ID_CODIGOBARRA
        '
        Me.ID_CODIGOBARRA.DataPropertyName = "ID_CODIGOBARRA"
        Me.ID_CODIGOBARRA.HeaderText = "ID_CODIGOBARRA"
        Me.ID_CODIGOBARRA.Name = "ID_CODIGOBARRA"
        Me.ID_CODIGOBARRA.ReadOnly = True
        Me.ID_CODIGOBARRA.Visible = False
        '
        'NOMBRE
        '
        Me.NOMBRE.DataPropertyName = "NOMBRE"
        Me.NOMBRE.HeaderText = "NOMBRE"
        Me.NOMBRE.Name = "NOMBRE"
        Me.NOMBRE.ReadOnly = True
        Me.NOMBRE.Width = 300
        '
        'CANTIDAD
        '
        Me.CANTIDAD.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CANTIDAD.DefaultCellStyle = DataGridViewCellStyle1
        Me.CANTIDAD.HeaderText = "CANTIDAD"
        Me.CANTIDAD.Name = "CANTIDAD"
        Me.CANTIDAD.ReadOnly = True
        '
        'UNIDAD
        '
        Me.UNIDAD.DataPropertyName = "UNIDAD"
        Me.UNIDAD.HeaderText = "UNIDAD"
        Me.UNIDAD.Name = "UNIDAD"
        Me.UNIDAD.ReadOnly = True
        Me.UNIDAD.Width = 190
        '
        'CANTIDADTOTAL
        '
        Me.CANTIDADTOTAL.DataPropertyName = "CANTIDADTOTAL"
        Me.CANTIDADTOTAL.HeaderText = "TOTAL"
        Me.CANTIDADTOTAL.Name = "CANTIDADTOTAL"
        Me.CANTIDADTOTAL.ReadOnly = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtCodigoBarra)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtFecha)
        Me.GroupBox1.Controls.Add(Me.btnMostrarPedido)
        Me.GroupBox1.Controls.Add(Me.ComboSucursal)
        Me.GroupBox1.Controls.Add(Me.txtDetalles)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtIDVenta)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(4, 180)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(684, 119)
        Me.GroupBox1.TabIndex = 179
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Folio de Venta"
        '
        'txtCodigoBarra
        '
        Me.txtCodigoBarra.AccessibleName = ""
        Me.txtCodigoBarra.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigoBarra.Location = New System.Drawing.Point(443, 86)
        Me.txtCodigoBarra.Name = "txtCodigoBarra"
        Me.txtCodigoBarra.Size = New System.Drawing.Size(230, 29)
        Me.txtCodigoBarra.TabIndex = 149
        Me.txtCodigoBarra.Tag = "ID de Articulo"
        Me.txtCodigoBarra.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(336, 89)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 21)
        Me.Label9.TabIndex = 148
        Me.Label9.Text = "Código Barra:"
        '
        'txtFecha
        '
        Me.txtFecha.AccessibleName = ""
        Me.txtFecha.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFecha.Location = New System.Drawing.Point(443, 54)
        Me.txtFecha.Name = "txtFecha"
        Me.txtFecha.ReadOnly = True
        Me.txtFecha.Size = New System.Drawing.Size(230, 29)
        Me.txtFecha.TabIndex = 145
        Me.txtFecha.Text = "DD/MM/YYYY"
        Me.txtFecha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnMostrarPedido
        '
        Me.btnMostrarPedido.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMostrarPedido.Location = New System.Drawing.Point(959, 61)
        Me.btnMostrarPedido.Name = "btnMostrarPedido"
        Me.btnMostrarPedido.Size = New System.Drawing.Size(127, 29)
        Me.btnMostrarPedido.TabIndex = 144
        Me.btnMostrarPedido.Text = "Mostrar Pedido"
        Me.btnMostrarPedido.UseVisualStyleBackColor = True
        Me.btnMostrarPedido.Visible = False
        '
        'ComboSucursal
        '
        Me.ComboSucursal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSucursal.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboSucursal.FormattingEnabled = True
        Me.ComboSucursal.Location = New System.Drawing.Point(66, 24)
        Me.ComboSucursal.Name = "ComboSucursal"
        Me.ComboSucursal.Size = New System.Drawing.Size(262, 29)
        Me.ComboSucursal.TabIndex = 140
        '
        'txtDetalles
        '
        Me.txtDetalles.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDetalles.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDetalles.Location = New System.Drawing.Point(66, 58)
        Me.txtDetalles.Multiline = True
        Me.txtDetalles.Name = "txtDetalles"
        Me.txtDetalles.ReadOnly = True
        Me.txtDetalles.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDetalles.Size = New System.Drawing.Size(262, 49)
        Me.txtDetalles.TabIndex = 137
        Me.txtDetalles.Tag = "Cantidad"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 21)
        Me.Label5.TabIndex = 136
        Me.Label5.Text = "Observ.:"
        '
        'txtIDVenta
        '
        Me.txtIDVenta.AccessibleName = ""
        Me.txtIDVenta.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIDVenta.Location = New System.Drawing.Point(443, 22)
        Me.txtIDVenta.Name = "txtIDVenta"
        Me.txtIDVenta.ReadOnly = True
        Me.txtIDVenta.Size = New System.Drawing.Size(136, 29)
        Me.txtIDVenta.TabIndex = 127
        Me.txtIDVenta.Tag = "ID de Articulo"
        Me.txtIDVenta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(368, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 21)
        Me.Label2.TabIndex = 126
        Me.Label2.Text = "Con Folio:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(20, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 21)
        Me.Label7.TabIndex = 141
        Me.Label7.Text = "Surte:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(355, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 21)
        Me.Label6.TabIndex = 147
        Me.Label6.Text = "Fecha surte:"
        '
        'PanelNota
        '
        Me.PanelNota.BackColor = System.Drawing.SystemColors.Window
        Me.PanelNota.Controls.Add(Me.GroupBox3)
        Me.PanelNota.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelNota.Location = New System.Drawing.Point(115, 259)
        Me.PanelNota.Name = "PanelNota"
        Me.PanelNota.Size = New System.Drawing.Size(495, 269)
        Me.PanelNota.TabIndex = 188
        Me.PanelNota.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.lbIdSurte)
        Me.GroupBox3.Controls.Add(Me.lbSurte)
        Me.GroupBox3.Controls.Add(Me.lbFolio)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.btnCerrar)
        Me.GroupBox3.Controls.Add(Me.btnGuardar)
        Me.GroupBox3.Controls.Add(Me.btnLimpiar)
        Me.GroupBox3.Controls.Add(Me.txtNota)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 9)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(483, 253)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Nota u observación del folio de venta"
        '
        'lbIdSurte
        '
        Me.lbIdSurte.AutoSize = True
        Me.lbIdSurte.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIdSurte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbIdSurte.Location = New System.Drawing.Point(382, 54)
        Me.lbIdSurte.Name = "lbIdSurte"
        Me.lbIdSurte.Size = New System.Drawing.Size(0, 21)
        Me.lbIdSurte.TabIndex = 145
        Me.lbIdSurte.Visible = False
        '
        'lbSurte
        '
        Me.lbSurte.AutoSize = True
        Me.lbSurte.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSurte.ForeColor = System.Drawing.Color.Red
        Me.lbSurte.Location = New System.Drawing.Point(74, 51)
        Me.lbSurte.Name = "lbSurte"
        Me.lbSurte.Size = New System.Drawing.Size(19, 21)
        Me.lbSurte.TabIndex = 144
        Me.lbSurte.Text = "0"
        '
        'lbFolio
        '
        Me.lbFolio.AutoSize = True
        Me.lbFolio.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFolio.ForeColor = System.Drawing.Color.Red
        Me.lbFolio.Location = New System.Drawing.Point(74, 26)
        Me.lbFolio.Name = "lbFolio"
        Me.lbFolio.Size = New System.Drawing.Size(19, 21)
        Me.lbFolio.TabIndex = 143
        Me.lbFolio.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(18, 51)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 21)
        Me.Label8.TabIndex = 142
        Me.Label8.Text = "Surte:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(21, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 21)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Folio:"
        '
        'btnCerrar
        '
        Me.btnCerrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCerrar.Image = Global.WindowsApplication1.My.Resources.Resources.salir24x24
        Me.btnCerrar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCerrar.Location = New System.Drawing.Point(386, 218)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(88, 32)
        Me.btnCerrar.TabIndex = 3
        Me.btnCerrar.Text = "Cerrar"
        Me.btnCerrar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCerrar.UseVisualStyleBackColor = True
        '
        'btnGuardar
        '
        Me.btnGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGuardar.Image = Global.WindowsApplication1.My.Resources.Resources.save24x24
        Me.btnGuardar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGuardar.Location = New System.Drawing.Point(260, 218)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(99, 32)
        Me.btnGuardar.TabIndex = 2
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'btnLimpiar
        '
        Me.btnLimpiar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLimpiar.Image = Global.WindowsApplication1.My.Resources.Resources.clear24x24
        Me.btnLimpiar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLimpiar.Location = New System.Drawing.Point(143, 218)
        Me.btnLimpiar.Name = "btnLimpiar"
        Me.btnLimpiar.Size = New System.Drawing.Size(88, 32)
        Me.btnLimpiar.TabIndex = 1
        Me.btnLimpiar.Text = "Limpiar"
        Me.btnLimpiar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnLimpiar.UseVisualStyleBackColor = True
        '
        'txtNota
        '
        Me.txtNota.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNota.Location = New System.Drawing.Point(12, 78)
        Me.txtNota.MaxLength = 300
        Me.txtNota.Name = "txtNota"
        Me.txtNota.Size = New System.Drawing.Size(465, 135)
        Me.txtNota.TabIndex = 0
        Me.txtNota.Text = ""
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(551, -1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(147, 97)
        Me.PictureBox1.TabIndex = 187
        Me.PictureBox1.TabStop = False
        '
        'PanelDetalles
        '
        Me.PanelDetalles.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.PanelDetalles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelDetalles.Controls.Add(Me.txtCodigo)
        Me.PanelDetalles.Controls.Add(Me.Label10)
        Me.PanelDetalles.Controls.Add(Me.lblDetalles2)
        Me.PanelDetalles.Controls.Add(Me.lblDetalles)
        Me.PanelDetalles.Controls.Add(Me.Button1)
        Me.PanelDetalles.Controls.Add(Me.DataDetalles)
        Me.PanelDetalles.Location = New System.Drawing.Point(78, 179)
        Me.PanelDetalles.Name = "PanelDetalles"
        Me.PanelDetalles.Size = New System.Drawing.Size(539, 336)
        Me.PanelDetalles.TabIndex = 216
        Me.PanelDetalles.Visible = False
        '
        'txtCodigo
        '
        Me.txtCodigo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodigo.Location = New System.Drawing.Point(78, 8)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(273, 29)
        Me.txtCodigo.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(3, 13)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 20)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "CÓDIGO"
        '
        'lblDetalles2
        '
        Me.lblDetalles2.AutoSize = True
        Me.lblDetalles2.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDetalles2.Location = New System.Drawing.Point(15, 272)
        Me.lblDetalles2.Name = "lblDetalles2"
        Me.lblDetalles2.Size = New System.Drawing.Size(0, 17)
        Me.lblDetalles2.TabIndex = 4
        '
        'lblDetalles
        '
        Me.lblDetalles.AutoSize = True
        Me.lblDetalles.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDetalles.Location = New System.Drawing.Point(9, 255)
        Me.lblDetalles.Name = "lblDetalles"
        Me.lblDetalles.Size = New System.Drawing.Size(0, 17)
        Me.lblDetalles.TabIndex = 3
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(443, 295)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(87, 36)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Cerrar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'DataDetalles
        '
        Me.DataDetalles.AllowUserToAddRows = False
        Me.DataDetalles.AllowUserToDeleteRows = False
        Me.DataDetalles.AllowUserToResizeRows = False
        Me.DataDetalles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataDetalles.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDARTICULO, Me.CODIGO, Me.ARTICULO, Me.LOTE, Me.CODIGOBARRA})
        Me.DataDetalles.Location = New System.Drawing.Point(4, 45)
        Me.DataDetalles.Name = "DataDetalles"
        Me.DataDetalles.ReadOnly = True
        Me.DataDetalles.RowHeadersVisible = False
        Me.DataDetalles.Size = New System.Drawing.Size(530, 247)
        Me.DataDetalles.TabIndex = 0
        '
        'IDARTICULO
        '
        Me.IDARTICULO.DataPropertyName = "IDARTICULO"
        Me.IDARTICULO.HeaderText = "ID_ARTICULO"
        Me.IDARTICULO.Name = "IDARTICULO"
        Me.IDARTICULO.ReadOnly = True
        Me.IDARTICULO.Visible = False
        '
        'CODIGO
        '
        Me.CODIGO.DataPropertyName = "CODIGO"
        Me.CODIGO.HeaderText = "CODIGO"
        Me.CODIGO.Name = "CODIGO"
        Me.CODIGO.ReadOnly = True
        Me.CODIGO.Width = 200
        '
        'ARTICULO
        '
        Me.ARTICULO.DataPropertyName = "ARTICULO"
        Me.ARTICULO.HeaderText = "ARTICULO"
        Me.ARTICULO.Name = "ARTICULO"
        Me.ARTICULO.ReadOnly = True
        Me.ARTICULO.Width = 320
        '
        'LOTE
        '
        Me.LOTE.DataPropertyName = "ID_LOTE"
        Me.LOTE.HeaderText = "LOTE"
        Me.LOTE.Name = "LOTE"
        Me.LOTE.ReadOnly = True
        Me.LOTE.Visible = False
        Me.LOTE.Width = 80
        '
        'CODIGOBARRA
        '
        Me.CODIGOBARRA.DataPropertyName = "CODIGOBARRA"
        Me.CODIGOBARRA.HeaderText = "CODIGOBARRA"
        Me.CODIGOBARRA.Name = "CODIGOBARRA"
        Me.CODIGOBARRA.ReadOnly = True
        Me.CODIGOBARRA.Visible = False
        '
        'FormComprasInterna
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(695, 649)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelDetalles)
        Me.Controls.Add(Me.PanelNota)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.DataGridCompra)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormComprasInterna"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Compras de Insumos"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DataGridCompra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.PanelNota.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDetalles.ResumeLayout(False)
        Me.PanelDetalles.PerformLayout()
        CType(Me.DataDetalles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents TSGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFechaActual As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtIDCompra As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridCompra As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFecha As System.Windows.Forms.TextBox
    Friend WithEvents btnMostrarPedido As System.Windows.Forms.Button
    Friend WithEvents ComboSucursal As System.Windows.Forms.ComboBox
    Friend WithEvents txtDetalles As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtIDVenta As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TSManual As System.Windows.Forms.ToolStripButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TSNota As System.Windows.Forms.ToolStripButton
    Friend WithEvents PanelNota As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents btnLimpiar As System.Windows.Forms.Button
    Friend WithEvents txtNota As System.Windows.Forms.RichTextBox
    Friend WithEvents lbSurte As System.Windows.Forms.Label
    Friend WithEvents lbFolio As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbIdSurte As System.Windows.Forms.Label
    Friend WithEvents ID_ARTICULO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID_LOTE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID_CODIGOBARRA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NOMBRE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CANTIDAD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UNIDAD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CANTIDADTOTAL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtCodigoBarra As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PanelDetalles As System.Windows.Forms.Panel
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblDetalles2 As System.Windows.Forms.Label
    Friend WithEvents lblDetalles As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataDetalles As System.Windows.Forms.DataGridView
    Friend WithEvents IDARTICULO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CODIGO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ARTICULO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LOTE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CODIGOBARRA As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
