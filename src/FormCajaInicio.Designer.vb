<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCajaInicio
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
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.label1 = New System.Windows.Forms.Label()
        Me.txtInicioCaja = New System.Windows.Forms.TextBox()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSAceptar = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbIdCajero = New System.Windows.Forms.Label()
        Me.lbIdCajeroSuc = New System.Windows.Forms.Label()
        Me.lbIdCoordinador = New System.Windows.Forms.Label()
        Me.lbIdCoordinadorSuc = New System.Windows.Forms.Label()
        Me.btnCoordinador = New System.Windows.Forms.Button()
        Me.btnCajero = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbCajero = New System.Windows.Forms.TextBox()
        Me.lbCoordinador = New System.Windows.Forms.TextBox()
        Me.txtInicioCajaNTB = New System.Windows.Forms.TextBox()
        Me.lblInicioCajaNTB = New System.Windows.Forms.Label()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Yellow
        Me.Panel2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel2.Location = New System.Drawing.Point(-4, 79)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(646, 5)
        Me.Panel2.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel1.Location = New System.Drawing.Point(-4, 71)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(646, 8)
        Me.Panel1.TabIndex = 1
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.label1.Location = New System.Drawing.Point(152, 235)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(221, 21)
        Me.label1.TabIndex = 14
        Me.label1.Text = "LA CANTIDAD DE PUNTERO: $"
        '
        'txtInicioCaja
        '
        Me.txtInicioCaja.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtInicioCaja.Location = New System.Drawing.Point(379, 232)
        Me.txtInicioCaja.MaxLength = 10
        Me.txtInicioCaja.Name = "txtInicioCaja"
        Me.txtInicioCaja.Size = New System.Drawing.Size(129, 29)
        Me.txtInicioCaja.TabIndex = 15
        Me.txtInicioCaja.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ToolStrip
        '
        Me.ToolStrip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSAceptar, Me.TSSalir})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(0, 2)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(639, 68)
        Me.ToolStrip.TabIndex = 0
        Me.ToolStrip.Text = "ToolStrip"
        '
        'TSAceptar
        '
        Me.TSAceptar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSAceptar.Image = Global.WindowsApplication1.My.Resources.Resources.aceptar
        Me.TSAceptar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSAceptar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSAceptar.Margin = New System.Windows.Forms.Padding(0, 1, 20, 2)
        Me.TSAceptar.Name = "TSAceptar"
        Me.TSAceptar.Size = New System.Drawing.Size(59, 65)
        Me.TSAceptar.Text = "Aceptar"
        Me.TSAceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSAceptar.ToolTipText = "Aceptar el puntero para inicio de caja"
        '
        'TSSalir
        '
        Me.TSSalir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSalir.Image = Global.WindowsApplication1.My.Resources.Resources.logout_icon48x48
        Me.TSSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSalir.Name = "TSSalir"
        Me.TSSalir.Size = New System.Drawing.Size(52, 65)
        Me.TSSalir.Text = "Salir"
        Me.TSSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSSalir.ToolTipText = "Salir de ventana"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label2.Location = New System.Drawing.Point(74, 129)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 21)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "YO"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label3.Location = New System.Drawing.Point(20, 177)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 21)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "RECIBO DE"
        '
        'lbIdCajero
        '
        Me.lbIdCajero.AutoSize = True
        Me.lbIdCajero.Location = New System.Drawing.Point(32, 157)
        Me.lbIdCajero.Name = "lbIdCajero"
        Me.lbIdCajero.Size = New System.Drawing.Size(57, 13)
        Me.lbIdCajero.TabIndex = 7
        Me.lbIdCajero.Text = "lbIdCajero"
        Me.lbIdCajero.Visible = False
        '
        'lbIdCajeroSuc
        '
        Me.lbIdCajeroSuc.AutoSize = True
        Me.lbIdCajeroSuc.Location = New System.Drawing.Point(95, 157)
        Me.lbIdCajeroSuc.Name = "lbIdCajeroSuc"
        Me.lbIdCajeroSuc.Size = New System.Drawing.Size(74, 13)
        Me.lbIdCajeroSuc.TabIndex = 8
        Me.lbIdCajeroSuc.Text = "lbIdCajeroSuc"
        Me.lbIdCajeroSuc.Visible = False
        '
        'lbIdCoordinador
        '
        Me.lbIdCoordinador.AutoSize = True
        Me.lbIdCoordinador.Location = New System.Drawing.Point(29, 205)
        Me.lbIdCoordinador.Name = "lbIdCoordinador"
        Me.lbIdCoordinador.Size = New System.Drawing.Size(84, 13)
        Me.lbIdCoordinador.TabIndex = 12
        Me.lbIdCoordinador.Text = "lbIdCoordinador"
        Me.lbIdCoordinador.Visible = False
        '
        'lbIdCoordinadorSuc
        '
        Me.lbIdCoordinadorSuc.AutoSize = True
        Me.lbIdCoordinadorSuc.Location = New System.Drawing.Point(120, 205)
        Me.lbIdCoordinadorSuc.Name = "lbIdCoordinadorSuc"
        Me.lbIdCoordinadorSuc.Size = New System.Drawing.Size(101, 13)
        Me.lbIdCoordinadorSuc.TabIndex = 13
        Me.lbIdCoordinadorSuc.Text = "lbIdCoordinadorSuc"
        Me.lbIdCoordinadorSuc.Visible = False
        '
        'btnCoordinador
        '
        Me.btnCoordinador.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCoordinador.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCoordinador.Image = Global.WindowsApplication1.My.Resources.Resources.user
        Me.btnCoordinador.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCoordinador.Location = New System.Drawing.Point(527, 174)
        Me.btnCoordinador.Name = "btnCoordinador"
        Me.btnCoordinador.Size = New System.Drawing.Size(83, 59)
        Me.btnCoordinador.TabIndex = 11
        Me.btnCoordinador.Text = "Coordinador (F5)"
        Me.btnCoordinador.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCoordinador.UseVisualStyleBackColor = True
        '
        'btnCajero
        '
        Me.btnCajero.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCajero.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCajero.Image = Global.WindowsApplication1.My.Resources.Resources.user
        Me.btnCajero.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCajero.Location = New System.Drawing.Point(527, 119)
        Me.btnCajero.Name = "btnCajero"
        Me.btnCajero.Size = New System.Drawing.Size(83, 44)
        Me.btnCajero.TabIndex = 6
        Me.btnCajero.Text = "Cajero (F1)"
        Me.btnCajero.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCajero.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(111, 316)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(349, 17)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "NOTA: Verifica que la cantidad de puntero sea correcta."
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(28, 91)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(551, 21)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "ENTREGA DEL PUNTERO DEL COORDINADOR AL CAJERO RESPONSABLE"
        '
        'lbCajero
        '
        Me.lbCajero.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.lbCajero.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCajero.Location = New System.Drawing.Point(109, 126)
        Me.lbCajero.Name = "lbCajero"
        Me.lbCajero.ReadOnly = True
        Me.lbCajero.Size = New System.Drawing.Size(399, 29)
        Me.lbCajero.TabIndex = 5
        Me.lbCajero.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbCoordinador
        '
        Me.lbCoordinador.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.lbCoordinador.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCoordinador.Location = New System.Drawing.Point(109, 174)
        Me.lbCoordinador.Name = "lbCoordinador"
        Me.lbCoordinador.ReadOnly = True
        Me.lbCoordinador.Size = New System.Drawing.Size(399, 29)
        Me.lbCoordinador.TabIndex = 10
        Me.lbCoordinador.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtInicioCajaNTB
        '
        Me.txtInicioCajaNTB.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txtInicioCajaNTB.Location = New System.Drawing.Point(379, 271)
        Me.txtInicioCajaNTB.MaxLength = 10
        Me.txtInicioCajaNTB.Name = "txtInicioCajaNTB"
        Me.txtInicioCajaNTB.Size = New System.Drawing.Size(129, 29)
        Me.txtInicioCajaNTB.TabIndex = 17
        Me.txtInicioCajaNTB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblInicioCajaNTB
        '
        Me.lblInicioCajaNTB.AutoSize = True
        Me.lblInicioCajaNTB.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lblInicioCajaNTB.Location = New System.Drawing.Point(57, 274)
        Me.lblInicioCajaNTB.Name = "lblInicioCajaNTB"
        Me.lblInicioCajaNTB.Size = New System.Drawing.Size(316, 21)
        Me.lblInicioCajaNTB.TabIndex = 16
        Me.lblInicioCajaNTB.Text = "LA CANTIDAD DE PUNTERO NO TE BAJES: $"
        '
        'FormCajaInicio
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(641, 348)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtInicioCajaNTB)
        Me.Controls.Add(Me.lblInicioCajaNTB)
        Me.Controls.Add(Me.lbCoordinador)
        Me.Controls.Add(Me.lbCajero)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lbIdCoordinadorSuc)
        Me.Controls.Add(Me.lbIdCoordinador)
        Me.Controls.Add(Me.lbIdCajeroSuc)
        Me.Controls.Add(Me.lbIdCajero)
        Me.Controls.Add(Me.btnCoordinador)
        Me.Controls.Add(Me.btnCajero)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.txtInicioCaja)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FormCajaInicio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Apertura de Caja"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents txtInicioCaja As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents TSAceptar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnCajero As System.Windows.Forms.Button
    Friend WithEvents btnCoordinador As System.Windows.Forms.Button
    Friend WithEvents lbIdCajero As System.Windows.Forms.Label
    Friend WithEvents lbIdCajeroSuc As System.Windows.Forms.Label
    Friend WithEvents lbIdCoordinador As System.Windows.Forms.Label
    Friend WithEvents lbIdCoordinadorSuc As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbCajero As System.Windows.Forms.TextBox
    Friend WithEvents lbCoordinador As System.Windows.Forms.TextBox
    Friend WithEvents txtInicioCajaNTB As System.Windows.Forms.TextBox
    Friend WithEvents lblInicioCajaNTB As System.Windows.Forms.Label
End Class
