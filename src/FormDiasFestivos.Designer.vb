<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDiasFestivos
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
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btn_clean = New System.Windows.Forms.Button()
        Me.txtIdFestivo = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TSGuardar = New System.Windows.Forms.ToolStripButton()
        Me.TSSalir = New System.Windows.Forms.ToolStripButton()
        Me.dgvArticulos = New System.Windows.Forms.DataGridView()
        Me.id_articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.articulo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aumento_porcentaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aumento_cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gpb_Articulo = New System.Windows.Forms.GroupBox()
        Me.cmb_TipoAumento = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboTipoArticulo = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rdb_General = New System.Windows.Forms.RadioButton()
        Me.rdb_Articulo = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmb_Aumento = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCantidad = New System.Windows.Forms.TextBox()
        Me.gpb_General = New System.Windows.Forms.GroupBox()
        Me.btn_cargar = New System.Windows.Forms.Button()
        Me.cmb_Area = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel4.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.dgvArticulos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpb_Articulo.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.gpb_General.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.btn_clean)
        Me.Panel4.Controls.Add(Me.txtIdFestivo)
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Controls.Add(Me.dtpFecha)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Location = New System.Drawing.Point(6, 104)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(534, 90)
        Me.Panel4.TabIndex = 145
        '
        'btn_clean
        '
        Me.btn_clean.Image = My.Resources.Resources.clear24x24
        Me.btn_clean.Location = New System.Drawing.Point(225, 8)
        Me.btn_clean.Name = "btn_clean"
        Me.btn_clean.Size = New System.Drawing.Size(45, 31)
        Me.btn_clean.TabIndex = 144
        Me.btn_clean.UseVisualStyleBackColor = True
        '
        'txtIdFestivo
        '
        Me.txtIdFestivo.AccessibleName = ""
        Me.txtIdFestivo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIdFestivo.Enabled = False
        Me.txtIdFestivo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdFestivo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIdFestivo.Location = New System.Drawing.Point(91, 9)
        Me.txtIdFestivo.Name = "txtIdFestivo"
        Me.txtIdFestivo.Size = New System.Drawing.Size(130, 29)
        Me.txtIdFestivo.TabIndex = 143
        Me.txtIdFestivo.Tag = "Nombre"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 12)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 21)
        Me.Label8.TabIndex = 142
        Me.Label8.Text = "Festivo"
        '
        'dtpFecha
        '
        Me.dtpFecha.CalendarFont = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFecha.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpFecha.Location = New System.Drawing.Point(139, 45)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.Size = New System.Drawing.Size(307, 29)
        Me.dtpFecha.TabIndex = 141
        Me.dtpFecha.Value = New Date(2016, 10, 6, 8, 39, 0, 0)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(139, 21)
        Me.Label4.TabIndex = 140
        Me.Label4.Text = "Fecha de Aumento"
        '
        'ToolStrip
        '
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.BackColor = System.Drawing.Color.White
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSGuardar, Me.TSSalir})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip.Location = New System.Drawing.Point(2, 1)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(557, 96)
        Me.ToolStrip.TabIndex = 143
        Me.ToolStrip.Text = "ToolStrip"
        '
        'TSGuardar
        '
        Me.TSGuardar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSGuardar.Image = My.Resources.Resources.Save_as
        Me.TSGuardar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSGuardar.Name = "TSGuardar"
        Me.TSGuardar.Size = New System.Drawing.Size(68, 93)
        Me.TSGuardar.Text = "Guardar"
        Me.TSGuardar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TSGuardar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSGuardar.ToolTipText = "Modificar Registro"
        '
        'TSSalir
        '
        Me.TSSalir.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSSalir.Image = My.Resources.Resources.salir
        Me.TSSalir.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TSSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSSalir.Name = "TSSalir"
        Me.TSSalir.Size = New System.Drawing.Size(68, 93)
        Me.TSSalir.Text = "Salir"
        Me.TSSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.TSSalir.ToolTipText = "Salir de Ventana"
        '
        'dgvArticulos
        '
        Me.dgvArticulos.AllowUserToAddRows = False
        Me.dgvArticulos.AllowUserToDeleteRows = False
        Me.dgvArticulos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvArticulos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_articulo, Me.articulo, Me.aumento_porcentaje, Me.aumento_cantidad})
        Me.dgvArticulos.Location = New System.Drawing.Point(6, 360)
        Me.dgvArticulos.Name = "dgvArticulos"
        Me.dgvArticulos.Size = New System.Drawing.Size(534, 328)
        Me.dgvArticulos.TabIndex = 146
        '
        'id_articulo
        '
        Me.id_articulo.DataPropertyName = "id_articulo"
        Me.id_articulo.HeaderText = "id_articulo"
        Me.id_articulo.Name = "id_articulo"
        Me.id_articulo.Visible = False
        '
        'articulo
        '
        Me.articulo.DataPropertyName = "nombre"
        Me.articulo.HeaderText = "Articulo"
        Me.articulo.Name = "articulo"
        Me.articulo.Width = 300
        '
        'aumento_porcentaje
        '
        Me.aumento_porcentaje.DataPropertyName = "aumento_porcentaje"
        Me.aumento_porcentaje.HeaderText = "Aumento Porcentaje"
        Me.aumento_porcentaje.Name = "aumento_porcentaje"
        Me.aumento_porcentaje.Visible = False
        Me.aumento_porcentaje.Width = 170
        '
        'aumento_cantidad
        '
        Me.aumento_cantidad.DataPropertyName = "aumento_cantidad"
        Me.aumento_cantidad.HeaderText = "Aumento Cantidad"
        Me.aumento_cantidad.Name = "aumento_cantidad"
        Me.aumento_cantidad.Visible = False
        Me.aumento_cantidad.Width = 170
        '
        'gpb_Articulo
        '
        Me.gpb_Articulo.Controls.Add(Me.cmb_TipoAumento)
        Me.gpb_Articulo.Controls.Add(Me.Label2)
        Me.gpb_Articulo.Controls.Add(Me.Label1)
        Me.gpb_Articulo.Controls.Add(Me.ComboTipoArticulo)
        Me.gpb_Articulo.Location = New System.Drawing.Point(6, 262)
        Me.gpb_Articulo.Name = "gpb_Articulo"
        Me.gpb_Articulo.Size = New System.Drawing.Size(534, 93)
        Me.gpb_Articulo.TabIndex = 151
        Me.gpb_Articulo.TabStop = False
        '
        'cmb_TipoAumento
        '
        Me.cmb_TipoAumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_TipoAumento.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_TipoAumento.FormattingEnabled = True
        Me.cmb_TipoAumento.Location = New System.Drawing.Point(357, 31)
        Me.cmb_TipoAumento.Name = "cmb_TipoAumento"
        Me.cmb_TipoAumento.Size = New System.Drawing.Size(162, 29)
        Me.cmb_TipoAumento.TabIndex = 158
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(254, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 18)
        Me.Label2.TabIndex = 157
        Me.Label2.Text = "Tipo Aumento"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 18)
        Me.Label1.TabIndex = 156
        Me.Label1.Text = "Area"
        '
        'ComboTipoArticulo
        '
        Me.ComboTipoArticulo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTipoArticulo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboTipoArticulo.FormattingEnabled = True
        Me.ComboTipoArticulo.Location = New System.Drawing.Point(48, 31)
        Me.ComboTipoArticulo.Name = "ComboTipoArticulo"
        Me.ComboTipoArticulo.Size = New System.Drawing.Size(162, 29)
        Me.ComboTipoArticulo.TabIndex = 155
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rdb_General)
        Me.GroupBox2.Controls.Add(Me.rdb_Articulo)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 200)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(534, 66)
        Me.GroupBox2.TabIndex = 152
        Me.GroupBox2.TabStop = False
        '
        'rdb_General
        '
        Me.rdb_General.AutoSize = True
        Me.rdb_General.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_General.Location = New System.Drawing.Point(131, 37)
        Me.rdb_General.Name = "rdb_General"
        Me.rdb_General.Size = New System.Drawing.Size(78, 22)
        Me.rdb_General.TabIndex = 157
        Me.rdb_General.Text = "General"
        Me.rdb_General.UseVisualStyleBackColor = True
        '
        'rdb_Articulo
        '
        Me.rdb_Articulo.AutoSize = True
        Me.rdb_Articulo.Checked = True
        Me.rdb_Articulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdb_Articulo.Location = New System.Drawing.Point(10, 37)
        Me.rdb_Articulo.Name = "rdb_Articulo"
        Me.rdb_Articulo.Size = New System.Drawing.Size(103, 22)
        Me.rdb_Articulo.TabIndex = 156
        Me.rdb_Articulo.TabStop = True
        Me.rdb_Articulo.Text = "Por Articulo"
        Me.rdb_Articulo.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 18)
        Me.Label3.TabIndex = 155
        Me.Label3.Text = "Tipo de Aumento"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 18)
        Me.Label5.TabIndex = 159
        Me.Label5.Text = "Tipo Aumento"
        '
        'cmb_Aumento
        '
        Me.cmb_Aumento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Aumento.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_Aumento.FormattingEnabled = True
        Me.cmb_Aumento.Location = New System.Drawing.Point(112, 50)
        Me.cmb_Aumento.Name = "cmb_Aumento"
        Me.cmb_Aumento.Size = New System.Drawing.Size(162, 29)
        Me.cmb_Aumento.TabIndex = 160
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(299, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 18)
        Me.Label6.TabIndex = 161
        Me.Label6.Text = "Cantidad"
        '
        'txtCantidad
        '
        Me.txtCantidad.AccessibleName = ""
        Me.txtCantidad.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCantidad.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCantidad.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCantidad.Location = New System.Drawing.Point(369, 50)
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(94, 29)
        Me.txtCantidad.TabIndex = 162
        Me.txtCantidad.Tag = "Usuario"
        '
        'gpb_General
        '
        Me.gpb_General.Controls.Add(Me.btn_cargar)
        Me.gpb_General.Controls.Add(Me.cmb_Area)
        Me.gpb_General.Controls.Add(Me.Label7)
        Me.gpb_General.Controls.Add(Me.txtCantidad)
        Me.gpb_General.Controls.Add(Me.Label6)
        Me.gpb_General.Controls.Add(Me.cmb_Aumento)
        Me.gpb_General.Controls.Add(Me.Label5)
        Me.gpb_General.Location = New System.Drawing.Point(6, 265)
        Me.gpb_General.Name = "gpb_General"
        Me.gpb_General.Size = New System.Drawing.Size(534, 90)
        Me.gpb_General.TabIndex = 153
        Me.gpb_General.TabStop = False
        '
        'btn_cargar
        '
        Me.btn_cargar.Location = New System.Drawing.Point(465, 48)
        Me.btn_cargar.Name = "btn_cargar"
        Me.btn_cargar.Size = New System.Drawing.Size(38, 34)
        Me.btn_cargar.TabIndex = 165
        Me.btn_cargar.Text = ">>"
        Me.btn_cargar.UseVisualStyleBackColor = True
        '
        'cmb_Area
        '
        Me.cmb_Area.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Area.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_Area.FormattingEnabled = True
        Me.cmb_Area.Location = New System.Drawing.Point(112, 11)
        Me.cmb_Area.Name = "cmb_Area"
        Me.cmb_Area.Size = New System.Drawing.Size(162, 29)
        Me.cmb_Area.TabIndex = 164
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 18)
        Me.Label7.TabIndex = 163
        Me.Label7.Text = "Area"
        '
        'FormDiasFestivos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(547, 698)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.gpb_Articulo)
        Me.Controls.Add(Me.dgvArticulos)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.gpb_General)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormDiasFestivos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Aumento de Pedidos"
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.dgvArticulos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpb_Articulo.ResumeLayout(False)
        Me.gpb_Articulo.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.gpb_General.ResumeLayout(False)
        Me.gpb_General.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents TSGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents dtpFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents dgvArticulos As System.Windows.Forms.DataGridView
    Friend WithEvents gpb_Articulo As System.Windows.Forms.GroupBox
    Friend WithEvents cmb_TipoAumento As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboTipoArticulo As System.Windows.Forms.ComboBox
    Friend WithEvents id_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents aumento_porcentaje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents aumento_cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdb_General As System.Windows.Forms.RadioButton
    Friend WithEvents rdb_Articulo As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmb_Aumento As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCantidad As System.Windows.Forms.TextBox
    Friend WithEvents gpb_General As System.Windows.Forms.GroupBox
    Friend WithEvents cmb_Area As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btn_cargar As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtIdFestivo As System.Windows.Forms.TextBox
    Friend WithEvents btn_clean As System.Windows.Forms.Button
End Class
