Imports MySql.Data.MySqlClient
''' <summary>
''' The logged-in user's own data (usuario row IDUsuario, IDUsuarioSuc): name, surname and phone.
''' </summary>
Public Class FormMiUsuario
    Dim cnx As New ClassConexion

    ''' <summary>
    ''' Both the load and the save build their command here, so each one filters on the same ?id and
    ''' ?idsuc pair and addresses the same usuario row.
    ''' </summary>
    Private Function Comando(sql As String) As MySqlCommand
        Dim cmd As MySqlCommand = cnx.creadorSentencia(sql)
        cmd.Parameters.AddWithValue("?id", IDUsuario)
        cmd.Parameters.AddWithValue("?idsuc", IDUsuarioSuc)
        Return cmd
    End Function

    Private Sub FormMiUsuario_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim dt As New DataTable
            ' The adapter's Fill opens the connection itself when it is closed and closes it again
            ' afterwards, so no Conecta or Desconecta call is needed around it.
            Dim da As New MySqlDataAdapter(Comando("SELECT usuario, nombre, apellido, telefonousuario FROM usuario WHERE id_usuario = ?id AND id_sucursal = ?idsuc;"))
            da.Fill(dt)
            ' When no row matches, the text boxes keep whatever they held. Convert.ToString turns
            ' a DBNull column into "".
            If dt.Rows.Count > 0 Then
                txtUsuario.Text = Convert.ToString(dt.Rows(0)("usuario"))
                txtNombre.Text = Convert.ToString(dt.Rows(0)("nombre"))
                txtApellido.Text = Convert.ToString(dt.Rows(0)("apellido"))
                txtTelefono.Text = Convert.ToString(dt.Rows(0)("telefonousuario"))
            End If
        Catch ex As MySqlException
            ' Only MySqlException is caught here. Any other exception leaves this handler.
            cnx.Log(ex.Message, Me.Name, "FormMiUsuario_Load")
        End Try
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        ' Only the name is required, and a name of blanks counts as empty. Surname and phone may
        ' be saved empty.
        If Trim(txtNombre.Text) = "" Then
            ShowMessage.ShowMsg("EL NOMBRE NO PUEDE QUEDAR VACÍO.", ShowMsgImage.Alert)
            txtNombre.Focus()
            Exit Sub
        End If
        Try
            ' ?suc is the branch doing the update (IDSucursal). It can differ from ?idsuc, the
            ' user's own branch that keys the row.
            Dim cmd As MySqlCommand = Comando("UPDATE usuario SET nombre = ?nombre, apellido = ?apellido, telefonousuario = ?tel, actualizacion = NOW(), id_sucursalactualiza = ?suc WHERE id_usuario = ?id AND id_sucursal = ?idsuc;")
            cmd.Parameters.AddWithValue("?nombre", Trim(txtNombre.Text))
            cmd.Parameters.AddWithValue("?apellido", Trim(txtApellido.Text))
            cmd.Parameters.AddWithValue("?tel", Trim(txtTelefono.Text))
            cmd.Parameters.AddWithValue("?suc", IDSucursal)
            cnx.Conecta()
            cmd.ExecuteNonQuery()
            cnx.Desconecta()
            ' The global Nombre changes only after ExecuteNonQuery returns without an error.
            Nombre = Trim(txtNombre.Text)
            ShowMessage.ShowMsg("SE GUARDARON SUS DATOS.", ShowMsgImage.Info)
            Me.Close()
        Catch ex As MySqlException
            ' The form stays open after a database error, so the user keeps the values they typed.
            cnx.Desconecta()
            cnx.Log(ex.Message, Me.Name, "btnGuardar_Click")
        End Try
    End Sub

    Private Sub btnCerrar_Click(sender As Object, e As EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub
End Class
