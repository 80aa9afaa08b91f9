<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAltaInventario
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
        Me.TSNuevo = New System.Windows.Forms.ToolStripButton()
        Me.TSGuardar = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNombreArticulo = New System.Windows.Forms.TextBox()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtUnidad = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboTipoSalida = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtReorden = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMinimo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtMaximo = New System.Windows.Forms.TextBox()
        Me.chkRecordar = New System.Windows.Forms.CheckBox()
        Me.chkActivo = New System.Windows.Forms.CheckBox()
        Me.DataGridBusqueda = New System.Windows.Forms.DataGridView()
        Me.DataGridInventario = New System.Windows.Forms.DataGridView()
        Me.ToolStrip.SuspendLayout()
        CType(Me.DataGridBusqueda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridInventario, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSNuevo, Me.TSGuardar, Me.TSSalir})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(784, 25)
        Me.ToolStrip.TabIndex = 0
        '
        'TSNuevo
        '
        Me.TSNuevo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSNuevo.Name = "TSNuevo"
        Me.TSNuevo.Text = "NUEVO"
        '
        'TSGuardar
        '
        Me.TSGuardar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSGuardar.Name = "TSGuardar"
        Me.TSGuardar.Text = "GUARDAR"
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
        Me.Label1.Location = New System.Drawing.Point(12, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "ARTÍCULO:"
        Me.Label1.TabIndex = 1
        '
        'txtNombreArticulo
        '
        Me.txtNombreArticulo.Location = New System.Drawing.Point(110, 34)
        Me.txtNombreArticulo.Name = "txtNombreArticulo"
        Me.txtNombreArticulo.Size = New System.Drawing.Size(420, 20)
        Me.txtNombreArticulo.TabIndex = 2
        '
        'txtID
        '
        Me.txtID.ReadOnly = True
        Me.txtID.Location = New System.Drawing.Point(540, 34)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(60, 20)
        Me.txtID.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(620, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "UNIDAD:"
        Me.Label2.TabIndex = 4
        '
        'txtUnidad
        '
        Me.txtUnidad.ReadOnly = True
        Me.txtUnidad.Location = New System.Drawing.Point(690, 34)
        Me.txtUnidad.Name = "txtUnidad"
        Me.txtUnidad.Size = New System.Drawing.Size(82, 20)
        Me.txtUnidad.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(12, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "TIPO SALIDA:"
        Me.Label3.TabIndex = 6
        '
        'ComboTipoSalida
        '
        Me.ComboTipoSalida.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTipoSalida.Location = New System.Drawing.Point(110, 64)
        Me.ComboTipoSalida.Name = "ComboTipoSalida"
        Me.ComboTipoSalida.Size = New System.Drawing.Size(160, 21)
        Me.ComboTipoSalida.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(290, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "REORDEN:"
        Me.Label4.TabIndex = 8
        '
        'txtReorden
        '
        Me.txtReorden.Location = New System.Drawing.Point(370, 64)
        Me.txtReorden.Name = "txtReorden"
        Me.txtReorden.Size = New System.Drawing.Size(60, 20)
        Me.txtReorden.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(445, 66)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "MÍNIMO:"
        Me.Label5.TabIndex = 10
        '
        'txtMinimo
        '
        Me.txtMinimo.Location = New System.Drawing.Point(510, 64)
        Me.txtMinimo.Name = "txtMinimo"
        Me.txtMinimo.Size = New System.Drawing.Size(60, 20)
        Me.txtMinimo.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(585, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "MÁXIMO:"
        Me.Label6.TabIndex = 12
        '
        'txtMaximo
        '
        Me.txtMaximo.Location = New System.Drawing.Point(650, 64)
        Me.txtMaximo.Name = "txtMaximo"
        Me.txtMaximo.Size = New System.Drawing.Size(60, 20)
        Me.txtMaximo.TabIndex = 13
        '
        'chkRecordar
        '
        Me.chkRecordar.AutoSize = True
        Me.chkRecordar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkRecordar.Location = New System.Drawing.Point(110, 94)
        Me.chkRecordar.Name = "chkRecordar"
        Me.chkRecordar.Text = "RECORDAR"
        Me.chkRecordar.UseVisualStyleBackColor = True
        Me.chkRecordar.TabIndex = 14
        '
        'chkActivo
        '
        Me.chkActivo.AutoSize = True
        Me.chkActivo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.chkActivo.Location = New System.Drawing.Point(230, 94)
        Me.chkActivo.Name = "chkActivo"
        Me.chkActivo.Text = "ACTIVO"
        Me.chkActivo.UseVisualStyleBackColor = True
        Me.chkActivo.TabIndex = 15
        '
        'DataGridBusqueda
        '
        Me.DataGridBusqueda.Location = New System.Drawing.Point(110, 56)
        Me.DataGridBusqueda.Name = "DataGridBusqueda"
        Me.DataGridBusqueda.Size = New System.Drawing.Size(420, 150)
        Me.DataGridBusqueda.Visible = False
        Me.DataGridBusqueda.TabIndex = 16
        '
        'DataGridInventario
        '
        Me.DataGridInventario.AllowUserToAddRows = False
        Me.DataGridInventario.AllowUserToDeleteRows = False
        Me.DataGridInventario.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridInventario.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridInventario.Location = New System.Drawing.Point(12, 124)
        Me.DataGridInventario.MultiSelect = False
        Me.DataGridInventario.Name = "DataGridInventario"
        Me.DataGridInventario.ReadOnly = True
        Me.DataGridInventario.RowHeadersVisible = False
        Me.DataGridInventario.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridInventario.Size = New System.Drawing.Size(760, 325)
        Me.DataGridInventario.TabIndex = 17
        '
        'FormAltaInventario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 461)
        Me.Controls.Add(Me.DataGridInventario)
        Me.Controls.Add(Me.DataGridBusqueda)
        Me.Controls.Add(Me.chkActivo)
        Me.Controls.Add(Me.chkRecordar)
        Me.Controls.Add(Me.txtMaximo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtMinimo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtReorden)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboTipoSalida)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtUnidad)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.txtNombreArticulo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.Name = "FormAltaInventario"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ALTA INVENTARIO"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.DataGridBusqueda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridInventario, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents TSNuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNombreArticulo As System.Windows.Forms.TextBox
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtUnidad As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboTipoSalida As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtReorden As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtMinimo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtMaximo As System.Windows.Forms.TextBox
    Friend WithEvents chkRecordar As System.Windows.Forms.CheckBox
    Friend WithEvents chkActivo As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridBusqueda As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridInventario As System.Windows.Forms.DataGridView
End Class
