Imports MySql.Data.MySqlClient

''' <summary>
''' Menu "Retiro de Caja": picks the branch user who hands over the cash and the drawer (counter or
''' "no te bajes"), then opens FormCajaRetiro for them.
''' </summary>
Public Class FormSeleccionarUsuarioRetiro
    Dim cnx As New ClassConexion()

    Private Sub FormSeleccionarUsuarioRetiro_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Try
            cmbUsuario.DataSource = usuariosSucursal()
            cmbUsuario.DisplayMember = "nombre"
            ' ValueMember is set before SelectedValue is assigned, so the preselection is matched
            ' by id_usuario.
            cmbUsuario.ValueMember = "id_usuario"
            ' The shift's own cashier comes first selected.
            cmbUsuario.SelectedValue = IDUsuario
            ' The first drawer option starts selected.
            cmbTipo.SelectedIndex = 0
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "FormSeleccionarUsuarioRetiro_Shown")
        End Try
    End Sub

    ''' <summary>Active users of this branch: id_usuario, id_sucursal and nombre.</summary>
    Public Function usuariosSucursal() As DataTable
        Dim dt As New DataTable
        ' Users are taken through usuariosucursal, so the list holds users assigned to this
        ' branch, but the returned id_sucursal is the user's own u.id_sucursal, which may differ
        ' from the current branch. A null apellido leaves a trailing space in nombre.
        Dim cmd As New MySqlCommand("SELECT u.id_usuario, u.id_sucursal, concat(u.nombre,' ',ifnull(u.apellido,'')) as nombre FROM usuario u " &
                                    " INNER JOIN usuariosucursal us ON (u.id_usuario = us.id_usuario) " &
                                    " WHERE us.id_sucursal = @sucursal AND u.status = 1 AND us.status = 1 ORDER BY nombre;", cnx.conexion)
        cmd.Parameters.AddWithValue("@sucursal", IDSucursal)
        Dim da As New MySqlDataAdapter(cmd)
        da.Fill(dt)
        cnx.Desconecta()
        Return dt
    End Function

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Try
            ' Stops with a warning when nothing is selected, before FormCajaRetiro is touched.
            If cmbUsuario.SelectedIndex < 0 Then
                ShowMessage.ShowMsg("SELECCIONE EL USUARIO QUE ENTREGA EL RETIRO.", ShowMsgImage.Alert)
                Exit Sub
            End If
            ' The combo is bound to a DataTable, so the selected item is a DataRowView.
            Dim fila As DataRowView = CType(cmbUsuario.SelectedItem, DataRowView)
            ' The user's id, own branch, name and the drawer text are handed to FormCajaRetiro's
            ' default instance, and its amount and other fields are reset before ShowDialog
            ' because that same instance is reused on every opening.
            FormCajaRetiro.lbIDUsuario.Text = CStr(fila("id_usuario"))
            FormCajaRetiro.lbIDUsuarioSucursal.Text = CStr(fila("id_sucursal"))
            FormCajaRetiro.user = CStr(fila("nombre"))
            FormCajaRetiro.tipoVenta = cmbTipo.Text
            FormCajaRetiro.txtCantidadRetiro.Text = ""
            FormCajaRetiro.Regreso = 0
            FormCajaRetiro.desdeTS = True
            FormCajaRetiro.ShowDialog()
            ' This form closes once the dialog returns, whatever its result.
            Me.Close()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnAceptar_Click")
        End Try
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub FormSeleccionarUsuarioRetiro_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
