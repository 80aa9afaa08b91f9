<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSeleccionTipoPago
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
        Me.btnEfectivoTarjeta = New System.Windows.Forms.Button()
        Me.btnRegresar = New System.Windows.Forms.Button()
        Me.btnTarjeta = New System.Windows.Forms.Button()
        Me.btnEfectivo = New System.Windows.Forms.Button()
        Me.txtImporte = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btnEfectivoTarjeta
        '
        Me.btnEfectivoTarjeta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEfectivoTarjeta.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEfectivoTarjeta.Image = My.Resources.Resources.credit_money1
        Me.btnEfectivoTarjeta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEfectivoTarjeta.Location = New System.Drawing.Point(12, 259)
        Me.btnEfectivoTarjeta.Name = "btnEfectivoTarjeta"
        Me.btnEfectivoTarjeta.Size = New System.Drawing.Size(298, 53)
        Me.btnEfectivoTarjeta.TabIndex = 116
        Me.btnEfectivoTarjeta.Text = "Efectivo y Tarjeta (F12)"
        Me.btnEfectivoTarjeta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEfectivoTarjeta.UseVisualStyleBackColor = True
        '
        'btnRegresar
        '
        Me.btnRegresar.BackColor = System.Drawing.SystemColors.Control
        Me.btnRegresar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRegresar.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnRegresar.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRegresar.Image = My.Resources.Resources.close
        Me.btnRegresar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRegresar.Location = New System.Drawing.Point(12, 339)
        Me.btnRegresar.Name = "btnRegresar"
        Me.btnRegresar.Size = New System.Drawing.Size(298, 54)
        Me.btnRegresar.TabIndex = 115
        Me.btnRegresar.Text = "&Regresar (Esc)"
        Me.btnRegresar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRegresar.UseVisualStyleBackColor = False
        '
        'btnTarjeta
        '
        Me.btnTarjeta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTarjeta.Font = New System.Drawing.Font("Segoe UI", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTarjeta.Image = My.Resources.Resources.credit_cards_icon
        Me.btnTarjeta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTarjeta.Location = New System.Drawing.Point(12, 179)
        Me.btnTarjeta.Name = "btnTarjeta"
        Me.btnTarjeta.Size = New System.Drawing.Size(298, 56)
        Me.btnTarjeta.TabIndex = 114
        Me.btnTarjeta.Text = "&Tarjeta (F9)"
        Me.btnTarjeta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTarjeta.UseVisualStyleBackColor = True
        '
        'btnEfectivo
        '
        Me.btnEfectivo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEfectivo.Font = New System.Drawing.Font("Segoe UI", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEfectivo.Image = My.Resources.Resources.cash_icon
        Me.btnEfectivo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEfectivo.Location = New System.Drawing.Point(12, 108)
        Me.btnEfectivo.Name = "btnEfectivo"
        Me.btnEfectivo.Size = New System.Drawing.Size(298, 56)
        Me.btnEfectivo.TabIndex = 113
        Me.btnEfectivo.Text = "&Efectivo (F1)"
        Me.btnEfectivo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEfectivo.UseVisualStyleBackColor = True
        '
        'txtImporte
        '
        Me.txtImporte.BackColor = System.Drawing.SystemColors.Window
        Me.txtImporte.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtImporte.Font = New System.Drawing.Font("Segoe UI", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImporte.ForeColor = System.Drawing.Color.Black
        Me.txtImporte.Location = New System.Drawing.Point(12, 18)
        Me.txtImporte.Name = "txtImporte"
        Me.txtImporte.ReadOnly = True
        Me.txtImporte.Size = New System.Drawing.Size(298, 50)
        Me.txtImporte.TabIndex = 117
        Me.txtImporte.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'FormSeleccionTipoPago
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(322, 414)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtImporte)
        Me.Controls.Add(Me.btnEfectivoTarjeta)
        Me.Controls.Add(Me.btnRegresar)
        Me.Controls.Add(Me.btnTarjeta)
        Me.Controls.Add(Me.btnEfectivo)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "FormSeleccionTipoPago"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Selecciona el tipo de pago"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnTarjeta As System.Windows.Forms.Button
    Friend WithEvents btnEfectivo As System.Windows.Forms.Button
    Friend WithEvents btnRegresar As System.Windows.Forms.Button
    Friend WithEvents btnEfectivoTarjeta As System.Windows.Forms.Button
    Friend WithEvents txtImporte As System.Windows.Forms.TextBox
End Class
