<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormNivelesProduccion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormNivelesProduccion))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCantidad = New System.Windows.Forms.TextBox()
        Me.btnAgregar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.DataGridBusquedaCodigo = New System.Windows.Forms.DataGridView()
        Me.txtProducto = New System.Windows.Forms.TextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.lblIdNivelesProduccion = New System.Windows.Forms.Label()
        Me.rbMerma = New System.Windows.Forms.RadioButton()
        Me.rbEntrada = New System.Windows.Forms.RadioButton()
        Me.rbSalida = New System.Windows.Forms.RadioButton()
        Me.rbProduccion = New System.Windows.Forms.RadioButton()
        Me.btnCapturado = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbCapturado = New System.Windows.Forms.ListBox()
        Me.pbtnCerrar = New System.Windows.Forms.PictureBox()
        CType(Me.DataGridBusquedaCodigo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.pbtnCerrar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "PRODUCTO:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 21)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "CANTIDAD:"
        '
        'txtCantidad
        '
        Me.txtCantidad.Location = New System.Drawing.Point(110, 43)
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(103, 29)
        Me.txtCantidad.TabIndex = 3
        '
        'btnAgregar
        '
        Me.btnAgregar.Image = My.Resources.Resources._5238af20_d336_4c62_abca_d65a26e9ef6e
        Me.btnAgregar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAgregar.Location = New System.Drawing.Point(399, 4)
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(136, 39)
        Me.btnAgregar.TabIndex = 4
        Me.btnAgregar.Text = "AGREGAR"
        Me.btnAgregar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAgregar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAgregar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Image = My.Resources.Resources.cerrar24x24
        Me.btnCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancelar.Location = New System.Drawing.Point(200, 229)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(115, 39)
        Me.btnCancelar.TabIndex = 5
        Me.btnCancelar.Text = "SALIR"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'DataGridBusquedaCodigo
        '
        Me.DataGridBusquedaCodigo.AllowUserToAddRows = False
        Me.DataGridBusquedaCodigo.AllowUserToDeleteRows = False
        Me.DataGridBusquedaCodigo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridBusquedaCodigo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridBusquedaCodigo.Location = New System.Drawing.Point(505, 123)
        Me.DataGridBusquedaCodigo.Name = "DataGridBusquedaCodigo"
        Me.DataGridBusquedaCodigo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridBusquedaCodigo.Size = New System.Drawing.Size(41, 20)
        Me.DataGridBusquedaCodigo.TabIndex = 213
        Me.DataGridBusquedaCodigo.Visible = False
        '
        'txtProducto
        '
        Me.txtProducto.Location = New System.Drawing.Point(110, 5)
        Me.txtProducto.Name = "txtProducto"
        Me.txtProducto.Size = New System.Drawing.Size(222, 29)
        Me.txtProducto.TabIndex = 1
        '
        'btnBuscar
        '
        Me.btnBuscar.BackgroundImage = CType(resources.GetObject("btnBuscar.BackgroundImage"), System.Drawing.Image)
        Me.btnBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBuscar.Location = New System.Drawing.Point(337, 4)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(34, 31)
        Me.btnBuscar.TabIndex = 215
        Me.btnBuscar.TabStop = False
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'lblIdNivelesProduccion
        '
        Me.lblIdNivelesProduccion.AutoSize = True
        Me.lblIdNivelesProduccion.Location = New System.Drawing.Point(245, 53)
        Me.lblIdNivelesProduccion.Name = "lblIdNivelesProduccion"
        Me.lblIdNivelesProduccion.Size = New System.Drawing.Size(0, 21)
        Me.lblIdNivelesProduccion.TabIndex = 216
        Me.lblIdNivelesProduccion.Visible = False
        '
        'rbMerma
        '
        Me.rbMerma.AutoSize = True
        Me.rbMerma.Location = New System.Drawing.Point(123, 89)
        Me.rbMerma.Name = "rbMerma"
        Me.rbMerma.Size = New System.Drawing.Size(78, 25)
        Me.rbMerma.TabIndex = 217
        Me.rbMerma.Text = "Merma"
        Me.rbMerma.UseVisualStyleBackColor = True
        '
        'rbEntrada
        '
        Me.rbEntrada.AutoSize = True
        Me.rbEntrada.Location = New System.Drawing.Point(207, 88)
        Me.rbEntrada.Name = "rbEntrada"
        Me.rbEntrada.Size = New System.Drawing.Size(156, 25)
        Me.rbEntrada.TabIndex = 218
        Me.rbEntrada.Text = "Transpaso Entrada"
        Me.rbEntrada.UseVisualStyleBackColor = True
        '
        'rbSalida
        '
        Me.rbSalida.AutoSize = True
        Me.rbSalida.Location = New System.Drawing.Point(360, 89)
        Me.rbSalida.Name = "rbSalida"
        Me.rbSalida.Size = New System.Drawing.Size(145, 25)
        Me.rbSalida.TabIndex = 219
        Me.rbSalida.Text = "Transpaso Salida"
        Me.rbSalida.UseVisualStyleBackColor = True
        '
        'rbProduccion
        '
        Me.rbProduccion.AutoSize = True
        Me.rbProduccion.Checked = True
        Me.rbProduccion.Location = New System.Drawing.Point(11, 89)
        Me.rbProduccion.Name = "rbProduccion"
        Me.rbProduccion.Size = New System.Drawing.Size(106, 25)
        Me.rbProduccion.TabIndex = 220
        Me.rbProduccion.TabStop = True
        Me.rbProduccion.Text = "Produccion"
        Me.rbProduccion.UseVisualStyleBackColor = True
        '
        'btnCapturado
        '
        Me.btnCapturado.Image = My.Resources.Resources.google_web_search_32
        Me.btnCapturado.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCapturado.Location = New System.Drawing.Point(398, 44)
        Me.btnCapturado.Name = "btnCapturado"
        Me.btnCapturado.Size = New System.Drawing.Size(137, 39)
        Me.btnCapturado.TabIndex = 222
        Me.btnCapturado.Text = "CAPTURAS"
        Me.btnCapturado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCapturado.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCapturado.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.pbtnCerrar)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lbCapturado)
        Me.Panel1.Location = New System.Drawing.Point(78, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(382, 140)
        Me.Panel1.TabIndex = 223
        Me.Panel1.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label4.Location = New System.Drawing.Point(174, 2)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(165, 19)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "CANTIDAD CAPTURADO:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label3.Location = New System.Drawing.Point(33, 1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(114, 19)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "HORA CAPTURA:"
        '
        'lbCapturado
        '
        Me.lbCapturado.FormattingEnabled = True
        Me.lbCapturado.ItemHeight = 21
        Me.lbCapturado.Location = New System.Drawing.Point(35, 21)
        Me.lbCapturado.Name = "lbCapturado"
        Me.lbCapturado.Size = New System.Drawing.Size(306, 109)
        Me.lbCapturado.TabIndex = 0
        '
        'pbtnCerrar
        '
        Me.pbtnCerrar.Image = My.Resources.Resources.cerrar24x24
        Me.pbtnCerrar.Location = New System.Drawing.Point(347, 0)
        Me.pbtnCerrar.Name = "pbtnCerrar"
        Me.pbtnCerrar.Size = New System.Drawing.Size(25, 28)
        Me.pbtnCerrar.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbtnCerrar.TabIndex = 5
        Me.pbtnCerrar.TabStop = False
        '
        'FormNivelesProduccion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(538, 146)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnCapturado)
        Me.Controls.Add(Me.rbProduccion)
        Me.Controls.Add(Me.rbSalida)
        Me.Controls.Add(Me.rbEntrada)
        Me.Controls.Add(Me.rbMerma)
        Me.Controls.Add(Me.lblIdNivelesProduccion)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.txtProducto)
        Me.Controls.Add(Me.DataGridBusquedaCodigo)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnAgregar)
        Me.Controls.Add(Me.txtCantidad)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormNivelesProduccion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Niveles de Produccion"
        CType(Me.DataGridBusquedaCodigo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.pbtnCerrar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCantidad As System.Windows.Forms.TextBox
    Friend WithEvents btnAgregar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents DataGridBusquedaCodigo As System.Windows.Forms.DataGridView
    Friend WithEvents txtProducto As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents lblIdNivelesProduccion As System.Windows.Forms.Label
    Friend WithEvents rbMerma As System.Windows.Forms.RadioButton
    Friend WithEvents rbEntrada As System.Windows.Forms.RadioButton
    Friend WithEvents rbSalida As System.Windows.Forms.RadioButton
    Friend WithEvents rbProduccion As System.Windows.Forms.RadioButton
    Friend WithEvents btnCapturado As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbCapturado As System.Windows.Forms.ListBox
    Friend WithEvents pbtnCerrar As System.Windows.Forms.PictureBox
End Class
