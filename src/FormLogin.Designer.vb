<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormLogin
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormLogin))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.SucursalCombobox = New System.Windows.Forms.ComboBox()
        Me.Empresa = New System.Windows.Forms.Label()
        Me.PasswordTextBox = New System.Windows.Forms.TextBox()
        Me.UsernameTextBox = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ServerTextBox = New System.Windows.Forms.TextBox()
        Me.StatusPicture = New System.Windows.Forms.PictureBox()
        Me.btbcancelar = New System.Windows.Forms.Button()
        Me.btbaceptar = New System.Windows.Forms.Button()
        Me.Lversion = New System.Windows.Forms.Label()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Controls.Add(Me.PictureBox4)
        Me.GroupBox1.Controls.Add(Me.SucursalCombobox)
        Me.GroupBox1.Controls.Add(Me.Empresa)
        Me.GroupBox1.Controls.Add(Me.PasswordTextBox)
        Me.GroupBox1.Controls.Add(Me.UsernameTextBox)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(15, 104)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 130)
        Me.GroupBox1.TabIndex = 51
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Información Usuario:"
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImage = CType(resources.GetObject("PictureBox3.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox3.Location = New System.Drawing.Point(-60, 99)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(53, 51)
        Me.PictureBox3.TabIndex = 72
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(333, 55)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(67, 60)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 71
        Me.PictureBox4.TabStop = False
        '
        'SucursalCombobox
        '
        Me.SucursalCombobox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SucursalCombobox.Enabled = False
        Me.SucursalCombobox.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.SucursalCombobox.FormattingEnabled = True
        Me.SucursalCombobox.Location = New System.Drawing.Point(102, 22)
        Me.SucursalCombobox.Name = "SucursalCombobox"
        Me.SucursalCombobox.Size = New System.Drawing.Size(298, 28)
        Me.SucursalCombobox.TabIndex = 70
        '
        'Empresa
        '
        Me.Empresa.AutoSize = True
        Me.Empresa.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Empresa.Location = New System.Drawing.Point(16, 25)
        Me.Empresa.Name = "Empresa"
        Me.Empresa.Size = New System.Drawing.Size(71, 20)
        Me.Empresa.TabIndex = 34
        Me.Empresa.Text = "Sucursal:"
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.PasswordTextBox.Location = New System.Drawing.Point(102, 89)
        Me.PasswordTextBox.MaxLength = 25
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.PasswordTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordTextBox.Size = New System.Drawing.Size(225, 27)
        Me.PasswordTextBox.TabIndex = 6
        '
        'UsernameTextBox
        '
        Me.UsernameTextBox.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.UsernameTextBox.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.UsernameTextBox.Location = New System.Drawing.Point(102, 56)
        Me.UsernameTextBox.Name = "UsernameTextBox"
        Me.UsernameTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.UsernameTextBox.Size = New System.Drawing.Size(225, 27)
        Me.UsernameTextBox.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(7, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 20)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Password:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(20, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 20)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Usuario:"
        '
        'ServerTextBox
        '
        Me.ServerTextBox.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ServerTextBox.Location = New System.Drawing.Point(21, 59)
        Me.ServerTextBox.Name = "ServerTextBox"
        Me.ServerTextBox.Size = New System.Drawing.Size(164, 27)
        Me.ServerTextBox.TabIndex = 75
        Me.ServerTextBox.Visible = False
        '
        'StatusPicture
        '
        Me.StatusPicture.BackColor = System.Drawing.Color.Transparent
        Me.StatusPicture.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.StatusPicture.Location = New System.Drawing.Point(12, 33)
        Me.StatusPicture.Name = "StatusPicture"
        Me.StatusPicture.Size = New System.Drawing.Size(30, 20)
        Me.StatusPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.StatusPicture.TabIndex = 73
        Me.StatusPicture.TabStop = False
        '
        'btbcancelar
        '
        Me.btbcancelar.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.btbcancelar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btbcancelar.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btbcancelar.Image = CType(resources.GetObject("btbcancelar.Image"), System.Drawing.Image)
        Me.btbcancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btbcancelar.Location = New System.Drawing.Point(307, 241)
        Me.btbcancelar.Name = "btbcancelar"
        Me.btbcancelar.Size = New System.Drawing.Size(115, 47)
        Me.btbcancelar.TabIndex = 8
        Me.btbcancelar.Text = "Cancelar"
        Me.btbcancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btbcancelar.UseVisualStyleBackColor = False
        '
        'btbaceptar
        '
        Me.btbaceptar.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.btbaceptar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btbaceptar.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btbaceptar.Image = CType(resources.GetObject("btbaceptar.Image"), System.Drawing.Image)
        Me.btbaceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btbaceptar.Location = New System.Drawing.Point(185, 241)
        Me.btbaceptar.Name = "btbaceptar"
        Me.btbaceptar.Size = New System.Drawing.Size(110, 47)
        Me.btbaceptar.TabIndex = 7
        Me.btbaceptar.Text = "Aceptar"
        Me.btbaceptar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btbaceptar.UseVisualStyleBackColor = False
        Me.btbaceptar.Visible = False
        '
        'Lversion
        '
        Me.Lversion.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Lversion.BackColor = System.Drawing.Color.Transparent
        Me.Lversion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lversion.Location = New System.Drawing.Point(31, 287)
        Me.Lversion.Name = "Lversion"
        Me.Lversion.Size = New System.Drawing.Size(145, 16)
        Me.Lversion.TabIndex = 52
        Me.Lversion.Text = "Versión {0}.{1:00}"
        Me.Lversion.UseCompatibleTextRendering = True
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "edit-delete-5.png")
        Me.ImageList.Images.SetKeyName(1, "button_ok.png")
        Me.ImageList.Images.SetKeyName(2, "1395796219_Check.png")
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(195, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(227, 101)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 53
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(54, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 21)
        Me.Label1.TabIndex = 76
        Me.Label1.Text = "Base de Datos"
        '
        'FormLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(444, 321)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ServerTextBox)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.StatusPicture)
        Me.Controls.Add(Me.Lversion)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btbcancelar)
        Me.Controls.Add(Me.btbaceptar)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormLogin"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Formulario de Inicio de sesión"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents SucursalCombobox As System.Windows.Forms.ComboBox
    Friend WithEvents Empresa As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btbcancelar As System.Windows.Forms.Button
    Friend WithEvents btbaceptar As System.Windows.Forms.Button
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UsernameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents StatusPicture As System.Windows.Forms.PictureBox
    Friend WithEvents ServerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Lversion As System.Windows.Forms.Label
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
