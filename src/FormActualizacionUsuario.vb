Imports MySql.Data.MySqlClient
''' <summary>
''' Changes the logged-in user's login name and password. The current password must match, and
''' the new one is stored as MD5, the way FormLogin checks it.
''' </summary>
Public Class FormActualizacionUsuario
    ''' <summary>
    ''' Connection helper: creadorSentencia builds the command, and Conecta/Desconecta open and
    ''' close the connection around its execution.
    ''' </summary>
    Dim cnx As New ClassConexion

    ''' <summary>
    ''' Runs each time the form is shown, so earlier typing is wiped and the current login name is
    ''' offered for editing.
    ''' </summary>
    Private Sub FormActualizacionUsuario_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtUsuario.Text = Usuario
        txtPasswordActual.Text = ""
        txtPasswordNueva.Text = ""
        txtConfirmar.Text = ""
        txtPasswordActual.Focus()
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        If Trim(txtUsuario.Text) = "" Or Trim(txtPasswordNueva.Text) = "" Then
            ShowMessage.ShowMsg("ESCRIBA EL USUARIO Y LA CONTRASEÑA NUEVA.", ShowMsgImage.Alert)
            Exit Sub
        End If
        ' Both sides are trimmed, so "abc " and "abc" count as equal, and the trimmed value is
        ' what gets hashed.
        If Trim(txtPasswordNueva.Text) <> Trim(txtConfirmar.Text) Then
            ShowMessage.ShowMsg("LA CONFIRMACIÓN NO COINCIDE CON LA CONTRASEÑA NUEVA.", ShowMsgImage.Alert)
            txtConfirmar.Focus()
            Exit Sub
        End If
        Try
            ' The current password is checked in the WHERE clause, so one statement both verifies
            ' and updates; no separate read is needed.
            Dim cmd As MySqlCommand = cnx.creadorSentencia("UPDATE usuario SET usuario = ?usr, password = MD5(?nueva), actualizacion = NOW(), id_sucursalactualiza = ?suc " &
                                                            "WHERE id_usuario = ?id AND id_sucursal = ?idsuc AND password = MD5(?actual);")
            cmd.Parameters.AddWithValue("?usr", Trim(txtUsuario.Text))
            cmd.Parameters.AddWithValue("?nueva", Trim(txtPasswordNueva.Text))
            cmd.Parameters.AddWithValue("?suc", IDSucursal)
            cmd.Parameters.AddWithValue("?id", IDUsuario)
            cmd.Parameters.AddWithValue("?idsuc", IDUsuarioSuc)
            cmd.Parameters.AddWithValue("?actual", Trim(txtPasswordActual.Text))
            cnx.Conecta()
            Dim filas As Integer = cmd.ExecuteNonQuery()
            cnx.Desconecta()
            ' Zero rows means no row matched this user, branch and current password, so nothing
            ' was changed.
            If filas = 0 Then
                ShowMessage.ShowMsg("LA CONTRASEÑA ACTUAL NO ES CORRECTA.", ShowMsgImage.Alert)
                txtPasswordActual.Focus()
                Exit Sub
            End If
            ' Keeps the session's global login name in step with the new one.
            Usuario = Trim(txtUsuario.Text)
            ShowMessage.ShowMsg("SE ACTUALIZÓ SU USUARIO.", ShowMsgImage.Info)
            Me.Close()
        Catch ex As MySqlException
            ' Only MySQL errors are caught here: the connection is closed and the error logged,
            ' and the form stays open with no message.
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "btnGuardar_Click")
        End Try
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub
End Class
