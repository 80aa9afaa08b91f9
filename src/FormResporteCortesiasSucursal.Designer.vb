<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormResporteCortesiasSucursal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormResporteCortesiasSucursal))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TSBuscar = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.FOLIO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ARTICULO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EMPRESA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FECHA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AUTORIZA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CANJEADO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SUCURSAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FECHACANJE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.checkCajeadas = New System.Windows.Forms.CheckBox()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.Yellow
        Me.Panel4.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel4.Location = New System.Drawing.Point(3, 92)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1005, 5)
        Me.Panel4.TabIndex = 201
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.Navy
        Me.Panel3.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel3.Location = New System.Drawing.Point(3, 84)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1005, 8)
        Me.Panel3.TabIndex = 200
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Window
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSBuscar, Me.TSSalir})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, -2)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(1008, 89)
        Me.ToolStrip1.TabIndex = 199
        Me.ToolStrip1.Text = "ToolStrip"
        '
        'TSBuscar
        '
        Me.TSBuscar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSBuscar.Image = My.Resources.Resources.buscar64x64
        Me.TSBuscar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBuscar.Name = "TSBuscar"
        Me.TSBuscar.Size = New System.Drawing.Size(79, 86)
        Me.TSBuscar.Text = "Buscar (F1)"
        Me.TSBuscar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSBuscar.ToolTipText = "Salir de Ventana"
        '
        'TSSalir
        '
        Me.TSSalir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSalir.Image = My.Resources.Resources.logout_icon
        Me.TSSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSalir.Name = "TSSalir"
        Me.TSSalir.Size = New System.Drawing.Size(68, 86)
        Me.TSSalir.Text = "Salir"
        Me.TSSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSSalir.ToolTipText = "Salir de Ventana"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FOLIO, Me.ARTICULO, Me.EMPRESA, Me.FECHA, Me.AUTORIZA, Me.CANJEADO, Me.SUCURSAL, Me.FECHACANJE})
        Me.DataGridView1.Location = New System.Drawing.Point(4, 176)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(1004, 365)
        Me.DataGridView1.TabIndex = 203
        '
        'FOLIO
        '
        Me.FOLIO.HeaderText = "FOLIO"
        Me.FOLIO.Name = "FOLIO"
        Me.FOLIO.ReadOnly = True
        Me.FOLIO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'ARTICULO
        '
        Me.ARTICULO.HeaderText = "ARTICULO"
        Me.ARTICULO.Name = "ARTICULO"
        Me.ARTICULO.ReadOnly = True
        Me.ARTICULO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.ARTICULO.Width = 150
        '
        'EMPRESA
        '
        Me.EMPRESA.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.EMPRESA.HeaderText = "EMPRESA"
        Me.EMPRESA.Name = "EMPRESA"
        Me.EMPRESA.ReadOnly = True
        Me.EMPRESA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'FECHA
        '
        Me.FECHA.HeaderText = "FECHA"
        Me.FECHA.Name = "FECHA"
        Me.FECHA.ReadOnly = True
        Me.FECHA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.FECHA.Width = 80
        '
        'AUTORIZA
        '
        Me.AUTORIZA.HeaderText = "AUTORIZA"
        Me.AUTORIZA.Name = "AUTORIZA"
        Me.AUTORIZA.ReadOnly = True
        Me.AUTORIZA.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.AUTORIZA.Width = 150
        '
        'CANJEADO
        '
        Me.CANJEADO.HeaderText = "CANJEADO"
        Me.CANJEADO.Name = "CANJEADO"
        Me.CANJEADO.ReadOnly = True
        Me.CANJEADO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.CANJEADO.Width = 70
        '
        'SUCURSAL
        '
        Me.SUCURSAL.HeaderText = "SUCURSAL CANJEA"
        Me.SUCURSAL.Name = "SUCURSAL"
        Me.SUCURSAL.ReadOnly = True
        Me.SUCURSAL.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'FECHACANJE
        '
        Me.FECHACANJE.HeaderText = "FECHA CANJEADO"
        Me.FECHACANJE.Name = "FECHACANJE"
        Me.FECHACANJE.ReadOnly = True
        Me.FECHACANJE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.FECHACANJE.Width = 80
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 108)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 21)
        Me.Label1.TabIndex = 204
        Me.Label1.Text = "Fecha alta de:"
        '
        'date1
        '
        Me.date1.Location = New System.Drawing.Point(118, 105)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(304, 29)
        Me.date1.TabIndex = 205
        '
        'date2
        '
        Me.date2.Location = New System.Drawing.Point(474, 105)
        Me.date2.Name = "date2"
        Me.date2.Size = New System.Drawing.Size(304, 29)
        Me.date2.TabIndex = 207
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(447, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 21)
        Me.Label2.TabIndex = 206
        Me.Label2.Text = "a:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(859, -5)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(147, 94)
        Me.PictureBox1.TabIndex = 202
        Me.PictureBox1.TabStop = False
        '
        'checkCajeadas
        '
        Me.checkCajeadas.AutoSize = True
        Me.checkCajeadas.Checked = True
        Me.checkCajeadas.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkCajeadas.Location = New System.Drawing.Point(118, 143)
        Me.checkCajeadas.Name = "checkCajeadas"
        Me.checkCajeadas.Size = New System.Drawing.Size(288, 25)
        Me.checkCajeadas.TabIndex = 208
        Me.checkCajeadas.Text = "Mostrar solo las cortesías disponibles"
        Me.checkCajeadas.UseVisualStyleBackColor = True
        '
        'FormResporteCortesiasSucursal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 543)
        Me.ControlBox = False
        Me.Controls.Add(Me.checkCajeadas)
        Me.Controls.Add(Me.date2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.date1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "FormResporteCortesiasSucursal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Resporte de Cortesias de Sucursal"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents date2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TSBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents checkCajeadas As System.Windows.Forms.CheckBox
    Friend WithEvents FOLIO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ARTICULO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EMPRESA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FECHA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AUTORIZA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CANJEADO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SUCURSAL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FECHACANJE As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
