<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTiempos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTiempos))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PanelSalidas = New System.Windows.Forms.Panel()
        Me.btnRefrescar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.btnRegreso = New System.Windows.Forms.Button()
        Me.btnArmados = New System.Windows.Forms.Button()
        Me.btnSalida = New System.Windows.Forms.Button()
        Me.gridSalidas = New System.Windows.Forms.DataGridView()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.id_tiempo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.folio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.horaventa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cajero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colonia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.steamer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.horapaquete = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.datos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_usuariorepartidor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.repartidor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.horasalida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.horavuelta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bolsa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.consumo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Mapas = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.pedido_mas_tarde = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PanelSalidas.SuspendLayout()
        CType(Me.gridSalidas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelSalidas
        '
        Me.PanelSalidas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelSalidas.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.PanelSalidas.Controls.Add(Me.btnRefrescar)
        Me.PanelSalidas.Controls.Add(Me.Label1)
        Me.PanelSalidas.Controls.Add(Me.btnSalir)
        Me.PanelSalidas.Controls.Add(Me.btnRegreso)
        Me.PanelSalidas.Controls.Add(Me.btnArmados)
        Me.PanelSalidas.Controls.Add(Me.btnSalida)
        Me.PanelSalidas.Controls.Add(Me.gridSalidas)
        Me.PanelSalidas.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelSalidas.Location = New System.Drawing.Point(-3, 0)
        Me.PanelSalidas.Name = "PanelSalidas"
        Me.PanelSalidas.Size = New System.Drawing.Size(1024, 741)
        Me.PanelSalidas.TabIndex = 0
        '
        'btnRefrescar
        '
        Me.btnRefrescar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnRefrescar.BackColor = System.Drawing.SystemColors.Window
        Me.btnRefrescar.Image = CType(resources.GetObject("btnRefrescar.Image"), System.Drawing.Image)
        Me.btnRefrescar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRefrescar.Location = New System.Drawing.Point(49, 656)
        Me.btnRefrescar.Name = "btnRefrescar"
        Me.btnRefrescar.Size = New System.Drawing.Size(124, 75)
        Me.btnRefrescar.TabIndex = 15
        Me.btnRefrescar.Text = "Refrescar (F5)"
        Me.btnRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRefrescar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnRefrescar.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(313, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(382, 25)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "SALIDA DE PEDIDOS POR EL REPARTIDOR"
        '
        'btnSalir
        '
        Me.btnSalir.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSalir.BackColor = System.Drawing.SystemColors.Window
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalir.Location = New System.Drawing.Point(820, 655)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(140, 75)
        Me.btnSalir.TabIndex = 11
        Me.btnSalir.Text = "Cerrar (ESC)"
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSalir.UseVisualStyleBackColor = False
        '
        'btnRegreso
        '
        Me.btnRegreso.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnRegreso.BackColor = System.Drawing.SystemColors.Window
        Me.btnRegreso.Image = CType(resources.GetObject("btnRegreso.Image"), System.Drawing.Image)
        Me.btnRegreso.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRegreso.Location = New System.Drawing.Point(622, 655)
        Me.btnRegreso.Name = "btnRegreso"
        Me.btnRegreso.Size = New System.Drawing.Size(140, 75)
        Me.btnRegreso.TabIndex = 5
        Me.btnRegreso.Text = "Regresos (R)"
        Me.btnRegreso.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRegreso.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnRegreso.UseVisualStyleBackColor = False
        '
        'btnArmados
        '
        Me.btnArmados.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnArmados.BackColor = System.Drawing.SystemColors.Window
        Me.btnArmados.Image = CType(resources.GetObject("btnArmados.Image"), System.Drawing.Image)
        Me.btnArmados.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArmados.Location = New System.Drawing.Point(422, 656)
        Me.btnArmados.Name = "btnArmados"
        Me.btnArmados.Size = New System.Drawing.Size(140, 75)
        Me.btnArmados.TabIndex = 10
        Me.btnArmados.Text = "Steamer (B)"
        Me.btnArmados.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnArmados.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnArmados.UseVisualStyleBackColor = False
        '
        'btnSalida
        '
        Me.btnSalida.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSalida.BackColor = System.Drawing.SystemColors.Window
        Me.btnSalida.Image = CType(resources.GetObject("btnSalida.Image"), System.Drawing.Image)
        Me.btnSalida.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalida.Location = New System.Drawing.Point(232, 657)
        Me.btnSalida.Name = "btnSalida"
        Me.btnSalida.Size = New System.Drawing.Size(140, 75)
        Me.btnSalida.TabIndex = 4
        Me.btnSalida.Text = "Dar Salida (S)"
        Me.btnSalida.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalida.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSalida.UseVisualStyleBackColor = False
        '
        'gridSalidas
        '
        Me.gridSalidas.AllowUserToAddRows = False
        Me.gridSalidas.AllowUserToDeleteRows = False
        Me.gridSalidas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridSalidas.BackgroundColor = System.Drawing.Color.White
        Me.gridSalidas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridSalidas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.check, Me.id_tiempo, Me.folio, Me.horaventa, Me.cajero, Me.colonia, Me.cp, Me.steamer, Me.horapaquete, Me.datos, Me.id_usuariorepartidor, Me.repartidor, Me.horasalida, Me.horavuelta, Me.bolsa, Me.consumo, Me.Mapas, Me.pedido_mas_tarde})
        Me.gridSalidas.Location = New System.Drawing.Point(5, 35)
        Me.gridSalidas.Name = "gridSalidas"
        Me.gridSalidas.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridSalidas.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.gridSalidas.RowTemplate.DividerHeight = 2
        Me.gridSalidas.RowTemplate.Height = 40
        Me.gridSalidas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridSalidas.Size = New System.Drawing.Size(1017, 610)
        Me.gridSalidas.TabIndex = 1
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 10000
        '
        'check
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.NullValue = False
        Me.check.DefaultCellStyle = DataGridViewCellStyle9
        Me.check.HeaderText = ""
        Me.check.Name = "check"
        Me.check.ReadOnly = True
        Me.check.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'id_tiempo
        '
        Me.id_tiempo.HeaderText = "id_tiempo"
        Me.id_tiempo.Name = "id_tiempo"
        Me.id_tiempo.ReadOnly = True
        Me.id_tiempo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.id_tiempo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.id_tiempo.Visible = False
        '
        'folio
        '
        Me.folio.HeaderText = "FOLIO"
        Me.folio.Name = "folio"
        Me.folio.ReadOnly = True
        Me.folio.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.folio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'horaventa
        '
        Me.horaventa.HeaderText = "VENTA"
        Me.horaventa.Name = "horaventa"
        Me.horaventa.ReadOnly = True
        Me.horaventa.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.horaventa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.horaventa.Width = 80
        '
        'cajero
        '
        Me.cajero.HeaderText = "CAJERO"
        Me.cajero.Name = "cajero"
        Me.cajero.ReadOnly = True
        Me.cajero.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cajero.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cajero.Visible = False
        '
        'colonia
        '
        Me.colonia.HeaderText = "COLONIA"
        Me.colonia.Name = "colonia"
        Me.colonia.ReadOnly = True
        Me.colonia.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.colonia.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.colonia.Visible = False
        '
        'cp
        '
        Me.cp.HeaderText = "CP"
        Me.cp.Name = "cp"
        Me.cp.ReadOnly = True
        Me.cp.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cp.Visible = False
        '
        'steamer
        '
        Me.steamer.HeaderText = "STEAMER"
        Me.steamer.Name = "steamer"
        Me.steamer.ReadOnly = True
        Me.steamer.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.steamer.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.steamer.Width = 80
        '
        'horapaquete
        '
        Me.horapaquete.HeaderText = "PAQUETE"
        Me.horapaquete.Name = "horapaquete"
        Me.horapaquete.ReadOnly = True
        Me.horapaquete.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.horapaquete.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.horapaquete.Width = 80
        '
        'datos
        '
        Me.datos.HeaderText = "DATOS DEL CLIENTE"
        Me.datos.Name = "datos"
        Me.datos.ReadOnly = True
        Me.datos.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.datos.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'id_usuariorepartidor
        '
        Me.id_usuariorepartidor.HeaderText = "ID_USUARIOREPARTIDOR"
        Me.id_usuariorepartidor.Name = "id_usuariorepartidor"
        Me.id_usuariorepartidor.ReadOnly = True
        Me.id_usuariorepartidor.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.id_usuariorepartidor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.id_usuariorepartidor.Visible = False
        '
        'repartidor
        '
        Me.repartidor.HeaderText = "REPARTIDOR"
        Me.repartidor.Name = "repartidor"
        Me.repartidor.ReadOnly = True
        Me.repartidor.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.repartidor.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.repartidor.Visible = False
        '
        'horasalida
        '
        Me.horasalida.HeaderText = "HORA SALIDA"
        Me.horasalida.Name = "horasalida"
        Me.horasalida.ReadOnly = True
        Me.horasalida.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.horasalida.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.horasalida.Visible = False
        '
        'horavuelta
        '
        Me.horavuelta.HeaderText = "HORA VUELTA"
        Me.horavuelta.Name = "horavuelta"
        Me.horavuelta.ReadOnly = True
        Me.horavuelta.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.horavuelta.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.horavuelta.Visible = False
        '
        'bolsa
        '
        Me.bolsa.HeaderText = "BOLSA"
        Me.bolsa.Name = "bolsa"
        Me.bolsa.ReadOnly = True
        Me.bolsa.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.bolsa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.bolsa.Width = 80
        '
        'consumo
        '
        Me.consumo.HeaderText = "CONSUMO"
        Me.consumo.MinimumWidth = 200
        Me.consumo.Name = "consumo"
        Me.consumo.ReadOnly = True
        Me.consumo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.consumo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.consumo.Width = 200
        '
        'Mapas
        '
        Me.Mapas.HeaderText = "Mapas"
        Me.Mapas.Name = "Mapas"
        Me.Mapas.ReadOnly = True
        Me.Mapas.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Mapas.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.Mapas.Text = "Ver Mapas"
        Me.Mapas.UseColumnTextForButtonValue = True
        '
        'pedido_mas_tarde
        '
        Me.pedido_mas_tarde.HeaderText = "PEDIDO_MAS_TARDE"
        Me.pedido_mas_tarde.Name = "pedido_mas_tarde"
        Me.pedido_mas_tarde.ReadOnly = True
        '
        'FormTiempos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 742)
        Me.Controls.Add(Me.PanelSalidas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1022, 726)
        Me.Name = "FormTiempos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tiempos de Salida del Repartidor"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.PanelSalidas.ResumeLayout(False)
        Me.PanelSalidas.PerformLayout()
        CType(Me.gridSalidas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelSalidas As System.Windows.Forms.Panel
    Friend WithEvents btnSalida As System.Windows.Forms.Button
    Friend WithEvents btnRegreso As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnArmados As System.Windows.Forms.Button
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents gridSalidas As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnRefrescar As System.Windows.Forms.Button
    Friend WithEvents check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents id_tiempo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents folio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents horaventa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cajero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colonia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents steamer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents horapaquete As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents datos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_usuariorepartidor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents repartidor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents horasalida As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents horavuelta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bolsa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents consumo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mapas As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents pedido_mas_tarde As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
