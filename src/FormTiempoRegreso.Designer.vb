<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTiempoRegreso
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTiempoRegreso))
        Me.PanelRegresos = New System.Windows.Forms.Panel()
        Me.btnIncidencias = New System.Windows.Forms.Button()
        Me.btnRefrescar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbTiempos = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.btnArmados = New System.Windows.Forms.Button()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.btnSalida = New System.Windows.Forms.Button()
        Me.btnRegreso = New System.Windows.Forms.Button()
        Me.PanelRegresos.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelRegresos
        '
        Me.PanelRegresos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelRegresos.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.PanelRegresos.Controls.Add(Me.btnIncidencias)
        Me.PanelRegresos.Controls.Add(Me.btnRefrescar)
        Me.PanelRegresos.Controls.Add(Me.Label1)
        Me.PanelRegresos.Controls.Add(Me.lbTiempos)
        Me.PanelRegresos.Controls.Add(Me.DataGridView1)
        Me.PanelRegresos.Controls.Add(Me.btnArmados)
        Me.PanelRegresos.Controls.Add(Me.btnSalir)
        Me.PanelRegresos.Controls.Add(Me.btnSalida)
        Me.PanelRegresos.Controls.Add(Me.btnRegreso)
        Me.PanelRegresos.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelRegresos.Location = New System.Drawing.Point(0, 0)
        Me.PanelRegresos.Name = "PanelRegresos"
        Me.PanelRegresos.Size = New System.Drawing.Size(1078, 644)
        Me.PanelRegresos.TabIndex = 2
        '
        'btnIncidencias
        '
        Me.btnIncidencias.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnIncidencias.BackColor = System.Drawing.SystemColors.Window
        Me.btnIncidencias.Image = My.Resources.Resources.exchange48x48
        Me.btnIncidencias.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnIncidencias.Location = New System.Drawing.Point(693, 562)
        Me.btnIncidencias.Name = "btnIncidencias"
        Me.btnIncidencias.Size = New System.Drawing.Size(165, 76)
        Me.btnIncidencias.TabIndex = 15
        Me.btnIncidencias.Text = "Incidencias (Ctrl + I)"
        Me.btnIncidencias.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnIncidencias.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnIncidencias.UseVisualStyleBackColor = False
        '
        'btnRefrescar
        '
        Me.btnRefrescar.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnRefrescar.BackColor = System.Drawing.SystemColors.Window
        Me.btnRefrescar.Image = CType(resources.GetObject("btnRefrescar.Image"), System.Drawing.Image)
        Me.btnRefrescar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRefrescar.Location = New System.Drawing.Point(45, 561)
        Me.btnRefrescar.Name = "btnRefrescar"
        Me.btnRefrescar.Size = New System.Drawing.Size(124, 75)
        Me.btnRefrescar.TabIndex = 14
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
        Me.Label1.Location = New System.Drawing.Point(403, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(254, 25)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "REGRESO DEL REPARTIDOR"
        '
        'lbTiempos
        '
        Me.lbTiempos.AutoSize = True
        Me.lbTiempos.Location = New System.Drawing.Point(30, 12)
        Me.lbTiempos.Name = "lbTiempos"
        Me.lbTiempos.Size = New System.Drawing.Size(0, 21)
        Me.lbTiempos.TabIndex = 11
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(7, 35)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.DividerHeight = 2
        Me.DataGridView1.RowTemplate.Height = 35
        Me.DataGridView1.Size = New System.Drawing.Size(1066, 509)
        Me.DataGridView1.TabIndex = 10
        '
        'btnArmados
        '
        Me.btnArmados.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnArmados.BackColor = System.Drawing.SystemColors.Window
        Me.btnArmados.Image = CType(resources.GetObject("btnArmados.Image"), System.Drawing.Image)
        Me.btnArmados.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArmados.Location = New System.Drawing.Point(359, 562)
        Me.btnArmados.Name = "btnArmados"
        Me.btnArmados.Size = New System.Drawing.Size(140, 75)
        Me.btnArmados.TabIndex = 9
        Me.btnArmados.Text = "Steamer (B)"
        Me.btnArmados.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnArmados.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnArmados.UseVisualStyleBackColor = False
        '
        'btnSalir
        '
        Me.btnSalir.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSalir.BackColor = System.Drawing.SystemColors.Window
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalir.Location = New System.Drawing.Point(886, 562)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(140, 75)
        Me.btnSalir.TabIndex = 8
        Me.btnSalir.Text = "Salir (ESC)"
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSalir.UseVisualStyleBackColor = False
        '
        'btnSalida
        '
        Me.btnSalida.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnSalida.BackColor = System.Drawing.SystemColors.Window
        Me.btnSalida.Image = CType(resources.GetObject("btnSalida.Image"), System.Drawing.Image)
        Me.btnSalida.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalida.Location = New System.Drawing.Point(186, 561)
        Me.btnSalida.Name = "btnSalida"
        Me.btnSalida.Size = New System.Drawing.Size(140, 75)
        Me.btnSalida.TabIndex = 7
        Me.btnSalida.Text = "Lista Salidas (S)"
        Me.btnSalida.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalida.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSalida.UseVisualStyleBackColor = False
        '
        'btnRegreso
        '
        Me.btnRegreso.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnRegreso.BackColor = System.Drawing.SystemColors.Window
        Me.btnRegreso.Image = CType(resources.GetObject("btnRegreso.Image"), System.Drawing.Image)
        Me.btnRegreso.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnRegreso.Location = New System.Drawing.Point(517, 562)
        Me.btnRegreso.Name = "btnRegreso"
        Me.btnRegreso.Size = New System.Drawing.Size(140, 75)
        Me.btnRegreso.TabIndex = 5
        Me.btnRegreso.Text = "Dar Regreso (R)"
        Me.btnRegreso.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRegreso.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnRegreso.UseVisualStyleBackColor = False
        '
        'FormTiempoRegreso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1077, 643)
        Me.Controls.Add(Me.PanelRegresos)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormTiempoRegreso"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Regreso del Repartidor"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.PanelRegresos.ResumeLayout(False)
        Me.PanelRegresos.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelRegresos As System.Windows.Forms.Panel
    Friend WithEvents btnRegreso As System.Windows.Forms.Button
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents btnSalida As System.Windows.Forms.Button
    Friend WithEvents btnArmados As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents lbTiempos As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnRefrescar As System.Windows.Forms.Button
    Friend WithEvents btnIncidencias As System.Windows.Forms.Button
End Class
