<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormGuiaUsuario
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
        Dim Nodo0 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ACTIVIDADES DEL ÁREA DE CAJA")
        Dim Nodo2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ANEXOS DE ÁREA DE CAJA")
        Dim Caja1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("LIMPIEZA DE ÁREA DE CAJA")
        Dim Nodo1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TÉCNICAS DE VENTA")
        Dim Nodo01 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ÁREA DE CAJA", New System.Windows.Forms.TreeNode() {Nodo0, Nodo2, Caja1, Nodo1})
        Dim Nodo00 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ACTIVIDADES DEL COORDINADOR")
        Dim Nodo11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ANEXOS COORDINADOR")
        Dim Nodo02 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ACT. DEL COORDINADOR", New System.Windows.Forms.TreeNode() {Nodo00, Nodo11})
        Dim Nodo6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ACTIVIDADES DEL ÁREA DE BARRA")
        Dim Nodo8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("LIMPIEZA DEL ÁREA DE BARRA")
        Dim Nodo9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("PREPARACION DE PRODUCTOS DEL ÁREA DE BARRA")
        Dim Nodo3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ANEXOS DEL ÁREA DE BARRA")
        Dim Nodo03 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ÁREA DE BARRA", New System.Windows.Forms.TreeNode() {Nodo6, Nodo8, Nodo9, Nodo3})
        Dim Nodo12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ACTIVIDADES DEL ÁREA DE CRUSTY")
        Dim Nodo112 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("LIMPIEZA DEL ÁREA DE CRUSTY")
        Dim Nodo122 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("PREPARACION DE PRODUCTOS DEL ÁREA DE CRUSTY")
        Dim Nodo4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ANEXOS ÁREA DE CRUSTY")
        Dim Nodo04 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ÁREA DE CRUSTY", New System.Windows.Forms.TreeNode() {Nodo12, Nodo112, Nodo122, Nodo4})
        Dim Nodo13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ACTIVIDADES DEL ÁREA DE HORNO")
        Dim Nodo14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("LIMPIEZA DEL ÁREA DE HORNO")
        Dim Nodo15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("PREPARACION DE PRODUCTO DEL ÁREA DE HORNO")
        Dim Nodo5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ANEXOS ÁREA DE HORNO")
        Dim Nodo05 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ÁREA DE HORNO", New System.Windows.Forms.TreeNode() {Nodo13, Nodo14, Nodo15, Nodo5})
        Dim Nodo16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ACTIVIDADES DE REPARTIDORES")
        Dim Nodo6_1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ANEXOS ÁREA DE REPARTIDORES")
        Dim Nodo16_1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ÁREA DE REPARTIDORES", New System.Windows.Forms.TreeNode() {Nodo16, Nodo6_1})
        Dim Nodo17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ACTIVIDADES DEL ÁREA DE STEAMER")
        Dim Nodo18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("LIMPIEZA DEL ÁREA DE STEAMER")
        Dim Nodo7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ANEXOS ÁREA DE STEAMER")
        Dim Nodo17_1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ÁREA DE STEAMER", New System.Windows.Forms.TreeNode() {Nodo17, Nodo18, Nodo7})
        Dim Nodo8_1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MANUAL ROLLO NAVIDEÑO")
        Dim Nodo00_1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ROLLO NAVIDEÑO", New System.Windows.Forms.TreeNode() {Nodo8_1})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormGuiaUsuario))
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.PDF1 = New AxAcroPDFLib.AxAcroPDF()
        CType(Me.PDF1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TreeView1
        '
        Me.TreeView1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1.ItemHeight = 30
        Me.TreeView1.Location = New System.Drawing.Point(-2, 0)
        Me.TreeView1.Name = "TreeView1"
        Nodo0.Name = "Nodo0"
        Nodo0.Text = "ACTIVIDADES DEL ÁREA DE CAJA"
        Nodo2.Name = "Nodo2"
        Nodo2.Text = "ANEXOS DE ÁREA DE CAJA"
        Caja1.Name = "Caja1"
        Caja1.Text = "LIMPIEZA DE ÁREA DE CAJA"
        Nodo1.Name = "Nodo1"
        Nodo1.Text = "TÉCNICAS DE VENTA"
        Nodo01.Name = "Nodo0"
        Nodo01.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Nodo01.Text = "ÁREA DE CAJA"
        Nodo00.Name = "Nodo0"
        Nodo00.Text = "ACTIVIDADES DEL COORDINADOR"
        Nodo11.Name = "Nodo1"
        Nodo11.Text = "ANEXOS COORDINADOR"
        Nodo02.Name = "Nodo0"
        Nodo02.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Nodo02.Text = "ACT. DEL COORDINADOR"
        Nodo6.Name = "Nodo6"
        Nodo6.Text = "ACTIVIDADES DEL ÁREA DE BARRA"
        Nodo8.Name = "Nodo8"
        Nodo8.Text = "LIMPIEZA DEL ÁREA DE BARRA"
        Nodo9.Name = "Nodo9"
        Nodo9.Text = "PREPARACION DE PRODUCTOS DEL ÁREA DE BARRA"
        Nodo3.Name = "Nodo3"
        Nodo3.Text = "ANEXOS DEL ÁREA DE BARRA"
        Nodo03.Name = "Nodo1"
        Nodo03.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Nodo03.Text = "ÁREA DE BARRA"
        Nodo12.Name = "Nodo10"
        Nodo12.Text = "ACTIVIDADES DEL ÁREA DE CRUSTY"
        Nodo112.Name = "Nodo11"
        Nodo112.Text = "LIMPIEZA DEL ÁREA DE CRUSTY"
        Nodo122.Name = "Nodo12"
        Nodo122.Text = "PREPARACION DE PRODUCTOS DEL ÁREA DE CRUSTY"
        Nodo4.Name = "Nodo4"
        Nodo4.Text = "ANEXOS ÁREA DE CRUSTY"
        Nodo04.Name = "Nodo2"
        Nodo04.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Nodo04.Text = "ÁREA DE CRUSTY"
        Nodo13.Name = "Nodo13"
        Nodo13.Text = "ACTIVIDADES DEL ÁREA DE HORNO"
        Nodo14.Name = "Nodo14"
        Nodo14.Text = "LIMPIEZA DEL ÁREA DE HORNO"
        Nodo15.Name = "Nodo15"
        Nodo15.Text = "PREPARACION DE PRODUCTO DEL ÁREA DE HORNO"
        Nodo5.Name = "Nodo5"
        Nodo5.Text = "ANEXOS ÁREA DE HORNO"
        Nodo05.Name = "Nodo3"
        Nodo05.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Nodo05.Text = "ÁREA DE HORNO"
        Nodo16.Name = "Nodo16"
        Nodo16.Text = "ACTIVIDADES DE REPARTIDORES"
        Nodo6_1.Name = "Nodo6"
        Nodo6_1.Text = "ANEXOS ÁREA DE REPARTIDORES"
        Nodo16_1.Name = "Nodo4"
        Nodo16_1.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Nodo16_1.Text = "ÁREA DE REPARTIDORES"
        Nodo17.Name = "Nodo17"
        Nodo17.Text = "ACTIVIDADES DEL ÁREA DE STEAMER"
        Nodo18.Name = "Nodo18"
        Nodo18.Text = "LIMPIEZA DEL ÁREA DE STEAMER"
        Nodo7.Name = "Nodo7"
        Nodo7.Text = "ANEXOS ÁREA DE STEAMER"
        Nodo17_1.Name = "Nodo5"
        Nodo17_1.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Nodo17_1.Text = "ÁREA DE STEAMER"
        Nodo8_1.Name = "Nodo1"
        Nodo8_1.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Nodo8_1.Text = "MANUAL ROLLO NAVIDEÑO"
        Nodo00_1.Name = "Nodo0"
        Nodo00_1.NodeFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Nodo00_1.Text = "ROLLO NAVIDEÑO"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {Nodo01, Nodo02, Nodo03, Nodo04, Nodo05, Nodo16_1, Nodo17_1, Nodo00_1})
        Me.TreeView1.Scrollable = False
        Me.TreeView1.Size = New System.Drawing.Size(373, 753)
        Me.TreeView1.TabIndex = 2
        '
        'PDF1
        '
        Me.PDF1.Enabled = True
        Me.PDF1.Location = New System.Drawing.Point(377, 0)
        Me.PDF1.Name = "PDF1"
        Me.PDF1.OcxState = CType(resources.GetObject("PDF1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.PDF1.Size = New System.Drawing.Size(880, 753)
        Me.PDF1.TabIndex = 4
        '
        'FormGuiaUsuario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1260, 755)
        Me.Controls.Add(Me.PDF1)
        Me.Controls.Add(Me.TreeView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormGuiaUsuario"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Guía de Usuario"
        CType(Me.PDF1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents PDF1 As AxAcroPDFLib.AxAcroPDF
End Class
