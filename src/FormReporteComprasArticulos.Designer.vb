<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormReporteComprasArticulos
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
        Dim MEDIAProveedorCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim TOTALProveedorCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim FRECUENCIAProveedorCellStyle As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormReporteComprasArticulos))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ProgressBarAreas = New System.Windows.Forms.ProgressBar()
        Me.DataGridProveedor = New System.Windows.Forms.DataGridView()
        Me.MEDIA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TOTAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FRECUENCIA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ARTICULO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CLAVE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridArt = New System.Windows.Forms.DataGridView()
        Me.lblPorcentaje = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSInsertar = New System.Windows.Forms.ToolStripButton()
        Me.TSImprimir = New System.Windows.Forms.ToolStripButton()
        Me.TSEliminar = New System.Windows.Forms.ToolStripButton()
        Me.TSExcel = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.RadioProveedor = New System.Windows.Forms.RadioButton()
        Me.RadioArticulo = New System.Windows.Forms.RadioButton()
        Me.DateTimeFin = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DateTimeInicio = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.CLAVEPROVEEDOR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PROVEEDOR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FRECUENCIAPROVEEDOR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TOTALPROVEEDOR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MEDIAPROVEEDOR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridProveedor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridArt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProgressBarAreas
        '
        Me.ProgressBarAreas.Location = New System.Drawing.Point(29, 698)
        Me.ProgressBarAreas.Name = "ProgressBarAreas"
        Me.ProgressBarAreas.Size = New System.Drawing.Size(817, 13)
        Me.ProgressBarAreas.TabIndex = 196
        Me.ProgressBarAreas.Visible = False
        '
        'DataGridProveedor
        '
        Me.DataGridProveedor.AllowUserToAddRows = False
        Me.DataGridProveedor.AllowUserToDeleteRows = False
        Me.DataGridProveedor.AllowUserToResizeColumns = False
        Me.DataGridProveedor.AllowUserToResizeRows = False
        Me.DataGridProveedor.ColumnHeadersHeight = 25
        Me.DataGridProveedor.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CLAVEPROVEEDOR, Me.PROVEEDOR, Me.FRECUENCIAPROVEEDOR, Me.TOTALPROVEEDOR, Me.MEDIAPROVEEDOR})
        Me.DataGridProveedor.Location = New System.Drawing.Point(-1, 204)
        Me.DataGridProveedor.Name = "DataGridProveedor"
        Me.DataGridProveedor.ReadOnly = True
        Me.DataGridProveedor.RowHeadersVisible = False
        Me.DataGridProveedor.RowTemplate.DividerHeight = 1
        Me.DataGridProveedor.RowTemplate.Height = 30
        Me.DataGridProveedor.Size = New System.Drawing.Size(857, 488)
        Me.DataGridProveedor.TabIndex = 195
        '
        'MEDIA
        '
        Me.MEDIA.DataPropertyName = "MEDIA"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MEDIA.DefaultCellStyle = DataGridViewCellStyle1
        Me.MEDIA.HeaderText = "MEDIA"
        Me.MEDIA.Name = "MEDIA"
        Me.MEDIA.ReadOnly = True
        Me.MEDIA.Width = 120
        '
        'TOTAL
        '
        Me.TOTAL.DataPropertyName = "TOTAL"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TOTAL.DefaultCellStyle = DataGridViewCellStyle2
        Me.TOTAL.HeaderText = "TOTAL"
        Me.TOTAL.Name = "TOTAL"
        Me.TOTAL.ReadOnly = True
        Me.TOTAL.Width = 130
        '
        'FRECUENCIA
        '
        Me.FRECUENCIA.DataPropertyName = "FRECUENCIA"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.FRECUENCIA.DefaultCellStyle = DataGridViewCellStyle3
        Me.FRECUENCIA.HeaderText = "FRECUENCIA"
        Me.FRECUENCIA.Name = "FRECUENCIA"
        Me.FRECUENCIA.ReadOnly = True
        Me.FRECUENCIA.Width = 120
        '
        'ARTICULO
        '
        Me.ARTICULO.DataPropertyName = "ARTICULO"
        Me.ARTICULO.HeaderText = "ARTICULO"
        Me.ARTICULO.Name = "ARTICULO"
        Me.ARTICULO.ReadOnly = True
        Me.ARTICULO.Width = 300
        '
        'CLAVE
        '
        Me.CLAVE.DataPropertyName = "CLAVE"
        Me.CLAVE.HeaderText = "CLAVE"
        Me.CLAVE.Name = "CLAVE"
        Me.CLAVE.ReadOnly = True
        Me.CLAVE.Width = 150
        '
        'DataGridArt
        '
        Me.DataGridArt.AllowUserToAddRows = False
        Me.DataGridArt.AllowUserToDeleteRows = False
        Me.DataGridArt.AllowUserToResizeColumns = False
        Me.DataGridArt.AllowUserToResizeRows = False
        Me.DataGridArt.ColumnHeadersHeight = 25
        Me.DataGridArt.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CLAVE, Me.ARTICULO, Me.FRECUENCIA, Me.TOTAL, Me.MEDIA})
        Me.DataGridArt.Location = New System.Drawing.Point(-1, 204)
        Me.DataGridArt.Name = "DataGridArt"
        Me.DataGridArt.ReadOnly = True
        Me.DataGridArt.RowHeadersVisible = False
        Me.DataGridArt.RowTemplate.DividerHeight = 1
        Me.DataGridArt.RowTemplate.Height = 30
        Me.DataGridArt.Size = New System.Drawing.Size(857, 488)
        Me.DataGridArt.TabIndex = 194
        '
        'lblPorcentaje
        '
        Me.lblPorcentaje.AutoSize = True
        Me.lblPorcentaje.BackColor = System.Drawing.Color.Transparent
        Me.lblPorcentaje.Location = New System.Drawing.Point(5, 698)
        Me.lblPorcentaje.Name = "lblPorcentaje"
        Me.lblPorcentaje.Size = New System.Drawing.Size(13, 13)
        Me.lblPorcentaje.TabIndex = 197
        Me.lblPorcentaje.Text = "0"
        Me.lblPorcentaje.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Yellow
        Me.Panel2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel2.Location = New System.Drawing.Point(-4, 109)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1183, 5)
        Me.Panel2.TabIndex = 191
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel1.Location = New System.Drawing.Point(-4, 97)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1183, 13)
        Me.Panel1.TabIndex = 190
        '
        'ToolStrip
        '
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.BackColor = System.Drawing.Color.White
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSInsertar, Me.TSImprimir, Me.TSEliminar, Me.TSExcel, Me.TSSalir})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(-7, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1183, 110)
        Me.ToolStrip.TabIndex = 189
        Me.ToolStrip.Text = "ToolStrip"
        '
        'TSInsertar
        '
        Me.TSInsertar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSInsertar.Image = CType(resources.GetObject("TSInsertar.Image"), System.Drawing.Image)
        Me.TSInsertar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSInsertar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSInsertar.Name = "TSInsertar"
        Me.TSInsertar.Size = New System.Drawing.Size(65, 107)
        Me.TSInsertar.Text = "Alta"
        Me.TSInsertar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSInsertar.ToolTipText = "Alta de Registro"
        Me.TSInsertar.Visible = False
        '
        'TSImprimir
        '
        Me.TSImprimir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSImprimir.Image = CType(resources.GetObject("TSImprimir.Image"), System.Drawing.Image)
        Me.TSImprimir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSImprimir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSImprimir.Name = "TSImprimir"
        Me.TSImprimir.Size = New System.Drawing.Size(79, 107)
        Me.TSImprimir.Text = "Imprimir"
        Me.TSImprimir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSImprimir.ToolTipText = "Modificar Registro"
        Me.TSImprimir.Visible = False
        '
        'TSEliminar
        '
        Me.TSEliminar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSEliminar.Image = My.Resources.Resources.delete
        Me.TSEliminar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSEliminar.Name = "TSEliminar"
        Me.TSEliminar.Size = New System.Drawing.Size(84, 107)
        Me.TSEliminar.Text = "Baja Tarjeta"
        Me.TSEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSEliminar.ToolTipText = "Eliminar Registro"
        Me.TSEliminar.Visible = False
        '
        'TSExcel
        '
        Me.TSExcel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSExcel.Image = CType(resources.GetObject("TSExcel.Image"), System.Drawing.Image)
        Me.TSExcel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSExcel.Name = "TSExcel"
        Me.TSExcel.Size = New System.Drawing.Size(69, 107)
        Me.TSExcel.Text = "Excel"
        Me.TSExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSExcel.ToolTipText = "Exportar información en pantalla a Excel"
        '
        'TSSalir
        '
        Me.TSSalir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSalir.Image = My.Resources.Resources.salir
        Me.TSSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSalir.Name = "TSSalir"
        Me.TSSalir.Size = New System.Drawing.Size(68, 107)
        Me.TSSalir.Text = "Salir"
        Me.TSSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSSalir.ToolTipText = "Salir de Ventana"
        '
        'RadioProveedor
        '
        Me.RadioProveedor.AutoSize = True
        Me.RadioProveedor.Location = New System.Drawing.Point(597, 48)
        Me.RadioProveedor.Name = "RadioProveedor"
        Me.RadioProveedor.Size = New System.Drawing.Size(99, 24)
        Me.RadioProveedor.TabIndex = 182
        Me.RadioProveedor.Text = "Proveedor"
        Me.RadioProveedor.UseVisualStyleBackColor = True
        '
        'RadioArticulo
        '
        Me.RadioArticulo.AutoSize = True
        Me.RadioArticulo.Checked = True
        Me.RadioArticulo.Location = New System.Drawing.Point(597, 20)
        Me.RadioArticulo.Name = "RadioArticulo"
        Me.RadioArticulo.Size = New System.Drawing.Size(81, 24)
        Me.RadioArticulo.TabIndex = 181
        Me.RadioArticulo.TabStop = True
        Me.RadioArticulo.Text = "Articulo"
        Me.RadioArticulo.UseVisualStyleBackColor = True
        '
        'DateTimeFin
        '
        Me.DateTimeFin.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimeFin.Location = New System.Drawing.Point(307, 41)
        Me.DateTimeFin.Name = "DateTimeFin"
        Me.DateTimeFin.Size = New System.Drawing.Size(281, 29)
        Me.DateTimeFin.TabIndex = 179
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(303, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 21)
        Me.Label1.TabIndex = 180
        Me.Label1.Text = "Fin"
        '
        'DateTimeInicio
        '
        Me.DateTimeInicio.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimeInicio.Location = New System.Drawing.Point(11, 41)
        Me.DateTimeInicio.Name = "DateTimeInicio"
        Me.DateTimeInicio.Size = New System.Drawing.Size(281, 29)
        Me.DateTimeInicio.TabIndex = 155
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 21)
        Me.Label2.TabIndex = 156
        Me.Label2.Text = "Inicio"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioProveedor)
        Me.GroupBox1.Controls.Add(Me.RadioArticulo)
        Me.GroupBox1.Controls.Add(Me.DateTimeFin)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.btnBuscar)
        Me.GroupBox1.Controls.Add(Me.DateTimeInicio)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(-2, 116)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(848, 81)
        Me.GroupBox1.TabIndex = 193
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Filtrar Busqueda"
        '
        'btnBuscar
        '
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnBuscar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscar.Location = New System.Drawing.Point(702, 25)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(98, 38)
        Me.btnBuscar.TabIndex = 178
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox2.ErrorImage = Nothing
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(727, 2)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(129, 94)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 192
        Me.PictureBox2.TabStop = False
        '
        'CLAVEPROVEEDOR
        '
        Me.CLAVEPROVEEDOR.DataPropertyName = "CLAVEPROVEEDOR"
        Me.CLAVEPROVEEDOR.HeaderText = "CLAVE"
        Me.CLAVEPROVEEDOR.Name = "CLAVEPROVEEDOR"
        Me.CLAVEPROVEEDOR.ReadOnly = True
        Me.CLAVEPROVEEDOR.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CLAVEPROVEEDOR.Width = 120
        '
        'PROVEEDOR
        '
        Me.PROVEEDOR.DataPropertyName = "PROVEEDOR"
        Me.PROVEEDOR.HeaderText = "PROVEEDOR"
        Me.PROVEEDOR.Name = "PROVEEDOR"
        Me.PROVEEDOR.ReadOnly = True
        Me.PROVEEDOR.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PROVEEDOR.Width = 300
        '
        'FRECUENCIAPROVEEDOR
        '
        Me.FRECUENCIAPROVEEDOR.DataPropertyName = "FRECUENCIA"
        FRECUENCIAProveedorCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.FRECUENCIAPROVEEDOR.DefaultCellStyle = FRECUENCIAProveedorCellStyle
        Me.FRECUENCIAPROVEEDOR.HeaderText = "FRECUENCIA"
        Me.FRECUENCIAPROVEEDOR.Name = "FRECUENCIAPROVEEDOR"
        Me.FRECUENCIAPROVEEDOR.ReadOnly = True
        Me.FRECUENCIAPROVEEDOR.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.FRECUENCIAPROVEEDOR.Width = 120
        '
        'TOTALPROVEEDOR
        '
        Me.TOTALPROVEEDOR.DataPropertyName = "TOTAL"
        TOTALProveedorCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TOTALPROVEEDOR.DefaultCellStyle = TOTALProveedorCellStyle
        Me.TOTALPROVEEDOR.HeaderText = "TOTAL"
        Me.TOTALPROVEEDOR.Name = "TOTALPROVEEDOR"
        Me.TOTALPROVEEDOR.ReadOnly = True
        Me.TOTALPROVEEDOR.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TOTALPROVEEDOR.Width = 130
        '
        'MEDIAPROVEEDOR
        '
        Me.MEDIAPROVEEDOR.DataPropertyName = "MEDIA"
        MEDIAProveedorCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MEDIAPROVEEDOR.DefaultCellStyle = MEDIAProveedorCellStyle
        Me.MEDIAPROVEEDOR.HeaderText = "MEDIA"
        Me.MEDIAPROVEEDOR.Name = "MEDIAPROVEEDOR"
        Me.MEDIAPROVEEDOR.ReadOnly = True
        Me.MEDIAPROVEEDOR.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.MEDIAPROVEEDOR.Width = 120
        '
        'FormReporteComprasArticulos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(856, 712)
        Me.Controls.Add(Me.ProgressBarAreas)
        Me.Controls.Add(Me.DataGridProveedor)
        Me.Controls.Add(Me.DataGridArt)
        Me.Controls.Add(Me.lblPorcentaje)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormReporteComprasArticulos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reporte de Compras de Articulos"
        CType(Me.DataGridProveedor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridArt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProgressBarAreas As System.Windows.Forms.ProgressBar
    Friend WithEvents DataGridProveedor As System.Windows.Forms.DataGridView
    Friend WithEvents MEDIA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TOTAL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FRECUENCIA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ARTICULO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CLAVE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridArt As System.Windows.Forms.DataGridView
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblPorcentaje As System.Windows.Forms.Label
    Friend WithEvents TSExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSImprimir As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSInsertar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents TSEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents RadioProveedor As System.Windows.Forms.RadioButton
    Friend WithEvents RadioArticulo As System.Windows.Forms.RadioButton
    Friend WithEvents DateTimeFin As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents DateTimeInicio As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents CLAVEPROVEEDOR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PROVEEDOR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FRECUENCIAPROVEEDOR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TOTALPROVEEDOR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MEDIAPROVEEDOR As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
