<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormArmadoPedido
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.listaPaquetes = New System.Windows.Forms.DataGridView()
        Me.id_venta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.folio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.observacion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TIPOVENTA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.panelTelefono = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.panelMostrador = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.listaPaquetesMostrador = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FOLMOSTRADOR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.panelBolsa = New System.Windows.Forms.Panel()
        CType(Me.listaPaquetes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelTelefono.SuspendLayout()
        Me.panelMostrador.SuspendLayout()
        CType(Me.listaPaquetesMostrador, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'listaPaquetes
        '
        Me.listaPaquetes.AllowUserToAddRows = False
        Me.listaPaquetes.AllowUserToDeleteRows = False
        Me.listaPaquetes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.listaPaquetes.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.listaPaquetes.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.listaPaquetes.BackgroundColor = System.Drawing.SystemColors.ScrollBar
        Me.listaPaquetes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.listaPaquetes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.listaPaquetes.ColumnHeadersVisible = False
        Me.listaPaquetes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_venta, Me.folio, Me.observacion, Me.cliente, Me.TIPOVENTA})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.NullValue = Nothing
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(10)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.listaPaquetes.DefaultCellStyle = DataGridViewCellStyle2
        Me.listaPaquetes.Location = New System.Drawing.Point(1, 34)
        Me.listaPaquetes.Name = "listaPaquetes"
        Me.listaPaquetes.ReadOnly = True
        Me.listaPaquetes.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.listaPaquetes.RowHeadersVisible = False
        Me.listaPaquetes.RowHeadersWidth = 50
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.Padding = New System.Windows.Forms.Padding(5)
        Me.listaPaquetes.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.listaPaquetes.Size = New System.Drawing.Size(284, 701)
        Me.listaPaquetes.StandardTab = True
        Me.listaPaquetes.TabIndex = 0
        '
        'id_venta
        '
        Me.id_venta.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(5)
        Me.id_venta.DefaultCellStyle = DataGridViewCellStyle1
        Me.id_venta.HeaderText = ""
        Me.id_venta.Name = "id_venta"
        Me.id_venta.ReadOnly = True
        Me.id_venta.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.id_venta.Visible = False
        '
        'folio
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.folio.DefaultCellStyle = DataGridViewCellStyle6
        Me.folio.HeaderText = "FOLIO"
        Me.folio.Name = "folio"
        Me.folio.ReadOnly = True
        Me.folio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.folio.Width = 5
        '
        'observacion
        '
        Me.observacion.HeaderText = "observacion"
        Me.observacion.Name = "observacion"
        Me.observacion.ReadOnly = True
        Me.observacion.Visible = False
        Me.observacion.Width = 5
        '
        'cliente
        '
        Me.cliente.HeaderText = "Cliente"
        Me.cliente.Name = "cliente"
        Me.cliente.ReadOnly = True
        Me.cliente.Visible = False
        Me.cliente.Width = 5
        '
        'TIPOVENTA
        '
        Me.TIPOVENTA.HeaderText = "Column1"
        Me.TIPOVENTA.Name = "TIPOVENTA"
        Me.TIPOVENTA.ReadOnly = True
        Me.TIPOVENTA.Visible = False
        Me.TIPOVENTA.Width = 5
        '
        'Timer1
        '
        Me.Timer1.Interval = 7000
        '
        'panelTelefono
        '
        Me.panelTelefono.BackColor = System.Drawing.SystemColors.Window
        Me.panelTelefono.Controls.Add(Me.Label1)
        Me.panelTelefono.Controls.Add(Me.listaPaquetes)
        Me.panelTelefono.Location = New System.Drawing.Point(0, 1)
        Me.panelTelefono.Name = "panelTelefono"
        Me.panelTelefono.Size = New System.Drawing.Size(284, 738)
        Me.panelTelefono.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(76, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 21)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "DOMICILIO"
        '
        'panelMostrador
        '
        Me.panelMostrador.BackColor = System.Drawing.SystemColors.Window
        Me.panelMostrador.Controls.Add(Me.Label2)
        Me.panelMostrador.Controls.Add(Me.listaPaquetesMostrador)
        Me.panelMostrador.Location = New System.Drawing.Point(768, 0)
        Me.panelMostrador.Name = "panelMostrador"
        Me.panelMostrador.Size = New System.Drawing.Size(250, 738)
        Me.panelMostrador.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(70, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 21)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "MOSTRADOR"
        '
        'listaPaquetesMostrador
        '
        Me.listaPaquetesMostrador.AllowUserToAddRows = False
        Me.listaPaquetesMostrador.AllowUserToDeleteRows = False
        Me.listaPaquetesMostrador.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.listaPaquetesMostrador.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.listaPaquetesMostrador.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.listaPaquetesMostrador.BackgroundColor = System.Drawing.SystemColors.Window
        Me.listaPaquetesMostrador.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.listaPaquetesMostrador.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.listaPaquetesMostrador.ColumnHeadersVisible = False
        Me.listaPaquetesMostrador.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.FOLMOSTRADOR, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.NullValue = Nothing
        DataGridViewCellStyle4.Padding = New System.Windows.Forms.Padding(10)
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.listaPaquetesMostrador.DefaultCellStyle = DataGridViewCellStyle4
        Me.listaPaquetesMostrador.Location = New System.Drawing.Point(0, 33)
        Me.listaPaquetesMostrador.Name = "listaPaquetesMostrador"
        Me.listaPaquetesMostrador.ReadOnly = True
        Me.listaPaquetesMostrador.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.listaPaquetesMostrador.RowHeadersVisible = False
        Me.listaPaquetesMostrador.RowHeadersWidth = 50
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.Padding = New System.Windows.Forms.Padding(5)
        Me.listaPaquetesMostrador.RowsDefaultCellStyle = DataGridViewCellStyle7
        Me.listaPaquetesMostrador.Size = New System.Drawing.Size(250, 701)
        Me.listaPaquetesMostrador.StandardTab = True
        Me.listaPaquetesMostrador.TabIndex = 1
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.Padding = New System.Windows.Forms.Padding(5)
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn1.HeaderText = ""
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'FOLMOSTRADOR
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FOLMOSTRADOR.DefaultCellStyle = DataGridViewCellStyle8
        Me.FOLMOSTRADOR.HeaderText = "FOLIO"
        Me.FOLMOSTRADOR.Name = "FOLMOSTRADOR"
        Me.FOLMOSTRADOR.ReadOnly = True
        Me.FOLMOSTRADOR.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.FOLMOSTRADOR.Width = 5
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "observacion"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Visible = False
        Me.DataGridViewTextBoxColumn3.Width = 5
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Cliente"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Visible = False
        Me.DataGridViewTextBoxColumn4.Width = 5
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Visible = False
        Me.DataGridViewTextBoxColumn5.Width = 5
        '
        'panelBolsa
        '
        Me.panelBolsa.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelBolsa.BackColor = System.Drawing.SystemColors.Window
        Me.panelBolsa.BackgroundImage = My.Resources.Resources.lannenex
        Me.panelBolsa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.panelBolsa.Location = New System.Drawing.Point(284, 1)
        Me.panelBolsa.Name = "panelBolsa"
        Me.panelBolsa.Size = New System.Drawing.Size(734, 738)
        Me.panelBolsa.TabIndex = 5
        '
        'FormArmadoPedido
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 739)
        Me.Controls.Add(Me.panelBolsa)
        Me.Controls.Add(Me.panelMostrador)
        Me.Controls.Add(Me.panelTelefono)
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1024, 768)
        Me.Name = "FormArmadoPedido"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Armado de Pedidos Mostrador y Domicilio (F5 Refresca los datos)"
        CType(Me.listaPaquetes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelTelefono.ResumeLayout(False)
        Me.panelTelefono.PerformLayout()
        Me.panelMostrador.ResumeLayout(False)
        Me.panelMostrador.PerformLayout()
        CType(Me.listaPaquetesMostrador, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents listaPaquetes As System.Windows.Forms.DataGridView
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents id_venta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents folio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents observacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TIPOVENTA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents panelTelefono As System.Windows.Forms.Panel
    Friend WithEvents panelMostrador As System.Windows.Forms.Panel
    Friend WithEvents listaPaquetesMostrador As System.Windows.Forms.DataGridView
    Friend WithEvents panelBolsa As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FOLMOSTRADOR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
