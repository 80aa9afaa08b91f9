<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRegistrosHuellaSucursal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRegistrosHuellaSucursal))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtId = New System.Windows.Forms.TextBox()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbNombre = New System.Windows.Forms.Label()
        Me.lbIndiceizq = New System.Windows.Forms.LinkLabel()
        Me.lbIndiceder = New System.Windows.Forms.LinkLabel()
        Me.lbPulgarizq = New System.Windows.Forms.LinkLabel()
        Me.lbPulgader = New System.Windows.Forms.LinkLabel()
        Me.lbMeniqueder = New System.Windows.Forms.LinkLabel()
        Me.lbMedioizq = New System.Windows.Forms.LinkLabel()
        Me.lbMedioder = New System.Windows.Forms.LinkLabel()
        Me.lbAnularizq = New System.Windows.Forms.LinkLabel()
        Me.lbAnularder = New System.Windows.Forms.LinkLabel()
        Me.lbIDUsuarioSucursal = New System.Windows.Forms.Label()
        Me.lbMeniqueIzq = New System.Windows.Forms.LinkLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.btnBuscarUsuario = New System.Windows.Forms.Button()
        Me.DataGridBusquedaUsuario = New System.Windows.Forms.DataGridView()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridBusquedaUsuario, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtId
        '
        Me.txtId.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtId, "txtId")
        Me.txtId.Name = "txtId"
        Me.txtId.ReadOnly = True
        '
        'txtUsuario
        '
        resources.ApplyResources(Me.txtUsuario, "txtUsuario")
        Me.txtUsuario.Name = "txtUsuario"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'lbNombre
        '
        resources.ApplyResources(Me.lbNombre, "lbNombre")
        Me.lbNombre.Name = "lbNombre"
        '
        'lbIndiceizq
        '
        resources.ApplyResources(Me.lbIndiceizq, "lbIndiceizq")
        Me.lbIndiceizq.BackColor = System.Drawing.SystemColors.Window
        Me.lbIndiceizq.DisabledLinkColor = System.Drawing.Color.Black
        Me.lbIndiceizq.Image = My.Resources.Resources.huellita
        Me.lbIndiceizq.LinkColor = System.Drawing.Color.Black
        Me.lbIndiceizq.Name = "lbIndiceizq"
        Me.lbIndiceizq.TabStop = True
        '
        'lbIndiceder
        '
        resources.ApplyResources(Me.lbIndiceder, "lbIndiceder")
        Me.lbIndiceder.BackColor = System.Drawing.SystemColors.Window
        Me.lbIndiceder.DisabledLinkColor = System.Drawing.Color.Black
        Me.lbIndiceder.Image = My.Resources.Resources.huellita
        Me.lbIndiceder.LinkColor = System.Drawing.Color.Black
        Me.lbIndiceder.Name = "lbIndiceder"
        Me.lbIndiceder.TabStop = True
        '
        'lbPulgarizq
        '
        resources.ApplyResources(Me.lbPulgarizq, "lbPulgarizq")
        Me.lbPulgarizq.BackColor = System.Drawing.SystemColors.Window
        Me.lbPulgarizq.DisabledLinkColor = System.Drawing.Color.Black
        Me.lbPulgarizq.Image = My.Resources.Resources.huellita
        Me.lbPulgarizq.LinkColor = System.Drawing.Color.Black
        Me.lbPulgarizq.Name = "lbPulgarizq"
        Me.lbPulgarizq.TabStop = True
        '
        'lbPulgader
        '
        resources.ApplyResources(Me.lbPulgader, "lbPulgader")
        Me.lbPulgader.BackColor = System.Drawing.SystemColors.Window
        Me.lbPulgader.DisabledLinkColor = System.Drawing.Color.Black
        Me.lbPulgader.Image = My.Resources.Resources.huellita
        Me.lbPulgader.LinkColor = System.Drawing.Color.Black
        Me.lbPulgader.Name = "lbPulgader"
        Me.lbPulgader.TabStop = True
        '
        'lbMeniqueder
        '
        resources.ApplyResources(Me.lbMeniqueder, "lbMeniqueder")
        Me.lbMeniqueder.BackColor = System.Drawing.SystemColors.Window
        Me.lbMeniqueder.DisabledLinkColor = System.Drawing.Color.Black
        Me.lbMeniqueder.Image = My.Resources.Resources.huellita
        Me.lbMeniqueder.LinkColor = System.Drawing.Color.Black
        Me.lbMeniqueder.Name = "lbMeniqueder"
        Me.lbMeniqueder.TabStop = True
        '
        'lbMedioizq
        '
        resources.ApplyResources(Me.lbMedioizq, "lbMedioizq")
        Me.lbMedioizq.BackColor = System.Drawing.SystemColors.Window
        Me.lbMedioizq.DisabledLinkColor = System.Drawing.Color.Black
        Me.lbMedioizq.Image = My.Resources.Resources.huellita
        Me.lbMedioizq.LinkColor = System.Drawing.Color.Black
        Me.lbMedioizq.Name = "lbMedioizq"
        Me.lbMedioizq.TabStop = True
        '
        'lbMedioder
        '
        resources.ApplyResources(Me.lbMedioder, "lbMedioder")
        Me.lbMedioder.BackColor = System.Drawing.SystemColors.Window
        Me.lbMedioder.DisabledLinkColor = System.Drawing.Color.Black
        Me.lbMedioder.Image = My.Resources.Resources.huellita
        Me.lbMedioder.LinkColor = System.Drawing.Color.Black
        Me.lbMedioder.Name = "lbMedioder"
        Me.lbMedioder.TabStop = True
        '
        'lbAnularizq
        '
        resources.ApplyResources(Me.lbAnularizq, "lbAnularizq")
        Me.lbAnularizq.BackColor = System.Drawing.SystemColors.Window
        Me.lbAnularizq.DisabledLinkColor = System.Drawing.Color.Black
        Me.lbAnularizq.Image = My.Resources.Resources.huellita
        Me.lbAnularizq.LinkColor = System.Drawing.Color.Black
        Me.lbAnularizq.Name = "lbAnularizq"
        Me.lbAnularizq.TabStop = True
        '
        'lbAnularder
        '
        resources.ApplyResources(Me.lbAnularder, "lbAnularder")
        Me.lbAnularder.BackColor = System.Drawing.SystemColors.Window
        Me.lbAnularder.DisabledLinkColor = System.Drawing.Color.Black
        Me.lbAnularder.Image = My.Resources.Resources.huellita
        Me.lbAnularder.LinkColor = System.Drawing.Color.Black
        Me.lbAnularder.Name = "lbAnularder"
        Me.lbAnularder.TabStop = True
        '
        'lbIDUsuarioSucursal
        '
        resources.ApplyResources(Me.lbIDUsuarioSucursal, "lbIDUsuarioSucursal")
        Me.lbIDUsuarioSucursal.Name = "lbIDUsuarioSucursal"
        '
        'lbMeniqueIzq
        '
        resources.ApplyResources(Me.lbMeniqueIzq, "lbMeniqueIzq")
        Me.lbMeniqueIzq.BackColor = System.Drawing.SystemColors.Window
        Me.lbMeniqueIzq.DisabledLinkColor = System.Drawing.Color.Black
        Me.lbMeniqueIzq.Image = My.Resources.Resources.huellita
        Me.lbMeniqueIzq.LinkColor = System.Drawing.Color.Black
        Me.lbMeniqueIzq.Name = "lbMeniqueIzq"
        Me.lbMeniqueIzq.TabStop = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = My.Resources.Resources.mano
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.mano_derecha
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnNuevo)
        Me.GroupBox1.Controls.Add(Me.btnBuscarUsuario)
        Me.GroupBox1.Controls.Add(Me.DataGridBusquedaUsuario)
        Me.GroupBox1.Controls.Add(Me.txtUsuario)
        Me.GroupBox1.Controls.Add(Me.lbIDUsuarioSucursal)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtId)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.lbNombre)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'btnNuevo
        '
        resources.ApplyResources(Me.btnNuevo, "btnNuevo")
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'btnBuscarUsuario
        '
        resources.ApplyResources(Me.btnBuscarUsuario, "btnBuscarUsuario")
        Me.btnBuscarUsuario.Name = "btnBuscarUsuario"
        Me.btnBuscarUsuario.TabStop = False
        Me.btnBuscarUsuario.UseVisualStyleBackColor = True
        '
        'DataGridBusquedaUsuario
        '
        Me.DataGridBusquedaUsuario.AllowUserToAddRows = False
        Me.DataGridBusquedaUsuario.AllowUserToDeleteRows = False
        Me.DataGridBusquedaUsuario.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridBusquedaUsuario.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.DataGridBusquedaUsuario, "DataGridBusquedaUsuario")
        Me.DataGridBusquedaUsuario.Name = "DataGridBusquedaUsuario"
        Me.DataGridBusquedaUsuario.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.BackColor = System.Drawing.SystemColors.MenuText
        Me.Label15.ForeColor = System.Drawing.SystemColors.Window
        Me.Label15.Name = "Label15"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.BackColor = System.Drawing.SystemColors.MenuText
        Me.Label14.ForeColor = System.Drawing.SystemColors.Window
        Me.Label14.Name = "Label14"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.BackColor = System.Drawing.SystemColors.MenuText
        Me.Label13.ForeColor = System.Drawing.SystemColors.Window
        Me.Label13.Name = "Label13"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.BackColor = System.Drawing.SystemColors.MenuText
        Me.Label12.ForeColor = System.Drawing.SystemColors.Window
        Me.Label12.Name = "Label12"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.BackColor = System.Drawing.SystemColors.MenuText
        Me.Label11.ForeColor = System.Drawing.SystemColors.Window
        Me.Label11.Name = "Label11"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.BackColor = System.Drawing.SystemColors.MenuText
        Me.Label10.ForeColor = System.Drawing.SystemColors.Window
        Me.Label10.Name = "Label10"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.BackColor = System.Drawing.SystemColors.MenuText
        Me.Label9.ForeColor = System.Drawing.SystemColors.Window
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.SystemColors.MenuText
        Me.Label8.ForeColor = System.Drawing.SystemColors.Window
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.SystemColors.MenuText
        Me.Label7.ForeColor = System.Drawing.SystemColors.Window
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.SystemColors.MenuText
        Me.Label6.ForeColor = System.Drawing.SystemColors.Window
        Me.Label6.Name = "Label6"
        '
        'FormRegistrosHuellaSucursal
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lbAnularder)
        Me.Controls.Add(Me.lbAnularizq)
        Me.Controls.Add(Me.lbMedioder)
        Me.Controls.Add(Me.lbMedioizq)
        Me.Controls.Add(Me.lbMeniqueder)
        Me.Controls.Add(Me.lbMeniqueIzq)
        Me.Controls.Add(Me.lbPulgader)
        Me.Controls.Add(Me.lbPulgarizq)
        Me.Controls.Add(Me.lbIndiceder)
        Me.Controls.Add(Me.lbIndiceizq)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormRegistrosHuellaSucursal"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridBusquedaUsuario, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtId As System.Windows.Forms.TextBox
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbNombre As System.Windows.Forms.Label
    Friend WithEvents lbIndiceizq As System.Windows.Forms.LinkLabel
    Friend WithEvents lbIndiceder As System.Windows.Forms.LinkLabel
    Friend WithEvents lbPulgarizq As System.Windows.Forms.LinkLabel
    Friend WithEvents lbPulgader As System.Windows.Forms.LinkLabel
    Friend WithEvents lbMeniqueIzq As System.Windows.Forms.LinkLabel
    Friend WithEvents lbMeniqueder As System.Windows.Forms.LinkLabel
    Friend WithEvents lbMedioizq As System.Windows.Forms.LinkLabel
    Friend WithEvents lbMedioder As System.Windows.Forms.LinkLabel
    Friend WithEvents lbAnularizq As System.Windows.Forms.LinkLabel
    Friend WithEvents lbAnularder As System.Windows.Forms.LinkLabel
    Friend WithEvents lbIDUsuarioSucursal As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridBusquedaUsuario As System.Windows.Forms.DataGridView
    Friend WithEvents btnBuscarUsuario As System.Windows.Forms.Button
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label


End Class
