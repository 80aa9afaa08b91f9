Imports MySql.Data.MySqlClient

''' <summary>
''' Records check-ins and check-outs of users at the branch held in IDSucursal, and lists today's
''' active records for that branch in a grid. On show or F5, the LECTOR_HUELLA audit setting decides
''' whether the password box is shown or the fingerprint reader is used instead, and then the grid
''' is loaded. TSChecar_Click first confirms the user may work at this branch and, if the reader is
''' on, checks the fingerprint. It then opens a new entry, closes an entry left open on an earlier
''' day before opening a new one, or, after confirmation, sets today's exit time. Each completed
''' action reloads the grid and clears the inputs; errors are only logged through cnx.Log.
''' </summary>
Public Class FormIncidenciasSucursal
    ''' <summary>
    ''' The connection helper runs every query, insert, update and error log in this form, and
    ''' huella is used only for fingerprint validation.
    ''' </summary>
    Dim cnx As New ClassConexion, funciones As New ClassFunciones, huella As New ClassHuella
    Private Sub TSSalir_Click(sender As Object, e As EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub

    Private Sub FormIncidenciasSucursal_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            TSSalir.PerformClick()
        End If

        If e.KeyCode = Keys.F5 Then
            ' F5 reruns the Shown handler, which rereads the reader setting, clears the user box
            ' and refreshes the grid.
            FormIncidenciasSucursal_Shown(sender, e)
        End If
    End Sub

    Private Sub FormIncidenciasSucursal_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' A returned row means the reader is on, so the password is hidden. TSChecar_Click and the
        ' txtUsuario key handler both use txtPass.Visible to decide whether a password is
        ' required.
        If cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;") Then
            Label2.Visible = False
            txtPass.Visible = False
        Else
            Label2.Visible = True
            txtPass.Visible = True
        End If
        txtUsuario.Clear()
        llenarIncidencias()
        txtUsuario.Focus()
    End Sub

    Private Sub llenarIncidencias()
        Try
            ' Only rows with status 1 that were created today at IDSucursal are listed. The join
            ' matches on both id_usuario and the user's own branch id. On error the grid keeps its
            ' previous contents.
            DataGridView1.DataSource = cnx.DataTable("select u.id_usuario,u.id_sucursal,u.USUARIO, concat(u.nombre,' ',ifnull(u.apellido,'')) as NOMBRE, time(i.hora_entrada) as ENTRADA, time(i.hora_salida) as SALIDA, date(i.fechaalta) as FECHA from incidencias_sucursal i  inner join usuario u on (u.id_usuario=i.id_usuario and u.id_sucursal=i.id_usuariosucursal)where date(i.fechaalta)=date(now()) and i.id_sucursal='" & IDSucursal & "' and i.status=1;")
            With DataGridView1
                .RowsDefaultCellStyle.BackColor = Color.LightBlue
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGoldenrodYellow
            End With
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "llenarIncidencias()")
        End Try
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPass.KeyPress
        ' Enter submits only when TSChecar is both enabled and visible.
        If e.KeyChar = Chr(Keys.Enter) Then
            If TSChecar.Enabled And TSChecar.Visible Then
                TSChecar.PerformClick()
            End If
        End If
    End Sub

    Private Sub TSChecar_Click(sender As Object, e As EventArgs) Handles TSChecar.Click
        Dim dt As New DataTable("usuarios"), consulta = ""
        Try
            If Trim(txtUsuario.Text).Length = 0 Then
                txtUsuario.Focus()
                ShowMessage.ShowMsg("INTRODUCE EL USUARIO, POR FAVOR.", ShowMsgImage.Alert)
                Exit Sub
            End If

            If txtPass.Visible Then
                If Trim(txtPass.Text).Length = 0 Then
                    ShowMessage.ShowMsg("INTRODUCE TU CONTRASEÑA, POR FAVOR.", ShowMsgImage.Alert)
                    txtPass.Focus()
                    Exit Sub
                End If
                ' consulta is appended to both the permission query and the fallback user query,
                ' so when the password box is hidden, neither query checks a password.
                consulta = " AND u.password = MD5('" & MySqlHelper.EscapeString(Trim(txtPass.Text)) & "') "
            End If

            ' Because of limit 1, the loop below runs at most once.
            dt = cnx.DataTable("select u.id_usuario,u.id_sucursal from usuario u inner join usuariosucursal us on (us.id_usuario=u.id_usuario and us.id_usuariosucursalalta=u.id_sucursal) where usuario='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' and u.status=1 and us.status=1 " & consulta & "and us.id_sucursal='" & IDSucursal & "' limit 1;")
            If dt.Rows.Count > 0 Then
                For Each row As DataRow In dt.Rows

                    If cnx.devolverRegistro(Me.Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;") Then
                        ' A row where both ids are zero ends the click without recording anything.
                        If row(0) = 0 And row(1) = 0 Then
                            Exit Sub
                        End If

                        If Not huella.validarHuella(row(0), row(1)) Then
                            Exit Sub
                        End If
                    End If

                    ' Three cases follow. If the user has an open entry from an earlier day and
                    ' none today, that entry gets the current time as its exit and a new entry is
                    ' inserted. If there is no open entry at all, only the insert runs. If there
                    ' is an open entry from today, the exit is recorded after confirmation. For
                    ' example, a user who never checked out yesterday gets yesterday's row closed
                    ' with today's time when checking in today.
                    If Not cnx.devolverRegistro(Me.Name, "select id_incidencias_sucursal from incidencias_sucursal where id_usuario='" & row(0) & "' and id_usuariosucursal='" & row(1) & "' " & "and status=1 and date(fechaalta)=date(now()) and hora_salida is null limit 1") Then
                        If cnx.devolverRegistro(Me.Name, "select id_incidencias_sucursal from incidencias_sucursal where id_usuario='" & row(0) & "' and id_usuariosucursal='" & row(1) & "' " & "and status=1 and date(fechaalta) < date(now()) and hora_salida is null limit 1") Then
                            cnx.manipuladorDatos("update incidencias_sucursal set id_sucursalactualiza='" & IDSucursal & "', " & "actualizacion=now(), hora_salida=now() " & "where id_usuario='" & row(0) & "' and id_usuariosucursal='" & row(1) & "' " & "and status=1 and date(fechaalta) < date(now()) and hora_salida is null;", False)
                            cnx.manipuladorDatos("insert into incidencias_sucursal set id_sucursal='" & IDSucursal & "', " & "id_usuario='" & row(0) & "', id_usuariosucursal='" & row(1) & "', " & "fechaalta=now(), hora_entrada=now(), status=1;", False)
                        Else
                            cnx.manipuladorDatos("insert into incidencias_sucursal set id_sucursal='" & IDSucursal & "', " & "id_usuario='" & row(0) & "', id_usuariosucursal='" & row(1) & "', " & "fechaalta=now(), hora_entrada=now(), status=1;", False)
                        End If
                    Else
                        ' Answering No leaves the click before the grid refresh, so the typed
                        ' inputs stay in place.
                        If ShowMessage.ShowMsg("SE REGISTRARÁ LA SALIDA " & vbNewLine & "DEL USUARIO: " & Trim(txtUsuario.Text) & ", " & vbNewLine & "¿DESEA CONTINUAR?", "", ShowMsgButtons.YesNo, ShowMsgDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                            cnx.manipuladorDatos("update incidencias_sucursal set id_sucursalactualiza='" & IDSucursal & "', " & "actualizacion=now(), hora_salida=now() " & "where id_usuario='" & row(0) & "' and id_usuariosucursal='" & row(1) & "' " & "and status=1 and date(fechaalta)=date(now()) and hora_salida is null;", False)
                        Else
                            Exit Sub
                        End If
                    End If


                Next
            Else
                txtUsuario.Focus()
                ' This fallback tells apart an active user who has no access to this branch from a
                ' wrong user name or password.
                If cnx.devolverRegistro(Me.Name, "select u.id_usuario from usuario u where u.usuario='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' " & consulta & " and u.status = 1 limit 1;") Then
                    ShowMessage.ShowMsg("EL USUARIO NO TIENE PERMISO " & vbNewLine & "DE ACCEDER A ESTA SUCURSAL, " & vbNewLine & "CONTACTE A RH, POR FAVOR.", ShowMsgImage.Alert)
                Else
                    ShowMessage.ShowMsg("LOS DATOS INGRESADOS SON INCORRECTOS.", ShowMsgImage.Alert)
                End If
                Exit Sub
            End If
            llenarIncidencias()
            txtUsuario.Clear()
            txtUsuario.Focus()
            txtPass.Clear()
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "btnAceptar_Click")
        End Try
    End Sub

    Private Sub txtUsuario_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtUsuario.KeyPress
        ' Enter submits only when no password is needed; while the password box is visible, every
        ' key typed here is passed to funciones.TAB.
        If e.KeyChar = Chr(Keys.Enter) And Not txtPass.Visible Then
            If TSChecar.Enabled And TSChecar.Visible Then
                TSChecar.PerformClick()
            End If
        ElseIf txtPass.Visible Then
            funciones.TAB(e)
        End If
    End Sub
End Class
