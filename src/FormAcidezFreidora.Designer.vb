<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAcidezFreidora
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
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSGuardar = New System.Windows.Forms.ToolStripButton()
        Me.TSLimpiar = New System.Windows.Forms.ToolStripButton()
        Me.TSReporte = New System.Windows.Forms.ToolStripButton()
        Me.TSFreidoras = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.gbFreidoras = New System.Windows.Forms.GroupBox()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.BackColor = System.Drawing.Color.White
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSGuardar, Me.TSLimpiar, Me.TSReporte, Me.TSFreidoras, Me.TSSalir})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(1, -1)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(246, 94)
        Me.ToolStrip.TabIndex = 415
        Me.ToolStrip.Text = "ToolStrip"
        '
        'TSGuardar
        '
        Me.TSGuardar.Enabled = False
        Me.TSGuardar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSGuardar.Image = My.Resources.Resources._1390967628_save
        Me.TSGuardar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSGuardar.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSGuardar.Name = "TSGuardar"
        Me.TSGuardar.Size = New System.Drawing.Size(68, 91)
        Me.TSGuardar.Text = "Guardar"
        Me.TSGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSGuardar.ToolTipText = "Guardar"
        '
        'TSLimpiar
        '
        Me.TSLimpiar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSLimpiar.Image = My.Resources.Resources.limpiar
        Me.TSLimpiar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSLimpiar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSLimpiar.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSLimpiar.Name = "TSLimpiar"
        Me.TSLimpiar.Size = New System.Drawing.Size(68, 91)
        Me.TSLimpiar.Text = "Limpiar"
        Me.TSLimpiar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSLimpiar.ToolTipText = "Modificar Registro"
        '
        'TSReporte
        '
        Me.TSReporte.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSReporte.Image = My.Resources.Resources.buscar64x64
        Me.TSReporte.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSReporte.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSReporte.Margin = New System.Windows.Forms.Padding(0, 1, 10, 2)
        Me.TSReporte.Name = "TSReporte"
        Me.TSReporte.Size = New System.Drawing.Size(68, 82)
        Me.TSReporte.Text = "Reporte"
        Me.TSReporte.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSReporte.ToolTipText = "Modificar Registro"
        '
        'TSFreidoras
        '
        Me.TSFreidoras.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TSFreidoras.Image = My.Resources.Resources.Icono_coche_freidora_2
        Me.TSFreidoras.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSFreidoras.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSFreidoras.Name = "TSFreidoras"
        Me.TSFreidoras.Size = New System.Drawing.Size(68, 82)
        Me.TSFreidoras.Text = "Freidoras"
        Me.TSFreidoras.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TSSalir
        '
        Me.TSSalir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSalir.Image = My.Resources.Resources.salir
        Me.TSSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSalir.Name = "TSSalir"
        Me.TSSalir.Size = New System.Drawing.Size(68, 82)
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
        Me.Panel2.Location = New System.Drawing.Point(3, 100)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(246, 5)
        Me.Panel2.TabIndex = 418
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Panel1.Location = New System.Drawing.Point(3, 92)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(246, 7)
        Me.Panel1.TabIndex = 417
        '
        'gbFreidoras
        '
        Me.gbFreidoras.AutoSize = True
        Me.gbFreidoras.Location = New System.Drawing.Point(3, 111)
        Me.gbFreidoras.Name = "gbFreidoras"
        Me.gbFreidoras.Size = New System.Drawing.Size(200, 177)
        Me.gbFreidoras.TabIndex = 420
        Me.gbFreidoras.TabStop = False
        Me.gbFreidoras.Text = "Freidora"
        '
        'FormAcidezFreidora
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(246, 289)
        Me.Controls.Add(Me.gbFreidoras)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FormAcidezFreidora"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormAcidezFreidora"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents TSGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSReporte As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents gbFreidoras As System.Windows.Forms.GroupBox
    Friend WithEvents TSLimpiar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSFreidoras As System.Windows.Forms.ToolStripButton
End Class
