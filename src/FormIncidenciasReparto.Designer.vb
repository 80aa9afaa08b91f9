<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormIncidenciasReparto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormIncidenciasReparto))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TSGuardar = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtRepa1 = New System.Windows.Forms.TextBox()
        Me.lbIDRepa1 = New System.Windows.Forms.Label()
        Me.checkCambio = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnRepa2 = New System.Windows.Forms.Button()
        Me.lbIDRepa2 = New System.Windows.Forms.Label()
        Me.pbMal = New System.Windows.Forms.PictureBox()
        Me.pbBien = New System.Windows.Forms.PictureBox()
        Me.txtRepa2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtMotivo = New System.Windows.Forms.TextBox()
        Me.btnRepa1 = New System.Windows.Forms.Button()
        Me.pbMal1 = New System.Windows.Forms.PictureBox()
        Me.pbBien1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.pbMal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbBien, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.pbMal1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbBien1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.Yellow
        Me.Panel4.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel4.Location = New System.Drawing.Point(-9, 97)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(563, 6)
        Me.Panel4.TabIndex = 191
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.Navy
        Me.Panel3.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel3.Location = New System.Drawing.Point(-9, 88)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(563, 9)
        Me.Panel3.TabIndex = 190
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Window
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSGuardar, Me.TSSalir})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(1, 2)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(554, 87)
        Me.ToolStrip1.TabIndex = 189
        Me.ToolStrip1.Text = "ToolStrip"
        '
        'TSGuardar
        '
        Me.TSGuardar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSGuardar.Image = My.Resources.Resources.exchange
        Me.TSGuardar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSGuardar.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSGuardar.Name = "TSGuardar"
        Me.TSGuardar.Size = New System.Drawing.Size(76, 84)
        Me.TSGuardar.Text = "Guardar"
        Me.TSGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSGuardar.ToolTipText = "Guardar el movimiento"
        '
        'TSSalir
        '
        Me.TSSalir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSalir.Image = My.Resources.Resources.salir
        Me.TSSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSalir.Name = "TSSalir"
        Me.TSSalir.Size = New System.Drawing.Size(68, 84)
        Me.TSSalir.Text = "Salir"
        Me.TSSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSSalir.ToolTipText = "Salir de Ventana"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 124)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(236, 21)
        Me.Label1.TabIndex = 193
        Me.Label1.Text = "Repartidor que lleva los pedidos:"
        '
        'txtRepa1
        '
        Me.txtRepa1.Enabled = False
        Me.txtRepa1.Location = New System.Drawing.Point(256, 120)
        Me.txtRepa1.Name = "txtRepa1"
        Me.txtRepa1.Size = New System.Drawing.Size(130, 29)
        Me.txtRepa1.TabIndex = 194
        '
        'lbIDRepa1
        '
        Me.lbIDRepa1.AutoSize = True
        Me.lbIDRepa1.Location = New System.Drawing.Point(487, 170)
        Me.lbIDRepa1.Name = "lbIDRepa1"
        Me.lbIDRepa1.Size = New System.Drawing.Size(56, 21)
        Me.lbIDRepa1.TabIndex = 195
        Me.lbIDRepa1.Text = "Label2"
        Me.lbIDRepa1.Visible = False
        '
        'checkCambio
        '
        Me.checkCambio.AutoSize = True
        Me.checkCambio.Location = New System.Drawing.Point(25, 165)
        Me.checkCambio.Name = "checkCambio"
        Me.checkCambio.Size = New System.Drawing.Size(442, 25)
        Me.checkCambio.TabIndex = 196
        Me.checkCambio.Text = "Cambio de repartidor ( Los pedidos se incluirán en su corte)"
        Me.checkCambio.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnRepa2)
        Me.GroupBox1.Controls.Add(Me.lbIDRepa2)
        Me.GroupBox1.Controls.Add(Me.pbMal)
        Me.GroupBox1.Controls.Add(Me.pbBien)
        Me.GroupBox1.Controls.Add(Me.txtRepa2)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(13, 194)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(518, 103)
        Me.GroupBox1.TabIndex = 197
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Datos del repartidor de cambio"
        '
        'btnRepa2
        '
        Me.btnRepa2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRepa2.Image = My.Resources.Resources.user
        Me.btnRepa2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRepa2.Location = New System.Drawing.Point(379, 34)
        Me.btnRepa2.Name = "btnRepa2"
        Me.btnRepa2.Size = New System.Drawing.Size(60, 33)
        Me.btnRepa2.TabIndex = 206
        Me.btnRepa2.TabStop = False
        Me.btnRepa2.Text = "F9"
        Me.btnRepa2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRepa2.UseVisualStyleBackColor = True
        '
        'lbIDRepa2
        '
        Me.lbIDRepa2.AutoSize = True
        Me.lbIDRepa2.Location = New System.Drawing.Point(173, 69)
        Me.lbIDRepa2.Name = "lbIDRepa2"
        Me.lbIDRepa2.Size = New System.Drawing.Size(56, 21)
        Me.lbIDRepa2.TabIndex = 202
        Me.lbIDRepa2.Text = "Label2"
        Me.lbIDRepa2.Visible = False
        '
        'pbMal
        '
        Me.pbMal.Image = My.Resources.Resources._1395796063_cancel
        Me.pbMal.InitialImage = Nothing
        Me.pbMal.Location = New System.Drawing.Point(450, 28)
        Me.pbMal.Name = "pbMal"
        Me.pbMal.Size = New System.Drawing.Size(51, 51)
        Me.pbMal.TabIndex = 201
        Me.pbMal.TabStop = False
        Me.pbMal.Visible = False
        '
        'pbBien
        '
        Me.pbBien.Image = My.Resources.Resources._1395792322_ok
        Me.pbBien.InitialImage = Nothing
        Me.pbBien.Location = New System.Drawing.Point(450, 28)
        Me.pbBien.Name = "pbBien"
        Me.pbBien.Size = New System.Drawing.Size(51, 51)
        Me.pbBien.TabIndex = 200
        Me.pbBien.TabStop = False
        Me.pbBien.Visible = False
        '
        'txtRepa2
        '
        Me.txtRepa2.Enabled = False
        Me.txtRepa2.Location = New System.Drawing.Point(243, 35)
        Me.txtRepa2.Name = "txtRepa2"
        Me.txtRepa2.Size = New System.Drawing.Size(130, 29)
        Me.txtRepa2.TabIndex = 196
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(70, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(170, 21)
        Me.Label2.TabIndex = 195
        Me.Label2.Text = "Usuario del Repartidor:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtMotivo)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 309)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(518, 182)
        Me.GroupBox2.TabIndex = 202
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Describe el motivo de la incidencia:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(157, 20)
        Me.Label4.TabIndex = 198
        Me.Label4.Text = "*Minimo 20 caracteres"
        '
        'txtMotivo
        '
        Me.txtMotivo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMotivo.Location = New System.Drawing.Point(12, 55)
        Me.txtMotivo.MaxLength = 200
        Me.txtMotivo.Multiline = True
        Me.txtMotivo.Name = "txtMotivo"
        Me.txtMotivo.Size = New System.Drawing.Size(492, 111)
        Me.txtMotivo.TabIndex = 196
        '
        'btnRepa1
        '
        Me.btnRepa1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnRepa1.Image = My.Resources.Resources.user
        Me.btnRepa1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRepa1.Location = New System.Drawing.Point(390, 118)
        Me.btnRepa1.Name = "btnRepa1"
        Me.btnRepa1.Size = New System.Drawing.Size(62, 33)
        Me.btnRepa1.TabIndex = 205
        Me.btnRepa1.TabStop = False
        Me.btnRepa1.Text = "F5"
        Me.btnRepa1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRepa1.UseVisualStyleBackColor = True
        '
        'pbMal1
        '
        Me.pbMal1.Image = My.Resources.Resources._1395796063_cancel
        Me.pbMal1.InitialImage = Nothing
        Me.pbMal1.Location = New System.Drawing.Point(463, 118)
        Me.pbMal1.Name = "pbMal1"
        Me.pbMal1.Size = New System.Drawing.Size(51, 51)
        Me.pbMal1.TabIndex = 204
        Me.pbMal1.TabStop = False
        Me.pbMal1.Visible = False
        '
        'pbBien1
        '
        Me.pbBien1.Image = My.Resources.Resources._1395792322_ok
        Me.pbBien1.InitialImage = Nothing
        Me.pbBien1.Location = New System.Drawing.Point(463, 118)
        Me.pbBien1.Name = "pbBien1"
        Me.pbBien1.Size = New System.Drawing.Size(51, 51)
        Me.pbBien1.TabIndex = 203
        Me.pbBien1.TabStop = False
        Me.pbBien1.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(424, 1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(131, 89)
        Me.PictureBox1.TabIndex = 192
        Me.PictureBox1.TabStop = False
        '
        'FormIncidenciasReparto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(555, 505)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnRepa1)
        Me.Controls.Add(Me.pbMal1)
        Me.Controls.Add(Me.pbBien1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.checkCambio)
        Me.Controls.Add(Me.lbIDRepa1)
        Me.Controls.Add(Me.txtRepa1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "FormIncidenciasReparto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Incidencias de Reparto"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.pbMal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbBien, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.pbMal1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbBien1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtRepa1 As System.Windows.Forms.TextBox
    Friend WithEvents lbIDRepa1 As System.Windows.Forms.Label
    Friend WithEvents checkCambio As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtRepa2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pbMal As System.Windows.Forms.PictureBox
    Friend WithEvents pbBien As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtMotivo As System.Windows.Forms.TextBox
    Friend WithEvents TSGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents pbMal1 As System.Windows.Forms.PictureBox
    Friend WithEvents pbBien1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnRepa2 As System.Windows.Forms.Button
    Friend WithEvents lbIDRepa2 As System.Windows.Forms.Label
    Friend WithEvents btnRepa1 As System.Windows.Forms.Button
End Class
