<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormFaltantesSucursal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormFaltantesSucursal))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TSBuscar = New System.Windows.Forms.ToolStripButton()
        Me.TSLimpiar = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.gridFaltantes = New System.Windows.Forms.DataGridView()
        Me.id_faltante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_sucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cobrado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.usuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fechafaltante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fechacobro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.observacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.boton = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnBuscarUsuario = New System.Windows.Forms.Button()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.checkNoCobrados = New System.Windows.Forms.CheckBox()
        Me.lbIDusuario = New System.Windows.Forms.TextBox()
        Me.lbIDusuariosucursal = New System.Windows.Forms.Label()
        Me.DataGridBusquedaUsuario = New System.Windows.Forms.DataGridView()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.gridFaltantes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridBusquedaUsuario, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.Yellow
        Me.Panel4.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel4.Location = New System.Drawing.Point(0, 96)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1215, 5)
        Me.Panel4.TabIndex = 189
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.Navy
        Me.Panel3.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel3.Location = New System.Drawing.Point(0, 87)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1215, 9)
        Me.Panel3.TabIndex = 188
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(870, -3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(139, 97)
        Me.PictureBox1.TabIndex = 190
        Me.PictureBox1.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Window
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSBuscar, Me.TSLimpiar, Me.TSSalir})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(-1, 1)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1009, 96)
        Me.ToolStrip1.TabIndex = 187
        Me.ToolStrip1.Text = "ToolStrip"
        '
        'TSBuscar
        '
        Me.TSBuscar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSBuscar.Image = My.Resources.Resources.google_web_search_64
        Me.TSBuscar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSBuscar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBuscar.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSBuscar.Name = "TSBuscar"
        Me.TSBuscar.Size = New System.Drawing.Size(79, 93)
        Me.TSBuscar.Text = "Buscar (F1)"
        Me.TSBuscar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSBuscar.ToolTipText = "Buscar faltantes"
        '
        'TSLimpiar
        '
        Me.TSLimpiar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSLimpiar.Image = My.Resources.Resources.limpiar
        Me.TSLimpiar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSLimpiar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSLimpiar.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSLimpiar.Name = "TSLimpiar"
        Me.TSLimpiar.Size = New System.Drawing.Size(68, 93)
        Me.TSLimpiar.Text = "Limpiar"
        Me.TSLimpiar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSLimpiar.ToolTipText = "Buscar faltantes"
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
        'date1
        '
        Me.date1.Location = New System.Drawing.Point(86, 108)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(316, 29)
        Me.date1.TabIndex = 203
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 111)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 21)
        Me.Label1.TabIndex = 204
        Me.Label1.Text = "Del día:"
        '
        'date2
        '
        Me.date2.Location = New System.Drawing.Point(468, 109)
        Me.date2.Name = "date2"
        Me.date2.Size = New System.Drawing.Size(316, 29)
        Me.date2.TabIndex = 205
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(416, 113)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 21)
        Me.Label2.TabIndex = 206
        Me.Label2.Text = "al día:"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.gridFaltantes)
        Me.Panel1.Location = New System.Drawing.Point(1, 185)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1005, 434)
        Me.Panel1.TabIndex = 208
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(3, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(857, 21)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Nota: Para pagar tu faltante da click en el boton de la columna ""PAGAR FALTANTE""," &
    " no olvides enviar el dinero. "
        '
        'gridFaltantes
        '
        Me.gridFaltantes.AllowUserToAddRows = False
        Me.gridFaltantes.AllowUserToDeleteRows = False
        Me.gridFaltantes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridFaltantes.BackgroundColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridFaltantes.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.gridFaltantes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridFaltantes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_faltante, Me.id_sucursal, Me.cobrado, Me.cantidad, Me.tipo, Me.usuario, Me.fechafaltante, Me.fechacobro, Me.observacion, Me.boton})
        Me.gridFaltantes.Location = New System.Drawing.Point(4, 27)
        Me.gridFaltantes.Name = "gridFaltantes"
        Me.gridFaltantes.ReadOnly = True
        Me.gridFaltantes.RowTemplate.DividerHeight = 2
        Me.gridFaltantes.RowTemplate.Height = 45
        Me.gridFaltantes.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridFaltantes.Size = New System.Drawing.Size(998, 404)
        Me.gridFaltantes.TabIndex = 0
        '
        'id_faltante
        '
        Me.id_faltante.HeaderText = "ID"
        Me.id_faltante.Name = "id_faltante"
        Me.id_faltante.ReadOnly = True
        Me.id_faltante.Visible = False
        '
        'id_sucursal
        '
        Me.id_sucursal.HeaderText = "sucursal"
        Me.id_sucursal.Name = "id_sucursal"
        Me.id_sucursal.ReadOnly = True
        Me.id_sucursal.Visible = False
        '
        'cobrado
        '
        Me.cobrado.HeaderText = "cobrado"
        Me.cobrado.Name = "cobrado"
        Me.cobrado.ReadOnly = True
        Me.cobrado.Visible = False
        '
        'cantidad
        '
        Me.cantidad.HeaderText = "CANTIDAD"
        Me.cantidad.Name = "cantidad"
        Me.cantidad.ReadOnly = True
        Me.cantidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.cantidad.Width = 80
        '
        'tipo
        '
        Me.tipo.HeaderText = "TIPO FALTANTE"
        Me.tipo.Name = "tipo"
        Me.tipo.ReadOnly = True
        '
        'usuario
        '
        Me.usuario.HeaderText = "NOMBRE DEL USUARIO"
        Me.usuario.Name = "usuario"
        Me.usuario.ReadOnly = True
        Me.usuario.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.usuario.Width = 300
        '
        'fechafaltante
        '
        Me.fechafaltante.HeaderText = "FECHA DEL FALTANTE"
        Me.fechafaltante.Name = "fechafaltante"
        Me.fechafaltante.ReadOnly = True
        Me.fechafaltante.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.fechafaltante.Width = 200
        '
        'fechacobro
        '
        Me.fechacobro.HeaderText = "COBRADO EL DÍA"
        Me.fechacobro.Name = "fechacobro"
        Me.fechacobro.ReadOnly = True
        Me.fechacobro.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.fechacobro.Width = 150
        '
        'observacion
        '
        Me.observacion.HeaderText = "OBSERVACIÓN"
        Me.observacion.Name = "observacion"
        Me.observacion.ReadOnly = True
        Me.observacion.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.observacion.Width = 200
        '
        'boton
        '
        Me.boton.HeaderText = "PAGAR FALTANTE"
        Me.boton.Name = "boton"
        Me.boton.ReadOnly = True
        Me.boton.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.boton.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.boton.Text = "PAGAR "
        Me.boton.UseColumnTextForButtonValue = True
        Me.boton.Width = 200
        '
        'btnBuscarUsuario
        '
        Me.btnBuscarUsuario.BackgroundImage = CType(resources.GetObject("btnBuscarUsuario.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscarUsuario.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBuscarUsuario.Location = New System.Drawing.Point(408, 142)
        Me.btnBuscarUsuario.Name = "btnBuscarUsuario"
        Me.btnBuscarUsuario.Size = New System.Drawing.Size(34, 31)
        Me.btnBuscarUsuario.TabIndex = 212
        Me.btnBuscarUsuario.TabStop = False
        Me.btnBuscarUsuario.UseVisualStyleBackColor = True
        '
        'txtUsuario
        '
        Me.txtUsuario.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUsuario.Location = New System.Drawing.Point(86, 143)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(316, 29)
        Me.txtUsuario.TabIndex = 211
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 146)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 21)
        Me.Label4.TabIndex = 213
        Me.Label4.Text = "Nombre:"
        '
        'checkNoCobrados
        '
        Me.checkNoCobrados.AutoSize = True
        Me.checkNoCobrados.Location = New System.Drawing.Point(468, 146)
        Me.checkNoCobrados.Name = "checkNoCobrados"
        Me.checkNoCobrados.Size = New System.Drawing.Size(213, 25)
        Me.checkNoCobrados.TabIndex = 214
        Me.checkNoCobrados.Text = "Sólo faltantes no cobrados"
        Me.checkNoCobrados.UseVisualStyleBackColor = True
        '
        'lbIDusuario
        '
        Me.lbIDusuario.Location = New System.Drawing.Point(889, 136)
        Me.lbIDusuario.Name = "lbIDusuario"
        Me.lbIDusuario.ReadOnly = True
        Me.lbIDusuario.Size = New System.Drawing.Size(51, 29)
        Me.lbIDusuario.TabIndex = 217
        Me.lbIDusuario.Visible = False
        '
        'lbIDusuariosucursal
        '
        Me.lbIDusuariosucursal.AutoSize = True
        Me.lbIDusuariosucursal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIDusuariosucursal.Location = New System.Drawing.Point(835, 117)
        Me.lbIDusuariosucursal.Name = "lbIDusuariosucursal"
        Me.lbIDusuariosucursal.Size = New System.Drawing.Size(121, 17)
        Me.lbIDusuariosucursal.TabIndex = 216
        Me.lbIDusuariosucursal.Text = "lbIDusuariosucursal"
        Me.lbIDusuariosucursal.Visible = False
        '
        'DataGridBusquedaUsuario
        '
        Me.DataGridBusquedaUsuario.AllowUserToAddRows = False
        Me.DataGridBusquedaUsuario.AllowUserToDeleteRows = False
        Me.DataGridBusquedaUsuario.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridBusquedaUsuario.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridBusquedaUsuario.Location = New System.Drawing.Point(838, 142)
        Me.DataGridBusquedaUsuario.Name = "DataGridBusquedaUsuario"
        Me.DataGridBusquedaUsuario.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridBusquedaUsuario.Size = New System.Drawing.Size(41, 20)
        Me.DataGridBusquedaUsuario.TabIndex = 223
        '
        'FormFaltantesSucursal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1008, 620)
        Me.Controls.Add(Me.DataGridBusquedaUsuario)
        Me.Controls.Add(Me.lbIDusuario)
        Me.Controls.Add(Me.lbIDusuariosucursal)
        Me.Controls.Add(Me.checkNoCobrados)
        Me.Controls.Add(Me.btnBuscarUsuario)
        Me.Controls.Add(Me.txtUsuario)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.date2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.date1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormFaltantesSucursal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Faltantes de Sucursal"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.gridFaltantes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridBusquedaUsuario, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents date2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents gridFaltantes As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents id_faltante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_sucursal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cobrado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents usuario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fechafaltante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fechacobro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents observacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents boton As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents TSBuscar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnBuscarUsuario As System.Windows.Forms.Button
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents checkNoCobrados As System.Windows.Forms.CheckBox
    Friend WithEvents lbIDusuario As System.Windows.Forms.TextBox
    Friend WithEvents lbIDusuariosucursal As System.Windows.Forms.Label
    Friend WithEvents DataGridBusquedaUsuario As System.Windows.Forms.DataGridView
    Friend WithEvents TSLimpiar As System.Windows.Forms.ToolStripButton
End Class
