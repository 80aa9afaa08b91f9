Imports MySql.Data.MySqlClient

''' <summary>
''' Authorisation by user and password (the password is stored as MD5, as FormLogin checks it).
''' opcion picks the profile that may authorise; the ids found are left in the globals that each
''' caller reads (IDUsuarioSupervisor/IDUsuarioSupervisorSuc, IDUsuariopaquete for STEAMER,
''' IDUsuarioValores for VALORES). With LECTOR_HUELLA = 1 the user's fingerprint is asked too.
''' </summary>
Public Class FormAutorizaciones
    Private cnx As New ClassConexion
    Dim huella As ClassHuella = New ClassHuella()
    Public opcion As String
    Public Titulo As String
    Public abortaescape As Boolean = False
    Public permiso As Boolean = False

    Private Sub FormAutorizaciones_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        limpiarVariables()
        lblTitulo.Text = Titulo
        txtUsuario.Text = ""
        txtPassword.Text = ""
        txtUsuario.Focus()
    End Sub

    Sub limpiarVariables()
        If Trim(opcion).Length > 0 And opcion <> "VIDEOS" Then
            lbUsuario.Text = "USUARIO " & opcion & ":"
        Else
            lbUsuario.Text = "USUARIO:"
        End If
        permiso = False
        IDUsuarioSupervisor = 0
        IDUsuarioSupervisorSuc = 0
        IDUsuariopaquete = 0
        IDUsuariopaqueteSuc = 0
        IDUsuarioValores = 0
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
        Try
            If Trim(txtUsuario.Text) = "" Then
                ShowMessage.ShowMsg("FAVOR DE INGRESAR SU USUARIO", ShowMsgImage.Alert)
                txtUsuario.Focus()
            ElseIf Trim(txtPassword.Text) = "" Then
                ShowMessage.ShowMsg("FAVOR DE INGRESAR SU CONTRASEÑA", ShowMsgImage.Alert)
                txtPassword.Focus()
            ElseIf validar() Then
                DialogResult = DialogResult.OK
                Me.Close()
            Else
                limpiarVariables()
                txtPassword.Text = ""
                txtUsuario.Focus()
                ShowMessage.ShowMsg("EL USUARIO QUE INGRESO NO TIENE PERMISOS " & vbCrLf &
                                    "PARA LA ACCIÓN QUE QUIERE REALIZAR", ShowMsgImage.Alert)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnAceptar_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Checks the typed user and password against the profile that opcion asks for and sets the
    ''' globals its callers read. Returns permiso.
    ''' </summary>
    Public Function validar() As Boolean
        Dim condicion As String
        Dim bandera As Boolean
        Dim dt As New DataTable
        permiso = False
        Try
            Select Case opcion
                Case "COORDINADOR", "COORDINADOR-SUPLENTE"
                    condicion = "(tu.coordinadorsucursal = 1 OR tu.coordinadorsucursalsuplente = 1)"
                Case "SOLO-COORDINADOR"
                    condicion = "tu.coordinadorsucursal = 1"
                Case "CAJERO-COORDINADOR"
                    condicion = "(tu.cajero = 1 OR tu.coordinadorsucursal = 1 OR tu.coordinadorsucursalsuplente = 1)"
                Case "SUPERVISOR"
                    condicion = "tu.supervisor = 1"
                Case "STEAMER"
                    condicion = "(tu.stimer = 1 OR tu.cajero = 1 OR tu.coordinadorsucursal = 1 OR tu.coordinadorsucursalsuplente = 1)"
                Case "VALORES"
                    condicion = "u.id_perfil = 25"
                Case "VIDEOS", "GENERAL"
                    condicion = "1 = 1"
                Case Else
                    Return False
            End Select

            ' With the fingerprint reader the user may belong to any branch, as in
            ' FormAutorizacionesSimples; without it, only users of this branch.
            bandera = cnx.devolverRegistro(Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;")

            Dim cmd As New MySqlCommand(" SELECT u.id_usuario, u.id_sucursal, concat(u.nombre,' ',ifnull(u.apellido,'')) as nombre FROM usuario u " &
                                        " INNER JOIN tipousuario tu ON (u.id_tipousuario = tu.id_tipousuario) " &
                                        " WHERE u.status = 1 AND tu.status = 1 AND u.usuario = @usuario AND u.password = MD5(@password) " &
                                        If(bandera, "", " AND EXISTS (SELECT 1 FROM usuariosucursal us WHERE us.id_usuario = u.id_usuario AND us.id_sucursal = @sucursal AND us.status = 1) ") &
                                        " AND " & condicion & " LIMIT 0,1;", cnx.conexion)
            cmd.Parameters.AddWithValue("@usuario", Trim(txtUsuario.Text))
            cmd.Parameters.AddWithValue("@password", Trim(txtPassword.Text))
            cmd.Parameters.AddWithValue("@sucursal", IDSucursal)
            Dim da As New MySqlDataAdapter(cmd)
            da.Fill(dt)
            cnx.Desconecta()

            If dt.Rows.Count > 0 Then
                If bandera Then
                    If Not huella.validarHuella(CStr(dt.Rows(0)(0)), CStr(dt.Rows(0)(1))) Then
                        Return False
                    End If
                End If

                Select Case opcion
                    Case "STEAMER"
                        IDUsuariopaquete = CInt(dt.Rows(0)(0))
                        IDUsuariopaqueteSuc = CInt(dt.Rows(0)(1))
                    Case "VALORES"
                        IDUsuarioValores = CInt(dt.Rows(0)(0))
                    Case Else
                        IDUsuarioSupervisor = CInt(dt.Rows(0)(0))
                        IDUsuarioSupervisorSuc = CInt(dt.Rows(0)(1))
                        ' FormCajaInicio shows this name for the coordinator and the cashier.
                        nombre_usuario = CStr(dt.Rows(0)(2))
                End Select
                permiso = True
            End If
        Catch ex As Exception
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "validar()")
        End Try
        Return permiso
    End Function

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
        limpiarVariables()
        Me.Close()
    End Sub

    Private Sub FormAutorizaciones_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape And Not abortaescape Then
            btnCancelar_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' A caller hides the cancel button and blocks Escape for one call only; the next caller gets
    ''' the dialog back as it was.
    ''' </summary>
    Private Sub FormAutorizaciones_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        btnCancelar.Visible = True
        abortaescape = False
        Titulo = ""
    End Sub
End Class
