<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMovimientoArticulosSucursal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMovimientoArticulosSucursal))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblPorcentaje = New System.Windows.Forms.Label()
        Me.ProgressBarAreas = New System.Windows.Forms.ProgressBar()
        Me.DataGridMovimientoArticulo = New System.Windows.Forms.DataGridView()
        Me.GroupArticulos = New System.Windows.Forms.GroupBox()
        Me.DataGridBusquedaCodigo = New System.Windows.Forms.DataGridView()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.lblIDArticulo = New System.Windows.Forms.Label()
        Me.DateInicio = New System.Windows.Forms.DateTimePicker()
        Me.DateFinal = New System.Windows.Forms.DateTimePicker()
        Me.txtNombreArticulo = New System.Windows.Forms.TextBox()
        Me.btnBusquedaArticulo = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSExcel = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.txtInicial = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FOLIO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fecha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ARTICULO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ENTRADAS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SALIDAS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SALDOS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TIPOMOVIMIENTO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SUCURSAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridMovimientoArticulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupArticulos.SuspendLayout()
        CType(Me.DataGridBusquedaCodigo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel1.Location = New System.Drawing.Point(4, 88)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1002, 7)
        Me.Panel1.TabIndex = 160
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox2.ErrorImage = Nothing
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(877, -1)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(129, 94)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 165
        Me.PictureBox2.TabStop = False
        '
        'lblPorcentaje
        '
        Me.lblPorcentaje.AutoSize = True
        Me.lblPorcentaje.BackColor = System.Drawing.Color.Transparent
        Me.lblPorcentaje.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPorcentaje.Location = New System.Drawing.Point(10, 598)
        Me.lblPorcentaje.Name = "lblPorcentaje"
        Me.lblPorcentaje.Size = New System.Drawing.Size(15, 17)
        Me.lblPorcentaje.TabIndex = 164
        Me.lblPorcentaje.Text = "0"
        Me.lblPorcentaje.Visible = False
        '
        'ProgressBarAreas
        '
        Me.ProgressBarAreas.Location = New System.Drawing.Point(42, 600)
        Me.ProgressBarAreas.Name = "ProgressBarAreas"
        Me.ProgressBarAreas.Size = New System.Drawing.Size(835, 15)
        Me.ProgressBarAreas.TabIndex = 163
        Me.ProgressBarAreas.Visible = False
        '
        'DataGridMovimientoArticulo
        '
        Me.DataGridMovimientoArticulo.AllowUserToAddRows = False
        Me.DataGridMovimientoArticulo.AllowUserToDeleteRows = False
        Me.DataGridMovimientoArticulo.AllowUserToOrderColumns = True
        Me.DataGridMovimientoArticulo.AllowUserToResizeRows = False
        Me.DataGridMovimientoArticulo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridMovimientoArticulo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FOLIO, Me.Fecha, Me.ARTICULO, Me.ENTRADAS, Me.SALIDAS, Me.SALDOS, Me.TIPOMOVIMIENTO, Me.SUCURSAL})
        Me.DataGridMovimientoArticulo.Location = New System.Drawing.Point(3, 204)
        Me.DataGridMovimientoArticulo.Name = "DataGridMovimientoArticulo"
        Me.DataGridMovimientoArticulo.ReadOnly = True
        Me.DataGridMovimientoArticulo.RowHeadersVisible = False
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridMovimientoArticulo.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridMovimientoArticulo.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridMovimientoArticulo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridMovimientoArticulo.Size = New System.Drawing.Size(1004, 391)
        Me.DataGridMovimientoArticulo.TabIndex = 158
        '
        'GroupArticulos
        '
        Me.GroupArticulos.Controls.Add(Me.txtInicial)
        Me.GroupArticulos.Controls.Add(Me.Label3)
        Me.GroupArticulos.Controls.Add(Me.DataGridBusquedaCodigo)
        Me.GroupArticulos.Controls.Add(Me.btnBuscar)
        Me.GroupArticulos.Controls.Add(Me.lblIDArticulo)
        Me.GroupArticulos.Controls.Add(Me.DateInicio)
        Me.GroupArticulos.Controls.Add(Me.DateFinal)
        Me.GroupArticulos.Controls.Add(Me.txtNombreArticulo)
        Me.GroupArticulos.Controls.Add(Me.btnBusquedaArticulo)
        Me.GroupArticulos.Controls.Add(Me.Label4)
        Me.GroupArticulos.Controls.Add(Me.Label2)
        Me.GroupArticulos.Controls.Add(Me.Label1)
        Me.GroupArticulos.Controls.Add(Me.Label5)
        Me.GroupArticulos.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupArticulos.Location = New System.Drawing.Point(4, 103)
        Me.GroupArticulos.Name = "GroupArticulos"
        Me.GroupArticulos.Size = New System.Drawing.Size(1002, 97)
        Me.GroupArticulos.TabIndex = 162
        Me.GroupArticulos.TabStop = False
        Me.GroupArticulos.Text = "Artículo"
        '
        'DataGridBusquedaCodigo
        '
        Me.DataGridBusquedaCodigo.AllowUserToAddRows = False
        Me.DataGridBusquedaCodigo.AllowUserToDeleteRows = False
        Me.DataGridBusquedaCodigo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridBusquedaCodigo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridBusquedaCodigo.Location = New System.Drawing.Point(389, 66)
        Me.DataGridBusquedaCodigo.Name = "DataGridBusquedaCodigo"
        Me.DataGridBusquedaCodigo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridBusquedaCodigo.Size = New System.Drawing.Size(41, 20)
        Me.DataGridBusquedaCodigo.TabIndex = 155
        '
        'btnBuscar
        '
        Me.btnBuscar.Location = New System.Drawing.Point(890, 19)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(74, 71)
        Me.btnBuscar.TabIndex = 116
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'lblIDArticulo
        '
        Me.lblIDArticulo.AutoSize = True
        Me.lblIDArticulo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIDArticulo.Location = New System.Drawing.Point(113, 26)
        Me.lblIDArticulo.Name = "lblIDArticulo"
        Me.lblIDArticulo.Size = New System.Drawing.Size(0, 21)
        Me.lblIDArticulo.TabIndex = 53
        Me.lblIDArticulo.Visible = False
        '
        'DateInicio
        '
        Me.DateInicio.Location = New System.Drawing.Point(88, 22)
        Me.DateInicio.Name = "DateInicio"
        Me.DateInicio.Size = New System.Drawing.Size(353, 29)
        Me.DateInicio.TabIndex = 50
        '
        'DateFinal
        '
        Me.DateFinal.Location = New System.Drawing.Point(509, 22)
        Me.DateFinal.Name = "DateFinal"
        Me.DateFinal.Size = New System.Drawing.Size(295, 29)
        Me.DateFinal.TabIndex = 49
        '
        'txtNombreArticulo
        '
        Me.txtNombreArticulo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNombreArticulo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreArticulo.Location = New System.Drawing.Point(88, 62)
        Me.txtNombreArticulo.Name = "txtNombreArticulo"
        Me.txtNombreArticulo.Size = New System.Drawing.Size(249, 29)
        Me.txtNombreArticulo.TabIndex = 1
        Me.txtNombreArticulo.Tag = "Nombre Articulo"
        '
        'btnBusquedaArticulo
        '
        Me.btnBusquedaArticulo.BackgroundImage = CType(resources.GetObject("btnBusquedaArticulo.BackgroundImage"), System.Drawing.Image)
        Me.btnBusquedaArticulo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBusquedaArticulo.Location = New System.Drawing.Point(338, 61)
        Me.btnBusquedaArticulo.Name = "btnBusquedaArticulo"
        Me.btnBusquedaArticulo.Size = New System.Drawing.Size(45, 31)
        Me.btnBusquedaArticulo.TabIndex = 46
        Me.btnBusquedaArticulo.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(18, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 21)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "Artículo:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(454, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 21)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "Hasta:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(27, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 21)
        Me.Label1.TabIndex = 51
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(30, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 21)
        Me.Label5.TabIndex = 117
        Me.Label5.Text = "Desde:"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Yellow
        Me.Panel2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel2.Location = New System.Drawing.Point(4, 95)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1004, 5)
        Me.Panel2.TabIndex = 161
        '
        'ToolStrip
        '
        Me.ToolStrip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.BackColor = System.Drawing.Color.White
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSExcel, Me.TSSalir})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(1, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1006, 96)
        Me.ToolStrip.TabIndex = 159
        Me.ToolStrip.Text = "ToolStrip"
        '
        'TSExcel
        '
        Me.TSExcel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSExcel.Image = CType(resources.GetObject("TSExcel.Image"), System.Drawing.Image)
        Me.TSExcel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSExcel.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSExcel.Name = "TSExcel"
        Me.TSExcel.Size = New System.Drawing.Size(69, 93)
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
        Me.TSSalir.Size = New System.Drawing.Size(68, 93)
        Me.TSSalir.Text = "Salir"
        Me.TSSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSSalir.ToolTipText = "Salir de Ventana"
        '
        'txtInicial
        '
        Me.txtInicial.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtInicial.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInicial.Location = New System.Drawing.Point(541, 62)
        Me.txtInicial.Name = "txtInicial"
        Me.txtInicial.ReadOnly = True
        Me.txtInicial.Size = New System.Drawing.Size(263, 29)
        Me.txtInicial.TabIndex = 156
        Me.txtInicial.Tag = ""
        Me.txtInicial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(439, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 21)
        Me.Label3.TabIndex = 157
        Me.Label3.Text = "Saldo inicial:"
        '
        'FOLIO
        '
        Me.FOLIO.DataPropertyName = "FOLIO"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.FOLIO.DefaultCellStyle = DataGridViewCellStyle8
        Me.FOLIO.HeaderText = "FOLIO"
        Me.FOLIO.Name = "FOLIO"
        Me.FOLIO.ReadOnly = True
        Me.FOLIO.Width = 80
        '
        'Fecha
        '
        Me.Fecha.DataPropertyName = "FECHA"
        Me.Fecha.HeaderText = "FECHA"
        Me.Fecha.Name = "Fecha"
        Me.Fecha.ReadOnly = True
        Me.Fecha.Width = 125
        '
        'ARTICULO
        '
        Me.ARTICULO.DataPropertyName = "ARTICULO"
        Me.ARTICULO.HeaderText = "ARTICULO"
        Me.ARTICULO.Name = "ARTICULO"
        Me.ARTICULO.ReadOnly = True
        Me.ARTICULO.Width = 245
        '
        'ENTRADAS
        '
        Me.ENTRADAS.DataPropertyName = "ENTRADAS"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ENTRADAS.DefaultCellStyle = DataGridViewCellStyle3
        Me.ENTRADAS.HeaderText = "ENTRADAS"
        Me.ENTRADAS.Name = "ENTRADAS"
        Me.ENTRADAS.ReadOnly = True
        Me.ENTRADAS.Width = 80
        '
        'SALIDAS
        '
        Me.SALIDAS.DataPropertyName = "SALIDAS"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.SALIDAS.DefaultCellStyle = DataGridViewCellStyle4
        Me.SALIDAS.HeaderText = "SALIDAS"
        Me.SALIDAS.Name = "SALIDAS"
        Me.SALIDAS.ReadOnly = True
        Me.SALIDAS.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.SALIDAS.Width = 80
        '
        'SALDOS
        '
        Me.SALDOS.DataPropertyName = "SALDOS"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.SALDOS.DefaultCellStyle = DataGridViewCellStyle5
        Me.SALDOS.HeaderText = "SALDOS"
        Me.SALDOS.Name = "SALDOS"
        Me.SALDOS.ReadOnly = True
        Me.SALDOS.Width = 80
        '
        'TIPOMOVIMIENTO
        '
        Me.TIPOMOVIMIENTO.DataPropertyName = "TIPOMOVIMIENTO"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TIPOMOVIMIENTO.DefaultCellStyle = DataGridViewCellStyle6
        Me.TIPOMOVIMIENTO.HeaderText = "TIPO DE MOVIMIENTO"
        Me.TIPOMOVIMIENTO.Name = "TIPOMOVIMIENTO"
        Me.TIPOMOVIMIENTO.ReadOnly = True
        Me.TIPOMOVIMIENTO.Width = 130
        '
        'SUCURSAL
        '
        Me.SUCURSAL.DataPropertyName = "SUCURSAL"
        Me.SUCURSAL.HeaderText = "A LA SUCURSAL"
        Me.SUCURSAL.Name = "SUCURSAL"
        Me.SUCURSAL.ReadOnly = True
        Me.SUCURSAL.Width = 140
        '
        'FormMovimientoArticulosSucursal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 619)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.lblPorcentaje)
        Me.Controls.Add(Me.ProgressBarAreas)
        Me.Controls.Add(Me.DataGridMovimientoArticulo)
        Me.Controls.Add(Me.GroupArticulos)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "FormMovimientoArticulosSucursal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reporte de movimiento de artículos"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridMovimientoArticulo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupArticulos.ResumeLayout(False)
        Me.GroupArticulos.PerformLayout()
        CType(Me.DataGridBusquedaCodigo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblPorcentaje As System.Windows.Forms.Label
    Friend WithEvents ProgressBarAreas As System.Windows.Forms.ProgressBar
    Friend WithEvents DataGridMovimientoArticulo As System.Windows.Forms.DataGridView
    Friend WithEvents GroupArticulos As System.Windows.Forms.GroupBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents lblIDArticulo As System.Windows.Forms.Label
    Friend WithEvents DateInicio As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtNombreArticulo As System.Windows.Forms.TextBox
    Friend WithEvents btnBusquedaArticulo As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents TSExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridBusquedaCodigo As System.Windows.Forms.DataGridView
    Friend WithEvents txtInicial As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FOLIO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ARTICULO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ENTRADAS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SALIDAS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SALDOS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TIPOMOVIMIENTO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SUCURSAL As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
