<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCargarComprasManual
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCargarComprasManual))
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupArticulos = New System.Windows.Forms.GroupBox()
        Me.txtIDCompra = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.checkImprimir = New System.Windows.Forms.CheckBox()
        Me.lbFolioCapturado = New System.Windows.Forms.Label()
        Me.lbIdsucursal = New System.Windows.Forms.Label()
        Me.btnAgregar = New System.Windows.Forms.Button()
        Me.txtTotalPrecio = New System.Windows.Forms.TextBox()
        Me.txtRango = New System.Windows.Forms.TextBox()
        Me.txtUnidad = New System.Windows.Forms.TextBox()
        Me.txtPrecio = New System.Windows.Forms.TextBox()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.txtCantidad = New System.Windows.Forms.TextBox()
        Me.lblIDArticulo = New System.Windows.Forms.Label()
        Me.txtArticulo = New System.Windows.Forms.TextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtFolio = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lbltotal = New System.Windows.Forms.Label()
        Me.DataGridCompra = New System.Windows.Forms.DataGridView()
        Me.ID_ARTICULO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NOMBRE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CANTIDAD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RANGO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UNIDAD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TOTAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PRECIO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TOTALPRECIO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_comprainterna = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_inventariomovimientodetalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_compraprecioarticulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.editado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSCancelar = New System.Windows.Forms.ToolStripButton()
        Me.TSActualizar = New System.Windows.Forms.ToolStripButton()
        Me.TSGuardar = New System.Windows.Forms.ToolStripButton()
        Me.TSReimprimir = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DataGridBusquedaCodigo = New System.Windows.Forms.DataGridView()
        Me.txtPagoTotal = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.GroupArticulos.SuspendLayout()
        CType(Me.DataGridCompra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.DataGridBusquedaCodigo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Yellow
        Me.Panel2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel2.Location = New System.Drawing.Point(2, 95)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(897, 5)
        Me.Panel2.TabIndex = 160
        '
        'GroupArticulos
        '
        Me.GroupArticulos.BackColor = System.Drawing.Color.Transparent
        Me.GroupArticulos.Controls.Add(Me.txtIDCompra)
        Me.GroupArticulos.Controls.Add(Me.Button1)
        Me.GroupArticulos.Controls.Add(Me.checkImprimir)
        Me.GroupArticulos.Controls.Add(Me.lbFolioCapturado)
        Me.GroupArticulos.Controls.Add(Me.lbIdsucursal)
        Me.GroupArticulos.Controls.Add(Me.btnAgregar)
        Me.GroupArticulos.Controls.Add(Me.txtTotalPrecio)
        Me.GroupArticulos.Controls.Add(Me.txtRango)
        Me.GroupArticulos.Controls.Add(Me.txtUnidad)
        Me.GroupArticulos.Controls.Add(Me.txtPrecio)
        Me.GroupArticulos.Controls.Add(Me.txtTotal)
        Me.GroupArticulos.Controls.Add(Me.txtCantidad)
        Me.GroupArticulos.Controls.Add(Me.lblIDArticulo)
        Me.GroupArticulos.Controls.Add(Me.txtArticulo)
        Me.GroupArticulos.Controls.Add(Me.btnBuscar)
        Me.GroupArticulos.Controls.Add(Me.Label6)
        Me.GroupArticulos.Controls.Add(Me.txtFolio)
        Me.GroupArticulos.Controls.Add(Me.Label3)
        Me.GroupArticulos.Controls.Add(Me.btnNuevo)
        Me.GroupArticulos.Controls.Add(Me.Label4)
        Me.GroupArticulos.Controls.Add(Me.Label5)
        Me.GroupArticulos.Controls.Add(Me.Label7)
        Me.GroupArticulos.Controls.Add(Me.Label9)
        Me.GroupArticulos.Controls.Add(Me.lbltotal)
        Me.GroupArticulos.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupArticulos.Location = New System.Drawing.Point(4, 99)
        Me.GroupArticulos.Name = "GroupArticulos"
        Me.GroupArticulos.Size = New System.Drawing.Size(861, 150)
        Me.GroupArticulos.TabIndex = 157
        Me.GroupArticulos.TabStop = False
        Me.GroupArticulos.Text = "Compra "
        '
        'txtIDCompra
        '
        Me.txtIDCompra.Enabled = False
        Me.txtIDCompra.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIDCompra.Location = New System.Drawing.Point(870, 20)
        Me.txtIDCompra.MaxLength = 10
        Me.txtIDCompra.Name = "txtIDCompra"
        Me.txtIDCompra.Size = New System.Drawing.Size(35, 29)
        Me.txtIDCompra.TabIndex = 159
        Me.txtIDCompra.Tag = "Importe"
        Me.txtIDCompra.Visible = False
        '
        'Button1
        '
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button1.Location = New System.Drawing.Point(284, 25)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(34, 31)
        Me.Button1.TabIndex = 157
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = True
        '
        'checkImprimir
        '
        Me.checkImprimir.AutoSize = True
        Me.checkImprimir.Location = New System.Drawing.Point(413, 29)
        Me.checkImprimir.Name = "checkImprimir"
        Me.checkImprimir.Size = New System.Drawing.Size(450, 25)
        Me.checkImprimir.TabIndex = 122
        Me.checkImprimir.Text = "Imprimir Comprobante (Solo si es un gasto de sucursal)"
        Me.checkImprimir.UseVisualStyleBackColor = True
        Me.checkImprimir.Visible = False
        '
        'lbFolioCapturado
        '
        Me.lbFolioCapturado.AutoSize = True
        Me.lbFolioCapturado.Location = New System.Drawing.Point(368, 30)
        Me.lbFolioCapturado.Name = "lbFolioCapturado"
        Me.lbFolioCapturado.Size = New System.Drawing.Size(0, 21)
        Me.lbFolioCapturado.TabIndex = 121
        Me.lbFolioCapturado.Visible = False
        '
        'lbIdsucursal
        '
        Me.lbIdsucursal.AutoSize = True
        Me.lbIdsucursal.Location = New System.Drawing.Point(687, 30)
        Me.lbIdsucursal.Name = "lbIdsucursal"
        Me.lbIdsucursal.Size = New System.Drawing.Size(0, 21)
        Me.lbIdsucursal.TabIndex = 158
        Me.lbIdsucursal.Visible = False
        '
        'btnAgregar
        '
        Me.btnAgregar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAgregar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAgregar.Location = New System.Drawing.Point(741, 59)
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(115, 82)
        Me.btnAgregar.TabIndex = 5
        Me.btnAgregar.Text = "Agregar"
        Me.btnAgregar.UseVisualStyleBackColor = True
        '
        'txtTotalPrecio
        '
        Me.txtTotalPrecio.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalPrecio.Location = New System.Drawing.Point(620, 112)
        Me.txtTotalPrecio.Name = "txtTotalPrecio"
        Me.txtTotalPrecio.ReadOnly = True
        Me.txtTotalPrecio.Size = New System.Drawing.Size(115, 29)
        Me.txtTotalPrecio.TabIndex = 114
        Me.txtTotalPrecio.TabStop = False
        Me.txtTotalPrecio.Tag = "Total"
        '
        'txtRango
        '
        Me.txtRango.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRango.Location = New System.Drawing.Point(239, 157)
        Me.txtRango.Name = "txtRango"
        Me.txtRango.ReadOnly = True
        Me.txtRango.Size = New System.Drawing.Size(59, 29)
        Me.txtRango.TabIndex = 113
        Me.txtRango.TabStop = False
        Me.txtRango.Tag = "Total"
        Me.txtRango.Visible = False
        '
        'txtUnidad
        '
        Me.txtUnidad.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnidad.Location = New System.Drawing.Point(149, 112)
        Me.txtUnidad.Name = "txtUnidad"
        Me.txtUnidad.ReadOnly = True
        Me.txtUnidad.Size = New System.Drawing.Size(230, 29)
        Me.txtUnidad.TabIndex = 112
        Me.txtUnidad.TabStop = False
        Me.txtUnidad.Tag = "Cantidad"
        '
        'txtPrecio
        '
        Me.txtPrecio.Enabled = False
        Me.txtPrecio.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrecio.Location = New System.Drawing.Point(506, 112)
        Me.txtPrecio.MaxLength = 10
        Me.txtPrecio.Name = "txtPrecio"
        Me.txtPrecio.Size = New System.Drawing.Size(108, 29)
        Me.txtPrecio.TabIndex = 4
        Me.txtPrecio.Tag = "Importe"
        '
        'txtTotal
        '
        Me.txtTotal.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(385, 112)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(115, 29)
        Me.txtTotal.TabIndex = 109
        Me.txtTotal.TabStop = False
        Me.txtTotal.Tag = "Total"
        '
        'txtCantidad
        '
        Me.txtCantidad.Enabled = False
        Me.txtCantidad.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCantidad.Location = New System.Drawing.Point(70, 112)
        Me.txtCantidad.MaxLength = 10
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(73, 29)
        Me.txtCantidad.TabIndex = 3
        Me.txtCantidad.Tag = "Cantidad"
        '
        'lblIDArticulo
        '
        Me.lblIDArticulo.AutoSize = True
        Me.lblIDArticulo.Location = New System.Drawing.Point(189, 42)
        Me.lblIDArticulo.Name = "lblIDArticulo"
        Me.lblIDArticulo.Size = New System.Drawing.Size(0, 21)
        Me.lblIDArticulo.TabIndex = 100
        Me.lblIDArticulo.Visible = False
        '
        'txtArticulo
        '
        Me.txtArticulo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtArticulo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArticulo.Location = New System.Drawing.Point(71, 61)
        Me.txtArticulo.Name = "txtArticulo"
        Me.txtArticulo.Size = New System.Drawing.Size(624, 29)
        Me.txtArticulo.TabIndex = 2
        Me.txtArticulo.Tag = "Articulo"
        '
        'btnBuscar
        '
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBuscar.Location = New System.Drawing.Point(698, 59)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(34, 31)
        Me.btnBuscar.TabIndex = 97
        Me.btnBuscar.TabStop = False
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 21)
        Me.Label6.TabIndex = 99
        Me.Label6.Text = "Articulo"
        '
        'txtFolio
        '
        Me.txtFolio.AccessibleName = "1"
        Me.txtFolio.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFolio.Location = New System.Drawing.Point(71, 26)
        Me.txtFolio.Name = "txtFolio"
        Me.txtFolio.Size = New System.Drawing.Size(207, 29)
        Me.txtFolio.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(28, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 21)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Folio:"
        '
        'btnNuevo
        '
        Me.btnNuevo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNuevo.Location = New System.Drawing.Point(323, 26)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(81, 29)
        Me.btnNuevo.TabIndex = 95
        Me.btnNuevo.Text = ">>>"
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(66, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 21)
        Me.Label4.TabIndex = 116
        Me.Label4.Text = "Cantidad"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(149, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 21)
        Me.Label5.TabIndex = 117
        Me.Label5.Text = "Unidad"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(385, 92)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 21)
        Me.Label7.TabIndex = 118
        Me.Label7.Text = "Total Unidad"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(506, 92)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 21)
        Me.Label9.TabIndex = 119
        Me.Label9.Text = "Precio"
        '
        'lbltotal
        '
        Me.lbltotal.AutoSize = True
        Me.lbltotal.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotal.Location = New System.Drawing.Point(620, 92)
        Me.lbltotal.Name = "lbltotal"
        Me.lbltotal.Size = New System.Drawing.Size(89, 21)
        Me.lbltotal.TabIndex = 120
        Me.lbltotal.Text = "Total Precio"
        '
        'DataGridCompra
        '
        Me.DataGridCompra.AllowUserToAddRows = False
        Me.DataGridCompra.AllowUserToDeleteRows = False
        Me.DataGridCompra.AllowUserToResizeRows = False
        Me.DataGridCompra.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridCompra.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_ARTICULO, Me.NOMBRE, Me.CANTIDAD, Me.RANGO, Me.UNIDAD, Me.TOTAL, Me.PRECIO, Me.TOTALPRECIO, Me.id_comprainterna, Me.id_inventariomovimientodetalle, Me.id_compraprecioarticulo, Me.editado})
        Me.DataGridCompra.Location = New System.Drawing.Point(1, 255)
        Me.DataGridCompra.Name = "DataGridCompra"
        Me.DataGridCompra.RowHeadersVisible = False
        Me.DataGridCompra.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridCompra.Size = New System.Drawing.Size(866, 349)
        Me.DataGridCompra.TabIndex = 181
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
        'NOMBRE
        '
        Me.NOMBRE.DataPropertyName = "NOMBRE"
        Me.NOMBRE.HeaderText = "NOMBRE"
        Me.NOMBRE.Name = "NOMBRE"
        Me.NOMBRE.ReadOnly = True
        Me.NOMBRE.Width = 260
        '
        'CANTIDAD
        '
        Me.CANTIDAD.DataPropertyName = "CANTIDAD"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "N4"
        DataGridViewCellStyle18.NullValue = Nothing
        Me.CANTIDAD.DefaultCellStyle = DataGridViewCellStyle18
        Me.CANTIDAD.HeaderText = "CANTIDAD"
        Me.CANTIDAD.MaxInputLength = 10
        Me.CANTIDAD.Name = "CANTIDAD"
        Me.CANTIDAD.ReadOnly = True
        Me.CANTIDAD.Width = 80
        '
        'RANGO
        '
        Me.RANGO.DataPropertyName = "RANGO"
        Me.RANGO.HeaderText = "RANGO"
        Me.RANGO.Name = "RANGO"
        Me.RANGO.ReadOnly = True
        Me.RANGO.Visible = False
        Me.RANGO.Width = 120
        '
        'UNIDAD
        '
        Me.UNIDAD.DataPropertyName = "UNIDAD"
        Me.UNIDAD.HeaderText = "UNIDAD"
        Me.UNIDAD.Name = "UNIDAD"
        Me.UNIDAD.ReadOnly = True
        Me.UNIDAD.Width = 210
        '
        'TOTAL
        '
        Me.TOTAL.DataPropertyName = "TOTAL"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TOTAL.DefaultCellStyle = DataGridViewCellStyle21
        Me.TOTAL.HeaderText = "TOTAL UNIDAD"
        Me.TOTAL.Name = "TOTAL"
        Me.TOTAL.ReadOnly = True
        '
        'PRECIO
        '
        Me.PRECIO.DataPropertyName = "PRECIO"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "N4"
        DataGridViewCellStyle19.NullValue = Nothing
        Me.PRECIO.DefaultCellStyle = DataGridViewCellStyle19
        Me.PRECIO.HeaderText = "PRECIO"
        Me.PRECIO.MaxInputLength = 10
        Me.PRECIO.Name = "PRECIO"
        Me.PRECIO.ReadOnly = True
        Me.PRECIO.Width = 90
        '
        'TOTALPRECIO
        '
        Me.TOTALPRECIO.DataPropertyName = "TOTALPRECIO"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "N2"
        DataGridViewCellStyle20.NullValue = Nothing
        Me.TOTALPRECIO.DefaultCellStyle = DataGridViewCellStyle20
        Me.TOTALPRECIO.HeaderText = "TOTAL PRECIO"
        Me.TOTALPRECIO.Name = "TOTALPRECIO"
        Me.TOTALPRECIO.ReadOnly = True
        '
        'id_comprainterna
        '
        Me.id_comprainterna.HeaderText = "ID_COMPRAINTERNA"
        Me.id_comprainterna.Name = "id_comprainterna"
        Me.id_comprainterna.ReadOnly = True
        Me.id_comprainterna.Visible = False
        '
        'id_inventariomovimientodetalle
        '
        Me.id_inventariomovimientodetalle.HeaderText = "ID_INVENTARIOMOVIMIENTODETALLE"
        Me.id_inventariomovimientodetalle.Name = "id_inventariomovimientodetalle"
        Me.id_inventariomovimientodetalle.ReadOnly = True
        Me.id_inventariomovimientodetalle.Visible = False
        '
        'id_compraprecioarticulo
        '
        Me.id_compraprecioarticulo.HeaderText = "ID_COMPRAPRECIOARTICULO"
        Me.id_compraprecioarticulo.Name = "id_compraprecioarticulo"
        Me.id_compraprecioarticulo.ReadOnly = True
        Me.id_compraprecioarticulo.Visible = False
        '
        'editado
        '
        DataGridViewCellStyle22.NullValue = "0"
        Me.editado.DefaultCellStyle = DataGridViewCellStyle22
        Me.editado.HeaderText = "EDITADO"
        Me.editado.Name = "editado"
        Me.editado.ReadOnly = True
        Me.editado.Visible = False
        '
        'ToolStrip
        '
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.BackColor = System.Drawing.Color.White
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSCancelar, Me.TSActualizar, Me.TSGuardar, Me.TSReimprimir, Me.TSSalir})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(-1, -3)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(897, 96)
        Me.ToolStrip.TabIndex = 158
        Me.ToolStrip.Text = "ToolStrip"
        '
        'TSCancelar
        '
        Me.TSCancelar.Enabled = False
        Me.TSCancelar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSCancelar.Image = Global.WindowsApplication1.My.Resources.Resources.delete
        Me.TSCancelar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSCancelar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSCancelar.Margin = New System.Windows.Forms.Padding(0, 1, 15, 2)
        Me.TSCancelar.Name = "TSCancelar"
        Me.TSCancelar.Size = New System.Drawing.Size(68, 93)
        Me.TSCancelar.Text = "Cancelar"
        Me.TSCancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSCancelar.ToolTipText = "Insertar Pedido"
        Me.TSCancelar.Visible = False
        '
        'TSActualizar
        '
        Me.TSActualizar.Enabled = False
        Me.TSActualizar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSActualizar.Image = CType(resources.GetObject("TSActualizar.Image"), System.Drawing.Image)
        Me.TSActualizar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSActualizar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSActualizar.Margin = New System.Windows.Forms.Padding(0, 1, 15, 2)
        Me.TSActualizar.Name = "TSActualizar"
        Me.TSActualizar.Size = New System.Drawing.Size(71, 93)
        Me.TSActualizar.Text = "Actualizar"
        Me.TSActualizar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSActualizar.ToolTipText = "Insertar Pedido"
        Me.TSActualizar.Visible = False
        '
        'TSGuardar
        '
        Me.TSGuardar.Enabled = False
        Me.TSGuardar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSGuardar.Image = Global.WindowsApplication1.My.Resources.Resources.Save_as
        Me.TSGuardar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSGuardar.Margin = New System.Windows.Forms.Padding(0, 1, 15, 2)
        Me.TSGuardar.Name = "TSGuardar"
        Me.TSGuardar.Size = New System.Drawing.Size(68, 93)
        Me.TSGuardar.Text = "Guardar"
        Me.TSGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSGuardar.ToolTipText = "Guardar Pedido"
        Me.TSGuardar.Visible = False
        '
        'TSReimprimir
        '
        Me.TSReimprimir.Enabled = False
        Me.TSReimprimir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSReimprimir.Image = CType(resources.GetObject("TSReimprimir.Image"), System.Drawing.Image)
        Me.TSReimprimir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSReimprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSReimprimir.Margin = New System.Windows.Forms.Padding(0, 1, 15, 2)
        Me.TSReimprimir.Name = "TSReimprimir"
        Me.TSReimprimir.Size = New System.Drawing.Size(76, 93)
        Me.TSReimprimir.Text = "Reimprimir"
        Me.TSReimprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSReimprimir.ToolTipText = "Reimprimir el folio"
        Me.TSReimprimir.Visible = False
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
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel1.Location = New System.Drawing.Point(2, 86)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(897, 9)
        Me.Panel1.TabIndex = 159
        '
        'DataGridBusquedaCodigo
        '
        Me.DataGridBusquedaCodigo.AllowUserToAddRows = False
        Me.DataGridBusquedaCodigo.AllowUserToDeleteRows = False
        Me.DataGridBusquedaCodigo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridBusquedaCodigo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridBusquedaCodigo.Location = New System.Drawing.Point(961, 191)
        Me.DataGridBusquedaCodigo.Name = "DataGridBusquedaCodigo"
        Me.DataGridBusquedaCodigo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridBusquedaCodigo.Size = New System.Drawing.Size(41, 20)
        Me.DataGridBusquedaCodigo.TabIndex = 182
        '
        'txtPagoTotal
        '
        Me.txtPagoTotal.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPagoTotal.Location = New System.Drawing.Point(689, 610)
        Me.txtPagoTotal.Name = "txtPagoTotal"
        Me.txtPagoTotal.ReadOnly = True
        Me.txtPagoTotal.Size = New System.Drawing.Size(168, 29)
        Me.txtPagoTotal.TabIndex = 183
        Me.txtPagoTotal.TabStop = False
        Me.txtPagoTotal.Tag = "Total"
        Me.txtPagoTotal.Text = "0"
        Me.txtPagoTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(592, 614)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 21)
        Me.Label1.TabIndex = 184
        Me.Label1.Text = "Pago Total: $"
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.Location = New System.Drawing.Point(729, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(140, 97)
        Me.PictureBox2.TabIndex = 189
        Me.PictureBox2.TabStop = False
        '
        'FormCargarComprasManual
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(869, 644)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtPagoTotal)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridBusquedaCodigo)
        Me.Controls.Add(Me.DataGridCompra)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupArticulos)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.ToolStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCargarComprasManual"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cargar Compras Manual"
        Me.GroupArticulos.ResumeLayout(False)
        Me.GroupArticulos.PerformLayout()
        CType(Me.DataGridCompra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.DataGridBusquedaCodigo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupArticulos As System.Windows.Forms.GroupBox
    Friend WithEvents txtFolio As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents DataGridCompra As System.Windows.Forms.DataGridView
    Friend WithEvents TSActualizar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtUnidad As System.Windows.Forms.TextBox
    Friend WithEvents txtPrecio As System.Windows.Forms.TextBox
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtCantidad As System.Windows.Forms.TextBox
    Friend WithEvents lblIDArticulo As System.Windows.Forms.Label
    Friend WithEvents txtArticulo As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DataGridBusquedaCodigo As System.Windows.Forms.DataGridView
    Friend WithEvents txtRango As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalPrecio As System.Windows.Forms.TextBox
    Friend WithEvents btnAgregar As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lbltotal As System.Windows.Forms.Label
    Friend WithEvents txtPagoTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbFolioCapturado As System.Windows.Forms.Label
    Friend WithEvents TSCancelar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ID_ARTICULO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NOMBRE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CANTIDAD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RANGO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UNIDAD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TOTAL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PRECIO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TOTALPRECIO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_comprainterna As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_inventariomovimientodetalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_compraprecioarticulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents editado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents checkImprimir As System.Windows.Forms.CheckBox
    Friend WithEvents TSGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lbIdsucursal As System.Windows.Forms.Label
    Friend WithEvents txtIDCompra As System.Windows.Forms.TextBox
    Friend WithEvents TSReimprimir As System.Windows.Forms.ToolStripButton
End Class
