<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormFreidoras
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormFreidoras))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbFreidora = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtpUltimoPedido = New System.Windows.Forms.DateTimePicker()
        Me.dtpProximoPedido = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtFreidoraOculto = New System.Windows.Forms.TextBox()
        Me.lblFreidoraOculta = New System.Windows.Forms.Label()
        Me.txtDiasParaPedir = New System.Windows.Forms.NumericUpDown()
        Me.txtPedirLatas = New System.Windows.Forms.NumericUpDown()
        Me.txtIdFreidora = New System.Windows.Forms.TextBox()
        Me.label = New System.Windows.Forms.Label()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSInsertar = New System.Windows.Forms.ToolStripButton()
        Me.TSGuardar = New System.Windows.Forms.ToolStripButton()
        Me.TSHuella = New System.Windows.Forms.ToolStripButton()
        Me.TSEliminar = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1.SuspendLayout()
        CType(Me.txtDiasParaPedir, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPedirLatas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label1.Location = New System.Drawing.Point(15, 83)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tamaño:"
        '
        'cmbFreidora
        '
        Me.cmbFreidora.FormattingEnabled = True
        Me.cmbFreidora.Items.AddRange(New Object() {"CHICA", "MEDIANA", "GRANDE"})
        Me.cmbFreidora.Location = New System.Drawing.Point(212, 80)
        Me.cmbFreidora.Name = "cmbFreidora"
        Me.cmbFreidora.Size = New System.Drawing.Size(121, 29)
        Me.cmbFreidora.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label2.Location = New System.Drawing.Point(15, 214)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(155, 21)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Fecha Ultimo Pedido:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label3.Location = New System.Drawing.Point(15, 259)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(166, 21)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Fecha Proximo Pedido:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label4.Location = New System.Drawing.Point(15, 127)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(183, 21)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Número de Latas a Pedir:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label5.Location = New System.Drawing.Point(15, 170)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(129, 21)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Días para Pedido:"
        '
        'dtpUltimoPedido
        '
        Me.dtpUltimoPedido.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpUltimoPedido.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpUltimoPedido.Location = New System.Drawing.Point(212, 215)
        Me.dtpUltimoPedido.Name = "dtpUltimoPedido"
        Me.dtpUltimoPedido.Size = New System.Drawing.Size(121, 25)
        Me.dtpUltimoPedido.TabIndex = 4
        '
        'dtpProximoPedido
        '
        Me.dtpProximoPedido.Enabled = False
        Me.dtpProximoPedido.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpProximoPedido.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpProximoPedido.Location = New System.Drawing.Point(212, 259)
        Me.dtpProximoPedido.Name = "dtpProximoPedido"
        Me.dtpProximoPedido.Size = New System.Drawing.Size(121, 25)
        Me.dtpProximoPedido.TabIndex = 10
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtFreidoraOculto)
        Me.GroupBox1.Controls.Add(Me.lblFreidoraOculta)
        Me.GroupBox1.Controls.Add(Me.txtDiasParaPedir)
        Me.GroupBox1.Controls.Add(Me.txtPedirLatas)
        Me.GroupBox1.Controls.Add(Me.txtIdFreidora)
        Me.GroupBox1.Controls.Add(Me.label)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.btnNuevo)
        Me.GroupBox1.Controls.Add(Me.cmbFreidora)
        Me.GroupBox1.Controls.Add(Me.btnBuscar)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.dtpProximoPedido)
        Me.GroupBox1.Controls.Add(Me.dtpUltimoPedido)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 118)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(651, 305)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Datos de Freidoras"
        '
        'txtFreidoraOculto
        '
        Me.txtFreidoraOculto.Location = New System.Drawing.Point(563, 49)
        Me.txtFreidoraOculto.Name = "txtFreidoraOculto"
        Me.txtFreidoraOculto.Size = New System.Drawing.Size(40, 29)
        Me.txtFreidoraOculto.TabIndex = 206
        Me.txtFreidoraOculto.Visible = False
        '
        'lblFreidoraOculta
        '
        Me.lblFreidoraOculta.AutoSize = True
        Me.lblFreidoraOculta.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFreidoraOculta.Location = New System.Drawing.Point(559, 25)
        Me.lblFreidoraOculta.Name = "lblFreidoraOculta"
        Me.lblFreidoraOculta.Size = New System.Drawing.Size(69, 21)
        Me.lblFreidoraOculta.TabIndex = 205
        Me.lblFreidoraOculta.Text = "idOculto"
        Me.lblFreidoraOculta.Visible = False
        '
        'txtDiasParaPedir
        '
        Me.txtDiasParaPedir.Location = New System.Drawing.Point(212, 170)
        Me.txtDiasParaPedir.Name = "txtDiasParaPedir"
        Me.txtDiasParaPedir.Size = New System.Drawing.Size(120, 29)
        Me.txtDiasParaPedir.TabIndex = 3
        Me.txtDiasParaPedir.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDiasParaPedir.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtPedirLatas
        '
        Me.txtPedirLatas.Location = New System.Drawing.Point(212, 125)
        Me.txtPedirLatas.Name = "txtPedirLatas"
        Me.txtPedirLatas.Size = New System.Drawing.Size(120, 29)
        Me.txtPedirLatas.TabIndex = 2
        Me.txtPedirLatas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPedirLatas.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtIdFreidora
        '
        Me.txtIdFreidora.Enabled = False
        Me.txtIdFreidora.Location = New System.Drawing.Point(212, 35)
        Me.txtIdFreidora.MaxLength = 3
        Me.txtIdFreidora.Name = "txtIdFreidora"
        Me.txtIdFreidora.Size = New System.Drawing.Size(121, 29)
        Me.txtIdFreidora.TabIndex = 202
        Me.txtIdFreidora.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'label
        '
        Me.label.AutoSize = True
        Me.label.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.label.Location = New System.Drawing.Point(15, 39)
        Me.label.Name = "label"
        Me.label.Size = New System.Drawing.Size(71, 21)
        Me.label.TabIndex = 201
        Me.label.Text = "Freidora:"
        '
        'btnNuevo
        '
        Me.btnNuevo.Location = New System.Drawing.Point(388, 34)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(64, 29)
        Me.btnNuevo.TabIndex = 6
        Me.btnNuevo.Text = ">>>"
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'btnBuscar
        '
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBuscar.Location = New System.Drawing.Point(345, 32)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(34, 31)
        Me.btnBuscar.TabIndex = 5
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Yellow
        Me.Panel2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel2.Location = New System.Drawing.Point(1, 97)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(677, 5)
        Me.Panel2.TabIndex = 198
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel1.Location = New System.Drawing.Point(1, 85)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(677, 13)
        Me.Panel1.TabIndex = 197
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(549, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(126, 89)
        Me.PictureBox1.TabIndex = 199
        Me.PictureBox1.TabStop = False
        '
        'ToolStrip
        '
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.BackColor = System.Drawing.Color.White
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSInsertar, Me.TSGuardar, Me.TSHuella, Me.TSEliminar, Me.TSSalir})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(-2, 2)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(680, 96)
        Me.ToolStrip.TabIndex = 196
        Me.ToolStrip.Text = "ToolStrip"
        '
        'TSInsertar
        '
        Me.TSInsertar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSInsertar.Image = CType(resources.GetObject("TSInsertar.Image"), System.Drawing.Image)
        Me.TSInsertar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSInsertar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSInsertar.Name = "TSInsertar"
        Me.TSInsertar.Size = New System.Drawing.Size(65, 93)
        Me.TSInsertar.Text = "Alta"
        Me.TSInsertar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSInsertar.ToolTipText = "Alta a Usuarios"
        '
        'TSGuardar
        '
        Me.TSGuardar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSGuardar.Image = My.Resources.Resources.floppy
        Me.TSGuardar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSGuardar.Name = "TSGuardar"
        Me.TSGuardar.Size = New System.Drawing.Size(87, 93)
        Me.TSGuardar.Text = "Modificación"
        Me.TSGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSGuardar.ToolTipText = "Guardar Modificaciones a Usuarios"
        Me.TSGuardar.Visible = False
        '
        'TSHuella
        '
        Me.TSHuella.Enabled = False
        Me.TSHuella.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSHuella.Image = My.Resources.Resources.huella1
        Me.TSHuella.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSHuella.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSHuella.Name = "TSHuella"
        Me.TSHuella.Size = New System.Drawing.Size(68, 93)
        Me.TSHuella.Text = "Huella"
        Me.TSHuella.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSHuella.ToolTipText = "Huella digital "
        Me.TSHuella.Visible = False
        '
        'TSEliminar
        '
        Me.TSEliminar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSEliminar.Image = My.Resources.Resources.delete
        Me.TSEliminar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSEliminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSEliminar.Name = "TSEliminar"
        Me.TSEliminar.Size = New System.Drawing.Size(68, 93)
        Me.TSEliminar.Text = "Eliminar"
        Me.TSEliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSEliminar.ToolTipText = "Eliminar Usuarios"
        Me.TSEliminar.Visible = False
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
        'FormFreidoras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(675, 447)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormFreidoras"
        Me.Text = "FREIDORAS"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.txtDiasParaPedir, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPedirLatas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbFreidora As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtpUltimoPedido As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpProximoPedido As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents TSInsertar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSHuella As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents txtIdFreidora As System.Windows.Forms.TextBox
    Friend WithEvents label As System.Windows.Forms.Label
    Friend WithEvents txtPedirLatas As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtDiasParaPedir As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblFreidoraOculta As System.Windows.Forms.Label
    Friend WithEvents txtFreidoraOculto As System.Windows.Forms.TextBox
End Class
