<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAltaColonias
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
        Me.txtColonia = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCP = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbLocalidad = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbSucursal = New System.Windows.Forms.ComboBox()
        Me.lbIDColonia = New System.Windows.Forms.Label()
        Me.lbIDColoniaSuc = New System.Windows.Forms.Label()
        Me.DataGridBusquedaColonia = New System.Windows.Forms.DataGridView()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnCerrar = New System.Windows.Forms.Button()
        CType(Me.DataGridBusquedaColonia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(15, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Colonia:"
        '
        'txtColonia
        '
        Me.txtColonia.Location = New System.Drawing.Point(130, 17)
        Me.txtColonia.Name = "txtColonia"
        Me.txtColonia.Size = New System.Drawing.Size(310, 25)
        Me.txtColonia.TabIndex = 1
        Me.txtColonia.Text = ""
        Me.txtColonia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(15, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "C.P.:"
        '
        'txtCP
        '
        Me.txtCP.Location = New System.Drawing.Point(130, 52)
        Me.txtCP.Name = "txtCP"
        Me.txtCP.Size = New System.Drawing.Size(120, 25)
        Me.txtCP.TabIndex = 3
        Me.txtCP.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(15, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Localidad:"
        '
        'cmbLocalidad
        '
        Me.cmbLocalidad.Location = New System.Drawing.Point(130, 87)
        Me.cmbLocalidad.Name = "cmbLocalidad"
        Me.cmbLocalidad.Size = New System.Drawing.Size(310, 25)
        Me.cmbLocalidad.TabIndex = 5
        Me.cmbLocalidad.Text = ""
        Me.cmbLocalidad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(15, 125)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Sucursal que surte:"
        '
        'cmbSucursal
        '
        Me.cmbSucursal.Location = New System.Drawing.Point(130, 122)
        Me.cmbSucursal.Name = "cmbSucursal"
        Me.cmbSucursal.Size = New System.Drawing.Size(310, 25)
        Me.cmbSucursal.TabIndex = 7
        Me.cmbSucursal.Text = ""
        Me.cmbSucursal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lbIDColonia
        '
        Me.lbIDColonia.Location = New System.Drawing.Point(15, 160)
        Me.lbIDColonia.Name = "lbIDColonia"
        Me.lbIDColonia.Size = New System.Drawing.Size(50, 20)
        Me.lbIDColonia.TabIndex = 8
        Me.lbIDColonia.Text = ""
        Me.lbIDColonia.Visible = False
        '
        'lbIDColoniaSuc
        '
        Me.lbIDColoniaSuc.Location = New System.Drawing.Point(70, 160)
        Me.lbIDColoniaSuc.Name = "lbIDColoniaSuc"
        Me.lbIDColoniaSuc.Size = New System.Drawing.Size(50, 20)
        Me.lbIDColoniaSuc.TabIndex = 9
        Me.lbIDColoniaSuc.Text = ""
        Me.lbIDColoniaSuc.Visible = False
        '
        'DataGridBusquedaColonia
        '
        Me.DataGridBusquedaColonia.Location = New System.Drawing.Point(130, 160)
        Me.DataGridBusquedaColonia.Name = "DataGridBusquedaColonia"
        Me.DataGridBusquedaColonia.Size = New System.Drawing.Size(100, 20)
        Me.DataGridBusquedaColonia.TabIndex = 10
        Me.DataGridBusquedaColonia.AllowUserToAddRows = False
        Me.DataGridBusquedaColonia.AllowUserToDeleteRows = False
        Me.DataGridBusquedaColonia.ReadOnly = True
        Me.DataGridBusquedaColonia.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridBusquedaColonia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridBusquedaColonia.Visible = False
        '
        'btnNuevo
        '
        Me.btnNuevo.Location = New System.Drawing.Point(150, 200)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(90, 32)
        Me.btnNuevo.TabIndex = 11
        Me.btnNuevo.Text = "Nuevo"
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'btnGuardar
        '
        Me.btnGuardar.Location = New System.Drawing.Point(250, 200)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(90, 32)
        Me.btnGuardar.TabIndex = 12
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'btnCerrar
        '
        Me.btnCerrar.Location = New System.Drawing.Point(350, 200)
        Me.btnCerrar.Name = "btnCerrar"
        Me.btnCerrar.Size = New System.Drawing.Size(90, 32)
        Me.btnCerrar.TabIndex = 13
        Me.btnCerrar.Text = "Cerrar"
        Me.btnCerrar.UseVisualStyleBackColor = True
        Me.btnCerrar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'FormAltaColonias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 260)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtColonia)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCP)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbLocalidad)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbSucursal)
        Me.Controls.Add(Me.lbIDColonia)
        Me.Controls.Add(Me.lbIDColoniaSuc)
        Me.Controls.Add(Me.DataGridBusquedaColonia)
        Me.Controls.Add(Me.btnNuevo)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me.btnCerrar)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.CancelButton = Me.btnCerrar
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAltaColonias"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Colonias"
        CType(Me.DataGridBusquedaColonia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtColonia As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCP As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbLocalidad As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbSucursal As System.Windows.Forms.ComboBox
    Friend WithEvents lbIDColonia As System.Windows.Forms.Label
    Friend WithEvents lbIDColoniaSuc As System.Windows.Forms.Label
    Friend WithEvents DataGridBusquedaColonia As System.Windows.Forms.DataGridView
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents btnCerrar As System.Windows.Forms.Button
End Class
