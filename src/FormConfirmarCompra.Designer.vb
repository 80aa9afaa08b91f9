<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormConfirmarCompra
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSCargar = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.lbRepartidor = New System.Windows.Forms.Label()
        Me.DataGridVentas = New System.Windows.Forms.DataGridView()
        Me.ToolStrip.SuspendLayout()
        CType(Me.DataGridVentas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSCargar, Me.TSSalir})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(784, 25)
        Me.ToolStrip.TabIndex = 0
        '
        'TSCargar
        '
        Me.TSCargar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSCargar.Name = "TSCargar"
        Me.TSCargar.Text = "CARGAR FOLIO"
        '
        'TSSalir
        '
        Me.TSSalir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSSalir.Name = "TSSalir"
        Me.TSSalir.Text = "SALIR"
        '
        'lbRepartidor
        '
        Me.lbRepartidor.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lbRepartidor.Location = New System.Drawing.Point(12, 32)
        Me.lbRepartidor.Name = "lbRepartidor"
        Me.lbRepartidor.Size = New System.Drawing.Size(760, 23)
        Me.lbRepartidor.TabIndex = 1
        '
        'DataGridVentas
        '
        Me.DataGridVentas.AllowUserToAddRows = False
        Me.DataGridVentas.AllowUserToDeleteRows = False
        Me.DataGridVentas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridVentas.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridVentas.Location = New System.Drawing.Point(12, 60)
        Me.DataGridVentas.MultiSelect = False
        Me.DataGridVentas.Name = "DataGridVentas"
        Me.DataGridVentas.ReadOnly = True
        Me.DataGridVentas.RowHeadersVisible = False
        Me.DataGridVentas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridVentas.Size = New System.Drawing.Size(760, 389)
        Me.DataGridVentas.TabIndex = 2
        '
        'FormConfirmarCompra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 461)
        Me.Controls.Add(Me.DataGridVentas)
        Me.Controls.Add(Me.lbRepartidor)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "FormConfirmarCompra"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FOLIO DE COMPRA DE ALMACÉN/COMISARIATO"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.DataGridVentas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents TSCargar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbRepartidor As System.Windows.Forms.Label
    Friend WithEvents DataGridVentas As System.Windows.Forms.DataGridView
End Class
