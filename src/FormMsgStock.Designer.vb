<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMsgStock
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
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgvArticulos = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnEnterado = New System.Windows.Forms.Button()
        Me.id_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Existencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Minimo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Line1 = New DevComponents.DotNetBar.Controls.Line()
        Me.Line2 = New DevComponents.DotNetBar.Controls.Line()
        Me.Line3 = New DevComponents.DotNetBar.Controls.Line()
        Me.Line4 = New DevComponents.DotNetBar.Controls.Line()
        CType(Me.dgvArticulos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvArticulos
        '
        Me.dgvArticulos.AllowUserToAddRows = False
        Me.dgvArticulos.AllowUserToDeleteRows = False
        Me.dgvArticulos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvArticulos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_articulo, Me.Articulo, Me.Existencia, Me.Minimo})
        Me.dgvArticulos.Location = New System.Drawing.Point(7, 74)
        Me.dgvArticulos.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dgvArticulos.Name = "dgvArticulos"
        Me.dgvArticulos.ReadOnly = True
        Me.dgvArticulos.RowHeadersVisible = False
        Me.dgvArticulos.Size = New System.Drawing.Size(510, 338)
        Me.dgvArticulos.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(6, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(463, 40)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "-A continuación se muestran los articulos que tiene " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "una Existencia m" & _
    "enor al minimo permitido en su Almacen"
        '
        'btnEnterado
        '
        Me.btnEnterado.Location = New System.Drawing.Point(399, 416)
        Me.btnEnterado.Name = "btnEnterado"
        Me.btnEnterado.Size = New System.Drawing.Size(119, 33)
        Me.btnEnterado.TabIndex = 2
        Me.btnEnterado.Text = "Enterado(a)"
        Me.btnEnterado.UseVisualStyleBackColor = True
        '
        'id_articulo
        '
        Me.id_articulo.HeaderText = "id_articulo"
        Me.id_articulo.Name = "id_articulo"
        Me.id_articulo.ReadOnly = True
        Me.id_articulo.Visible = False
        '
        'Articulo
        '
        Me.Articulo.HeaderText = "Articulo"
        Me.Articulo.Name = "Articulo"
        Me.Articulo.ReadOnly = True
        Me.Articulo.Width = 300
        '
        'Existencia
        '
        Me.Existencia.HeaderText = "Existencia"
        Me.Existencia.Name = "Existencia"
        Me.Existencia.ReadOnly = True
        Me.Existencia.Width = 85
        '
        'Minimo
        '
        Me.Minimo.HeaderText = "Minimo Permitido"
        Me.Minimo.Name = "Minimo"
        Me.Minimo.ReadOnly = True
        Me.Minimo.Width = 120
        '
        'Line1
        '
        Me.Line1.Location = New System.Drawing.Point(1, -5)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(522, 10)
        Me.Line1.TabIndex = 3
        Me.Line1.Text = "Line1"
        '
        'Line2
        '
        Me.Line2.Location = New System.Drawing.Point(518, 0)
        Me.Line2.Name = "Line2"
        Me.Line2.Size = New System.Drawing.Size(10, 466)
        Me.Line2.TabIndex = 4
        Me.Line2.Text = "Line2"
        Me.Line2.VerticalLine = True
        '
        'Line3
        '
        Me.Line3.Location = New System.Drawing.Point(-5, 0)
        Me.Line3.Name = "Line3"
        Me.Line3.Size = New System.Drawing.Size(10, 454)
        Me.Line3.TabIndex = 5
        Me.Line3.Text = "Line3"
        Me.Line3.VerticalLine = True
        '
        'Line4
        '
        Me.Line4.Location = New System.Drawing.Point(-4, 449)
        Me.Line4.Name = "Line4"
        Me.Line4.Size = New System.Drawing.Size(527, 10)
        Me.Line4.TabIndex = 6
        Me.Line4.Text = "Line4"
        '
        'FormMsgStock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(524, 455)
        Me.ControlBox = False
        Me.Controls.Add(Me.Line1)
        Me.Controls.Add(Me.Line3)
        Me.Controls.Add(Me.Line4)
        Me.Controls.Add(Me.Line2)
        Me.Controls.Add(Me.btnEnterado)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgvArticulos)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "FormMsgStock"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AVISO"
        CType(Me.dgvArticulos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvArticulos As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnEnterado As System.Windows.Forms.Button
    Friend WithEvents id_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Existencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Minimo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Line1 As DevComponents.DotNetBar.Controls.Line
    Friend WithEvents Line2 As DevComponents.DotNetBar.Controls.Line
    Friend WithEvents Line3 As DevComponents.DotNetBar.Controls.Line
    Friend WithEvents Line4 As DevComponents.DotNetBar.Controls.Line
End Class
