Imports MySql.Data.MySqlClient

''' <summary>
''' Asks for the user name and password of a branch user (the caller's mensaje says who). A valid
''' pair leaves that user's id, branch and name in FormPrincipal.idUser, FormPrincipal.codigo and
''' nombre_usuario and closes the form; cancelling leaves them as the caller set them.
''' </summary>
Public Class FormFirmasUsuarios
    Dim cnx As New ClassConexion

    Public mensaje As String = ""

    Private Sub FormFirmasUsuarios_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        lbMensaje.Text = mensaje
        txtUsuario.Clear()
        txtPassword.Clear()
        txtUsuario.Focus()
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Try
            Dim dt As New DataTable
            Dim cmd As MySqlCommand = cnx.creadorSentencia("SELECT us.id_usuario, us.id_sucursal, CONCAT(us.nombre, ' ', IFNULL(us.apellido, '')) AS nombre " &
                                                          " FROM usuario us INNER JOIN usuariosucursal i ON (us.id_usuario = i.id_usuario) " &
                                                          " WHERE us.status = 1 AND i.status = 1 AND i.id_sucursal = @sucursal " &
                                                          " AND us.usuario = @usuario AND us.password = MD5(@password) LIMIT 1;")
            cmd.Parameters.AddWithValue("@sucursal", IDSucursal)
            cmd.Parameters.AddWithValue("@usuario", Trim(txtUsuario.Text))
            cmd.Parameters.AddWithValue("@password", Trim(txtPassword.Text))
            Dim da As New MySqlDataAdapter(cmd)
            da.Fill(dt)

            If dt.Rows.Count = 0 Then
                ShowMessage.ShowMsg("USUARIO O CONTRASEÑA INCORRECTOS", ShowMsgImage.Alert)
                txtPassword.Clear()
                txtUsuario.Focus()
                Exit Sub
            End If

            FormPrincipal.idUser = dt.Rows(0)("id_usuario").ToString
            FormPrincipal.codigo = dt.Rows(0)("id_sucursal").ToString
            nombre_usuario = dt.Rows(0)("nombre").ToString
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnAceptar_Click")
        End Try
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub
End Class
