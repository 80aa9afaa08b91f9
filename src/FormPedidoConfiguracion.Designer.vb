<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPedidoConfiguracion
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbConfiguracion = New System.Windows.Forms.ComboBox()
        Me.btnNueva = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtArticulo = New System.Windows.Forms.TextBox()
        Me.lbIDArticulo = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCantidad = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtRango = New System.Windows.Forms.TextBox()
        Me.btnAgregar = New System.Windows.Forms.Button()
        Me.DataGridDetalle = New System.Windows.Forms.DataGridView()
        Me.DataGridBusquedaArticulo = New System.Windows.Forms.DataGridView()
        Me.btnEliminar = New System.Windows.Forms.Button()
        Me.btnCerrar = New System.Windows.Forms.Button()
        CType(Me.DataGridDetalle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridBusquedaArticulo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(15, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Configuración:"
        '
        'cmbConfiguracion
        '
        Me.cmbConfiguracion.Location = New System.Drawing.Point(120, 17)
        Me.cmbConfiguracion.Name = "cmbConfiguracion"
        Me.cmbConfiguracion.Size = New System.Drawing.Size(250, 25)
        Me.cmbConfiguracion.TabIndex = 1
        Me.cmbConfiguracion.Text = ""
        Me.cmbConfiguracion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'btnNueva
        '
        Me.btnNueva.Location = New System.Drawing.Point(380, 15)
        Me.btnNueva.Name = "btnNueva"
        Me.btnNueva.Size = New System.Drawing.Size(90, 30)
        Me.btnNueva.TabIndex = 2
        Me.btnNueva.Text = "Nueva"
        Me.btnNueva.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(15, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Artículo:"
        '
        'txtArticulo
        '
        Me.txtArticulo.Location = New System.Drawing.Point(120, 57)
        Me.txtArticulo.Name = "txtArticulo"
        Me.txtArticulo.Size = New System.Drawing.Size(350, 25)
        Me.txtArticulo.TabIndex = 4
        Me.txtArticulo.Text = ""
        Me.txtArticulo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        '
        'lbIDArticulo
        '
        Me.lbIDArticulo.Location = New System.Drawing.Point(480, 60)
        Me.lbIDArticulo.Name = "lbIDArticulo"
        Me.lbIDArticulo.Size = New System.Drawing.Size(60, 20)
        Me.lbIDArticulo.TabIndex = 5
        Me.lbIDArticulo.Text = ""
        Me.lbIDArticulo.Visible = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(15, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Cantidad:"
        '
        'txtCantidad
        '
        Me.txtCantidad.Location = New System.Drawing.Point(120, 92)
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(100, 25)
        Me.txtCantidad.TabIndex = 7
        Me.txtCantidad.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(240, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 20)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Rango:"
        '
        'txtRango
        '
        Me.txtRango.Location = New System.Drawing.Point(300, 92)
        Me.txtRango.Name = "txtRango"
        Me.txtRango.Size = New System.Drawing.Size(100, 25)
        Me.txtRango.TabIndex = 9
        Me.txtRango.Text = "1"
        '
        'btnAgregar
        '
        Me.btnAgregar.Location = New System.Drawing.Point(420, 90)
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(90, 30)
        Me.btnAgregar.TabIndex = 10
        Me.btnAgregar.Text = "Agregar"
        Me.btnAgregar.UseVisualStyleBackColor = True
        '
        'DataGridDetalle
        '
        Me.DataGridDetalle.Location = New System.Drawing.Point(15, 135)
        Me.DataGridDetalle.Name = "DataGridDetalle"
        Me.DataGridDetalle.Size = New System.Drawing.Size(590, 270)
        Me.DataGridDetalle.TabIndex = 11
        Me.DataGridDetalle.AllowUserToAddRows = False
        Me.DataGridDetalle.AllowUserToDeleteRows = False
        Me.DataGridDetalle.ReadOnly = True
        Me.DataGridDetalle.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridDetalle.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        '
        'DataGridBusquedaArticulo
        '
        Me.DataGridBusquedaArticulo.Location = New System.Drawing.Point(480, 60)
        Me.DataGridBusquedaArticulo.Name = "DataGridBusquedaArticulo"
        Me.DataGridBusquedaArticulo.Size = New System.Drawing.Size(60, 20)
        Me.DataGridBusquedaArticulo.TabIndex = 12
        Me.DataGridBusquedaArticulo.AllowUserToAddRows = False
        Me.DataGridBusquedaArticulo.AllowUserToDeleteRows = False
        Me.DataGridBusquedaArticulo.ReadOnly = True
        Me.DataGridBusquedaArticulo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridBusquedaArticulo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridBusquedaArticulo.Visible = False
        '
        'btnEliminar
        '
        Me.btnEliminar.Location = New System.Drawing.Point(415, 415)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(90, 32)
        Me.btnEliminar.TabIndex = 13
        Me.btnEliminar.Text = "Eliminar"
        Me.btnEliminar.UseVisualStyleBackColor = True
        '
        'btnCerrar
        '
        Me.btnCerrar.Location = New System.Drawing.Point(515, 415)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(90, 32)
        Me.btnCerrar.TabIndex = 14
        Me.btnCerrar.Text = "Cerrar"
        Me.btnCerrar.UseVisualStyleBackColor = True
        Me.btnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'FormPedidoConfiguracion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 470)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbConfiguracion)
        Me.Controls.Add(Me.btnNueva)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtArticulo)
        Me.Controls.Add(Me.lbIDArticulo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCantidad)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtRango)
        Me.Controls.Add(Me.btnAgregar)
        Me.Controls.Add(Me.DataGridDetalle)
        Me.Controls.Add(Me.DataGridBusquedaArticulo)
        Me.Controls.Add(Me.btnEliminar)
        Me.Controls.Add(Me.btnCerrar)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.CancelButton = Me.btnCerrar
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormPedidoConfiguracion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuración Pedidos"
        CType(Me.DataGridDetalle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridBusquedaArticulo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbConfiguracion As System.Windows.Forms.ComboBox
    Friend WithEvents btnNueva As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtArticulo As System.Windows.Forms.TextBox
    Friend WithEvents lbIDArticulo As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCantidad As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtRango As System.Windows.Forms.TextBox
    Friend WithEvents btnAgregar As System.Windows.Forms.Button
    Friend WithEvents DataGridDetalle As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridBusquedaArticulo As System.Windows.Forms.DataGridView
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
End Class
