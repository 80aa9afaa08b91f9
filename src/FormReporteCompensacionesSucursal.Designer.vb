<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormReporteCompensacionesSucursal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormReporteCompensacionesSucursal))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblPorcentaje = New System.Windows.Forms.Label()
        Me.ProgressBarAreas = New System.Windows.Forms.ProgressBar()
        Me.gridInventarios = New System.Windows.Forms.DataGridView()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSBuscar = New System.Windows.Forms.ToolStripButton()
        Me.TSRegistros = New System.Windows.Forms.ToolStripButton()
        Me.TSExcel = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbAno = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbMes = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtidsucursalcompensacion = New System.Windows.Forms.TextBox()
        Me.txtfechainicio = New System.Windows.Forms.TextBox()
        Me.lbfechafinal = New System.Windows.Forms.Label()
        Me.txtidSucursal = New System.Windows.Forms.TextBox()
        Me.txtidCompensacion = New System.Windows.Forms.TextBox()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.panelUsuarios = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.gridUsuarios = New System.Windows.Forms.DataGridView()
        Me.id_usuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_sucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OPERATIVO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IMPORTE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.gridInventarios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.panelUsuarios.SuspendLayout()
        CType(Me.gridUsuarios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblPorcentaje
        '
        Me.lblPorcentaje.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPorcentaje.AutoSize = True
        Me.lblPorcentaje.BackColor = System.Drawing.Color.Transparent
        Me.lblPorcentaje.Location = New System.Drawing.Point(17, 704)
        Me.lblPorcentaje.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblPorcentaje.Name = "lblPorcentaje"
        Me.lblPorcentaje.Size = New System.Drawing.Size(13, 13)
        Me.lblPorcentaje.TabIndex = 150
        Me.lblPorcentaje.Text = "0"
        Me.lblPorcentaje.Visible = False
        '
        'ProgressBarAreas
        '
        Me.ProgressBarAreas.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarAreas.Location = New System.Drawing.Point(43, 706)
        Me.ProgressBarAreas.Margin = New System.Windows.Forms.Padding(2)
        Me.ProgressBarAreas.Name = "ProgressBarAreas"
        Me.ProgressBarAreas.Size = New System.Drawing.Size(592, 9)
        Me.ProgressBarAreas.TabIndex = 149
        Me.ProgressBarAreas.Visible = False
        '
        'gridInventarios
        '
        Me.gridInventarios.AllowUserToAddRows = False
        Me.gridInventarios.AllowUserToDeleteRows = False
        Me.gridInventarios.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridInventarios.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridInventarios.Location = New System.Drawing.Point(4, 175)
        Me.gridInventarios.Margin = New System.Windows.Forms.Padding(2)
        Me.gridInventarios.Name = "gridInventarios"
        Me.gridInventarios.ReadOnly = True
        Me.gridInventarios.RowHeadersVisible = False
        Me.gridInventarios.RowTemplate.Height = 35
        Me.gridInventarios.Size = New System.Drawing.Size(1003, 516)
        Me.gridInventarios.TabIndex = 151
        '
        'ToolStrip
        '
        Me.ToolStrip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.BackColor = System.Drawing.Color.White
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSBuscar, Me.TSRegistros, Me.TSExcel, Me.TSSalir})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(1, 2)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1006, 88)
        Me.ToolStrip.TabIndex = 154
        Me.ToolStrip.Text = "ToolStrip"
        '
        'TSBuscar
        '
        Me.TSBuscar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSBuscar.Image = Global.WindowsApplication1.My.Resources.Resources.google_web_search_64
        Me.TSBuscar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBuscar.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSBuscar.Name = "TSBuscar"
        Me.TSBuscar.Size = New System.Drawing.Size(78, 85)
        Me.TSBuscar.Text = "Buscar - F1"
        Me.TSBuscar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSBuscar.ToolTipText = "Guardar Reporte de Compensacion"
        '
        'TSRegistros
        '
        Me.TSRegistros.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSRegistros.Image = Global.WindowsApplication1.My.Resources.Resources.checklist72x72
        Me.TSRegistros.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSRegistros.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSRegistros.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSRegistros.Name = "TSRegistros"
        Me.TSRegistros.Size = New System.Drawing.Size(136, 85)
        Me.TSRegistros.Text = "Reg. Operativos - F5"
        Me.TSRegistros.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSRegistros.ToolTipText = "Registrar Operativos"
        '
        'TSExcel
        '
        Me.TSExcel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSExcel.Image = CType(resources.GetObject("TSExcel.Image"), System.Drawing.Image)
        Me.TSExcel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSExcel.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSExcel.Name = "TSExcel"
        Me.TSExcel.Size = New System.Drawing.Size(69, 85)
        Me.TSExcel.Text = "Excel"
        Me.TSExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSExcel.ToolTipText = "Exportar información en pantalla a Excel"
        '
        'TSSalir
        '
        Me.TSSalir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSalir.Image = Global.WindowsApplication1.My.Resources.Resources.salir
        Me.TSSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSalir.Name = "TSSalir"
        Me.TSSalir.Size = New System.Drawing.Size(68, 85)
        Me.TSSalir.Text = "Salir"
        Me.TSSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSSalir.ToolTipText = "Salir de Ventana"
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox2.ErrorImage = Nothing
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(880, 2)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(126, 88)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 155
        Me.PictureBox2.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel1.Location = New System.Drawing.Point(1, 89)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1006, 8)
        Me.Panel1.TabIndex = 142
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Yellow
        Me.Panel2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel2.Location = New System.Drawing.Point(1, 97)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1005, 5)
        Me.Panel2.TabIndex = 156
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.cmbAno)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.cmbMes)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(4, 108)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1002, 63)
        Me.GroupBox2.TabIndex = 157
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Consulta de compensaciones"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(284, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 21)
        Me.Label3.TabIndex = 166
        Me.Label3.Text = "Año Alta:"
        '
        'cmbAno
        '
        Me.cmbAno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAno.FormattingEnabled = True
        Me.cmbAno.Location = New System.Drawing.Point(359, 28)
        Me.cmbAno.Name = "cmbAno"
        Me.cmbAno.Size = New System.Drawing.Size(162, 29)
        Me.cmbAno.TabIndex = 165
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 21)
        Me.Label1.TabIndex = 164
        Me.Label1.Text = "Mes Alta:"
        '
        'cmbMes
        '
        Me.cmbMes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMes.FormattingEnabled = True
        Me.cmbMes.Location = New System.Drawing.Point(102, 28)
        Me.cmbMes.Name = "cmbMes"
        Me.cmbMes.Size = New System.Drawing.Size(168, 29)
        Me.cmbMes.TabIndex = 162
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(730, 699)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 21)
        Me.Label2.TabIndex = 163
        Me.Label2.Text = "Total de cobro:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtidsucursalcompensacion)
        Me.GroupBox1.Controls.Add(Me.txtfechainicio)
        Me.GroupBox1.Controls.Add(Me.lbfechafinal)
        Me.GroupBox1.Controls.Add(Me.txtidSucursal)
        Me.GroupBox1.Controls.Add(Me.txtidCompensacion)
        Me.GroupBox1.Location = New System.Drawing.Point(455, 285)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(91, 159)
        Me.GroupBox1.TabIndex = 158
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        Me.GroupBox1.Visible = False
        '
        'txtidsucursalcompensacion
        '
        Me.txtidsucursalcompensacion.Location = New System.Drawing.Point(13, 114)
        Me.txtidsucursalcompensacion.Margin = New System.Windows.Forms.Padding(2)
        Me.txtidsucursalcompensacion.Name = "txtidsucursalcompensacion"
        Me.txtidsucursalcompensacion.Size = New System.Drawing.Size(68, 20)
        Me.txtidsucursalcompensacion.TabIndex = 4
        '
        'txtfechainicio
        '
        Me.txtfechainicio.Location = New System.Drawing.Point(13, 66)
        Me.txtfechainicio.Margin = New System.Windows.Forms.Padding(2)
        Me.txtfechainicio.Name = "txtfechainicio"
        Me.txtfechainicio.Size = New System.Drawing.Size(68, 20)
        Me.txtfechainicio.TabIndex = 3
        '
        'lbfechafinal
        '
        Me.lbfechafinal.AutoSize = True
        Me.lbfechafinal.Location = New System.Drawing.Point(11, 93)
        Me.lbfechafinal.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbfechafinal.Name = "lbfechafinal"
        Me.lbfechafinal.Size = New System.Drawing.Size(39, 13)
        Me.lbfechafinal.TabIndex = 2
        Me.lbfechafinal.Text = "Label1"
        '
        'txtidSucursal
        '
        Me.txtidSucursal.Location = New System.Drawing.Point(13, 45)
        Me.txtidSucursal.Margin = New System.Windows.Forms.Padding(2)
        Me.txtidSucursal.Name = "txtidSucursal"
        Me.txtidSucursal.Size = New System.Drawing.Size(68, 20)
        Me.txtidSucursal.TabIndex = 1
        '
        'txtidCompensacion
        '
        Me.txtidCompensacion.Location = New System.Drawing.Point(13, 23)
        Me.txtidCompensacion.Margin = New System.Windows.Forms.Padding(2)
        Me.txtidCompensacion.Name = "txtidCompensacion"
        Me.txtidCompensacion.Size = New System.Drawing.Size(68, 20)
        Me.txtidCompensacion.TabIndex = 0
        '
        'txtTotal
        '
        Me.txtTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotal.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotal.Location = New System.Drawing.Point(856, 695)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(147, 29)
        Me.txtTotal.TabIndex = 167
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'panelUsuarios
        '
        Me.panelUsuarios.Controls.Add(Me.Label4)
        Me.panelUsuarios.Controls.Add(Me.btnCancelar)
        Me.panelUsuarios.Controls.Add(Me.btnGuardar)
        Me.panelUsuarios.Controls.Add(Me.gridUsuarios)
        Me.panelUsuarios.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panelUsuarios.Location = New System.Drawing.Point(305, 194)
        Me.panelUsuarios.Name = "panelUsuarios"
        Me.panelUsuarios.Size = New System.Drawing.Size(401, 472)
        Me.panelUsuarios.TabIndex = 168
        Me.panelUsuarios.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(358, 21)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Introduce el importe de faltante de cada operativo:"
        '
        'btnCancelar
        '
        Me.btnCancelar.Image = Global.WindowsApplication1.My.Resources.Resources.cerrar24x24
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(278, 420)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(113, 44)
        Me.btnCancelar.TabIndex = 2
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnGuardar
        '
        Me.btnGuardar.Image = Global.WindowsApplication1.My.Resources.Resources._1395792322_ok
        Me.btnGuardar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGuardar.Location = New System.Drawing.Point(131, 420)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(113, 44)
        Me.btnGuardar.TabIndex = 1
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'gridUsuarios
        '
        Me.gridUsuarios.AllowUserToAddRows = False
        Me.gridUsuarios.AllowUserToDeleteRows = False
        Me.gridUsuarios.AllowUserToResizeRows = False
        Me.gridUsuarios.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridUsuarios.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_usuario, Me.id_sucursal, Me.OPERATIVO, Me.IMPORTE})
        Me.gridUsuarios.Location = New System.Drawing.Point(10, 37)
        Me.gridUsuarios.Name = "gridUsuarios"
        Me.gridUsuarios.RowHeadersVisible = False
        Me.gridUsuarios.Size = New System.Drawing.Size(382, 376)
        Me.gridUsuarios.TabIndex = 0
        '
        'id_usuario
        '
        Me.id_usuario.DataPropertyName = "id_usuario"
        Me.id_usuario.HeaderText = "id_usuario"
        Me.id_usuario.Name = "id_usuario"
        Me.id_usuario.ReadOnly = True
        Me.id_usuario.Visible = False
        '
        'id_sucursal
        '
        Me.id_sucursal.DataPropertyName = "id_sucursal"
        Me.id_sucursal.HeaderText = "id_sucursal"
        Me.id_sucursal.Name = "id_sucursal"
        Me.id_sucursal.ReadOnly = True
        Me.id_sucursal.Visible = False
        '
        'OPERATIVO
        '
        Me.OPERATIVO.DataPropertyName = "operativo"
        Me.OPERATIVO.HeaderText = "OPERATIVO"
        Me.OPERATIVO.Name = "OPERATIVO"
        Me.OPERATIVO.ReadOnly = True
        Me.OPERATIVO.Width = 270
        '
        'IMPORTE
        '
        Me.IMPORTE.DataPropertyName = "importe"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.IMPORTE.DefaultCellStyle = DataGridViewCellStyle1
        Me.IMPORTE.HeaderText = "IMPORTE"
        Me.IMPORTE.MaxInputLength = 15
        Me.IMPORTE.Name = "IMPORTE"
        '
        'FormReporteCompensacionesSucursal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 728)
        Me.Controls.Add(Me.panelUsuarios)
        Me.Controls.Add(Me.txtTotal)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.gridInventarios)
        Me.Controls.Add(Me.lblPorcentaje)
        Me.Controls.Add(Me.ProgressBarAreas)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormReporteCompensacionesSucursal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reporte de Faltantes de Inventario"
        CType(Me.gridInventarios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.panelUsuarios.ResumeLayout(False)
        Me.panelUsuarios.PerformLayout()
        CType(Me.gridUsuarios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPorcentaje As System.Windows.Forms.Label
    Friend WithEvents ProgressBarAreas As System.Windows.Forms.ProgressBar
    Friend WithEvents gridInventarios As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents TSBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbMes As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbAno As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtidsucursalcompensacion As System.Windows.Forms.TextBox
    Friend WithEvents txtfechainicio As System.Windows.Forms.TextBox
    Friend WithEvents lbfechafinal As System.Windows.Forms.Label
    Friend WithEvents txtidSucursal As System.Windows.Forms.TextBox
    Friend WithEvents txtidCompensacion As System.Windows.Forms.TextBox
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents panelUsuarios As System.Windows.Forms.Panel
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents gridUsuarios As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents id_usuario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_sucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OPERATIVO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IMPORTE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TSRegistros As System.Windows.Forms.ToolStripButton
End Class
