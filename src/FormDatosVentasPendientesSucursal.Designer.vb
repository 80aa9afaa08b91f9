<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDatosVentasPendientesSucursal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDatosVentasPendientesSucursal))
        Me.gridPendientes = New System.Windows.Forms.DataGridView()
        Me.folio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.recibido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.folio_confirmacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.usuario_confirma = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.detalle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.registro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.todo_pagado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.paso_por_el = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.detalles_de_venta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sucursales = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.boton = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.STATUS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.timerConsulta = New System.Windows.Forms.Timer(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSRefrescar = New System.Windows.Forms.ToolStripButton()
        Me.TSExcel = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.lblPorcentaje = New System.Windows.Forms.Label()
        Me.ProgressBarAreas = New System.Windows.Forms.ProgressBar()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.gridPendientes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gridPendientes
        '
        Me.gridPendientes.AllowUserToAddRows = False
        Me.gridPendientes.AllowUserToDeleteRows = False
        Me.gridPendientes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridPendientes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridPendientes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.folio, Me.sucursal, Me.recibido, Me.folio_confirmacion, Me.usuario_confirma, Me.detalle, Me.registro, Me.todo_pagado, Me.paso_por_el, Me.detalles_de_venta, Me.sucursales, Me.boton, Me.STATUS})
        Me.gridPendientes.Location = New System.Drawing.Point(2, 109)
        Me.gridPendientes.Name = "gridPendientes"
        Me.gridPendientes.ReadOnly = True
        Me.gridPendientes.RowHeadersVisible = False
        Me.gridPendientes.RowTemplate.DividerHeight = 2
        Me.gridPendientes.RowTemplate.Height = 35
        Me.gridPendientes.RowTemplate.ReadOnly = True
        Me.gridPendientes.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridPendientes.Size = New System.Drawing.Size(1008, 441)
        Me.gridPendientes.TabIndex = 0
        '
        'folio
        '
        Me.folio.DataPropertyName = "folio"
        Me.folio.HeaderText = "FOLIO"
        Me.folio.Name = "folio"
        Me.folio.ReadOnly = True
        '
        'sucursal
        '
        Me.sucursal.DataPropertyName = "id_sucursal"
        Me.sucursal.HeaderText = "sucursal"
        Me.sucursal.Name = "sucursal"
        Me.sucursal.ReadOnly = True
        Me.sucursal.Visible = False
        '
        'recibido
        '
        Me.recibido.DataPropertyName = "recibido"
        Me.recibido.HeaderText = "RECIBIDO"
        Me.recibido.Name = "recibido"
        Me.recibido.ReadOnly = True
        '
        'folio_confirmacion
        '
        Me.folio_confirmacion.DataPropertyName = "folio_confirmacion"
        Me.folio_confirmacion.HeaderText = "FOLIO CONFIRMACION"
        Me.folio_confirmacion.Name = "folio_confirmacion"
        Me.folio_confirmacion.ReadOnly = True
        '
        'usuario_confirma
        '
        Me.usuario_confirma.DataPropertyName = "usuario_confirma"
        Me.usuario_confirma.HeaderText = "USUARIO CONFIRMACION"
        Me.usuario_confirma.Name = "usuario_confirma"
        Me.usuario_confirma.ReadOnly = True
        '
        'detalle
        '
        Me.detalle.DataPropertyName = "detalle"
        Me.detalle.HeaderText = "DETALLE"
        Me.detalle.Name = "detalle"
        Me.detalle.ReadOnly = True
        '
        'registro
        '
        Me.registro.DataPropertyName = "registro"
        Me.registro.HeaderText = "REGISTRO"
        Me.registro.Name = "registro"
        Me.registro.ReadOnly = True
        Me.registro.Visible = False
        '
        'todo_pagado
        '
        Me.todo_pagado.DataPropertyName = "todo_pagado"
        Me.todo_pagado.HeaderText = "TODO PAGADO"
        Me.todo_pagado.Name = "todo_pagado"
        Me.todo_pagado.ReadOnly = True
        '
        'paso_por_el
        '
        Me.paso_por_el.DataPropertyName = "paso_por_el"
        Me.paso_por_el.HeaderText = "PASO POR EL"
        Me.paso_por_el.Name = "paso_por_el"
        Me.paso_por_el.ReadOnly = True
        '
        'detalles_de_venta
        '
        Me.detalles_de_venta.DataPropertyName = "detalles_de_venta"
        Me.detalles_de_venta.HeaderText = "DETALLES DE VENTA"
        Me.detalles_de_venta.Name = "detalles_de_venta"
        Me.detalles_de_venta.ReadOnly = True
        '
        'sucursales
        '
        Me.sucursales.DataPropertyName = "sucursales"
        Me.sucursales.HeaderText = "SUCURSAL ENVIA - SUCURSAL RECIBE"
        Me.sucursales.Name = "sucursales"
        Me.sucursales.ReadOnly = True
        '
        'boton
        '
        Me.boton.DataPropertyName = "boton"
        Me.boton.HeaderText = "MAS DETALLES"
        Me.boton.Name = "boton"
        Me.boton.ReadOnly = True
        Me.boton.Text = "VER DETALLES..."
        Me.boton.ToolTipText = "Detalles de la venta"
        Me.boton.UseColumnTextForButtonValue = True
        '
        'STATUS
        '
        Me.STATUS.DataPropertyName = "status"
        Me.STATUS.HeaderText = "STATUS"
        Me.STATUS.Name = "STATUS"
        Me.STATUS.ReadOnly = True
        Me.STATUS.Visible = False
        '
        'timerConsulta
        '
        Me.timerConsulta.Interval = 5000
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Yellow
        Me.Panel2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel2.Location = New System.Drawing.Point(0, 104)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1006, 5)
        Me.Panel2.TabIndex = 55
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel1.Location = New System.Drawing.Point(0, 92)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1006, 13)
        Me.Panel1.TabIndex = 54
        '
        'ToolStrip
        '
        Me.ToolStrip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.BackColor = System.Drawing.Color.White
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSRefrescar, Me.TSExcel, Me.TSSalir})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(1, 1)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(286, 96)
        Me.ToolStrip.TabIndex = 53
        Me.ToolStrip.Text = "ToolStrip"
        '
        'TSRefrescar
        '
        Me.TSRefrescar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSRefrescar.Image = CType(resources.GetObject("TSRefrescar.Image"), System.Drawing.Image)
        Me.TSRefrescar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSRefrescar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSRefrescar.Name = "TSRefrescar"
        Me.TSRefrescar.Size = New System.Drawing.Size(96, 93)
        Me.TSRefrescar.Text = "Refrescar (F5)"
        Me.TSRefrescar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSRefrescar.ToolTipText = "Refresca la Información "
        '
        'TSExcel
        '
        Me.TSExcel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSExcel.Image = CType(resources.GetObject("TSExcel.Image"), System.Drawing.Image)
        Me.TSExcel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSExcel.Name = "TSExcel"
        Me.TSExcel.Size = New System.Drawing.Size(69, 93)
        Me.TSExcel.Text = "Excel"
        Me.TSExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSExcel.ToolTipText = "Exportar a Excel"
        '
        'TSSalir
        '
        Me.TSSalir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSalir.Image = My.Resources.Resources.salir
        Me.TSSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSalir.Name = "TSSalir"
        Me.TSSalir.Size = New System.Drawing.Size(74, 93)
        Me.TSSalir.Text = "Salir (ESC)"
        Me.TSSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSSalir.ToolTipText = "Cerrar la venta"
        '
        'lblPorcentaje
        '
        Me.lblPorcentaje.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPorcentaje.AutoSize = True
        Me.lblPorcentaje.BackColor = System.Drawing.Color.Transparent
        Me.lblPorcentaje.Location = New System.Drawing.Point(109, 556)
        Me.lblPorcentaje.Name = "lblPorcentaje"
        Me.lblPorcentaje.Size = New System.Drawing.Size(13, 13)
        Me.lblPorcentaje.TabIndex = 137
        Me.lblPorcentaje.Text = "0"
        Me.lblPorcentaje.Visible = False
        '
        'ProgressBarAreas
        '
        Me.ProgressBarAreas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarAreas.Location = New System.Drawing.Point(133, 554)
        Me.ProgressBarAreas.Name = "ProgressBarAreas"
        Me.ProgressBarAreas.Size = New System.Drawing.Size(771, 15)
        Me.ProgressBarAreas.TabIndex = 136
        Me.ProgressBarAreas.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(868, -1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(140, 104)
        Me.PictureBox1.TabIndex = 138
        Me.PictureBox1.TabStop = False
        '
        'FormDatosVentasPendientesSucursal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(1008, 572)
        Me.Controls.Add(Me.lblPorcentaje)
        Me.Controls.Add(Me.ProgressBarAreas)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.gridPendientes)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormDatosVentasPendientesSucursal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Detalles de Ventas Pendientes"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.gridPendientes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gridPendientes As System.Windows.Forms.DataGridView
    Friend WithEvents timerConsulta As System.Windows.Forms.Timer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents TSExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSRefrescar As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblPorcentaje As System.Windows.Forms.Label
    Friend WithEvents ProgressBarAreas As System.Windows.Forms.ProgressBar
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents folio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents recibido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents folio_confirmacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents usuario_confirma As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents detalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents registro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents todo_pagado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents paso_por_el As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents detalles_de_venta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sucursales As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents boton As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents STATUS As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
