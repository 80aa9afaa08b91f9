<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormReporteMovInventario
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormReporteMovInventario))
        Me.gridMovimientos = New System.Windows.Forms.DataGridView()
        Me.IDMOVIMIENTO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TIPO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sucursal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FECHA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DETALLES = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridDetalles = New System.Windows.Forms.DataGridView()
        Me.txtDetalles = New System.Windows.Forms.TextBox()
        Me.panelFechas = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.fecha2 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.fecha1 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.gridMovimientos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridDetalles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelFechas.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gridMovimientos
        '
        Me.gridMovimientos.AllowUserToAddRows = False
        Me.gridMovimientos.AllowUserToDeleteRows = False
        Me.gridMovimientos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridMovimientos.BackgroundColor = System.Drawing.SystemColors.InactiveCaption
        Me.gridMovimientos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridMovimientos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDMOVIMIENTO, Me.TIPO, Me.sucursal, Me.FECHA, Me.DETALLES})
        Me.gridMovimientos.Location = New System.Drawing.Point(2, 113)
        Me.gridMovimientos.Name = "gridMovimientos"
        Me.gridMovimientos.ReadOnly = True
        Me.gridMovimientos.RowTemplate.DividerHeight = 1
        Me.gridMovimientos.RowTemplate.Height = 35
        Me.gridMovimientos.Size = New System.Drawing.Size(897, 438)
        Me.gridMovimientos.TabIndex = 4
        '
        'IDMOVIMIENTO
        '
        Me.IDMOVIMIENTO.DataPropertyName = "IDMOVIMIENTO"
        Me.IDMOVIMIENTO.HeaderText = "IDMOVIMIENTO"
        Me.IDMOVIMIENTO.Name = "IDMOVIMIENTO"
        Me.IDMOVIMIENTO.ReadOnly = True
        Me.IDMOVIMIENTO.Visible = False
        '
        'TIPO
        '
        Me.TIPO.DataPropertyName = "TIPO"
        Me.TIPO.HeaderText = "TIPO"
        Me.TIPO.MinimumWidth = 300
        Me.TIPO.Name = "TIPO"
        Me.TIPO.ReadOnly = True
        Me.TIPO.Width = 300
        '
        'sucursal
        '
        Me.sucursal.DataPropertyName = "SUCURSAL"
        Me.sucursal.HeaderText = "SUCURSAL"
        Me.sucursal.MinimumWidth = 200
        Me.sucursal.Name = "sucursal"
        Me.sucursal.ReadOnly = True
        Me.sucursal.Width = 200
        '
        'FECHA
        '
        Me.FECHA.DataPropertyName = "FECHA"
        Me.FECHA.HeaderText = "FECHA"
        Me.FECHA.MinimumWidth = 150
        Me.FECHA.Name = "FECHA"
        Me.FECHA.ReadOnly = True
        Me.FECHA.Width = 150
        '
        'DETALLES
        '
        Me.DETALLES.DataPropertyName = "DETALLES"
        Me.DETALLES.HeaderText = "DETALLES"
        Me.DETALLES.MinimumWidth = 200
        Me.DETALLES.Name = "DETALLES"
        Me.DETALLES.ReadOnly = True
        Me.DETALLES.Text = "DETALLES"
        Me.DETALLES.UseColumnTextForButtonValue = True
        Me.DETALLES.Width = 200
        '
        'DataGridDetalles
        '
        Me.DataGridDetalles.AllowUserToAddRows = False
        Me.DataGridDetalles.AllowUserToDeleteRows = False
        Me.DataGridDetalles.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridDetalles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridDetalles.Location = New System.Drawing.Point(426, 86)
        Me.DataGridDetalles.Name = "DataGridDetalles"
        Me.DataGridDetalles.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridDetalles.Size = New System.Drawing.Size(41, 20)
        Me.DataGridDetalles.TabIndex = 157
        '
        'txtDetalles
        '
        Me.txtDetalles.Location = New System.Drawing.Point(0, 87)
        Me.txtDetalles.Name = "txtDetalles"
        Me.txtDetalles.Size = New System.Drawing.Size(100, 29)
        Me.txtDetalles.TabIndex = 158
        Me.txtDetalles.Visible = False
        '
        'panelFechas
        '
        Me.panelFechas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelFechas.BackColor = System.Drawing.SystemColors.Window
        Me.panelFechas.Controls.Add(Me.Panel2)
        Me.panelFechas.Controls.Add(Me.Panel1)
        Me.panelFechas.Controls.Add(Me.PictureBox1)
        Me.panelFechas.Controls.Add(Me.btnBuscar)
        Me.panelFechas.Controls.Add(Me.fecha2)
        Me.panelFechas.Controls.Add(Me.Label2)
        Me.panelFechas.Controls.Add(Me.fecha1)
        Me.panelFechas.Controls.Add(Me.Label1)
        Me.panelFechas.Location = New System.Drawing.Point(2, 0)
        Me.panelFechas.Name = "panelFechas"
        Me.panelFechas.Size = New System.Drawing.Size(898, 113)
        Me.panelFechas.TabIndex = 159
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Yellow
        Me.Panel2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel2.Location = New System.Drawing.Point(-9, 107)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(917, 5)
        Me.Panel2.TabIndex = 141
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel1.Location = New System.Drawing.Point(-9, 95)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(917, 13)
        Me.Panel1.TabIndex = 140
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(755, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(141, 107)
        Me.PictureBox1.TabIndex = 139
        Me.PictureBox1.TabStop = False
        '
        'btnBuscar
        '
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.Location = New System.Drawing.Point(493, 30)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(39, 36)
        Me.btnBuscar.TabIndex = 3
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'fecha2
        '
        Me.fecha2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fecha2.Location = New System.Drawing.Point(173, 55)
        Me.fecha2.Name = "fecha2"
        Me.fecha2.Size = New System.Drawing.Size(298, 29)
        Me.fecha2.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(143, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 21)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "a:"
        '
        'fecha1
        '
        Me.fecha1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fecha1.Location = New System.Drawing.Point(171, 17)
        Me.fecha1.Name = "fecha1"
        Me.fecha1.Size = New System.Drawing.Size(298, 29)
        Me.fecha1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(40, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 21)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Movimientos de:"
        '
        'FormReporteMovInventario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(901, 554)
        Me.ControlBox = False
        Me.Controls.Add(Me.panelFechas)
        Me.Controls.Add(Me.txtDetalles)
        Me.Controls.Add(Me.DataGridDetalles)
        Me.Controls.Add(Me.gridMovimientos)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "FormReporteMovInventario"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Movimientos de Inventario"
        CType(Me.gridMovimientos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridDetalles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelFechas.ResumeLayout(False)
        Me.panelFechas.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents gridMovimientos As DataGridView
    Friend WithEvents DataGridDetalles As DataGridView
    Friend WithEvents txtDetalles As TextBox
    Friend WithEvents panelFechas As Panel
    Friend WithEvents btnBuscar As Button
    Friend WithEvents fecha2 As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents fecha1 As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents IDMOVIMIENTO As DataGridViewTextBoxColumn
    Friend WithEvents TIPO As DataGridViewTextBoxColumn
    Friend WithEvents sucursal As DataGridViewTextBoxColumn
    Friend WithEvents FECHA As DataGridViewTextBoxColumn
    Friend WithEvents DETALLES As DataGridViewButtonColumn
End Class
