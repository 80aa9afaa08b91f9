Imports System.IO

''' <summary>
''' The start chain: the login that the splash opens (FormLogin's default instance, the one
''' Classlogin writes to) reads the server file, fills the branches and, with the seeded
''' administrator, shows the main window; and the menu items that the first commit left unjoined.
''' </summary>
Public Class InicioTests

    Public Sub New()
        Sesion()
        Campo("INSERT INTO medicion (id_sucursal, fechaalta, status) VALUES (1, CONCAT(CURDATE(),' 08:00:00'), 1)")
        Directory.CreateDirectory("C:/ipserver")
        File.WriteAllText("C:\ipserver\Server_IP.txt", "127.0.0.1-TERMICA" & vbNewLine)
    End Sub

    ''' <summary>Runs accion and closes the first T that opens meanwhile, after mirar has seen it.</summary>
    Private Shared Sub AlAbrir(Of T As Form)(accion As Action, mirar As Action(Of T))
        Dim visto As Boolean = False
        Mientras(accion, Sub()
                             Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                             If f IsNot Nothing AndAlso Not visto Then
                                 visto = True
                                 f.BeginInvoke(Sub()
                                                   mirar(f)
                                                   f.Close()
                                               End Sub)
                             End If
                         End Sub, 500)
        Assert.True(visto)
    End Sub

    <Fact>
    Public Sub UnSoloLoginLlevaALaVentanaPrincipal()
        Dim login As FormLogin = WindowsApplication1.My.MyProject.Forms.FormLogin
        login.Show()
        Application.DoEvents()
        Assert.Equal("127.0.0.1", login.ServerTextBox.Text)
        Assert.Equal("TERMICA", tipoImpresora)
        login.SucursalCombobox.SelectedValue = 1
        login.UsernameTextBox.Text = "admin"
        login.PasswordTextBox.Text = "admin"
        login.btbaceptar.Visible = True
        login.btbaceptar.PerformClick()
        Application.DoEvents()

        Dim principal As FormPrincipal = WindowsApplication1.My.MyProject.Forms.FormPrincipal
        Assert.False(login.Visible)
        Assert.True(principal.Visible)
        Assert.Equal("MATRIZ", principal.ToolStripNombreSucursal.Text)
        Assert.Equal(1, IDUsuario)
        principal.Hide()
    End Sub

    <Fact>
    Public Sub ElMenuCargarCompraManualAbreSuVentana()
        Campo("DELETE FROM caja WHERE corte = 1 AND DATE(fechaalta) = CURDATE()")
        Dim principal As New FormPrincipal
        principal.tFormCargarComprasManual.Enabled = True
        AlAbrir(Of FormCargarComprasManual)(Sub() principal.tFormCargarComprasManual.PerformClick(), Sub(f) Assert.True(f.Visible))
    End Sub

End Class
