<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormArmadoPedidoMostrador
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormArmadoPedidoMostrador))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PanelSalidas = New System.Windows.Forms.Panel()
        Me.btnRefrescar = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.btnArmado = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gridPedidoMostrador = New System.Windows.Forms.DataGridView()
        Me.TimerPedidos = New System.Windows.Forms.Timer(Me.components)
        Me.ARMADO = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.bolsas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.folio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.horaventa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.datos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PEDIDO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PanelSalidas.SuspendLayout()
        CType(Me.gridPedidoMostrador, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelSalidas
        '
        Me.PanelSalidas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelSalidas.Controls.Add(Me.btnRefrescar)
        Me.PanelSalidas.Controls.Add(Me.Label2)
        Me.PanelSalidas.Controls.Add(Me.btnSalir)
        Me.PanelSalidas.Controls.Add(Me.btnArmado)
        Me.PanelSalidas.Controls.Add(Me.Label1)
        Me.PanelSalidas.Controls.Add(Me.gridPedidoMostrador)
        Me.PanelSalidas.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelSalidas.Location = New System.Drawing.Point(0, 1)
        Me.PanelSalidas.Name = "PanelSalidas"
        Me.PanelSalidas.Size = New System.Drawing.Size(1019, 470)
        Me.PanelSalidas.TabIndex = 2
        '
        'btnRefrescar
        '
        Me.btnRefrescar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRefrescar.BackColor = System.Drawing.SystemColors.Window
        Me.btnRefrescar.Image = CType(resources.GetObject("btnRefrescar.Image"), System.Drawing.Image)
        Me.btnRefrescar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRefrescar.Location = New System.Drawing.Point(96, 380)
        Me.btnRefrescar.Name = "btnRefrescar"
        Me.btnRefrescar.Size = New System.Drawing.Size(124, 75)
        Me.btnRefrescar.TabIndex = 19
        Me.btnRefrescar.Text = "Refrescar (F5)"
        Me.btnRefrescar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRefrescar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnRefrescar.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(171, 754)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(154, 21)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Cantidad de Bolsas"
        '
        'btnSalir
        '
        Me.btnSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSalir.BackColor = System.Drawing.SystemColors.Window
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalir.Location = New System.Drawing.Point(695, 378)
        Me.btnSalir.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(140, 75)
        Me.btnSalir.TabIndex = 14
        Me.btnSalir.Text = "Cerra (ESC)"
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSalir.UseVisualStyleBackColor = False
        '
        'btnArmado
        '
        Me.btnArmado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnArmado.BackColor = System.Drawing.SystemColors.Window
        Me.btnArmado.Image = CType(resources.GetObject("btnArmado.Image"), System.Drawing.Image)
        Me.btnArmado.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArmado.Location = New System.Drawing.Point(406, 377)
        Me.btnArmado.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnArmado.Name = "btnArmado"
        Me.btnArmado.Size = New System.Drawing.Size(140, 75)
        Me.btnArmado.TabIndex = 13
        Me.btnArmado.Text = "Bolsa (B)"
        Me.btnArmado.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnArmado.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnArmado.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(405, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(182, 25)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Pedidos Mostrador"
        '
        'gridPedidoMostrador
        '
        Me.gridPedidoMostrador.AllowUserToAddRows = False
        Me.gridPedidoMostrador.AllowUserToDeleteRows = False
        Me.gridPedidoMostrador.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridPedidoMostrador.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridPedidoMostrador.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ARMADO, Me.bolsas, Me.folio, Me.horaventa, Me.datos, Me.PEDIDO})
        Me.gridPedidoMostrador.Location = New System.Drawing.Point(3, 33)
        Me.gridPedidoMostrador.Name = "gridPedidoMostrador"
        Me.gridPedidoMostrador.RowHeadersVisible = False
        Me.gridPedidoMostrador.RowTemplate.Height = 30
        Me.gridPedidoMostrador.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.gridPedidoMostrador.Size = New System.Drawing.Size(1013, 332)
        Me.gridPedidoMostrador.TabIndex = 1
        '
        'TimerPedidos
        '
        Me.TimerPedidos.Enabled = True
        Me.TimerPedidos.Interval = 5000
        '
        'ARMADO
        '
        Me.ARMADO.DataPropertyName = "ARMADO"
        Me.ARMADO.HeaderText = ""
        Me.ARMADO.Name = "ARMADO"
        Me.ARMADO.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ARMADO.Width = 50
        '
        'bolsas
        '
        DataGridViewCellStyle1.NullValue = "1"
        Me.bolsas.DefaultCellStyle = DataGridViewCellStyle1
        Me.bolsas.HeaderText = "BOLSAS"
        Me.bolsas.Name = "bolsas"
        Me.bolsas.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.bolsas.Width = 80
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
        Me.horaventa.HeaderText = "HORA VENTA"
        Me.horaventa.Name = "horaventa"
        Me.horaventa.ReadOnly = True
        Me.horaventa.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.horaventa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'datos
        '
        Me.datos.HeaderText = "DATOS DEL CLIENTE"
        Me.datos.Name = "datos"
        Me.datos.ReadOnly = True
        Me.datos.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.datos.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.datos.Width = 200
        '
        'PEDIDO
        '
        Me.PEDIDO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.PEDIDO.HeaderText = "PEDIDO"
        Me.PEDIDO.Name = "PEDIDO"
        Me.PEDIDO.ReadOnly = True
        Me.PEDIDO.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'FormArmadoPedidoMostrador
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 471)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelSalidas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormArmadoPedidoMostrador"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Armado Pedido Mostrador"
        Me.PanelSalidas.ResumeLayout(False)
        Me.PanelSalidas.PerformLayout()
        CType(Me.gridPedidoMostrador, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelSalidas As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gridPedidoMostrador As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents btnArmado As System.Windows.Forms.Button
    Friend WithEvents TimerPedidos As System.Windows.Forms.Timer
    Friend WithEvents btnRefrescar As System.Windows.Forms.Button
    Friend WithEvents ARMADO As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents bolsas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents folio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents horaventa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents datos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PEDIDO As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
