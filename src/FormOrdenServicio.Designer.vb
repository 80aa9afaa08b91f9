<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormOrdenServicio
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormOrdenServicio))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSGenerar = New System.Windows.Forms.ToolStripButton()
        Me.TSModificar = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtOrden = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbDepartamento = New System.Windows.Forms.ComboBox()
        Me.txtTrabajoSolicitado = New System.Windows.Forms.RichTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDiagnostico = New System.Windows.Forms.RichTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFecha = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtProblema = New System.Windows.Forms.TextBox()
        Me.gbStatus = New System.Windows.Forms.GroupBox()
        Me.rbTerminado = New System.Windows.Forms.RadioButton()
        Me.rbPendiente = New System.Windows.Forms.RadioButton()
        Me.DataGridBusquedaCodigo = New System.Windows.Forms.DataGridView()
        Me.lblIdSucursal = New System.Windows.Forms.Label()
        Me.lblIdOrden = New System.Windows.Forms.Label()
        Me.btnLimpiar = New System.Windows.Forms.Button()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lbl_idsucursal = New System.Windows.Forms.Label()
        Me.ToolStrip.SuspendLayout()
        Me.gbStatus.SuspendLayout()
        CType(Me.DataGridBusquedaCodigo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.BackColor = System.Drawing.Color.White
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSGenerar, Me.TSModificar, Me.TSSalir})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(1, 1)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(804, 94)
        Me.ToolStrip.TabIndex = 184
        Me.ToolStrip.Text = "ToolStrip"
        '
        'TSGenerar
        '
        Me.TSGenerar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSGenerar.Image = My.Resources.Resources._1390967628_save
        Me.TSGenerar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSGenerar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSGenerar.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSGenerar.Name = "TSGenerar"
        Me.TSGenerar.Size = New System.Drawing.Size(68, 91)
        Me.TSGenerar.Text = "Guardar"
        Me.TSGenerar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSGenerar.ToolTipText = "Generar Reporte"
        '
        'TSModificar
        '
        Me.TSModificar.Enabled = False
        Me.TSModificar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSModificar.Image = My.Resources.Resources.Save_as
        Me.TSModificar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSModificar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSModificar.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSModificar.Name = "TSModificar"
        Me.TSModificar.Size = New System.Drawing.Size(125, 91)
        Me.TSModificar.Text = "Actualizar Reporte"
        Me.TSModificar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSModificar.ToolTipText = "Actualizar Orden"
        Me.TSModificar.Visible = False
        '
        'TSSalir
        '
        Me.TSSalir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSalir.Image = My.Resources.Resources.salir
        Me.TSSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSalir.Name = "TSSalir"
        Me.TSSalir.Size = New System.Drawing.Size(68, 91)
        Me.TSSalir.Text = "Salir"
        Me.TSSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSSalir.ToolTipText = "Salir de Ventana"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Yellow
        Me.Panel2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel2.Location = New System.Drawing.Point(3, 98)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1715, 5)
        Me.Panel2.TabIndex = 190
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel1.Location = New System.Drawing.Point(3, 90)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1715, 7)
        Me.Panel1.TabIndex = 189
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 113)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 21)
        Me.Label1.TabIndex = 191
        Me.Label1.Text = "ORDEN:"
        '
        'txtOrden
        '
        Me.txtOrden.Location = New System.Drawing.Point(78, 111)
        Me.txtOrden.Name = "txtOrden"
        Me.txtOrden.ReadOnly = True
        Me.txtOrden.Size = New System.Drawing.Size(86, 29)
        Me.txtOrden.TabIndex = 192
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 182)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(133, 21)
        Me.Label2.TabIndex = 195
        Me.Label2.Text = "DEPARTAMENTO:"
        '
        'cmbDepartamento
        '
        Me.cmbDepartamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDepartamento.FormattingEnabled = True
        Me.cmbDepartamento.Location = New System.Drawing.Point(14, 202)
        Me.cmbDepartamento.Name = "cmbDepartamento"
        Me.cmbDepartamento.Size = New System.Drawing.Size(235, 29)
        Me.cmbDepartamento.TabIndex = 196
        '
        'txtTrabajoSolicitado
        '
        Me.txtTrabajoSolicitado.Location = New System.Drawing.Point(264, 130)
        Me.txtTrabajoSolicitado.MaxLength = 300
        Me.txtTrabajoSolicitado.Name = "txtTrabajoSolicitado"
        Me.txtTrabajoSolicitado.Size = New System.Drawing.Size(447, 117)
        Me.txtTrabajoSolicitado.TabIndex = 197
        Me.txtTrabajoSolicitado.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(261, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(231, 21)
        Me.Label3.TabIndex = 198
        Me.Label3.Text = "DESCRIPCION DEL PROBLEMA. "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(261, 250)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 21)
        Me.Label4.TabIndex = 202
        Me.Label4.Text = "DIAGNOSTICO"
        '
        'txtDiagnostico
        '
        Me.txtDiagnostico.Enabled = False
        Me.txtDiagnostico.Location = New System.Drawing.Point(265, 274)
        Me.txtDiagnostico.MaxLength = 300
        Me.txtDiagnostico.Name = "txtDiagnostico"
        Me.txtDiagnostico.Size = New System.Drawing.Size(447, 117)
        Me.txtDiagnostico.TabIndex = 203
        Me.txtDiagnostico.Text = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 150)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 21)
        Me.Label5.TabIndex = 204
        Me.Label5.Text = "FECHA:"
        '
        'txtFecha
        '
        Me.txtFecha.Location = New System.Drawing.Point(78, 148)
        Me.txtFecha.Name = "txtFecha"
        Me.txtFecha.ReadOnly = True
        Me.txtFecha.Size = New System.Drawing.Size(157, 29)
        Me.txtFecha.TabIndex = 205
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 234)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(166, 21)
        Me.Label6.TabIndex = 208
        Me.Label6.Text = "AREA DEL PROBLEMA:"
        '
        'txtProblema
        '
        Me.txtProblema.Enabled = False
        Me.txtProblema.Location = New System.Drawing.Point(14, 259)
        Me.txtProblema.Name = "txtProblema"
        Me.txtProblema.Size = New System.Drawing.Size(235, 29)
        Me.txtProblema.TabIndex = 209
        '
        'gbStatus
        '
        Me.gbStatus.Controls.Add(Me.rbTerminado)
        Me.gbStatus.Controls.Add(Me.rbPendiente)
        Me.gbStatus.Enabled = False
        Me.gbStatus.Location = New System.Drawing.Point(14, 300)
        Me.gbStatus.Name = "gbStatus"
        Me.gbStatus.Size = New System.Drawing.Size(200, 100)
        Me.gbStatus.TabIndex = 210
        Me.gbStatus.TabStop = False
        Me.gbStatus.Text = "Status Servicio:"
        '
        'rbTerminado
        '
        Me.rbTerminado.AutoSize = True
        Me.rbTerminado.Location = New System.Drawing.Point(42, 59)
        Me.rbTerminado.Name = "rbTerminado"
        Me.rbTerminado.Size = New System.Drawing.Size(117, 25)
        Me.rbTerminado.TabIndex = 215
        Me.rbTerminado.Text = "TERMINADO"
        Me.rbTerminado.UseVisualStyleBackColor = True
        '
        'rbPendiente
        '
        Me.rbPendiente.AutoSize = True
        Me.rbPendiente.Location = New System.Drawing.Point(42, 24)
        Me.rbPendiente.Name = "rbPendiente"
        Me.rbPendiente.Size = New System.Drawing.Size(108, 25)
        Me.rbPendiente.TabIndex = 214
        Me.rbPendiente.Text = "PENDIENTE"
        Me.rbPendiente.UseVisualStyleBackColor = True
        '
        'DataGridBusquedaCodigo
        '
        Me.DataGridBusquedaCodigo.AllowUserToAddRows = False
        Me.DataGridBusquedaCodigo.AllowUserToDeleteRows = False
        Me.DataGridBusquedaCodigo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridBusquedaCodigo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridBusquedaCodigo.Location = New System.Drawing.Point(1055, 127)
        Me.DataGridBusquedaCodigo.Name = "DataGridBusquedaCodigo"
        Me.DataGridBusquedaCodigo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridBusquedaCodigo.Size = New System.Drawing.Size(41, 20)
        Me.DataGridBusquedaCodigo.TabIndex = 212
        '
        'lblIdSucursal
        '
        Me.lblIdSucursal.AutoSize = True
        Me.lblIdSucursal.Location = New System.Drawing.Point(626, 237)
        Me.lblIdSucursal.Name = "lblIdSucursal"
        Me.lblIdSucursal.Size = New System.Drawing.Size(0, 21)
        Me.lblIdSucursal.TabIndex = 213
        Me.lblIdSucursal.Visible = False
        '
        'lblIdOrden
        '
        Me.lblIdOrden.AutoSize = True
        Me.lblIdOrden.Location = New System.Drawing.Point(9, 114)
        Me.lblIdOrden.Name = "lblIdOrden"
        Me.lblIdOrden.Size = New System.Drawing.Size(0, 21)
        Me.lblIdOrden.TabIndex = 214
        Me.lblIdOrden.Visible = False
        '
        'btnLimpiar
        '
        Me.btnLimpiar.BackgroundImage = My.Resources.Resources.limpiar
        Me.btnLimpiar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnLimpiar.Image = CType(resources.GetObject("btnLimpiar.Image"), System.Drawing.Image)
        Me.btnLimpiar.Location = New System.Drawing.Point(210, 111)
        Me.btnLimpiar.Name = "btnLimpiar"
        Me.btnLimpiar.Size = New System.Drawing.Size(34, 31)
        Me.btnLimpiar.TabIndex = 200
        Me.btnLimpiar.TabStop = False
        Me.btnLimpiar.UseVisualStyleBackColor = True
        '
        'btnBuscar
        '
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBuscar.Location = New System.Drawing.Point(170, 110)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(34, 31)
        Me.btnBuscar.TabIndex = 199
        Me.btnBuscar.TabStop = False
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(378, 394)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(200, 21)
        Me.Label7.TabIndex = 215
        Me.Label7.Text = "* MINIMO 25 CARACTERES"
        '
        'lbl_idsucursal
        '
        Me.lbl_idsucursal.AutoSize = True
        Me.lbl_idsucursal.Location = New System.Drawing.Point(607, 250)
        Me.lbl_idsucursal.Name = "lbl_idsucursal"
        Me.lbl_idsucursal.Size = New System.Drawing.Size(56, 21)
        Me.lbl_idsucursal.TabIndex = 216
        Me.lbl_idsucursal.Text = "Label8"
        Me.lbl_idsucursal.Visible = False
        '
        'FormOrdenServicio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(716, 420)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl_idsucursal)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblIdOrden)
        Me.Controls.Add(Me.lblIdSucursal)
        Me.Controls.Add(Me.DataGridBusquedaCodigo)
        Me.Controls.Add(Me.gbStatus)
        Me.Controls.Add(Me.txtProblema)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtFecha)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtDiagnostico)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnLimpiar)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtTrabajoSolicitado)
        Me.Controls.Add(Me.cmbDepartamento)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtOrden)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormOrdenServicio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ordenes de servicio"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.gbStatus.ResumeLayout(False)
        Me.gbStatus.PerformLayout()
        CType(Me.DataGridBusquedaCodigo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents TSGenerar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtOrden As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbDepartamento As System.Windows.Forms.ComboBox
    Friend WithEvents txtTrabajoSolicitado As System.Windows.Forms.RichTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents btnLimpiar As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDiagnostico As System.Windows.Forms.RichTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFecha As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtProblema As System.Windows.Forms.TextBox
    Friend WithEvents gbStatus As System.Windows.Forms.GroupBox
    Friend WithEvents rbTerminado As System.Windows.Forms.RadioButton
    Friend WithEvents rbPendiente As System.Windows.Forms.RadioButton
    Friend WithEvents DataGridBusquedaCodigo As System.Windows.Forms.DataGridView
    Friend WithEvents lblIdSucursal As System.Windows.Forms.Label
    Friend WithEvents lblIdOrden As System.Windows.Forms.Label
    Friend WithEvents TSModificar As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbl_idsucursal As System.Windows.Forms.Label
End Class
