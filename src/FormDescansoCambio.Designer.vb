<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDescansoCambio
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDescansoCambio))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtEmpleado = New System.Windows.Forms.TextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbNuevo = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSCambiar = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.lblidEmpleado = New System.Windows.Forms.Label()
        Me.lblDiaDescanso = New System.Windows.Forms.Label()
        Me.lblIdSucursal = New System.Windows.Forms.Label()
        Me.cmbActual = New System.Windows.Forms.ComboBox()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 111)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Empleado"
        '
        'txtEmpleado
        '
        Me.txtEmpleado.Location = New System.Drawing.Point(23, 136)
        Me.txtEmpleado.Name = "txtEmpleado"
        Me.txtEmpleado.Size = New System.Drawing.Size(279, 29)
        Me.txtEmpleado.TabIndex = 1
        '
        'btnBuscar
        '
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBuscar.Location = New System.Drawing.Point(308, 136)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(34, 31)
        Me.btnBuscar.TabIndex = 200
        Me.btnBuscar.TabStop = False
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 179)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(146, 21)
        Me.Label2.TabIndex = 201
        Me.Label2.Text = "Dia descanso actual"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 244)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(148, 21)
        Me.Label3.TabIndex = 203
        Me.Label3.Text = "Dia descanso nuevo"
        '
        'cmbNuevo
        '
        Me.cmbNuevo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNuevo.FormattingEnabled = True
        Me.cmbNuevo.Items.AddRange(New Object() {"Domingo", "Lunes ", "Martes", "Miercoles", "Jueves", "Viernes", "Sabado"})
        Me.cmbNuevo.Location = New System.Drawing.Point(23, 268)
        Me.cmbNuevo.Name = "cmbNuevo"
        Me.cmbNuevo.Size = New System.Drawing.Size(279, 29)
        Me.cmbNuevo.TabIndex = 205
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Yellow
        Me.Panel2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel2.Location = New System.Drawing.Point(4, 99)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(363, 5)
        Me.Panel2.TabIndex = 208
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel1.Location = New System.Drawing.Point(4, 91)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(363, 7)
        Me.Panel1.TabIndex = 207
        '
        'ToolStrip
        '
        Me.ToolStrip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.BackColor = System.Drawing.Color.White
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSCambiar, Me.TSSalir})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(2, 2)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(467, 94)
        Me.ToolStrip.TabIndex = 206
        Me.ToolStrip.Text = "ToolStrip"
        '
        'TSCambiar
        '
        Me.TSCambiar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSCambiar.Image = Global.WindowsApplication1.My.Resources.Resources.softwareUp
        Me.TSCambiar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSCambiar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSCambiar.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSCambiar.Name = "TSCambiar"
        Me.TSCambiar.Size = New System.Drawing.Size(76, 91)
        Me.TSCambiar.Text = "Cambiar"
        Me.TSCambiar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSCambiar.ToolTipText = "Generar Reporte"
        '
        'TSSalir
        '
        Me.TSSalir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSalir.Image = Global.WindowsApplication1.My.Resources.Resources.salir
        Me.TSSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSalir.Name = "TSSalir"
        Me.TSSalir.Size = New System.Drawing.Size(68, 91)
        Me.TSSalir.Text = "Salir"
        Me.TSSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSSalir.ToolTipText = "Salir de Ventana"
        '
        'lblidEmpleado
        '
        Me.lblidEmpleado.AutoSize = True
        Me.lblidEmpleado.Location = New System.Drawing.Point(244, 170)
        Me.lblidEmpleado.Name = "lblidEmpleado"
        Me.lblidEmpleado.Size = New System.Drawing.Size(109, 21)
        Me.lblidEmpleado.TabIndex = 209
        Me.lblidEmpleado.Text = "lblidEmpleado"
        Me.lblidEmpleado.Visible = False
        '
        'lblDiaDescanso
        '
        Me.lblDiaDescanso.AutoSize = True
        Me.lblDiaDescanso.Location = New System.Drawing.Point(182, 168)
        Me.lblDiaDescanso.Name = "lblDiaDescanso"
        Me.lblDiaDescanso.Size = New System.Drawing.Size(99, 21)
        Me.lblDiaDescanso.TabIndex = 210
        Me.lblDiaDescanso.Text = "DiaDescanso"
        Me.lblDiaDescanso.Visible = False
        '
        'lblIdSucursal
        '
        Me.lblIdSucursal.AutoSize = True
        Me.lblIdSucursal.Location = New System.Drawing.Point(225, 244)
        Me.lblIdSucursal.Name = "lblIdSucursal"
        Me.lblIdSucursal.Size = New System.Drawing.Size(99, 21)
        Me.lblIdSucursal.TabIndex = 211
        Me.lblIdSucursal.Text = "lblIdSucursal"
        Me.lblIdSucursal.Visible = False
        '
        'cmbActual
        '
        Me.cmbActual.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbActual.Enabled = False
        Me.cmbActual.FormattingEnabled = True
        Me.cmbActual.Items.AddRange(New Object() {"Domingo", "Lunes ", "Martes", "Miercoles", "Jueves", "Viernes", "Sabado"})
        Me.cmbActual.Location = New System.Drawing.Point(23, 204)
        Me.cmbActual.Name = "cmbActual"
        Me.cmbActual.Size = New System.Drawing.Size(279, 29)
        Me.cmbActual.TabIndex = 204
        '
        'FormDescansoCambio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(351, 308)
        Me.Controls.Add(Me.lblIdSucursal)
        Me.Controls.Add(Me.lblDiaDescanso)
        Me.Controls.Add(Me.lblidEmpleado)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.cmbNuevo)
        Me.Controls.Add(Me.cmbActual)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.txtEmpleado)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.Name = "FormDescansoCambio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cambio dia descanso"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEmpleado As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbNuevo As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents TSCambiar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblidEmpleado As System.Windows.Forms.Label
    Friend WithEvents lblDiaDescanso As System.Windows.Forms.Label
    Friend WithEvents lblIdSucursal As System.Windows.Forms.Label
    Friend WithEvents cmbActual As System.Windows.Forms.ComboBox
End Class
