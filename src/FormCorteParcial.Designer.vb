<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCorteParcial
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCorteParcial))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lbFecha = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TSGuardar = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.panelConfirmacion = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbCantidadNTB = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbCantidadNTBLetra = New System.Windows.Forms.Label()
        Me.btnCerrar = New System.Windows.Forms.Button()
        Me.lbFrase = New System.Windows.Forms.Label()
        Me.txtRespuesta = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lbCantidad = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnVolver = New System.Windows.Forms.Button()
        Me.btnRetiro = New System.Windows.Forms.Button()
        Me.lbCantidadLetra = New System.Windows.Forms.Label()
        Me.lblDenominaciones = New System.Windows.Forms.Label()
        Me.dgvDenominaciones = New System.Windows.Forms.DataGridView()
        Me.btnAceptarPuntero = New System.Windows.Forms.Button()
        Me.txtTotalPuntero = New System.Windows.Forms.TextBox()
        Me.lblTotalPuntero = New System.Windows.Forms.Label()
        Me.pnlPuntero = New System.Windows.Forms.Panel()
        Me.pnlPrincipal = New System.Windows.Forms.Panel()
        Me.txtDiferenciaNTB = New System.Windows.Forms.TextBox()
        Me.lblDiferenciaNTB = New System.Windows.Forms.Label()
        Me.lbMensaje = New System.Windows.Forms.Label()
        Me.txtOperacion = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbIDusuario = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnAgregar = New System.Windows.Forms.Button()
        Me.gridGasto = New System.Windows.Forms.DataGridView()
        Me.detalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gasto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_gasto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtTotalGasto = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbIDusuariosucursal = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnUMostrador = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtUmostrador = New System.Windows.Forms.TextBox()
        Me.txtDiferenciaM = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.panelConfirmacion.SuspendLayout()
        CType(Me.dgvDenominaciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPuntero.SuspendLayout()
        Me.pnlPrincipal.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.gridGasto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbFecha
        '
        Me.lbFecha.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbFecha.AutoSize = True
        Me.lbFecha.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFecha.Location = New System.Drawing.Point(247, 44)
        Me.lbFecha.Name = "lbFecha"
        Me.lbFecha.Size = New System.Drawing.Size(69, 21)
        Me.lbFecha.TabIndex = 240
        Me.lbFecha.Text = "lbFecha"
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.Yellow
        Me.Panel4.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel4.Location = New System.Drawing.Point(3, 97)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(650, 5)
        Me.Panel4.TabIndex = 232
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.Navy
        Me.Panel3.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel3.Location = New System.Drawing.Point(3, 88)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(650, 9)
        Me.Panel3.TabIndex = 231
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(506, -1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(147, 96)
        Me.PictureBox1.TabIndex = 233
        Me.PictureBox1.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Window
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSGuardar, Me.TSSalir})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(2, 2)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(4029, 96)
        Me.ToolStrip1.TabIndex = 230
        Me.ToolStrip1.Text = "ToolStrip"
        '
        'TSGuardar
        '
        Me.TSGuardar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSGuardar.Image = My.Resources.Resources._1390967628_save
        Me.TSGuardar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSGuardar.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSGuardar.Name = "TSGuardar"
        Me.TSGuardar.Size = New System.Drawing.Size(87, 93)
        Me.TSGuardar.Text = "Fin de Turno"
        Me.TSGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSGuardar.ToolTipText = "Realizar el corte"
        '
        'TSSalir
        '
        Me.TSSalir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSalir.Image = My.Resources.Resources.logout_icon
        Me.TSSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSalir.Name = "TSSalir"
        Me.TSSalir.Size = New System.Drawing.Size(68, 93)
        Me.TSSalir.Text = "Salir"
        Me.TSSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSSalir.ToolTipText = "Salir de Ventana"
        '
        'panelConfirmacion
        '
        Me.panelConfirmacion.Controls.Add(Me.Label6)
        Me.panelConfirmacion.Controls.Add(Me.lbCantidadNTB)
        Me.panelConfirmacion.Controls.Add(Me.Label11)
        Me.panelConfirmacion.Controls.Add(Me.lbCantidadNTBLetra)
        Me.panelConfirmacion.Controls.Add(Me.btnCerrar)
        Me.panelConfirmacion.Controls.Add(Me.lbFrase)
        Me.panelConfirmacion.Controls.Add(Me.txtRespuesta)
        Me.panelConfirmacion.Controls.Add(Me.Label7)
        Me.panelConfirmacion.Controls.Add(Me.Label8)
        Me.panelConfirmacion.Controls.Add(Me.lbCantidad)
        Me.panelConfirmacion.Controls.Add(Me.Label9)
        Me.panelConfirmacion.Controls.Add(Me.btnVolver)
        Me.panelConfirmacion.Controls.Add(Me.btnRetiro)
        Me.panelConfirmacion.Controls.Add(Me.lbCantidadLetra)
        Me.panelConfirmacion.Location = New System.Drawing.Point(3, 2)
        Me.panelConfirmacion.Name = "panelConfirmacion"
        Me.panelConfirmacion.Size = New System.Drawing.Size(649, 770)
        Me.panelConfirmacion.TabIndex = 247
        Me.panelConfirmacion.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(187, 319)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 65)
        Me.Label6.TabIndex = 129
        Me.Label6.Text = "$"
        Me.Label6.Visible = False
        '
        'lbCantidadNTB
        '
        Me.lbCantidadNTB.AutoSize = True
        Me.lbCantidadNTB.Font = New System.Drawing.Font("Segoe UI", 36.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCantidadNTB.Location = New System.Drawing.Point(250, 319)
        Me.lbCantidadNTB.Name = "lbCantidadNTB"
        Me.lbCantidadNTB.Size = New System.Drawing.Size(209, 65)
        Me.lbCantidadNTB.TabIndex = 128
        Me.lbCantidadNTB.Text = "1000.00"
        Me.lbCantidadNTB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbCantidadNTB.Visible = False
        '
        'Label11
        '
        Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(5, 257)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(639, 138)
        Me.Label11.TabIndex = 127
        Me.Label11.Text = "EL ÚLTIMO RETIRO DE NTB:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label11.Visible = False
        '
        'lbCantidadNTBLetra
        '
        Me.lbCantidadNTBLetra.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbCantidadNTBLetra.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCantidadNTBLetra.Location = New System.Drawing.Point(5, 405)
        Me.lbCantidadNTBLetra.Name = "lbCantidadNTBLetra"
        Me.lbCantidadNTBLetra.Size = New System.Drawing.Size(639, 101)
        Me.lbCantidadNTBLetra.TabIndex = 130
        Me.lbCantidadNTBLetra.Text = "CANTIDAD CON LETRA"
        Me.lbCantidadNTBLetra.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnCerrar
        '
        Me.btnCerrar.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCerrar.Image = My.Resources.Resources.logout_icon
        Me.btnCerrar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCerrar.Location = New System.Drawing.Point(459, 674)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(143, 87)
        Me.btnCerrar.TabIndex = 125
        Me.btnCerrar.Text = "Salir"
        Me.btnCerrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCerrar.UseVisualStyleBackColor = True
        '
        'lbFrase
        '
        Me.lbFrase.AutoSize = True
        Me.lbFrase.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFrase.Location = New System.Drawing.Point(50, 584)
        Me.lbFrase.Name = "lbFrase"
        Me.lbFrase.Size = New System.Drawing.Size(547, 30)
        Me.lbFrase.TabIndex = 124
        Me.lbFrase.Text = " SI ESTÁ DE ACUERDO ESCRIBA ""ESTOY DE ACUERDO"""
        Me.lbFrase.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtRespuesta
        '
        Me.txtRespuesta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRespuesta.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRespuesta.Location = New System.Drawing.Point(49, 624)
        Me.txtRespuesta.Name = "txtRespuesta"
        Me.txtRespuesta.Size = New System.Drawing.Size(553, 44)
        Me.txtRespuesta.TabIndex = 123
        Me.txtRespuesta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 506)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(643, 78)
        Me.Label7.TabIndex = 122
        Me.Label7.Text = "SI LA CANTIDAD ES CORRECTA ESCRIBA LA SIGUIENTE FRASE PARA VALIDAR SU ÚLTIMO RETI" & _
            "RO"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(187, 68)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 65)
        Me.Label8.TabIndex = 121
        Me.Label8.Text = "$"
        '
        'lbCantidad
        '
        Me.lbCantidad.AutoSize = True
        Me.lbCantidad.Font = New System.Drawing.Font("Segoe UI", 36.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCantidad.Location = New System.Drawing.Point(250, 68)
        Me.lbCantidad.Name = "lbCantidad"
        Me.lbCantidad.Size = New System.Drawing.Size(209, 65)
        Me.lbCantidad.TabIndex = 120
        Me.lbCantidad.Text = "1000.00"
        Me.lbCantidad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(5, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(639, 138)
        Me.Label9.TabIndex = 119
        Me.Label9.Text = "EL ÚLTIMO RETIRO DE CAJA:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnVolver
        '
        Me.btnVolver.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVolver.Image = My.Resources.Resources.volver48x48
        Me.btnVolver.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnVolver.Location = New System.Drawing.Point(250, 674)
        Me.btnVolver.Name = "btnVolver"
        Me.btnVolver.Size = New System.Drawing.Size(143, 87)
        Me.btnVolver.TabIndex = 117
        Me.btnVolver.Text = "Regresar"
        Me.btnVolver.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnVolver.UseVisualStyleBackColor = True
        '
        'btnRetiro
        '
        Me.btnRetiro.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRetiro.Image = CType(resources.GetObject("btnRetiro.Image"), System.Drawing.Image)
        Me.btnRetiro.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRetiro.Location = New System.Drawing.Point(49, 674)
        Me.btnRetiro.Name = "btnRetiro"
        Me.btnRetiro.Size = New System.Drawing.Size(139, 87)
        Me.btnRetiro.TabIndex = 116
        Me.btnRetiro.Text = "Retirar"
        Me.btnRetiro.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRetiro.UseVisualStyleBackColor = True
        '
        'lbCantidadLetra
        '
        Me.lbCantidadLetra.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbCantidadLetra.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCantidadLetra.Location = New System.Drawing.Point(5, 154)
        Me.lbCantidadLetra.Name = "lbCantidadLetra"
        Me.lbCantidadLetra.Size = New System.Drawing.Size(639, 101)
        Me.lbCantidadLetra.TabIndex = 126
        Me.lbCantidadLetra.Text = "CANTIDAD CON LETRA"
        Me.lbCantidadLetra.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDenominaciones
        '
        Me.lblDenominaciones.AutoSize = True
        Me.lblDenominaciones.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDenominaciones.Location = New System.Drawing.Point(14, 14)
        Me.lblDenominaciones.Name = "lblDenominaciones"
        Me.lblDenominaciones.Size = New System.Drawing.Size(179, 21)
        Me.lblDenominaciones.TabIndex = 0
        Me.lblDenominaciones.Text = "Capture su final físico:"
        '
        'dgvDenominaciones
        '
        Me.dgvDenominaciones.AllowUserToAddRows = False
        Me.dgvDenominaciones.AllowUserToDeleteRows = False
        Me.dgvDenominaciones.AllowUserToResizeColumns = False
        Me.dgvDenominaciones.AllowUserToResizeRows = False
        Me.dgvDenominaciones.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDenominaciones.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDenominaciones.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvDenominaciones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvDenominaciones.DefaultCellStyle = DataGridViewCellStyle6
        Me.dgvDenominaciones.Location = New System.Drawing.Point(18, 50)
        Me.dgvDenominaciones.Name = "dgvDenominaciones"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDenominaciones.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvDenominaciones.RowHeadersVisible = False
        Me.dgvDenominaciones.Size = New System.Drawing.Size(287, 335)
        Me.dgvDenominaciones.TabIndex = 1
        '
        'btnAceptarPuntero
        '
        Me.btnAceptarPuntero.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptarPuntero.Location = New System.Drawing.Point(18, 394)
        Me.btnAceptarPuntero.Name = "btnAceptarPuntero"
        Me.btnAceptarPuntero.Size = New System.Drawing.Size(100, 27)
        Me.btnAceptarPuntero.TabIndex = 2
        Me.btnAceptarPuntero.Text = "Aceptar"
        Me.btnAceptarPuntero.UseVisualStyleBackColor = True
        '
        'txtTotalPuntero
        '
        Me.txtTotalPuntero.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalPuntero.Location = New System.Drawing.Point(213, 392)
        Me.txtTotalPuntero.Name = "txtTotalPuntero"
        Me.txtTotalPuntero.ReadOnly = True
        Me.txtTotalPuntero.Size = New System.Drawing.Size(92, 29)
        Me.txtTotalPuntero.TabIndex = 3
        Me.txtTotalPuntero.Text = "0.00"
        Me.txtTotalPuntero.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTotalPuntero
        '
        Me.lblTotalPuntero.AutoSize = True
        Me.lblTotalPuntero.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalPuntero.Location = New System.Drawing.Point(154, 396)
        Me.lblTotalPuntero.Name = "lblTotalPuntero"
        Me.lblTotalPuntero.Size = New System.Drawing.Size(52, 21)
        Me.lblTotalPuntero.TabIndex = 4
        Me.lblTotalPuntero.Text = "Total:"
        '
        'pnlPuntero
        '
        Me.pnlPuntero.BackColor = System.Drawing.Color.DodgerBlue
        Me.pnlPuntero.Controls.Add(Me.dgvDenominaciones)
        Me.pnlPuntero.Controls.Add(Me.lblTotalPuntero)
        Me.pnlPuntero.Controls.Add(Me.txtTotalPuntero)
        Me.pnlPuntero.Controls.Add(Me.btnAceptarPuntero)
        Me.pnlPuntero.Controls.Add(Me.lblDenominaciones)
        Me.pnlPuntero.Location = New System.Drawing.Point(687, 108)
        Me.pnlPuntero.Name = "pnlPuntero"
        Me.pnlPuntero.Size = New System.Drawing.Size(323, 430)
        Me.pnlPuntero.TabIndex = 248
        Me.pnlPuntero.Visible = False
        '
        'pnlPrincipal
        '
        Me.pnlPrincipal.Controls.Add(Me.txtDiferenciaNTB)
        Me.pnlPrincipal.Controls.Add(Me.lblDiferenciaNTB)
        Me.pnlPrincipal.Controls.Add(Me.lbMensaje)
        Me.pnlPrincipal.Controls.Add(Me.txtOperacion)
        Me.pnlPrincipal.Controls.Add(Me.lbFecha)
        Me.pnlPrincipal.Controls.Add(Me.Label4)
        Me.pnlPrincipal.Controls.Add(Me.lbIDusuario)
        Me.pnlPrincipal.Controls.Add(Me.GroupBox2)
        Me.pnlPrincipal.Controls.Add(Me.lbIDusuariosucursal)
        Me.pnlPrincipal.Controls.Add(Me.Label2)
        Me.pnlPrincipal.Controls.Add(Me.btnUMostrador)
        Me.pnlPrincipal.Controls.Add(Me.Label5)
        Me.pnlPrincipal.Controls.Add(Me.txtUmostrador)
        Me.pnlPrincipal.Controls.Add(Me.txtDiferenciaM)
        Me.pnlPrincipal.Controls.Add(Me.Label1)
        Me.pnlPrincipal.Location = New System.Drawing.Point(2, 102)
        Me.pnlPrincipal.Name = "pnlPrincipal"
        Me.pnlPrincipal.Size = New System.Drawing.Size(649, 487)
        Me.pnlPrincipal.TabIndex = 127
        '
        'txtDiferenciaNTB
        '
        Me.txtDiferenciaNTB.BackColor = System.Drawing.SystemColors.Window
        Me.txtDiferenciaNTB.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiferenciaNTB.Location = New System.Drawing.Point(482, 436)
        Me.txtDiferenciaNTB.Name = "txtDiferenciaNTB"
        Me.txtDiferenciaNTB.ReadOnly = True
        Me.txtDiferenciaNTB.Size = New System.Drawing.Size(132, 39)
        Me.txtDiferenciaNTB.TabIndex = 259
        Me.txtDiferenciaNTB.Text = "0"
        Me.txtDiferenciaNTB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDiferenciaNTB.Visible = False
        '
        'lblDiferenciaNTB
        '
        Me.lblDiferenciaNTB.AutoSize = True
        Me.lblDiferenciaNTB.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiferenciaNTB.Location = New System.Drawing.Point(253, 448)
        Me.lblDiferenciaNTB.Name = "lblDiferenciaNTB"
        Me.lblDiferenciaNTB.Size = New System.Drawing.Size(221, 21)
        Me.lblDiferenciaNTB.TabIndex = 260
        Me.lblDiferenciaNTB.Text = "DIFERENCIA NO TE BAJES: $"
        Me.lblDiferenciaNTB.Visible = False
        '
        'lbMensaje
        '
        Me.lbMensaje.AutoSize = True
        Me.lbMensaje.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMensaje.ForeColor = System.Drawing.Color.Red
        Me.lbMensaje.Location = New System.Drawing.Point(10, 12)
        Me.lbMensaje.Name = "lbMensaje"
        Me.lbMensaje.Size = New System.Drawing.Size(85, 25)
        Me.lbMensaje.TabIndex = 256
        Me.lbMensaje.Text = "Mensaje"
        '
        'txtOperacion
        '
        Me.txtOperacion.BackColor = System.Drawing.SystemColors.Window
        Me.txtOperacion.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOperacion.Location = New System.Drawing.Point(482, 352)
        Me.txtOperacion.Name = "txtOperacion"
        Me.txtOperacion.Size = New System.Drawing.Size(132, 39)
        Me.txtOperacion.TabIndex = 258
        Me.txtOperacion.Text = "0"
        Me.txtOperacion.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(166, 364)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(311, 21)
        Me.Label4.TabIndex = 257
        Me.Label4.Text = "NÚMERO DE OPERACIÓN DE TERMINAL"
        '
        'lbIDusuario
        '
        Me.lbIDusuario.Location = New System.Drawing.Point(532, 51)
        Me.lbIDusuario.Name = "lbIDusuario"
        Me.lbIDusuario.ReadOnly = True
        Me.lbIDusuario.Size = New System.Drawing.Size(51, 29)
        Me.lbIDusuario.TabIndex = 255
        Me.lbIDusuario.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnAgregar)
        Me.GroupBox2.Controls.Add(Me.gridGasto)
        Me.GroupBox2.Controls.Add(Me.txtTotalGasto)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(58, 117)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(556, 231)
        Me.GroupBox2.TabIndex = 254
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Gastos de sucursal"
        '
        'btnAgregar
        '
        Me.btnAgregar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnAgregar.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAgregar.Image = CType(resources.GetObject("btnAgregar.Image"), System.Drawing.Image)
        Me.btnAgregar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAgregar.Location = New System.Drawing.Point(434, 14)
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(114, 43)
        Me.btnAgregar.TabIndex = 7
        Me.btnAgregar.TabStop = False
        Me.btnAgregar.Text = "Agregar Gasto"
        Me.btnAgregar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAgregar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAgregar.UseVisualStyleBackColor = True
        '
        'gridGasto
        '
        Me.gridGasto.AllowUserToAddRows = False
        Me.gridGasto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridGasto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridGasto.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.detalle, Me.gasto, Me.id_gasto})
        Me.gridGasto.Location = New System.Drawing.Point(11, 60)
        Me.gridGasto.Name = "gridGasto"
        Me.gridGasto.ReadOnly = True
        Me.gridGasto.RowHeadersVisible = False
        Me.gridGasto.Size = New System.Drawing.Size(536, 129)
        Me.gridGasto.TabIndex = 8
        '
        'detalle
        '
        Me.detalle.HeaderText = "DETALLE DEL GASTO"
        Me.detalle.Name = "detalle"
        Me.detalle.ReadOnly = True
        Me.detalle.Width = 380
        '
        'gasto
        '
        DataGridViewCellStyle8.Format = "C2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.gasto.DefaultCellStyle = DataGridViewCellStyle8
        Me.gasto.HeaderText = "GASTO"
        Me.gasto.MaxInputLength = 5
        Me.gasto.Name = "gasto"
        Me.gasto.ReadOnly = True
        Me.gasto.Width = 150
        '
        'id_gasto
        '
        Me.id_gasto.HeaderText = "id_gasto"
        Me.id_gasto.Name = "id_gasto"
        Me.id_gasto.ReadOnly = True
        Me.id_gasto.Visible = False
        '
        'txtTotalGasto
        '
        Me.txtTotalGasto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotalGasto.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalGasto.Location = New System.Drawing.Point(415, 196)
        Me.txtTotalGasto.Name = "txtTotalGasto"
        Me.txtTotalGasto.ReadOnly = True
        Me.txtTotalGasto.Size = New System.Drawing.Size(132, 29)
        Me.txtTotalGasto.TabIndex = 8
        Me.txtTotalGasto.Text = "0"
        Me.txtTotalGasto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(237, 200)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(166, 21)
        Me.Label3.TabIndex = 52
        Me.Label3.Text = "TOTAL DE GASTOS:  $"
        '
        'lbIDusuariosucursal
        '
        Me.lbIDusuariosucursal.AutoSize = True
        Me.lbIDusuariosucursal.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIDusuariosucursal.Location = New System.Drawing.Point(478, 32)
        Me.lbIDusuariosucursal.Name = "lbIDusuariosucursal"
        Me.lbIDusuariosucursal.Size = New System.Drawing.Size(161, 21)
        Me.lbIDusuariosucursal.TabIndex = 253
        Me.lbIDusuariosucursal.Text = "lbIDusuariosucursal"
        Me.lbIDusuariosucursal.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(86, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(162, 21)
        Me.Label2.TabIndex = 252
        Me.Label2.Text = "FECHA INICIO CAJA:"
        '
        'btnUMostrador
        '
        Me.btnUMostrador.BackgroundImage = CType(resources.GetObject("btnUMostrador.BackgroundImage"), System.Drawing.Image)
        Me.btnUMostrador.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnUMostrador.Location = New System.Drawing.Point(580, 80)
        Me.btnUMostrador.Name = "btnUMostrador"
        Me.btnUMostrador.Size = New System.Drawing.Size(34, 31)
        Me.btnUMostrador.TabIndex = 250
        Me.btnUMostrador.TabStop = False
        Me.btnUMostrador.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(54, 85)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(194, 21)
        Me.Label5.TabIndex = 251
        Me.Label5.Text = "RESPONSABLE EN CAJA:"
        '
        'txtUmostrador
        '
        Me.txtUmostrador.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUmostrador.Location = New System.Drawing.Point(254, 82)
        Me.txtUmostrador.Name = "txtUmostrador"
        Me.txtUmostrador.ReadOnly = True
        Me.txtUmostrador.Size = New System.Drawing.Size(320, 29)
        Me.txtUmostrador.TabIndex = 249
        '
        'txtDiferenciaM
        '
        Me.txtDiferenciaM.BackColor = System.Drawing.SystemColors.Window
        Me.txtDiferenciaM.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiferenciaM.Location = New System.Drawing.Point(482, 394)
        Me.txtDiferenciaM.Name = "txtDiferenciaM"
        Me.txtDiferenciaM.ReadOnly = True
        Me.txtDiferenciaM.Size = New System.Drawing.Size(132, 39)
        Me.txtDiferenciaM.TabIndex = 247
        Me.txtDiferenciaM.Text = "0"
        Me.txtDiferenciaM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(253, 406)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(223, 21)
        Me.Label1.TabIndex = 248
        Me.Label1.Text = "DIFERENCIA MOSTRADOR: $"
        '
        'FormCorteParcial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(655, 776)
        Me.Controls.Add(Me.pnlPuntero)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.pnlPrincipal)
        Me.Controls.Add(Me.panelConfirmacion)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCorteParcial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "."
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.panelConfirmacion.ResumeLayout(False)
        Me.panelConfirmacion.PerformLayout()
        CType(Me.dgvDenominaciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPuntero.ResumeLayout(False)
        Me.pnlPuntero.PerformLayout()
        Me.pnlPrincipal.ResumeLayout(False)
        Me.pnlPrincipal.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.gridGasto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lbFecha As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents panelConfirmacion As System.Windows.Forms.Panel
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
    Friend WithEvents txtRespuesta As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lbCantidad As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnVolver As System.Windows.Forms.Button
    Friend WithEvents btnRetiro As System.Windows.Forms.Button
    Friend WithEvents lbCantidadLetra As System.Windows.Forms.Label
    Friend WithEvents lblDenominaciones As System.Windows.Forms.Label
    Friend WithEvents dgvDenominaciones As System.Windows.Forms.DataGridView
    Friend WithEvents btnAceptarPuntero As System.Windows.Forms.Button
    Friend WithEvents txtTotalPuntero As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalPuntero As System.Windows.Forms.Label
    Friend WithEvents pnlPuntero As System.Windows.Forms.Panel
    Friend WithEvents lbFrase As System.Windows.Forms.Label
    Friend WithEvents pnlPrincipal As System.Windows.Forms.Panel
    Friend WithEvents txtOperacion As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbMensaje As System.Windows.Forms.Label
    Friend WithEvents lbIDusuario As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAgregar As System.Windows.Forms.Button
    Friend WithEvents gridGasto As System.Windows.Forms.DataGridView
    Friend WithEvents detalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gasto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_gasto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtTotalGasto As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbIDusuariosucursal As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnUMostrador As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtUmostrador As System.Windows.Forms.TextBox
    Friend WithEvents txtDiferenciaM As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDiferenciaNTB As System.Windows.Forms.TextBox
    Friend WithEvents lblDiferenciaNTB As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbCantidadNTB As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lbCantidadNTBLetra As System.Windows.Forms.Label
End Class
