<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPagoVenta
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtTotalVenta = New System.Windows.Forms.TextBox()
        Me.txtCambio = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt_ComisionTarjeta = New System.Windows.Forms.TextBox()
        Me.txtOperacion = New System.Windows.Forms.TextBox()
        Me.lbOperacion = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSeleccion = New System.Windows.Forms.TextBox()
        Me.btnLimpiar = New System.Windows.Forms.Button()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.txtTotalRecibido = New System.Windows.Forms.TextBox()
        Me.btnTarjeta = New System.Windows.Forms.Button()
        Me.btnEfectivo = New System.Windows.Forms.Button()
        Me.txtEfectivo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.gridPagos = New System.Windows.Forms.DataGridView()
        Me.ID_TIPOPAGOVENTA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FORMADEPAGO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IMPORTE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IMPORTEREAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnCobrar = New System.Windows.Forms.Button()
        Me.btnRegresar = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.pnlOpcionesPruebas = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.grpSalidaRepartidor = New System.Windows.Forms.GroupBox()
        Me.btnCancelarSalidaRepartidor = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbOpcionesPruebas = New System.Windows.Forms.ComboBox()
        Me.btnAceptarSalidaRepartidor = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.gridPagos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOpcionesPruebas.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.grpSalidaRepartidor.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtTotalVenta
        '
        Me.txtTotalVenta.BackColor = System.Drawing.Color.Gold
        Me.txtTotalVenta.Font = New System.Drawing.Font("Segoe UI", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalVenta.ForeColor = System.Drawing.SystemColors.MenuText
        Me.txtTotalVenta.Location = New System.Drawing.Point(411, 287)
        Me.txtTotalVenta.Multiline = True
        Me.txtTotalVenta.Name = "txtTotalVenta"
        Me.txtTotalVenta.ReadOnly = True
        Me.txtTotalVenta.Size = New System.Drawing.Size(142, 40)
        Me.txtTotalVenta.TabIndex = 3
        Me.txtTotalVenta.TabStop = False
        Me.txtTotalVenta.Text = "00.00"
        Me.txtTotalVenta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCambio
        '
        Me.txtCambio.BackColor = System.Drawing.Color.Gold
        Me.txtCambio.Font = New System.Drawing.Font("Segoe UI", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCambio.ForeColor = System.Drawing.SystemColors.MenuText
        Me.txtCambio.Location = New System.Drawing.Point(411, 425)
        Me.txtCambio.Multiline = True
        Me.txtCambio.Name = "txtCambio"
        Me.txtCambio.ReadOnly = True
        Me.txtCambio.Size = New System.Drawing.Size(142, 40)
        Me.txtCambio.TabIndex = 5
        Me.txtCambio.TabStop = False
        Me.txtCambio.Text = "00.00"
        Me.txtCambio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Window
        Me.GroupBox1.Controls.Add(Me.pnlOpcionesPruebas)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txt_ComisionTarjeta)
        Me.GroupBox1.Controls.Add(Me.txtOperacion)
        Me.GroupBox1.Controls.Add(Me.lbOperacion)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtSeleccion)
        Me.GroupBox1.Controls.Add(Me.txtTotalVenta)
        Me.GroupBox1.Controls.Add(Me.btnLimpiar)
        Me.GroupBox1.Controls.Add(Me.btnGuardar)
        Me.GroupBox1.Controls.Add(Me.txtTotalRecibido)
        Me.GroupBox1.Controls.Add(Me.btnTarjeta)
        Me.GroupBox1.Controls.Add(Me.txtCambio)
        Me.GroupBox1.Controls.Add(Me.btnEfectivo)
        Me.GroupBox1.Controls.Add(Me.txtEfectivo)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.gridPagos)
        Me.GroupBox1.Controls.Add(Me.btnCobrar)
        Me.GroupBox1.Controls.Add(Me.btnRegresar)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(568, 577)
        Me.GroupBox1.TabIndex = 109
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Detalles del pago"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(196, 344)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(210, 25)
        Me.Label6.TabIndex = 126
        Me.Label6.Text = "COMISION TARJETA: $"
        '
        'txt_ComisionTarjeta
        '
        Me.txt_ComisionTarjeta.BackColor = System.Drawing.Color.Gold
        Me.txt_ComisionTarjeta.Font = New System.Drawing.Font("Segoe UI", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_ComisionTarjeta.ForeColor = System.Drawing.SystemColors.MenuText
        Me.txt_ComisionTarjeta.Location = New System.Drawing.Point(412, 333)
        Me.txt_ComisionTarjeta.Multiline = True
        Me.txt_ComisionTarjeta.Name = "txt_ComisionTarjeta"
        Me.txt_ComisionTarjeta.ReadOnly = True
        Me.txt_ComisionTarjeta.Size = New System.Drawing.Size(142, 40)
        Me.txt_ComisionTarjeta.TabIndex = 125
        Me.txt_ComisionTarjeta.TabStop = False
        Me.txt_ComisionTarjeta.Text = "00.00"
        Me.txt_ComisionTarjeta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtOperacion
        '
        Me.txtOperacion.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOperacion.Location = New System.Drawing.Point(411, 473)
        Me.txtOperacion.MaxLength = 16
        Me.txtOperacion.Name = "txtOperacion"
        Me.txtOperacion.Size = New System.Drawing.Size(142, 33)
        Me.txtOperacion.TabIndex = 121
        Me.txtOperacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtOperacion.Visible = False
        '
        'lbOperacion
        '
        Me.lbOperacion.AutoSize = True
        Me.lbOperacion.Font = New System.Drawing.Font("Segoe UI", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbOperacion.ForeColor = System.Drawing.Color.Red
        Me.lbOperacion.Location = New System.Drawing.Point(136, 473)
        Me.lbOperacion.Name = "lbOperacion"
        Me.lbOperacion.Size = New System.Drawing.Size(272, 30)
        Me.lbOperacion.TabIndex = 122
        Me.lbOperacion.Text = "NÚMERO DE OPERACIÓN:"
        Me.lbOperacion.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(269, 436)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(138, 25)
        Me.Label4.TabIndex = 120
        Me.Label4.Text = "SU CAMBIO: $"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(228, 390)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(180, 25)
        Me.Label2.TabIndex = 119
        Me.Label2.Text = "TOTAL RECIBIDO: $"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(195, 298)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(212, 25)
        Me.Label1.TabIndex = 118
        Me.Label1.Text = "TOTAL DE LA VENTA: $"
        '
        'txtSeleccion
        '
        Me.txtSeleccion.BackColor = System.Drawing.Color.White
        Me.txtSeleccion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSeleccion.Font = New System.Drawing.Font("Segoe UI", 24.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSeleccion.ForeColor = System.Drawing.Color.OrangeRed
        Me.txtSeleccion.Location = New System.Drawing.Point(7, 25)
        Me.txtSeleccion.Name = "txtSeleccion"
        Me.txtSeleccion.ReadOnly = True
        Me.txtSeleccion.Size = New System.Drawing.Size(548, 43)
        Me.txtSeleccion.TabIndex = 117
        Me.txtSeleccion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnLimpiar
        '
        Me.btnLimpiar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLimpiar.BackColor = System.Drawing.SystemColors.Control
        Me.btnLimpiar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLimpiar.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnLimpiar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLimpiar.Image = My.Resources.Resources.limpiar48x48
        Me.btnLimpiar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLimpiar.Location = New System.Drawing.Point(152, 522)
        Me.btnLimpiar.Name = "btnLimpiar"
        Me.btnLimpiar.Size = New System.Drawing.Size(115, 54)
        Me.btnLimpiar.TabIndex = 116
        Me.btnLimpiar.Text = "&Limpiar"
        Me.btnLimpiar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnLimpiar.UseVisualStyleBackColor = False
        '
        'btnGuardar
        '
        Me.btnGuardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGuardar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGuardar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnGuardar.Image = My.Resources.Resources.pendiente
        Me.btnGuardar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGuardar.Location = New System.Drawing.Point(286, 522)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(127, 54)
        Me.btnGuardar.TabIndex = 115
        Me.btnGuardar.Text = "&Guardar"
        Me.btnGuardar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'txtTotalRecibido
        '
        Me.txtTotalRecibido.BackColor = System.Drawing.Color.Gold
        Me.txtTotalRecibido.Font = New System.Drawing.Font("Segoe UI", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalRecibido.ForeColor = System.Drawing.SystemColors.MenuText
        Me.txtTotalRecibido.Location = New System.Drawing.Point(411, 379)
        Me.txtTotalRecibido.Multiline = True
        Me.txtTotalRecibido.Name = "txtTotalRecibido"
        Me.txtTotalRecibido.ReadOnly = True
        Me.txtTotalRecibido.Size = New System.Drawing.Size(142, 40)
        Me.txtTotalRecibido.TabIndex = 114
        Me.txtTotalRecibido.TabStop = False
        Me.txtTotalRecibido.Text = "00.00"
        Me.txtTotalRecibido.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnTarjeta
        '
        Me.btnTarjeta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTarjeta.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnTarjeta.Image = My.Resources.Resources.credit_cards_icon
        Me.btnTarjeta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTarjeta.Location = New System.Drawing.Point(430, 77)
        Me.btnTarjeta.Name = "btnTarjeta"
        Me.btnTarjeta.Size = New System.Drawing.Size(120, 56)
        Me.btnTarjeta.TabIndex = 112
        Me.btnTarjeta.Text = "&Tarjeta"
        Me.btnTarjeta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTarjeta.UseVisualStyleBackColor = True
        '
        'btnEfectivo
        '
        Me.btnEfectivo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEfectivo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnEfectivo.Image = My.Resources.Resources.cash_icon
        Me.btnEfectivo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEfectivo.Location = New System.Drawing.Point(278, 77)
        Me.btnEfectivo.Name = "btnEfectivo"
        Me.btnEfectivo.Size = New System.Drawing.Size(128, 55)
        Me.btnEfectivo.TabIndex = 111
        Me.btnEfectivo.Text = "&Efectivo"
        Me.btnEfectivo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEfectivo.UseVisualStyleBackColor = True
        '
        'txtEfectivo
        '
        Me.txtEfectivo.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEfectivo.Location = New System.Drawing.Point(145, 91)
        Me.txtEfectivo.MaxLength = 10
        Me.txtEfectivo.Name = "txtEfectivo"
        Me.txtEfectivo.Size = New System.Drawing.Size(121, 33)
        Me.txtEfectivo.TabIndex = 109
        Me.txtEfectivo.Text = "0"
        Me.txtEfectivo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 30)
        Me.Label3.TabIndex = 110
        Me.Label3.Text = "IMPORTE: $"
        '
        'gridPagos
        '
        Me.gridPagos.AllowUserToAddRows = False
        Me.gridPagos.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gridPagos.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gridPagos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridPagos.BackgroundColor = System.Drawing.SystemColors.Window
        Me.gridPagos.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridPagos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.gridPagos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridPagos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_TIPOPAGOVENTA, Me.FORMADEPAGO, Me.IMPORTE, Me.IMPORTEREAL})
        Me.gridPagos.GridColor = System.Drawing.SystemColors.Control
        Me.gridPagos.Location = New System.Drawing.Point(4, 140)
        Me.gridPagos.MultiSelect = False
        Me.gridPagos.Name = "gridPagos"
        Me.gridPagos.ReadOnly = True
        Me.gridPagos.RowHeadersVisible = False
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gridPagos.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.gridPagos.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gridPagos.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gridPagos.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.gridPagos.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.gridPagos.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.gridPagos.RowTemplate.DividerHeight = 1
        Me.gridPagos.RowTemplate.Height = 40
        Me.gridPagos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridPagos.Size = New System.Drawing.Size(556, 190)
        Me.gridPagos.TabIndex = 13
        '
        'ID_TIPOPAGOVENTA
        '
        Me.ID_TIPOPAGOVENTA.DataPropertyName = "id_tipopagoventa"
        Me.ID_TIPOPAGOVENTA.HeaderText = "ID_TIPOPAGOVENTA"
        Me.ID_TIPOPAGOVENTA.Name = "ID_TIPOPAGOVENTA"
        Me.ID_TIPOPAGOVENTA.ReadOnly = True
        Me.ID_TIPOPAGOVENTA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ID_TIPOPAGOVENTA.Visible = False
        '
        'FORMADEPAGO
        '
        Me.FORMADEPAGO.DataPropertyName = "formadepago"
        Me.FORMADEPAGO.HeaderText = "FORMA DE PAGO"
        Me.FORMADEPAGO.MinimumWidth = 350
        Me.FORMADEPAGO.Name = "FORMADEPAGO"
        Me.FORMADEPAGO.ReadOnly = True
        Me.FORMADEPAGO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.FORMADEPAGO.Width = 350
        '
        'IMPORTE
        '
        Me.IMPORTE.DataPropertyName = "importe"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IMPORTE.DefaultCellStyle = DataGridViewCellStyle3
        Me.IMPORTE.HeaderText = "IMPORTE"
        Me.IMPORTE.MinimumWidth = 195
        Me.IMPORTE.Name = "IMPORTE"
        Me.IMPORTE.ReadOnly = True
        Me.IMPORTE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.IMPORTE.Width = 195
        '
        'IMPORTEREAL
        '
        Me.IMPORTEREAL.DataPropertyName = "importereal"
        Me.IMPORTEREAL.HeaderText = "IMPORTEREAL"
        Me.IMPORTEREAL.Name = "IMPORTEREAL"
        Me.IMPORTEREAL.ReadOnly = True
        Me.IMPORTEREAL.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.IMPORTEREAL.Visible = False
        '
        'btnCobrar
        '
        Me.btnCobrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCobrar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCobrar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnCobrar.Image = My.Resources.Resources._1395792322_ok
        Me.btnCobrar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCobrar.Location = New System.Drawing.Point(432, 522)
        Me.btnCobrar.Name = "btnCobrar"
        Me.btnCobrar.Size = New System.Drawing.Size(120, 54)
        Me.btnCobrar.TabIndex = 11
        Me.btnCobrar.Text = "&Cobrar"
        Me.btnCobrar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCobrar.UseVisualStyleBackColor = True
        '
        'btnRegresar
        '
        Me.btnRegresar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRegresar.BackColor = System.Drawing.SystemColors.Control
        Me.btnRegresar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRegresar.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnRegresar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRegresar.Image = My.Resources.Resources.close
        Me.btnRegresar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRegresar.Location = New System.Drawing.Point(5, 522)
        Me.btnRegresar.Name = "btnRegresar"
        Me.btnRegresar.Size = New System.Drawing.Size(132, 54)
        Me.btnRegresar.TabIndex = 12
        Me.btnRegresar.Text = "&Regresar"
        Me.btnRegresar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRegresar.UseVisualStyleBackColor = False
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.BackColor = System.Drawing.SystemColors.GrayText
        Me.TextBox2.Font = New System.Drawing.Font("Segoe UI", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.SystemColors.Window
        Me.TextBox2.Location = New System.Drawing.Point(5, 244)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(554, 52)
        Me.TextBox2.TabIndex = 5
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "00.00"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlOpcionesPruebas
        '
        Me.pnlOpcionesPruebas.BackColor = System.Drawing.Color.DarkOrange
        Me.pnlOpcionesPruebas.Controls.Add(Me.Panel9)
        Me.pnlOpcionesPruebas.Location = New System.Drawing.Point(151, 162)
        Me.pnlOpcionesPruebas.Name = "pnlOpcionesPruebas"
        Me.pnlOpcionesPruebas.Size = New System.Drawing.Size(275, 191)
        Me.pnlOpcionesPruebas.TabIndex = 237
        Me.pnlOpcionesPruebas.Visible = False
        '
        'Panel9
        '
        Me.Panel9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel9.BackColor = System.Drawing.SystemColors.Window
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.grpSalidaRepartidor)
        Me.Panel9.Location = New System.Drawing.Point(6, 7)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(262, 178)
        Me.Panel9.TabIndex = 230
        '
        'grpSalidaRepartidor
        '
        Me.grpSalidaRepartidor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSalidaRepartidor.Controls.Add(Me.btnCancelarSalidaRepartidor)
        Me.grpSalidaRepartidor.Controls.Add(Me.Label5)
        Me.grpSalidaRepartidor.Controls.Add(Me.cmbOpcionesPruebas)
        Me.grpSalidaRepartidor.Controls.Add(Me.btnAceptarSalidaRepartidor)
        Me.grpSalidaRepartidor.Location = New System.Drawing.Point(3, 2)
        Me.grpSalidaRepartidor.Name = "grpSalidaRepartidor"
        Me.grpSalidaRepartidor.Size = New System.Drawing.Size(254, 169)
        Me.grpSalidaRepartidor.TabIndex = 0
        Me.grpSalidaRepartidor.TabStop = False
        '
        'btnCancelarSalidaRepartidor
        '
        Me.btnCancelarSalidaRepartidor.Location = New System.Drawing.Point(132, 110)
        Me.btnCancelarSalidaRepartidor.Name = "btnCancelarSalidaRepartidor"
        Me.btnCancelarSalidaRepartidor.Size = New System.Drawing.Size(100, 37)
        Me.btnCancelarSalidaRepartidor.TabIndex = 10
        Me.btnCancelarSalidaRepartidor.Text = "CANCELAR"
        Me.btnCancelarSalidaRepartidor.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(224, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "OPCIONES PARA AMBIENTE DE PRUEBAS"
        '
        'cmbOpcionesPruebas
        '
        Me.cmbOpcionesPruebas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOpcionesPruebas.FormattingEnabled = True
        Me.cmbOpcionesPruebas.Location = New System.Drawing.Point(12, 56)
        Me.cmbOpcionesPruebas.Name = "cmbOpcionesPruebas"
        Me.cmbOpcionesPruebas.Size = New System.Drawing.Size(220, 21)
        Me.cmbOpcionesPruebas.TabIndex = 5
        '
        'btnAceptarSalidaRepartidor
        '
        Me.btnAceptarSalidaRepartidor.Location = New System.Drawing.Point(12, 110)
        Me.btnAceptarSalidaRepartidor.Name = "btnAceptarSalidaRepartidor"
        Me.btnAceptarSalidaRepartidor.Size = New System.Drawing.Size(100, 37)
        Me.btnAceptarSalidaRepartidor.TabIndex = 1
        Me.btnAceptarSalidaRepartidor.Text = "ACEPTAR"
        Me.btnAceptarSalidaRepartidor.UseVisualStyleBackColor = True
        '
        'FormPagoVenta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(577, 585)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormPagoVenta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Forma de Pago "
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.gridPagos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOpcionesPruebas.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.grpSalidaRepartidor.ResumeLayout(False)
        Me.grpSalidaRepartidor.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtTotalVenta As System.Windows.Forms.TextBox
    Friend WithEvents txtCambio As System.Windows.Forms.TextBox
    Friend WithEvents btnCobrar As System.Windows.Forms.Button
    Friend WithEvents btnRegresar As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnTarjeta As System.Windows.Forms.Button
    Friend WithEvents btnEfectivo As System.Windows.Forms.Button
    Friend WithEvents txtEfectivo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents gridPagos As System.Windows.Forms.DataGridView
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalRecibido As System.Windows.Forms.TextBox
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents ID_TIPOPAGOVENTA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FORMADEPAGO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IMPORTE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IMPORTEREAL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnLimpiar As System.Windows.Forms.Button
    Friend WithEvents txtSeleccion As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtOperacion As System.Windows.Forms.TextBox
    Friend WithEvents lbOperacion As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_ComisionTarjeta As System.Windows.Forms.TextBox
    Friend WithEvents pnlOpcionesPruebas As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents grpSalidaRepartidor As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancelarSalidaRepartidor As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbOpcionesPruebas As System.Windows.Forms.ComboBox
    Friend WithEvents btnAceptarSalidaRepartidor As System.Windows.Forms.Button

End Class
