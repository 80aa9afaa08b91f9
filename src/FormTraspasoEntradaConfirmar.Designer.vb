<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTraspasoEntradaConfirmar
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
        Me.TSGuardar = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGridTraspasos = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DataGridCompra = New System.Windows.Forms.DataGridView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDetalles = New System.Windows.Forms.TextBox()
        Me.ToolStrip.SuspendLayout()
        CType(Me.DataGridTraspasos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridCompra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSGuardar, Me.TSSalir})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(784, 25)
        Me.ToolStrip.TabIndex = 0
        '
        'TSGuardar
        '
        Me.TSGuardar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSGuardar.Name = "TSGuardar"
        Me.TSGuardar.Text = "CONFIRMAR ENTRADA"
        '
        'TSSalir
        '
        Me.TSSalir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSSalir.Name = "TSSalir"
        Me.TSSalir.Text = "SALIR"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(12, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "TRASPASOS PENDIENTES DE CARGAR"
        '
        'DataGridTraspasos
        '
        Me.DataGridTraspasos.AllowUserToAddRows = False
        Me.DataGridTraspasos.AllowUserToDeleteRows = False
        Me.DataGridTraspasos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridTraspasos.Location = New System.Drawing.Point(12, 52)
        Me.DataGridTraspasos.MultiSelect = False
        Me.DataGridTraspasos.Name = "DataGridTraspasos"
        Me.DataGridTraspasos.ReadOnly = True
        Me.DataGridTraspasos.RowHeadersVisible = False
        Me.DataGridTraspasos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridTraspasos.Size = New System.Drawing.Size(760, 150)
        Me.DataGridTraspasos.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(12, 210)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "ARTÍCULOS DEL TRASPASO"
        '
        'DataGridCompra
        '
        Me.DataGridCompra.AllowUserToAddRows = False
        Me.DataGridCompra.AllowUserToDeleteRows = False
        Me.DataGridCompra.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridCompra.Location = New System.Drawing.Point(12, 230)
        Me.DataGridCompra.Name = "DataGridCompra"
        Me.DataGridCompra.ReadOnly = True
        Me.DataGridCompra.RowHeadersVisible = False
        Me.DataGridCompra.Size = New System.Drawing.Size(760, 180)
        Me.DataGridCompra.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(12, 420)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "DETALLES:"
        '
        'txtDetalles
        '
        Me.txtDetalles.Location = New System.Drawing.Point(100, 418)
        Me.txtDetalles.MaxLength = 500
        Me.txtDetalles.Name = "txtDetalles"
        Me.txtDetalles.Size = New System.Drawing.Size(672, 20)
        Me.txtDetalles.TabIndex = 3
        '
        'FormTraspasoEntradaConfirmar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 451)
        Me.Controls.Add(Me.txtDetalles)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.DataGridCompra)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DataGridTraspasos)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FormTraspasoEntradaConfirmar"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TRASPASO ENTRADA"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.DataGridTraspasos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridCompra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents TSGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridTraspasos As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DataGridCompra As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDetalles As System.Windows.Forms.TextBox
End Class
