<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCajaRetiro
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbUsuario = New System.Windows.Forms.Label()
        Me.lbTipo = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCantidadRetiro = New System.Windows.Forms.TextBox()
        Me.lbIDUsuario = New System.Windows.Forms.Label()
        Me.lbIDUsuarioSucursal = New System.Windows.Forms.Label()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "RETIRO DE CAJA"
        '
        'lbUsuario
        '
        Me.lbUsuario.AutoSize = True
        Me.lbUsuario.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lbUsuario.Location = New System.Drawing.Point(14, 44)
        Me.lbUsuario.Name = "lbUsuario"
        Me.lbUsuario.Size = New System.Drawing.Size(80, 20)
        Me.lbUsuario.TabIndex = 1
        Me.lbUsuario.Text = "ENTREGA:"
        '
        'lbTipo
        '
        Me.lbTipo.AutoSize = True
        Me.lbTipo.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lbTipo.Location = New System.Drawing.Point(14, 70)
        Me.lbTipo.Name = "lbTipo"
        Me.lbTipo.Size = New System.Drawing.Size(50, 20)
        Me.lbTipo.TabIndex = 2
        Me.lbTipo.Text = "TIPO:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(14, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "CANTIDAD: $"
        '
        'txtCantidadRetiro
        '
        Me.txtCantidadRetiro.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold)
        Me.txtCantidadRetiro.Location = New System.Drawing.Point(130, 100)
        Me.txtCantidadRetiro.MaxLength = 10
        Me.txtCantidadRetiro.Name = "txtCantidadRetiro"
        Me.txtCantidadRetiro.Size = New System.Drawing.Size(180, 33)
        Me.txtCantidadRetiro.TabIndex = 4
        Me.txtCantidadRetiro.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbIDUsuario
        '
        Me.lbIDUsuario.AutoSize = True
        Me.lbIDUsuario.Location = New System.Drawing.Point(14, 150)
        Me.lbIDUsuario.Name = "lbIDUsuario"
        Me.lbIDUsuario.Size = New System.Drawing.Size(0, 13)
        Me.lbIDUsuario.TabIndex = 5
        Me.lbIDUsuario.Visible = False
        '
        'lbIDUsuarioSucursal
        '
        Me.lbIDUsuarioSucursal.AutoSize = True
        Me.lbIDUsuarioSucursal.Location = New System.Drawing.Point(60, 150)
        Me.lbIDUsuarioSucursal.Name = "lbIDUsuarioSucursal"
        Me.lbIDUsuarioSucursal.Size = New System.Drawing.Size(0, 13)
        Me.lbIDUsuarioSucursal.TabIndex = 6
        Me.lbIDUsuarioSucursal.Visible = False
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.HotTrack
        Me.btnAceptar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnAceptar.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnAceptar.Location = New System.Drawing.Point(120, 150)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(92, 41)
        Me.btnAceptar.TabIndex = 7
        Me.btnAceptar.Text = "Retirar"
        Me.btnAceptar.UseVisualStyleBackColor = False
        '
        'btnCancelar
        '
        Me.btnCancelar.BackColor = System.Drawing.SystemColors.HotTrack
        Me.btnCancelar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnCancelar.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnCancelar.Location = New System.Drawing.Point(218, 150)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(92, 41)
        Me.btnCancelar.TabIndex = 8
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = False
        '
        'FormCajaRetiro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(324, 203)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAceptar)
        Me.Controls.Add(Me.lbIDUsuarioSucursal)
        Me.Controls.Add(Me.lbIDUsuario)
        Me.Controls.Add(Me.txtCantidadRetiro)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbTipo)
        Me.Controls.Add(Me.lbUsuario)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "FormCajaRetiro"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Retiro de Caja"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbUsuario As System.Windows.Forms.Label
    Friend WithEvents lbTipo As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCantidadRetiro As System.Windows.Forms.TextBox
    Friend WithEvents lbIDUsuario As System.Windows.Forms.Label
    Friend WithEvents lbIDUsuarioSucursal As System.Windows.Forms.Label
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
End Class
