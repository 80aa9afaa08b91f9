<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCompraProveedor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCompraProveedor))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSGuardar = New System.Windows.Forms.ToolStripButton()
        Me.TSReimprimir = New System.Windows.Forms.ToolStripButton()
        Me.TSCancelar = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PanelArticulo = New System.Windows.Forms.Panel()
        Me.DataGridBusquedaCodigo = New System.Windows.Forms.DataGridView()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnAgregar = New System.Windows.Forms.Button()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.txtCantidad = New System.Windows.Forms.TextBox()
        Me.lbIdArticulo = New System.Windows.Forms.Label()
        Me.btnBuscarArticulo = New System.Windows.Forms.Button()
        Me.txtArticulo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnLimpiar = New System.Windows.Forms.Button()
        Me.lbIDSucursal = New System.Windows.Forms.Label()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.txtFolioCompra = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboProveedor = New System.Windows.Forms.ComboBox()
        Me.txtFechaActual = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtIDCompra = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DataGridCompraProveedor = New System.Windows.Forms.DataGridView()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTotalCompra = New System.Windows.Forms.TextBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.checkGasto = New System.Windows.Forms.CheckBox()
        Me.txtIdRetiroGasto = New System.Windows.Forms.TextBox()
        Me.ID_ARTICULO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ARTICULO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CANTIDAD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PRECIO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TOTAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.PanelArticulo.SuspendLayout()
        CType(Me.DataGridBusquedaCodigo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridCompraProveedor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Yellow
        Me.Panel2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel2.Location = New System.Drawing.Point(-5, 101)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(764, 5)
        Me.Panel2.TabIndex = 156
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel1.Location = New System.Drawing.Point(-5, 89)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(764, 13)
        Me.Panel1.TabIndex = 155
        '
        'ToolStrip
        '
        Me.ToolStrip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.BackColor = System.Drawing.Color.White
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSGuardar, Me.TSReimprimir, Me.TSCancelar, Me.TSSalir})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(-8, -4)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(706, 106)
        Me.ToolStrip.TabIndex = 154
        Me.ToolStrip.Text = "ToolStrip"
        '
        'TSGuardar
        '
        Me.TSGuardar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSGuardar.Image = My.Resources.Resources.Save_as
        Me.TSGuardar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSGuardar.Margin = New System.Windows.Forms.Padding(0, 1, 15, 2)
        Me.TSGuardar.Name = "TSGuardar"
        Me.TSGuardar.Size = New System.Drawing.Size(68, 103)
        Me.TSGuardar.Text = "Guardar"
        Me.TSGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSGuardar.ToolTipText = "Guardar Registro"
        '
        'TSReimprimir
        '
        Me.TSReimprimir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSReimprimir.Image = CType(resources.GetObject("TSReimprimir.Image"), System.Drawing.Image)
        Me.TSReimprimir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSReimprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSReimprimir.Margin = New System.Windows.Forms.Padding(0, 1, 15, 2)
        Me.TSReimprimir.Name = "TSReimprimir"
        Me.TSReimprimir.Size = New System.Drawing.Size(83, 103)
        Me.TSReimprimir.Text = "Re-Imprimir"
        Me.TSReimprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSReimprimir.ToolTipText = "Exportar información en pantalla a Excel"
        '
        'TSCancelar
        '
        Me.TSCancelar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSCancelar.Image = My.Resources.Resources.delete
        Me.TSCancelar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSCancelar.Margin = New System.Windows.Forms.Padding(0, 1, 15, 2)
        Me.TSCancelar.Name = "TSCancelar"
        Me.TSCancelar.Size = New System.Drawing.Size(68, 103)
        Me.TSCancelar.Text = "Cancelar"
        Me.TSCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSCancelar.ToolTipText = "Cancelar el Folio"
        '
        'TSSalir
        '
        Me.TSSalir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSalir.Image = My.Resources.Resources.salir
        Me.TSSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSalir.Name = "TSSalir"
        Me.TSSalir.Size = New System.Drawing.Size(68, 103)
        Me.TSSalir.Text = "Salir"
        Me.TSSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSSalir.ToolTipText = "Salir de Ventana"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PanelArticulo)
        Me.GroupBox2.Controls.Add(Me.btnLimpiar)
        Me.GroupBox2.Controls.Add(Me.lbIDSucursal)
        Me.GroupBox2.Controls.Add(Me.btnBuscar)
        Me.GroupBox2.Controls.Add(Me.txtFolioCompra)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.ComboProveedor)
        Me.GroupBox2.Controls.Add(Me.txtFechaActual)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtIDCompra)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(1, 110)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(692, 203)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Folio de Compra a Proveedor"
        '
        'PanelArticulo
        '
        Me.PanelArticulo.Controls.Add(Me.DataGridBusquedaCodigo)
        Me.PanelArticulo.Controls.Add(Me.Label8)
        Me.PanelArticulo.Controls.Add(Me.Label7)
        Me.PanelArticulo.Controls.Add(Me.btnAgregar)
        Me.PanelArticulo.Controls.Add(Me.txtTotal)
        Me.PanelArticulo.Controls.Add(Me.txtCantidad)
        Me.PanelArticulo.Controls.Add(Me.lbIdArticulo)
        Me.PanelArticulo.Controls.Add(Me.btnBuscarArticulo)
        Me.PanelArticulo.Controls.Add(Me.txtArticulo)
        Me.PanelArticulo.Controls.Add(Me.Label6)
        Me.PanelArticulo.Location = New System.Drawing.Point(4, 105)
        Me.PanelArticulo.Name = "PanelArticulo"
        Me.PanelArticulo.Size = New System.Drawing.Size(681, 93)
        Me.PanelArticulo.TabIndex = 159
        '
        'DataGridBusquedaCodigo
        '
        Me.DataGridBusquedaCodigo.AllowUserToAddRows = False
        Me.DataGridBusquedaCodigo.AllowUserToDeleteRows = False
        Me.DataGridBusquedaCodigo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridBusquedaCodigo.Location = New System.Drawing.Point(352, 47)
        Me.DataGridBusquedaCodigo.Name = "DataGridBusquedaCodigo"
        Me.DataGridBusquedaCodigo.ReadOnly = True
        Me.DataGridBusquedaCodigo.Size = New System.Drawing.Size(41, 31)
        Me.DataGridBusquedaCodigo.TabIndex = 164
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(182, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 21)
        Me.Label8.TabIndex = 163
        Me.Label8.Text = "Total $:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 21)
        Me.Label7.TabIndex = 162
        Me.Label7.Text = "Cantidad:"
        '
        'btnAgregar
        '
        Me.btnAgregar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnAgregar.Image = My.Resources.Resources.ok_32x32
        Me.btnAgregar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAgregar.Location = New System.Drawing.Point(450, 45)
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(177, 39)
        Me.btnAgregar.TabIndex = 8
        Me.btnAgregar.TabStop = False
        Me.btnAgregar.Text = "Agregar a la lista"
        Me.btnAgregar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAgregar.UseVisualStyleBackColor = True
        '
        'txtTotal
        '
        Me.txtTotal.AccessibleName = "1"
        Me.txtTotal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTotal.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(246, 51)
        Me.txtTotal.MaxLength = 45
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(76, 29)
        Me.txtTotal.TabIndex = 7
        Me.txtTotal.Tag = "ID de Articulo"
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCantidad
        '
        Me.txtCantidad.AccessibleName = "1"
        Me.txtCantidad.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCantidad.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCantidad.Location = New System.Drawing.Point(89, 51)
        Me.txtCantidad.MaxLength = 45
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(70, 29)
        Me.txtCantidad.TabIndex = 6
        Me.txtCantidad.Tag = "ID de Articulo"
        Me.txtCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbIdArticulo
        '
        Me.lbIdArticulo.AutoSize = True
        Me.lbIdArticulo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIdArticulo.Location = New System.Drawing.Point(19, 33)
        Me.lbIdArticulo.Name = "lbIdArticulo"
        Me.lbIdArticulo.Size = New System.Drawing.Size(0, 21)
        Me.lbIdArticulo.TabIndex = 158
        Me.lbIdArticulo.Visible = False
        '
        'btnBuscarArticulo
        '
        Me.btnBuscarArticulo.BackgroundImage = CType(resources.GetObject("btnBuscarArticulo.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscarArticulo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBuscarArticulo.Location = New System.Drawing.Point(637, 9)
        Me.btnBuscarArticulo.Name = "btnBuscarArticulo"
        Me.btnBuscarArticulo.Size = New System.Drawing.Size(34, 31)
        Me.btnBuscarArticulo.TabIndex = 157
        Me.btnBuscarArticulo.TabStop = False
        Me.btnBuscarArticulo.UseVisualStyleBackColor = True
        '
        'txtArticulo
        '
        Me.txtArticulo.AccessibleName = "1"
        Me.txtArticulo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtArticulo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArticulo.Location = New System.Drawing.Point(89, 10)
        Me.txtArticulo.MaxLength = 45
        Me.txtArticulo.Name = "txtArticulo"
        Me.txtArticulo.Size = New System.Drawing.Size(539, 29)
        Me.txtArticulo.TabIndex = 5
        Me.txtArticulo.Tag = "ID de Articulo"
        Me.txtArticulo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(19, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(67, 21)
        Me.Label6.TabIndex = 155
        Me.Label6.Text = "Artículo:"
        '
        'btnLimpiar
        '
        Me.btnLimpiar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnLimpiar.Location = New System.Drawing.Point(295, 23)
        Me.btnLimpiar.Name = "btnLimpiar"
        Me.btnLimpiar.Size = New System.Drawing.Size(51, 31)
        Me.btnLimpiar.TabIndex = 158
        Me.btnLimpiar.TabStop = False
        Me.btnLimpiar.Text = ">>>"
        Me.btnLimpiar.UseVisualStyleBackColor = True
        '
        'lbIDSucursal
        '
        Me.lbIDSucursal.AutoSize = True
        Me.lbIDSucursal.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIDSucursal.Location = New System.Drawing.Point(356, 70)
        Me.lbIDSucursal.Name = "lbIDSucursal"
        Me.lbIDSucursal.Size = New System.Drawing.Size(97, 21)
        Me.lbIDSucursal.TabIndex = 157
        Me.lbIDSucursal.Text = "lbIDSucursal"
        Me.lbIDSucursal.Visible = False
        '
        'btnBuscar
        '
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBuscar.Location = New System.Drawing.Point(250, 23)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(34, 31)
        Me.btnBuscar.TabIndex = 156
        Me.btnBuscar.TabStop = False
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'txtFolioCompra
        '
        Me.txtFolioCompra.AccessibleName = "1"
        Me.txtFolioCompra.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFolioCompra.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFolioCompra.Location = New System.Drawing.Point(93, 24)
        Me.txtFolioCompra.MaxLength = 45
        Me.txtFolioCompra.Name = "txtFolioCompra"
        Me.txtFolioCompra.Size = New System.Drawing.Size(150, 29)
        Me.txtFolioCompra.TabIndex = 1
        Me.txtFolioCompra.Tag = "ID de Articulo"
        Me.txtFolioCompra.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(45, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 21)
        Me.Label5.TabIndex = 155
        Me.Label5.Text = "Folio:"
        '
        'ComboProveedor
        '
        Me.ComboProveedor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboProveedor.FormattingEnabled = True
        Me.ComboProveedor.Location = New System.Drawing.Point(93, 65)
        Me.ComboProveedor.Name = "ComboProveedor"
        Me.ComboProveedor.Size = New System.Drawing.Size(255, 29)
        Me.ComboProveedor.TabIndex = 2
        '
        'txtFechaActual
        '
        Me.txtFechaActual.AccessibleName = ""
        Me.txtFechaActual.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFechaActual.Location = New System.Drawing.Point(512, 68)
        Me.txtFechaActual.Name = "txtFechaActual"
        Me.txtFechaActual.ReadOnly = True
        Me.txtFechaActual.Size = New System.Drawing.Size(174, 29)
        Me.txtFechaActual.TabIndex = 4
        Me.txtFechaActual.Text = "DD/MM/YYYY"
        Me.txtFechaActual.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(456, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 21)
        Me.Label3.TabIndex = 152
        Me.Label3.Text = "Fecha:"
        '
        'txtIDCompra
        '
        Me.txtIDCompra.AccessibleName = "1"
        Me.txtIDCompra.Enabled = False
        Me.txtIDCompra.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIDCompra.Location = New System.Drawing.Point(512, 27)
        Me.txtIDCompra.Name = "txtIDCompra"
        Me.txtIDCompra.ReadOnly = True
        Me.txtIDCompra.Size = New System.Drawing.Size(174, 29)
        Me.txtIDCompra.TabIndex = 3
        Me.txtIDCompra.Tag = "ID de Articulo"
        Me.txtIDCompra.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(377, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(132, 21)
        Me.Label1.TabIndex = 149
        Me.Label1.Text = "Núm. de Compra:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 21)
        Me.Label2.TabIndex = 154
        Me.Label2.Text = "Proveedor:"
        '
        'DataGridCompraProveedor
        '
        Me.DataGridCompraProveedor.AllowUserToAddRows = False
        Me.DataGridCompraProveedor.AllowUserToDeleteRows = False
        Me.DataGridCompraProveedor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridCompraProveedor.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_ARTICULO, Me.ARTICULO, Me.CANTIDAD, Me.PRECIO, Me.TOTAL})
        Me.DataGridCompraProveedor.Location = New System.Drawing.Point(-5, 318)
        Me.DataGridCompraProveedor.Name = "DataGridCompraProveedor"
        Me.DataGridCompraProveedor.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridCompraProveedor.Size = New System.Drawing.Size(701, 256)
        Me.DataGridCompraProveedor.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(480, 588)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 21)
        Me.Label4.TabIndex = 184
        Me.Label4.Text = "Total:"
        '
        'txtTotalCompra
        '
        Me.txtTotalCompra.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalCompra.Location = New System.Drawing.Point(524, 585)
        Me.txtTotalCompra.Name = "txtTotalCompra"
        Me.txtTotalCompra.ReadOnly = True
        Me.txtTotalCompra.Size = New System.Drawing.Size(168, 29)
        Me.txtTotalCompra.TabIndex = 6
        Me.txtTotalCompra.Text = "0"
        Me.txtTotalCompra.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.Location = New System.Drawing.Point(556, -2)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(140, 97)
        Me.PictureBox2.TabIndex = 189
        Me.PictureBox2.TabStop = False
        '
        'checkGasto
        '
        Me.checkGasto.AutoSize = True
        Me.checkGasto.Enabled = False
        Me.checkGasto.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.checkGasto.Location = New System.Drawing.Point(12, 588)
        Me.checkGasto.Name = "checkGasto"
        Me.checkGasto.Size = New System.Drawing.Size(374, 25)
        Me.checkGasto.TabIndex = 190
        Me.checkGasto.Text = "Gasto de Sucursal, se imprimirá un ticket de gasto"
        Me.checkGasto.UseVisualStyleBackColor = True
        '
        'txtIdRetiroGasto
        '
        Me.txtIdRetiroGasto.AccessibleName = "1"
        Me.txtIdRetiroGasto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIdRetiroGasto.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdRetiroGasto.Location = New System.Drawing.Point(392, 586)
        Me.txtIdRetiroGasto.MaxLength = 45
        Me.txtIdRetiroGasto.Name = "txtIdRetiroGasto"
        Me.txtIdRetiroGasto.ReadOnly = True
        Me.txtIdRetiroGasto.Size = New System.Drawing.Size(54, 29)
        Me.txtIdRetiroGasto.TabIndex = 191
        Me.txtIdRetiroGasto.Tag = "ID de Articulo"
        Me.txtIdRetiroGasto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtIdRetiroGasto.Visible = False
        '
        'ID_ARTICULO
        '
        Me.ID_ARTICULO.DataPropertyName = "ID_ARTICULO"
        Me.ID_ARTICULO.HeaderText = "ID_ARTICULO"
        Me.ID_ARTICULO.Name = "ID_ARTICULO"
        Me.ID_ARTICULO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ID_ARTICULO.Visible = False
        '
        'ARTICULO
        '
        Me.ARTICULO.DataPropertyName = "ARTICULO"
        Me.ARTICULO.HeaderText = "ARTICULO"
        Me.ARTICULO.Name = "ARTICULO"
        Me.ARTICULO.ReadOnly = True
        Me.ARTICULO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ARTICULO.Width = 270
        '
        'CANTIDAD
        '
        Me.CANTIDAD.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.CANTIDAD.DefaultCellStyle = DataGridViewCellStyle1
        Me.CANTIDAD.HeaderText = "CANTIDAD"
        Me.CANTIDAD.MaxInputLength = 8
        Me.CANTIDAD.Name = "CANTIDAD"
        Me.CANTIDAD.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.CANTIDAD.Width = 130
        '
        'PRECIO
        '
        Me.PRECIO.DataPropertyName = "PRECIO"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PRECIO.DefaultCellStyle = DataGridViewCellStyle2
        Me.PRECIO.HeaderText = "PRECIO UNITARIO"
        Me.PRECIO.MaxInputLength = 5
        Me.PRECIO.Name = "PRECIO"
        Me.PRECIO.ReadOnly = True
        Me.PRECIO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.PRECIO.Width = 140
        '
        'TOTAL
        '
        Me.TOTAL.DataPropertyName = "TOTAL"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TOTAL.DefaultCellStyle = DataGridViewCellStyle3
        Me.TOTAL.HeaderText = "TOTAL"
        Me.TOTAL.MaxInputLength = 10
        Me.TOTAL.Name = "TOTAL"
        Me.TOTAL.ReadOnly = True
        Me.TOTAL.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'FormCompraProveedor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(695, 617)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtIdRetiroGasto)
        Me.Controls.Add(Me.checkGasto)
        Me.Controls.Add(Me.txtTotalCompra)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.DataGridCompraProveedor)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.ToolStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "FormCompraProveedor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Compra Proveedor"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.PanelArticulo.ResumeLayout(False)
        Me.PanelArticulo.PerformLayout()
        CType(Me.DataGridBusquedaCodigo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridCompraProveedor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ToolStrip As ToolStrip
    Friend WithEvents TSGuardar As ToolStripButton
    Friend WithEvents TSReimprimir As ToolStripButton
    Friend WithEvents TSSalir As ToolStripButton
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents ComboProveedor As ComboBox
    Friend WithEvents txtFechaActual As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtIDCompra As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents DataGridCompraProveedor As DataGridView
    Friend WithEvents Label4 As Label
    Friend WithEvents txtTotalCompra As TextBox
    Friend WithEvents txtFolioCompra As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents btnBuscar As Button
    Friend WithEvents lbIDSucursal As Label
    Friend WithEvents btnLimpiar As Button
    Friend WithEvents TSCancelar As ToolStripButton
    Friend WithEvents PanelArticulo As Panel
    Friend WithEvents btnBuscarArticulo As Button
    Friend WithEvents txtArticulo As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents lbIdArticulo As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents btnAgregar As Button
    Friend WithEvents txtTotal As TextBox
    Friend WithEvents txtCantidad As TextBox
    Friend WithEvents DataGridBusquedaCodigo As DataGridView
    Friend WithEvents checkGasto As CheckBox
    Friend WithEvents txtIdRetiroGasto As TextBox
    Friend WithEvents ID_ARTICULO As DataGridViewTextBoxColumn
    Friend WithEvents ARTICULO As DataGridViewTextBoxColumn
    Friend WithEvents CANTIDAD As DataGridViewTextBoxColumn
    Friend WithEvents PRECIO As DataGridViewTextBoxColumn
    Friend WithEvents TOTAL As DataGridViewTextBoxColumn
End Class
