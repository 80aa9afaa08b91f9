Imports MySql.Data.MySqlClient
''' <summary>
''' Registers, edits, deactivates and reactivates users of the current branch (IDSucursal) in the
''' MySQL tables USUARIO and USUARIOSUCURSAL. When the form is shown, Limpiar fills the combos,
''' clears the fields and proposes a new ID. Pressing Enter in txtID, or choosing a user in the
''' search dialog, runs BuscarUsuario, which loads the record and switches the toolbar into edit
''' mode. New users go through TSInsertar_Click to AltaUsario, edits go through TSGuardar_Click to
''' ActualizarUsuario, and the status toggle goes through TSEliminar_Click. The methods share the
''' insertar and Activo flags and the user's home branch held in lblIDUsuarioSucursal; together with
''' txtID it identifies the USUARIO row. Profile value 8, which the messages call the courier
''' (repartidor) profile, also requires a courier company, a phone number and a cash limit.
''' </summary>
Public Class FormAltaUsuarios
    ''' <summary>
    ''' Helper object through which every query, insert, update, error log and Bitacora entry in
    ''' this form is run.
    ''' </summary>
    Private cnx As New ClassConexion
    Public Funciones As New ClassFunciones
    Private perfil As New ClassPerfiles
    ''' <summary>
    ''' Set True by BuscarUsuario once a record is loaded, and reset to False by Limpiar and by a
    ''' successful AltaUsario; TSInsertar_Click reads it to decide whether to ask about saving a
    ''' copy.
    ''' </summary>
    Private insertar As Boolean
    Public valor As Boolean
    Private sucursales As Integer
    Private limitecaja As Double
    ''' <summary>
    ''' Holds the loaded record's USUARIO.STATUS as a boolean; TSEliminar_Click uses it to choose
    ''' between deactivating and activating, and Limpiar resets it to True.
    ''' </summary>
    Private Activo As Boolean
    Private bBD As Boolean = False
    Private TablaParaBuscar As DataTable = Nothing

    Private Sub FormAltaUsuarios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clears validar, which both save handlers treat as a blocking flag, so the first save
        ' attempt is not cancelled by a leftover value.
        validar = False
    End Sub
    ''' <summary>
    ''' The profile combo must be filled after the user-type combo, because its query reads
    ''' ComboTipoUsuario.SelectedValue. The branch combo only ever offers the current branch. The
    ''' courier query adds a placeholder row with value -1 through UNION, and the validations test
    ''' for that value to detect "no courier chosen".
    ''' </summary>
    Private Sub LlenarCombo()
        cnx.LlenarCombo("select * from sucursal where ID_SUCURSAL=" & IDSucursal & "", ComboSucursal, "NOMBRE", "ID_SUCURSAL")
        cnx.LlenarCombo("select * from TIPOUSUARIO WHERE STATUS=1 and (CAJERO=1 OR REPARTIDOR=1 OR STIMER=1 OR COORDINADORSUCURSALSUPLENTE=1) AND ADMINISTRATIVO=0 AND ID_TIPOUSUARIO = 2;", ComboTipoUsuario, "TIPO", "ID_TIPOUSUARIO")
        LlenarComboPerfil()
        cnx.LlenarCombo("SELECT 'SELECCIONE LA MENSAJERIA' AS mensajeria ,-1 AS id_mensajeria UNION SELECT mensajeria, id_mensajeria FROM mensajerias WHERE STATUS=1;", cmbMensajerias, "mensajeria", "id_mensajeria")
    End Sub
    ''' <summary>
    ''' Reloads the profiles of the selected user type, then always leaves the form in the expanded
    ''' courier layout, using the same positions as the profile 8 branch of
    ''' ComboPerfil_SelectedIndexChanged; that handler collapses the layout again when a different
    ''' profile is selected.
    ''' </summary>
    Private Sub LlenarComboPerfil()
        cnx.LlenarCombo("SELECT * FROM perfil where status=1 and ID_TIPOUSUARIO = " & ComboTipoUsuario.SelectedValue & " ;", ComboPerfil, "PERFIL", "ID_PERFIL")

        Label10.Visible = True
        cmbMensajerias.Visible = True
        Label9.Location = New Point(6, 190)
        ComboSucursal.Location = New Point(10, 214)
        Label7.Location = New Point(23, 253)
        txtLimiteCaja.Location = New Point(109, 250)

        cmbMensajerias.Focus()
    End Sub
    ''' <summary>
    ''' The checks run in a fixed order, and the first one that fails shows its message, moves focus
    ''' to the field and stops: validar flag, duplicate username, user type, profile, courier for
    ''' profile 8, phone and cash limit for profile 8, then matching passwords. Only after all of
    ''' them pass is the user asked to confirm. Example: profile 8 with the placeholder courier (-1)
    ''' stops at the courier message.
    ''' </summary>
    Private Sub TSInsertar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSInsertar.Click
        Funciones.RecorrerControles(Me, True)
        If validar = True Then
            validar = False
            Exit Sub
        Else
            If VerificarUsuario() Then
                ShowMessage.ShowMsg("EL USUARIO YA EXISTE, FAVOR DE ELEGIR OTRO", ShowMsgImage.Alert)
                txtUsuario.Focus()
            ElseIf ComboTipoUsuario.SelectedIndex < 0 Then
                ComboTipoUsuario.Focus()
                ShowMessage.ShowMsg("FAVOR DE SELECCIONAR UN TIPO DE USUARIO.", ShowMsgImage.Alert)
            ElseIf ComboPerfil.SelectedIndex < 0 Then
                ComboPerfil.Focus()
                ShowMessage.ShowMsg("FAVOR DE SELECCIONAR UN PERFIL.", ShowMsgImage.Alert)
            ElseIf (cmbMensajerias.SelectedValue = -1 And ComboPerfil.SelectedValue = 8) Then
                ShowMessage.ShowMsg("EL PERFIL DEL USUARIO ES DE REPARTIDOR, FAVOR DE ELEGIR UNA MENSAJERIA", ShowMsgImage.Alert)
                cmbMensajerias.Focus()
            Else
                If (ComboPerfil.SelectedValue = 8) Then
                    If txtTelefono.TextLength < 10 Then
                        ShowMessage.ShowMsg("ES NECESARIO CAPTURAR UN TELEFONO A 10 DÍGITOS DEL REPARTIDOR", ShowMsgImage.Alert)
                        txtTelefono.Focus()
                        Exit Sub
                    End If

                    ' Limpiar leaves the box as "0.00", so a courier whose limit was never changed
                    ' converts to 0 and is rejected here.
                    If CDec(txtLimiteCaja.Text) = 0 Then
                        ShowMessage.ShowMsg("ES NECESARIO CAPTURAR UN LIMITE DE CAJA DEL REPARTIDOR", ShowMsgImage.Alert)
                        txtLimiteCaja.Focus()
                        Exit Sub
                    End If
                End If
                ' String.Equals compares ordinally and with case, so "Abc" and "abc" count as
                ' different passwords.
                If Not String.Equals(txtPassword.Text, txtConfirmar.Text) Then
                    txtPassword.Focus()
                    ShowMessage.ShowMsg("LAS CONTRASEÑAS NO COINCIDEN, FAVOR DE VERIFICARLAS", ShowMsgImage.Alert)
                    Exit Sub
                Else
                    Dim guardar As Boolean
                    ' insertar is True only when a user was loaded by BuscarUsuario. Confirming
                    ' here still calls AltaUsario, which creates a new row from the form's current
                    ' data.
                    If insertar = True Then
                        Dim msgcopia As New DialogResult
                        msgcopia = ShowMessage.ShowMsg("ESTE REGISTRO YA EXISTE," & vbCrLf & "¿DESEA CREAR UNA COPIA CON UN FOLIO NUEVO?", "", ShowMsgButtons.YesNo)
                        If msgcopia = DialogResult.Yes Then
                            guardar = AltaUsario()
                        End If
                    Else
                        Dim msg As New DialogResult
                        msg = ShowMessage.ShowMsg("¿DESEA GUARDAR EL REGISTRO?", "", ShowMsgButtons.YesNo)
                        If msg = DialogResult.Yes Then
                            guardar = AltaUsario()
                        End If
                    End If
                    ' guardar stays False when the user answers No or the insert fails, so the
                    ' form keeps its data for correction.
                    If guardar = True Then
                        Limpiar()
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Repeats the insert validations but skips the password check, because BuscarUsuario masks and
    ''' disables the password boxes and ActualizarUsuario never writes PASSWORD.
    ''' </summary>
    Private Sub TSGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSGuardar.Click
        Funciones.RecorrerControles(Me, True)
        If validar = True Then
            validar = False
            Exit Sub
        Else

            ' VerificarUsuario excludes the record currently loaded, so keeping the same username
            ' is not reported as a duplicate.
            If VerificarUsuario() Then
                ShowMessage.ShowMsg("EL USUARIO YA EXISTE, FAVOR DE ELEGIR OTRO", ShowMsgImage.Alert)
                txtUsuario.Focus()
            ElseIf ComboTipoUsuario.SelectedIndex < 0 Then
                ShowMessage.ShowMsg("FAVOR DE SELECCIONAR UN TIPO DE USUARIO.", ShowMsgImage.Alert)
            ElseIf ComboPerfil.SelectedIndex < 0 Then
                ShowMessage.ShowMsg("FAVOR DE SELECCIONAR UN PERFIL.", ShowMsgImage.Alert)
            ElseIf (cmbMensajerias.SelectedValue = -1 And ComboPerfil.SelectedValue = 8) Then
                ShowMessage.ShowMsg("EL PERFIL DEL USUARIO ES DE REPARTIDOR, FAVOR DE ELEGIR UNA MENSAJERIA", ShowMsgImage.Alert)
                cmbMensajerias.Focus()
            Else
                If (ComboPerfil.SelectedValue = 8) Then
                    If txtTelefono.TextLength < 10 Then
                        ShowMessage.ShowMsg("ES NECESARIO CAPTURAR UN TELEFONO A 10 DÍGITOS DEL REPARTIDOR", ShowMsgImage.Alert)
                        txtTelefono.Focus()
                        Exit Sub
                    End If

                    If CDec(txtLimiteCaja.Text) = 0 Then
                        ShowMessage.ShowMsg("ES NECESARIO CAPTURAR UN LIMITE DE CAJA DEL REPARTIDOR", ShowMsgImage.Alert)
                        txtLimiteCaja.Focus()
                        Exit Sub
                    End If
                End If

                Dim actualizar As Boolean
                ' An empty ID means there is nothing to update; the message points the user to the
                ' insert button instead.
                If Not (txtID.Text = "") Then
                    ' The existence check uses both the ID and the home branch from the label, the
                    ' same pair that ActualizarUsuario uses in its WHERE clause.
                    If cnx.devolverRegistro(Me.Name, "select * from USUARIO where ID_USUARIO='" & txtID.Text & "' and id_sucursal='" & lblIDUsuarioSucursal.Text & "';") = True Then
                        Dim msg As New DialogResult
                        msg = ShowMessage.ShowMsg("¿ESTA SEGURO DE ACTUALIZAR ESTE REGISTRO?", "", ShowMsgButtons.YesNo)
                        If msg = DialogResult.Yes Then
                            actualizar = ActualizarUsuario()
                        End If

                    Else
                        ShowMessage.ShowMsg("EL USUARIO NO EXISTE.", ShowMsgImage.Alert)
                    End If
                Else
                    ShowMessage.ShowMsg("EL USUARIO NO EXISTE, " & vbCrLf & "PARA INSERTAR UN NUEVO REGISTRO " & vbCrLf & "PRESIONE EL BOTON '" & TSInsertar.Text & "'.", ShowMsgImage.Alert)
                End If
                ' actualizar is still False when the user declined or the update failed, so
                ' Limpiar only runs after a successful save.
                If actualizar = True Then Limpiar()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The button acts as a toggle driven by Activo: True calls EliminarUsuario and False calls
    ''' ActivarUsuario. Both methods log MySqlException themselves, so Limpiar runs after either
    ''' call even if the database change did not happen. The existence check here matches on ID
    ''' only.
    ''' </summary>
    Private Sub TSEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSEliminar.Click

        If Not (txtID.Text = "") Then
            Try
                If cnx.devolverRegistro(Me.Name, "select * from USUARIO where ID_USUARIO='" & txtID.Text & "' ") = True Then
                    If Activo = True Then
                        Dim msg As New DialogResult
                        msg = ShowMessage.ShowMsg("¿ESTA SEGURO DE ELIMINAR ESTE REGISTRO?", "", ShowMsgButtons.YesNo)
                        If msg = DialogResult.Yes Then
                            EliminarUsuario()
                            Limpiar()
                        End If
                    Else
                        Dim msg As New DialogResult
                        msg = ShowMessage.ShowMsg("¿ESTA SEGURO DE ACTIVAR ESTE REGISTRO?", "", ShowMsgButtons.YesNo)
                        If msg = DialogResult.Yes Then
                            ActivarUsuario()
                            Limpiar()
                        End If
                    End If
                End If
            Catch ex As MySqlException
                ' Reached only by errors from the existence query, because the called methods
                ' catch their own errors.
                cnx.Log(ex.Message, Me.Name, "TSEliminar_Click")
            End Try
        Else
            ShowMessage.ShowMsg("EL USUARIO QUE QUIERE ELIMINAR NO EXISTE", ShowMsgImage.Alert)
        End If
    End Sub
    Private Sub TSSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSSalir.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Inserts in two steps: first the USUARIO row, then the USUARIOSUCURSAL link that uses the id
    ''' returned by manipuladorDatos. Text fields are trimmed and escaped, the password is hashed by
    ''' MySQL's MD5 and the cash limit gets two decimals. ID_USUARIO is not sent, so the database
    ''' assigns it, and the number shown by MostrarID is not written. Returns True only when both
    ''' inserts succeed.
    ''' </summary>
    Private Function AltaUsario() As Boolean
        Dim id As Integer
        Try
            Dim mensajeria As String = ""

            ' mens becomes 1 only for a real courier (value > 0, which excludes the -1
            ' placeholder) on profile 8. Example: profile 3 with courier 5 gives 0, so
            ' id_mensajeria is left out of the insert.
            Dim mens As Integer = If(cmbMensajerias.SelectedValue > 0 AndAlso ComboPerfil.SelectedValue = 8, 1, 0)

            ' The Integer is converted to Boolean here, so any nonzero value counts as True.
            If mens Then
                ' The fragment ends in a comma because it is spliced into the SET list just before
                ' STATUS=1.
                mensajeria = " id_mensajeria=" & cmbMensajerias.SelectedValue & ", "
            End If

            ' An empty limit is turned into "0" so the CDec inside the insert receives a number.
            If Trim$(txtLimiteCaja.Text).Length = 0 Then txtLimiteCaja.Text = "0"
            ' "###0.00" formats the limit with exactly two decimals, for example 1500.5 becomes
            ' 1500.50. Passing True makes manipuladorDatos return the generated id, which the link
            ' insert and the Bitacora entry below rely on.
            id = cnx.manipuladorDatos(" insert into USUARIO set NOMBRE ='" & MySqlHelper.EscapeString(Trim$(txtNombre.Text)) & "', " & _
                                                               " ID_SUCURSAL = " & IDSucursal & ", " & _
                                                               " APELLIDO='" & MySqlHelper.EscapeString(Trim$(txtApellido.Text)) & "', " & _
                                                               " USUARIO = '" & MySqlHelper.EscapeString(Trim$(txtUsuario.Text)) & "' , " & _
                                                               " PASSWORD = MD5('" & MySqlHelper.EscapeString(Trim$(txtPassword.Text)) & "') , " & _
                                                               " CAJA= " & Format(CDec(Trim$(txtLimiteCaja.Text)), "###0.00") & ", " & _
                                                               " ID_PERFIL = " & ComboPerfil.SelectedValue & ", " & _
                                                               " ID_TIPOUSUARIO = " & ComboTipoUsuario.SelectedValue & ", " & _
                                                               " TELEFONOUSUARIO='" & MySqlHelper.EscapeString(txtTelefono.Text) & "', " & _
                                                               " /*ACTUALIZACION=NOW(),*/ " & _
                                                               "" & mensajeria & "" & _
                                                               " STATUS=1, " & _
                                                               " FECHAALTA=NOW() " & _
                                                               ";", True)

            cnx.Bitacora(id, "USUARIO", "INSERT")
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "AltaUsario()")
            Return False
        End Try
        Try
            ' ID_SUCURSAL and ID_SUCURSALALTA both get the current branch; the search query later
            ' joins USUARIOSUCURSAL.ID_USUARIOSUCURSALALTA to USUARIO.ID_SUCURSAL.
            cnx.manipuladorDatos(" insert into USUARIOSUCURSAL set ID_SUCURSAL = " & IDSucursal & "  , ID_USUARIO=" & id & ",  ID_SUCURSALALTA = " & IDSucursal & ",ID_USUARIOSUCURSALALTA=" & IDSucursal & " ,  FECHAALTA=NOW(), STATUS=1 ;", 0)

        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "AltaUsuario()")
            Try
                ' Removes the USUARIO row just created, so a user is not left without a branch
                ' link; if this delete also fails, the error is only logged.
                cnx.manipuladorDatos(" DELETE FROM USUARIO WHERE ID_USUARIO = " & id & " AND ID_SUCURSAL = " & IDSucursal & " ;", 0)
            Catch ex2 As MySqlException
                cnx.Log(ex2.Message, Me.Name, "AltaUsuario()")
            End Try
            Return False
        End Try
        ' Success resets insertar and validar so the next save starts in new-record mode.
        insertar = False
        validar = False
        Return True
    End Function
    ''' <summary>
    ''' Updates only the cash limit, profile, type, phone, update stamp, updating branch and
    ''' courier; name, username and password are left untouched. The row is found by txtID plus the
    ''' branch label. Returns False only when a MySqlException occurs.
    ''' </summary>
    Private Function ActualizarUsuario() As Boolean
        Try

            Dim mensajeria As String = ""

            Dim mens As Integer = If(cmbMensajerias.SelectedValue > 0 AndAlso ComboPerfil.SelectedValue = 8, 1, 0)

            ' Unlike the insert fragment, this one starts with a comma, because it is appended
            ' after ID_SUCURSALACTUALIZA, the last item of the SET list.
            If mens Then
                mensajeria = ", id_mensajeria=" & cmbMensajerias.SelectedValue & ""
            Else
                ' Any profile other than 8, or the placeholder courier, clears the column.
                ' Example: switching a courier to another profile sets id_mensajeria to NULL.
                mensajeria = ", id_mensajeria=null"
            End If


            If Trim$(txtLimiteCaja.Text).Length = 0 Then txtLimiteCaja.Text = "0"
            cnx.manipuladorDatos(" UPDATE  USUARIO set  " & _
                                                        " CAJA= " & Format(CDec(Trim$(txtLimiteCaja.Text)), "###0.00") & ", " & _
                                                        " ID_PERFIL = " & ComboPerfil.SelectedValue & ", " & _
                                                        " ID_TIPOUSUARIO = " & ComboTipoUsuario.SelectedValue & ", " & _
                                                        " TELEFONOUSUARIO='" & MySqlHelper.EscapeString(txtTelefono.Text) & "', " & _
                                                        " ACTUALIZACION=NOW(), " & _
                                                        " ID_SUCURSALACTUALIZA='" & ModuloVariablesGlobales.IDSucursal & "' " & _
                                                        "" & mensajeria & "" & _
                                                        " WHERE ID_USUARIO = " & txtID.Text & " " & _
                                                        " and ID_SUCURSAL = " & lblIDUsuarioSucursal.Text & " ;", 0)


            cnx.Bitacora(txtID.Text, "USUARIO", "UPDATE")
            Return True
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "ActualizarUsuario()")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Deactivation only sets STATUS 0 on the user's USUARIOSUCURSAL link for the current branch
    ''' whose home branch matches the label; USUARIO.STATUS is not changed. Errors are logged and
    ''' not reported to the caller.
    ''' </summary>
    Private Sub EliminarUsuario()

        Try
            cnx.manipuladorDatos(" UPDATE USUARIOSUCURSAL SET " & _
                                                            " STATUS = 0, " & _
                                                            " ACTUALIZACION = NOW(), " & _
                                                            " ID_SUCURSALACTUALIZA='" & ModuloVariablesGlobales.IDSucursal & "' " & _
                                                             " WHERE ID_USUARIO = " & txtID.Text & _
                                                            " and   ID_USUARIOSUCURSALALTA = " & lblIDUsuarioSucursal.Text & " AND " & _
                                                             " ID_SUCURSAL = " & ModuloVariablesGlobales.IDSucursal & "  ;")
            ' The audit entry records the change against the USUARIO table as an UPDATE, even
            ' though the statement changed USUARIOSUCURSAL.
            cnx.Bitacora(txtID.Text, "USUARIO", "UPDATE")

        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "EliminarUsuario()")
        End Try
    End Sub
    ''' <summary>
    ''' Sets STATUS 1 on both the USUARIO row and the current branch link, using two separate
    ''' statements. If the second statement throws, the first one's change stays and the error is
    ''' only logged.
    ''' </summary>
    Private Sub ActivarUsuario()
        Try
            cnx.manipuladorDatos(" UPDATE  USUARIO  set STATUS=1, " & _
                                                            " ACTUALIZACION=NOW(), " & _
                                                            " ID_SUCURSALACTUALIZA='" & IDSucursal & "' " & _
                                                           " WHERE ID_USUARIO = " & txtID.Text & _
                                                            "  and ID_SUCURSAL = " & lblIDUsuarioSucursal.Text & " ;")
            cnx.manipuladorDatos(" UPDATE USUARIOSUCURSAL SET " & _
                                                             " STATUS = 1, " & _
                                                             " ACTUALIZACION = NOW(), " & _
                                                             " ID_SUCURSALACTUALIZA='" & IDSucursal & "' " & _
                                                             " WHERE  ID_USUARIO = " & txtID.Text & _
                                                             " and   ID_USUARIOSUCURSALALTA = " & lblIDUsuarioSucursal.Text & " AND " & _
                                                             " ID_SUCURSAL = " & IDSucursal & "  ;")
            cnx.Bitacora(txtID.Text, "USUARIO", "UPDATE")
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "ActivarUsuario()")
        End Try
    End Sub
    ''' <summary>
    ''' The reader's columns are read by position, so the SELECT order matters: 1 name, 2 last name,
    ''' 3 username, 5 cash, 6 profile, 9 status, 10 type, 11 courier, 12 phone. The profile combo is
    ''' refilled only after the type has been set, because its query depends on the type. On a miss,
    ''' perfil stays 0.
    ''' </summary>
    Private Sub BuscarUsuario()
        ' This local Integer hides the form's perfil field (ClassPerfiles) for the whole method.
        Dim perfil As Integer
        Try

            Dim str As MySqlDataReader
            str = cnx.consulta("select ID_USUARIO,NOMBRE,APELLIDO,USUARIO,PASSWORD,CAJA,ID_PERFIL,FECHAALTA,ACTUALIZACION,  STATUS,ID_TIPOUSUARIO, ID_MENSAJERIA, TELEFONOUSUARIO from USUARIO where ID_USUARIO='" & txtID.Text & "' AND ID_SUCURSAL = " & lblIDUsuarioSucursal.Text & " ;")

            ' Read is called before HasRows is checked; HasRows still reports whether the query
            ' returned any row.
            str.Read()
            If str.HasRows = True Then
                txtID.Enabled = False
                MostrarBotones(True)

                If str.GetValue(1) Is DBNull.Value Then
                    txtNombre.Text = ""
                Else
                    txtNombre.Text = str.GetValue(1)
                End If
                If str.GetValue(2) Is DBNull.Value Then
                    txtApellido.Text = ""
                Else
                    txtApellido.Text = str.GetValue(2)
                End If
                If str.GetValue(3) Is DBNull.Value Then
                    txtUsuario.Text = ""
                Else
                    txtUsuario.Text = str.GetValue(3)
                End If

                txtNombre.Enabled = False
                txtApellido.Enabled = False
                ' Identity fields are locked, so an edit cannot change name, last name or
                ' username, and ActualizarUsuario does not write them.
                txtUsuario.Enabled = False
                MostrarModificarContraseña()
                If str.GetValue(5) Is DBNull.Value Then
                    txtLimiteCaja.Text = "00.00"
                Else
                    txtLimiteCaja.Text = str.GetValue(5)
                    ' The raw value is reformatted, for example 250 becomes 250.00.
                    txtLimiteCaja.Text = Format(CDbl(txtLimiteCaja.Text), "###########0.00")
                    limitecaja = str.GetValue(5)
                End If
                If Not (str.GetValue(9) Is DBNull.Value) Then
                    ' Activo follows USUARIO.STATUS, and the toggle button's caption and image
                    ' follow it: 1 shows Desactivar, anything else shows Activar.
                    If str.GetValue(9) = 1 Then
                        TSEliminar.Image = FormLogin.ImageList.Images.Item(0)
                        TSEliminar.Text = "Desactivar"
                        Activo = True
                    Else
                        TSEliminar.Image = FormLogin.ImageList.Images.Item(1)
                        TSEliminar.Text = "Activar"
                        Activo = False
                    End If
                End If
                If Not (str.GetValue(10) Is DBNull.Value) Then
                    ComboTipoUsuario.SelectedValue = CInt(str.GetValue(10))
                End If



                ' Assumes ID_PERFIL is not NULL, because the value is assigned without a DBNull
                ' check.
                perfil = str.GetValue(6)

                ' The courier is restored only for profile 8, matching the rule used when saving.
                If Not (str.GetValue(11) Is DBNull.Value) AndAlso perfil = 8 Then
                    cmbMensajerias.SelectedValue = str.GetValue(11)
                End If

                If Not (str.GetValue(12) Is DBNull.Value) Then
                    txtTelefono.Text = str.GetValue(12)
                End If

                str.Close()
                insertar = True
            Else
                MostrarBotones(False)
                ShowMessage.ShowMsg("NO EXISTE EL REGISTRO", ShowMsgImage.Alert)
            End If
            str.Close()
            ' The connection is closed only after the reader has been closed.
            cnx.Desconecta()
            ' Runs on both the found and the not-found paths; the saved profile is selected after
            ' the reload, because the refill replaces the combo's list.
            LlenarComboPerfil()
            ComboPerfil.SelectedValue = perfil
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "BuscarUsuario()")
        End Try

    End Sub
    ''' <summary>
    ''' Both boxes get the same placeholder and are disabled; because ActualizarUsuario never writes
    ''' PASSWORD, the placeholder is never saved as the password on update.
    ''' </summary>
    Private Sub MostrarModificarContraseña()
        txtPassword.Text = "**********"
        txtConfirmar.Text = "**********"
        txtPassword.Enabled = False
        txtConfirmar.Enabled = False
        Return
    End Sub
    Private Sub btnNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevo.Click
        Limpiar()
    End Sub
    ''' <summary>
    ''' Enter loads the typed ID; F1 opens the same search dialog as the search button.
    ''' </summary>
    Private Sub txtID_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtID.KeyDown
        If e.KeyCode = Keys.Enter Then
            BuscarUsuario()
        ElseIf e.KeyCode = Keys.F1 Then
            btnBuscarProveedor_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Key filtering is delegated to Funciones, which receives the key event together with the
    ''' box's current text.
    ''' </summary>
    Private Sub txtNombre_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNombre.KeyPress
        Funciones.TAB(e)
        Funciones.SinComillas(txtNombre.Text, e)
    End Sub
    Private Sub txtApellido_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtApellido.KeyPress
        Funciones.TAB(e)
        Funciones.SinComillas(txtApellido.Text, e)
    End Sub
    Private Sub txtUsuario_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Funciones.TAB(e)
        Funciones.SinComillas(txtUsuario.Text, e)
    End Sub
    Private Sub txtPassword_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Funciones.TAB(e)
        Funciones.SinComillas(txtPassword.Text, e)
    End Sub
    Private Sub txtConfirmar_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Funciones.TAB(e)
        Funciones.SinComillas(txtConfirmar.Text, e)
    End Sub
    Private Sub ComboPerfil_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboPerfil.KeyPress
        Funciones.TAB(e)
    End Sub
    ''' <summary>
    ''' The filters see the text as it was before this keystroke, since KeyPress fires before the
    ''' character is inserted.
    ''' </summary>
    Private Sub txtLimiteCaja_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLimiteCaja.KeyPress
        Funciones.SoloNumeros(e)
        Funciones.SoloUnPunto(sender.text, e, True)
    End Sub
    Private Sub txtUsuario_KeyPress_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUsuario.KeyPress
        Funciones.TAB(e)
        Funciones.SinComillas(txtUsuario.Text, e)
    End Sub
    Private Sub txtPassword_KeyPress_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPassword.KeyPress
        Funciones.TAB(e)
        Funciones.SinComillas(txtPassword.Text, e)
    End Sub
    Private Sub txtConfirmar_KeyPress_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtConfirmar.KeyPress
        Funciones.TAB(e)
        Funciones.SinComillas(txtConfirmar.Text, e)
    End Sub

    Private Sub TextBox3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Funciones.TAB(e)
        Funciones.SoloNumeros(e)
    End Sub
    Private Sub TextBox4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Funciones.TAB(e)
    End Sub
    Private Sub TextBox2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Funciones.TAB(e)
    End Sub
    Private Sub TextBox1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Funciones.TAB(e)
        Funciones.SoloNumeros(e)
    End Sub
    Private Sub txtID_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtID.KeyPress
        Funciones.SoloNumeros(e)
    End Sub
    ''' <summary>
    ''' An empty box is left as it is, and both save methods later replace it with "0". Otherwise
    ''' the value is stored in limitecaja and shown with two decimals, for example 12.5 becomes
    ''' 12.50.
    ''' </summary>
    Private Sub txtLimiteCaja_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLimiteCaja.Leave
        If Trim$(txtLimiteCaja.Text) = "" Then
        Else
            limitecaja = CDbl(txtLimiteCaja.Text)
            txtLimiteCaja.Text = Format(CDbl(txtLimiteCaja.Text), "###########0.00")
        End If
    End Sub
    ''' <summary>
    ''' Catches a duplicate username as soon as the box loses focus, and puts focus back on it.
    ''' </summary>
    Private Sub txtUsuario_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUsuario.Leave
        If VerificarUsuario() Then
            ShowMessage.ShowMsg("EL USUARIO YA EXISTE, FAVOR DE ELEGIR OTRO", ShowMsgImage.Alert)
            txtUsuario.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Looks the username up across all branches and statuses and reads only the first matching
    ''' row. The name counts as taken unless that row is the user currently loaded, matched by both
    ''' ID and branch. Example: editing user 15 of branch 2 and keeping the name finds row 15/2,
    ''' which is not a duplicate. Any error returns False.
    ''' </summary>
    Private Function VerificarUsuario() As Boolean
        Dim resultado As Boolean = False
        Try
            Dim dr As MySqlDataReader
            Dim id, id_sucursal As Integer

            dr = cnx.consulta("SELECT ID_USUARIO,ID_SUCURSAL,USUARIO FROM USUARIO WHERE USUARIO='" & MySqlHelper.EscapeString(txtUsuario.Text) & "' /*and status=1*/; ")
            If dr.HasRows Then
                dr.Read()
                id = dr.GetValue(0)
                id_sucursal = dr.GetValue(1)
                ' On a new entry the branch label is empty, so any existing row fails this match
                ' and the name is reported as taken.
                If Trim$(txtID.Text) = CStr(id) And Trim$(lblIDUsuarioSucursal.Text) = CStr(id_sucursal) Then
                Else
                    resultado = True
                End If
            End If
            dr.Close()

            Return resultado
        Catch ex As MySqlException
            cnx.Log(ex.Message, Me.Name, "VerificarUsuario")
            Return False
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "VerificarUsuario")
            Return False
        End Try
    End Function
    Private Sub txtStatus_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Funciones.TAB(e)
    End Sub
    Private Sub ComboPerfil_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPerfil.TextChanged
        txtLimiteCaja.Focus()
    End Sub
    ''' <summary>
    ''' Lists only users whose type has REPARTIDOR=1 and whose user row and link to the current
    ''' branch are both active; the STATUS column shown comes from the link. MuestraUsuario receives
    ''' the text boxes and the label to fill with the choice.
    ''' </summary>
    Private Sub btnBuscarProveedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarProveedor.Click
        ClassBusquedas.MuestraUsuario(cnx.DataTable(" select U.ID_USUARIO,u.ID_SUCURSAL, " & _
                                                    " U.NOMBRE as NOMBRE," & _
                                                    " U.APELLIDO AS APELLIDO," & _
                                                    " U.USUARIO AS USUARIO," & _
                                                    " U.CAJA ," & _
                                                    " TU.TIPO, " & _
                                                    " if(US.STATUS=0,'INACTIVO','ACTIVO') AS STATUS   from usuario U   inner join tipousuario tu on (tu.ID_TIPOUSUARIO = u.ID_TIPOUSUARIO) " & _
                                                    " INNER JOIN USUARIOSUCURSAL US ON (US.ID_USUARIO = U.ID_USUARIO AND US.ID_USUARIOSUCURSALALTA = U.ID_SUCURSAL) " & _
                                                    " INNER JOIN SUCURSAL S ON (S.ID_SUCURSAL = US.ID_SUCURSAL)" & _
                                                    " WHERE US.ID_SUCURSAL= " & ModuloVariablesGlobales.IDSucursal & "  AND REPARTIDOR=1 /*(TU.cajero=1 or STIMER=1 OR REPARTIDOR=1 " & _
                                                    "/*OR COORDINADORSUCURSAL=1*//* OR COORDINADORSUCURSALSUPLENTE=1)*/" & _
                                                    " and US.STATUS=1 and u.status=1;"), txtID, txtNombre, lblIDUsuarioSucursal, 0, 2, 1, Me, 5, True)


        ' Loads the user only when both the ID and the home branch were filled, because
        ' BuscarUsuario needs both for its WHERE clause.
        If txtID.Text.Length > 0 And lblIDUsuarioSucursal.Text.Length > 0 Then BuscarUsuario()

    End Sub

    ''' <summary>
    ''' The first fill happens here rather than in Load, after the window permissions have been
    ''' applied.
    ''' </summary>
    Private Sub FormAltaUsuarios_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        perfil.PermisosVentana(Me)

        Limpiar()

    End Sub
    ''' <summary>
    ''' The ID shown is only for display; AltaUsario does not insert it and uses the id the database
    ''' returns instead.
    ''' </summary>
    Private Sub MostrarID()
        txtID.Text = cnx.ultimo_id("USUARIO", "lannenex")

        txtID.Enabled = False
        txtNombre.Focus()
    End Sub
    ''' <summary>
    ''' Puts the form back into new-user mode: refills the combos, clears the controls, proposes an
    ''' ID, unlocks the identity and password fields and hides the edit buttons. Clearing the branch
    ''' label matters, because an empty label is how VerificarUsuario and TSHuella_Click recognise
    ''' that no user is loaded.
    ''' </summary>
    Private Sub Limpiar()



        LlenarCombo()
        Funciones.RecorrerControles(Me, False)
        MostrarID()
        txtNombre.Enabled = True
        txtApellido.Enabled = True
        txtUsuario.Enabled = True
        txtConfirmar.Enabled = True
        txtPassword.Enabled = True
        insertar = False
        TSEliminar.Image = FormLogin.ImageList.Images.Item(0)
        TSEliminar.Text = "Desactivar"
        Activo = True
        txtLimiteCaja.Text = "0.00"
        txtTelefono.Text = ""
        MostrarBotones()

        lblIDUsuarioSucursal.Text = ""

    End Sub
    ''' <summary>
    ''' True is edit mode (delete, save and fingerprint buttons shown, insert hidden); the default
    ''' False is new-user mode.
    ''' </summary>
    Private Sub MostrarBotones(Optional ByVal Mostrar As Boolean = False)
        TSEliminar.Visible = Mostrar
        TSGuardar.Visible = Mostrar
        TSHuella.Visible = Mostrar
        TSInsertar.Visible = Not Mostrar
    End Sub
    ''' <summary>
    ''' Profiles depend on the user type, so the profile list is rebuilt when the type changes.
    ''' </summary>
    Private Sub ComboTipoUsuario_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboTipoUsuario.SelectionChangeCommitted
        LlenarComboPerfil()
    End Sub
    Private Sub FormAltaUsuarios_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyValue = Keys.Escape Then
            TSSalir_Click(sender, e)
        End If
        If e.KeyValue = Keys.F9 Then
            ' F9 prefers insert, and calls save only when the insert button is not both visible
            ' and enabled.
            If TSInsertar.Visible And TSInsertar.Enabled Then TSInsertar_Click(sender, e) Else If TSGuardar.Visible And TSGuardar.Enabled Then TSGuardar_Click(sender, e)
        End If
    End Sub
    Private Sub ComboTipoUsuario_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboTipoUsuario.KeyPress
        Funciones.TAB(e)
    End Sub
    Private Sub ComboSucursal_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboSucursal.KeyPress
        Funciones.TAB(e)
    End Sub
    ''' <summary>
    ''' Requires window permission. With a loaded user, the fingerprint form is prefilled and its
    ''' selection group is locked; otherwise it opens blank with the group enabled. Values are set
    ''' on the default instance before ShowDialog.
    ''' </summary>
    Private Sub TSHuella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSHuella.Click
        If cnx.tienePermisoVentana(Me.Name, Me.Name) Then
            If Trim$(lblIDUsuarioSucursal.Text).Length > 0 And Trim$(txtID.Text).Length > 0 Then

                FormRegistrosHuellaSucursal.lbIDUsuarioSucursal.Text = Trim$(lblIDUsuarioSucursal.Text)
                FormRegistrosHuellaSucursal.txtId.Text = Trim$(txtID.Text)
                FormRegistrosHuellaSucursal.Busqueda = True
                FormRegistrosHuellaSucursal.txtUsuario.Text = Trim$(txtUsuario.Text)
                FormRegistrosHuellaSucursal.lbNombre.Text = "NOMBRE: " & Trim$(txtNombre.Text) & " " & Trim$(txtApellido.Text)
                FormRegistrosHuellaSucursal.GroupBox1.Enabled = False
                FormRegistrosHuellaSucursal.ShowDialog()

            Else
                FormRegistrosHuellaSucursal.lbIDUsuarioSucursal.Text = ""
                FormRegistrosHuellaSucursal.txtId.Text = ""
                FormRegistrosHuellaSucursal.Busqueda = False
                FormRegistrosHuellaSucursal.txtUsuario.Text = ""
                FormRegistrosHuellaSucursal.lbNombre.Text = ""
                FormRegistrosHuellaSucursal.GroupBox1.Enabled = True
                FormRegistrosHuellaSucursal.ShowDialog()
            End If
        End If

    End Sub
    Private Sub ComboPerfil_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboPerfil.SelectedIndexChanged
        ' Before the combo is bound, ValueMember is empty and SelectedValue cannot be compared to
        ' 8, so nothing is done.
        If (ComboPerfil.ValueMember = "") Then

        ElseIf (ComboPerfil.SelectedValue = 8) Then
            Label10.Visible = True
            cmbMensajerias.Visible = True

            Label9.Location = New Point(6, 190)
            ComboSucursal.Location = New Point(10, 214)
            Label7.Location = New Point(23, 253)
            ' The expanded layout moves the branch and limit controls down to make room for the
            ' courier combo, for example the limit box from y 218 to y 250.
            txtLimiteCaja.Location = New Point(109, 250)

            cmbMensajerias.Focus()
        Else
            Label10.Visible = False
            cmbMensajerias.Visible = False

            Label9.Location = New Point(6, 138)
            ComboSucursal.Location = New Point(10, 162)
            Label7.Location = New Point(23, 221)
            txtLimiteCaja.Location = New Point(109, 218)

            txtLimiteCaja.Focus()

            ' Resets the courier to the -1 placeholder, so a courier chosen earlier is not saved
            ' with a profile other than 8.
            cmbMensajerias.SelectedValue = -1
        End If
    End Sub

    ''' <summary>
    ''' Allows digits only and no decimal point; the save handlers then require at least 10
    ''' characters when the profile is 8.
    ''' </summary>
    Private Sub txtTelefono_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTelefono.KeyPress
        Funciones.SoloNumeros(e)
        Funciones.SinPunto(e)
    End Sub
End Class
