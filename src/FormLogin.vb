Imports System.IO
Imports System.Configuration
Imports MySql.Data.MySqlClient
Public Class FormLogin

    ''' <summary>
    ''' The connection helper is recreated on each lectura_ip pass and shared by the login, cancel
    ''' and closing handlers, so those handlers rely on lectura_ip having run first, which
    ''' FormLogin_Shown ensures.
    ''' </summary>
    Dim cliente As New ClassCliente
    Public venta As New ClassVenta
    Private cnx As ClassConexion
    Private funciones As ClassFunciones
    Private login As Classlogin
    Dim count As Integer
    ''' <summary>
    ''' Holds the result of login.dame_pi for the server address last checked in lectura_ip; when it
    ''' is False, lectura_ip shows the "server does not respond" message instead of connecting.
    ''' </summary>
    Dim Bandera As Boolean
#Region "Propiedades"


    Private Property pin_ip(ByVal p1 As String) As Boolean
        Get
            Return _pin_ip
        End Get
        Set(ByVal value As Boolean)
            _pin_ip = value
        End Set
    End Property
    Private _pin_ip As Boolean


#End Region
    ''' <summary>
    ''' Runs when Enter is pressed in the server box: it ensures the C:\ipserver\ folder exists, has
    ''' login write Server_IP.txt there, and then calls lectura_ip so the new address is validated
    ''' and the branch list is reloaded. With a blank server box it does nothing.
    ''' </summary>
    Private Sub escritura_ip()
        Try
            funciones = New ClassFunciones
            login = New Classlogin
            If ServerTextBox.Text <> "" Then
                System.IO.Directory.CreateDirectory("C:\ipserver\")
                login.Genera_TXT("C:\ipserver\Server_IP.txt")
                lectura_ip()
                ' Credentials are cleared because the branch list may have changed, so the user
                ' starts the login again.
                UsernameTextBox.Text = ""
                PasswordTextBox.Text = ""
                UsernameTextBox.Focus()
            End If
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Me.Name, "FormCompraProveedores_Load")
            ServerTextBox.Text = ""
            ServerTextBox.Focus()
        End Try

    End Sub
    ''' <summary>
    ''' Resolves the server address, tests a connection to it and fills the branch combo. Status
    ''' image 0 means failure and image 2 means connected. Only MySqlException is caught here, so
    ''' any other error from the outer steps reaches the caller.
    ''' </summary>
    Private Sub lectura_ip()
        Try
            funciones = New ClassFunciones
            login = New Classlogin
            cnx = New ClassConexion
            ' With a blank box the address is taken from the saved Server_IP.txt through login. A
            ' typed address is instead marked as an existing server by setting Bandera_Server
            ' directly.
            If ServerTextBox.Text = "" Then
                login.Consulta_TXT("C:\ipserver\Server_IP.txt")
            Else
                login.Bandera_Server = True
            End If

            ServerTextBox.Text = Replace(ServerTextBox.Text, " ", "")
            If ServerTextBox.Text <> "" Then
                'VALIDA DIRECCION IP
                Bandera = login.dame_pi(ServerTextBox.Text)
                If Bandera Then
                    'VALIDA SI EXISTE UN SERVIDOR
                    If login.Bandera_Server Then
                        ' IP_System is set before Conecta, and bandera_cnx is read right after it
                        ' to decide which branch of the If below runs.
                        IP_System = Replace(ServerTextBox.Text, " ", "")
                        cnx = New ClassConexion
                        cnx.Conecta()
                        UsernameTextBox.Focus()
                        If Not bandera_cnx Then
                            ServerTextBox.Visible = True
                            StatusPicture.Image = ImageList.Images.Item(0)
                            ServerTextBox.Text = ""
                            ServerTextBox.Focus()
                        Else
                            ServerTextBox.Visible = False
                            StatusPicture.Image = ImageList.Images.Item(2)
                            SucursalCombobox.Enabled = True
                            ' The test connection is closed before the branch queries are run.
                            cnx.Desconecta()
                            Try
                                Dim ip_servidor As String = cnx.DevolverCAMPO(Me.Name, "select IP FROM SUCURSAL WHERE SERVIDOR = 1 AND STATUS=1;")
                                If ServerTextBox.Text = ip_servidor Then
                                    cnx.LlenarCombo("SELECT ID_SUCURSAL,NOMBRE FROM sucursal WHERE STATUS=1 AND VENTA = 1 ORDER BY nombre asc", SucursalCombobox, "NOMBRE", "ID_SUCURSAL")
                                    SucursalCombobox.Enabled = True
                                    Dim ActivaServer As String = cnx.DevolverCAMPO(Me.Name, "select ID_SUCURSAL FROM SUCURSAL WHERE ACTIVA = 1 AND STATUS=1;")
                                    SucursalCombobox.SelectedValue = ActivaServer
                                Else
                                    cnx.LlenarCombo("SELECT ID_SUCURSAL,NOMBRE FROM sucursal WHERE IP= '" & MySqlHelper.EscapeString(ServerTextBox.Text) & "' ORDER BY nombre asc", SucursalCombobox, "NOMBRE", "ID_SUCURSAL")
                                    SucursalCombobox.Enabled = False

                                End If
                                StatusPicture.Image = ImageList.Images.Item(2)
                            Catch ex As Exception
                                ServerTextBox.Visible = True
                                StatusPicture.Image = ImageList.Images.Item(0)
                                ServerTextBox.Focus()
                            End Try
                        End If
                    Else
                        ServerTextBox.Visible = True
                        StatusPicture.Image = ImageList.Images.Item(0)
                        ServerTextBox.Focus()
                    End If
                Else
                    ShowMessage.ShowMsg("EL SERVIDOR DE BASE DE DATOS NO RESPONDE " & vbNewLine & "FAVOR DE REVISAR CON EL ADMINISTRADOR...", ShowMsgImage.Alert)
                    StatusPicture.Image = ImageList.Images.Item(0)
                    ServerTextBox.Focus()
                End If
            End If
        Catch ex As MySql.Data.MySqlClient.MySqlException
            cnx.Log(ex.Message, Me.Name, "FormLogin_Load")
            ServerTextBox.Text = ""
            ServerTextBox.Focus()
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites the "cadenacon" connection string in the executable's configuration file so that
    ''' its Host is the current server box text, then saves the modified section to disk.
    ''' </summary>
    Private Sub Update_Server()
        Dim config As System.Configuration.Configuration
        Dim connectionStringsSection As ConnectionStringsSection
        config = ConfigurationManager.OpenExeConfiguration(Application.ExecutablePath)
        connectionStringsSection = config.GetSection("connectionStrings")
        Dim connectionString As String
        connectionString = "User ID=root;Password=<password>;Host=" & ServerTextBox.Text & ";Database=lannenex;"

        connectionStringsSection.ConnectionStrings("cadenacon").ConnectionString = connectionString


        config.Save(ConfigurationSaveMode.Modified, True)

    End Sub
    ''' <summary>
    ''' Signs the user in. It checks the credentials for the selected branch, refuses entry while an
    ''' earlier day's cash register is still open, offers a pending update, then loads the user and
    ''' branch globals and opens FormPrincipal with its permissions applied.
    ''' </summary>
    Private Sub btbaceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btbaceptar.Click
        Dim consulta As MySqlDataReader
        Dim existe As Boolean
        Dim actualizado As Boolean
        Dim fechaCaja As String = ""
        existe = False
        'si se setean estos usuarios se activa la opcion de activar o desactivar sevidor
        If (Trim(UsernameTextBox.Text) = "ROOT") And (Trim(PasswordTextBox.Text) = "master") Then
            ServerTextBox.Visible = True
            ServerTextBox.Focus()
        Else
            'accede al sistema normalmente

            If Trim(UsernameTextBox.Text) <> "" Then

                Try
                    ' An empty branch list means lectura_ip found no branch for the server, so
                    ' login is refused with a message.
                    If SucursalCombobox.Items.Count > 0 Then


                        ' The password is compared as MD5 inside MySQL, and the user name and
                        ' password are escaped with MySqlHelper before they go into the SQL text.
                        ' The user must be active and linked, with an active link, to the selected
                        ' branch.
                        existe = cnx.devolverRegistro(Me.Name, "SELECT * FROM usuario us, usuariosucursal i WHERE us.id_usuario=i.id_usuario  and us.status = 1 and i.status=1 and i.id_sucursal=" & SucursalCombobox.SelectedValue & " and us.usuario = '" & MySqlHelper.EscapeString(Trim(UsernameTextBox.Text)) & "' AND us.password = MD5('" & MySqlHelper.EscapeString(Trim(PasswordTextBox.Text)) & "'); ")
                        If existe = True Then

                            ' Login is blocked while any active cash register with corte = 0 was
                            ' opened before today. The message shows that register's date, read by
                            ' a second query with the same filter.
                            If cnx.devolverRegistro(Me.Name, "select id_caja from caja where corte=0 and date(fechaalta) < date(now()) and status=1") Then
                                fechaCaja = cnx.DevolverCAMPO(Me.Name, "select DATE(FECHAALTA) from caja where corte=0 and date(fechaalta) < date(now()) and status=1")
                                Call ShowMessage.ShowMsg("NO SE REALIZÓ EL CORTE DEL DÍA " & fechaCaja & vbNewLine & "COMUNÍQUESE AL DPTO. DE SISTEMAS POR FAVOR.", ShowMsgImage.Critical)
                                Exit Sub
                            End If

                            ' The server and branch globals are set here, before the update check
                            ' and before the user data is loaded.
                            IP_System = Trim(ServerTextBox.Text)
                            IDSucursal = SucursalCombobox.SelectedValue

                            actualizado = cnx.actualizarSistema()

                            ' When an update is found, answering Yes starts
                            ' ActualizadorPuntoVenta.exe from the startup folder and closes this
                            ' form. Answering No also ends the application, so there is no path
                            ' that continues with an older version.
                            If actualizado Then

                                If ShowMessage.ShowMsg("Se ha encontrado una nueva versión del sistema.¿Desea actualizarlo ahora?", "", ShowMsgButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                                    Process.Start(Application.StartupPath & "\ActualizadorPuntoVenta.exe")
                                    Me.Close()
                                    Me.Dispose()
                                    Exit Sub
                                Else
                                    Application.Exit()
                                End If
                            End If
                            'seleccionamos usuario que inicia sesión, para tomar sus datos y evaluar sus permisos según su perfil
                            consulta = cnx.consulta("SELECT us.id_usuario, us.id_sucursal,us.usuario, us.caja,us.nombre,us.id_perfil FROM usuario us, usuariosucursal i WHERE us.id_usuario=i.id_usuario  and us.status = 1 and i.status=1 and i.id_sucursal=" & SucursalCombobox.SelectedValue & " and us.usuario = '" & MySqlHelper.EscapeString(Trim(UsernameTextBox.Text)) & "' AND us.password = MD5('" & MySqlHelper.EscapeString(Trim(PasswordTextBox.Text)) & "'); ")

                            If consulta.HasRows Then
                                While consulta.Read
                                    IDUsuario = consulta.GetValue(0)
                                    IDUsuarioSuc = consulta.GetValue(1)
                                    Usuario = consulta.GetValue(2)
                                    Monto_Caja = consulta.GetValue(3)
                                    Nombre = consulta.GetValue(4)
                                    IDPerfil = consulta.GetValue(5)


                                End While
                            End If

                            ' The reader is closed before Desconecta, and the login form is hidden
                            ' before the main form is prepared.
                            consulta.Close()

                            cnx.Desconecta()
                            Me.Hide()
                            KeyService = cnx.DevolverCAMPO("Login", "select valor from configuracionesauditoria where id_configuracionesauditoria = 20")
                            fecha = cnx.DevolverCAMPO(Me.Name, "select curdate();")
                            movTarjeta = cnx.DevolverCAMPO(Me.Name, "select MAXIMOTARJETA from configuraciones;")
                            'marzo 26/2014 Validacion de permisos por perfil
                            'PERMISOS

                            FormPrincipal.dtHora.Value = cnx.DevolverCAMPO("FormPrincipal", "select now();")
                            FormPrincipal.ToolStripFecha.Text = fecha
                            ' Both sucursal queries read the active row of the chosen branch: the
                            ' first gets the full name shown in the status strip and the second
                            ' gets the clave kept in nombreSuc.
                            nSucursalCompleto = cnx.DevolverCAMPO(Me.Name, "select nombre from sucursal where id_sucursal = " & IDSucursal & " and status=1 limit 1; ")
                            FormPrincipal.ToolStripNombreSucursal.Text = nSucursalCompleto
                            nombreSuc = cnx.DevolverCAMPO(Me.Name, "select clave from sucursal where id_sucursal = " & IDSucursal & " and status=1 limit 1;")
                            FormPrincipal.ToolStripNombreUsuario.Text = Nombre
                            ' Window and menu permissions for the user's profile are applied
                            ' before FormPrincipal is shown.
                            FormPrincipal.perfil.PermisosVentana(FormPrincipal)
                            FormPrincipal.perfil.ValidaPermisos(FormPrincipal.MenuPrincipal)
                            FormPrincipal.Show()

                        End If

                        ' On a failed match, both fields are cleared and the accept button is
                        ' hidden again; it only reappears after Enter is pressed on a non-blank
                        ' password.
                        If existe = False Then
                            ShowMessage.ShowMsg("USUARIO O CONTRASEÑA INCORRECTOS", ShowMsgImage.Alert)

                            UsernameTextBox.Text = ""
                            PasswordTextBox.Text = ""
                            UsernameTextBox.Focus()
                            btbaceptar.Visible = False

                        End If
                    Else
                        ShowMessage.ShowMsg("SELECCIONE UNA SUCURSAL PARA CONECTARSE.", ShowMsgImage.Alert)
                    End If

                Catch ex As MySql.Data.MySqlClient.MySqlException
                    ShowMessage.ShowMsg("HUBO UN ERROR CON LA BASE DE DATOS, " & vbNewLine & "FAVOR DE CONTACTAR AL DEPARTAMENTO DE SISTEMAS.", ShowMsgImage.Alert)
                Catch ex As System.Exception
                    ShowMessage.ShowMsg("HUBO UN ERROR AL INICIAR SESIÓN, " & vbNewLine & "FAVOR DE CONTACTAR AL DEPARTAMENTO DE SISTEMAS.", ShowMsgImage.Alert)
                Finally
                    ' consulta is still Nothing if no reader was opened. Otherwise this closes a
                    ' reader left open by an exception.
                    If consulta IsNot Nothing AndAlso Not consulta.IsClosed Then
                        consulta.Close()
                    End If

                End Try

            End If
        End If


    End Sub
    ''' <summary>
    ''' Closes the database connection and ends the whole application; Escape on the form reaches
    ''' this handler too.
    ''' </summary>
    Private Sub btbcancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btbcancelar.Click
        cnx.Desconecta()
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Shows the server box only if a server was already flagged. In every case it then sets the
    ''' flag and writes the current server box text into the configuration file through
    ''' Update_Server.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If login.Bandera_Server Then
            ServerTextBox.Visible = True
            UsernameTextBox.Focus()
            login.Bandera_Server = True

        End If
        UsernameTextBox.Focus()
        login.Bandera_Server = True
        Update_Server()

    End Sub
    ''' <summary>
    ''' Enter in the server box saves the address and re-runs validation through escritura_ip.
    ''' </summary>
    Private Sub ServerTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ServerTextBox.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            escritura_ip()
        End If

    End Sub


    ''' <summary>
    ''' On first display, the version label is filled and lectura_ip loads the saved server. If an
    ''' address was found, focus moves to the user name with empty credentials and a hidden accept
    ''' button.
    ''' </summary>
    Private Sub FormLogin_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Lversion.Text = "Versión " & Version_System
        lectura_ip()
        If Trim(ServerTextBox.Text) = "" Then
            ServerTextBox.Focus()
        Else
            UsernameTextBox.Focus()
            UsernameTextBox.Text = ""
            PasswordTextBox.Text = ""
            btbaceptar.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Enter moves focus to the password only when a user name has been typed; a blank name shows a
    ''' prompt instead.
    ''' </summary>
    Private Sub UsernameTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles UsernameTextBox.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            If Trim(UsernameTextBox.Text) = "" Then
                UsernameTextBox.Focus()
                ShowMessage.ShowMsg("FAVOR DE INGRESAR SU USUARIO", ShowMsgImage.Alert)
            Else
                PasswordTextBox.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the only place that makes the accept button visible, so signing in requires pressing
    ''' Enter on a non-blank password.
    ''' </summary>
    Private Sub PasswordTextBox_KeyPress(sender As Object, e As KeyPressEventArgs) Handles PasswordTextBox.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            If Trim(PasswordTextBox.Text) = "" Then
                PasswordTextBox.Focus()
                ShowMessage.ShowMsg("FAVOR DE INGRESAR SU CONTRASEÑA", ShowMsgImage.Alert)
            Else
                btbaceptar.Visible = True
                btbaceptar.Focus()
            End If
        End If
    End Sub
    Private Sub SucursalCombobox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SucursalCombobox.SelectedIndexChanged
        UsernameTextBox.Focus()
    End Sub

    ''' <summary>
    ''' Closes the connection whenever the form closes, including after cancel or after a successful
    ''' login closes it.
    ''' </summary>
    Private Sub FormLogin_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        cnx.Desconecta()
    End Sub

    ''' <summary>
    ''' Escape is treated as a click on cancel, which exits the application.
    ''' </summary>
    Private Sub FormLogin_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyValue = Keys.Escape Then
            btbcancelar_Click(sender, e)
        End If
    End Sub
End Class
