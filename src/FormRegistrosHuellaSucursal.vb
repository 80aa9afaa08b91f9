' Enrolls a chosen user's fingerprints finger by finger for the current branch, refusing any
' finger that already has an active record. A user is chosen either by typing into txtUsuario,
' which fills a BusquedaGrid drop-down list, or with the search button, which shows a
' branch-filtered list; BuscarUsuario then reloads the id, branch id, login and full name. Each of
' the ten finger labels, also reachable with F1 to F10, queries usuario_huella for that user,
' branch and finger code and either warns or passes the ids and code to mandarDatos, which opens
' EnrollmentForm modally. The Busqueda flag is shared by BuscarUsuario and the TextChanged handler
' so that text written by code does not reopen the search list.
Imports MySql.Data.MySqlClient

Public Class FormRegistrosHuellaSucursal

    ''' <summary>
    ''' Every database call and every catch block goes through this helper; errors are logged with
    ''' the form name and the handler name instead of being shown.
    ''' </summary>
    Private cnx As New ClassConexion
    Private funciones As New ClassFunciones
    ''' <summary>
    ''' Created in the Load handler and tied to txtUsuario and the search grid;
    ''' txtUsuario_TextChanged fills and shows it while the user types.
    ''' </summary>
    Private WithEvents mClassUsuario As BusquedaGrid
    ''' <summary>
    ''' Set to True by BuscarUsuario before it writes txtUsuario; txtUsuario_TextChanged reads it
    ''' once and resets it to False, so only that one text change skips the search.
    ''' </summary>
    Public Busqueda As Boolean = False


    'LIMPIA LOS CAMPOS DEL USUARIO
    Private Sub limpiar()
        ' Blanking txtUsuario raises TextChanged; with empty text that handler only clears the id
        ' and name fields and opens no list.
        txtId.Text = ""
        lbIDUsuarioSucursal.Text = ""
        txtUsuario.Text = ""
        lbNombre.Text = ""
        txtUsuario.Focus()
    End Sub
    'MANDA LOS DATOS DEL USUARIO, SOLO ID, X ESO BUSCA AL USUARIO
    Private Sub mandarDatos(ByVal idUsuario As String, ByVal idUsuarioSuc As String, ByVal nombreDedo As String)
        Try
            ' Both ids must be non-blank after trimming, for example idUsuario "12" with an empty
            ' branch id gives the prompt below and no enrollment window.
            If Trim(idUsuario).Length > 0 And Trim(idUsuarioSuc).Length > 0 Then
                ' The window gets the trimmed ids and a finger code such as "anular_izq";
                ' ShowDialog blocks until it closes, so no other finger can be started meanwhile.
                Dim ventana As New EnrollmentForm()
                ventana.idUser = Trim(idUsuario)
                ventana.idUserSuc = Trim(idUsuarioSuc)
                ventana.dedo = nombreDedo
                ventana.ShowDialog()
            Else
                ShowMessage.ShowMsg("INTRODUZCA EL USUARIO QUE REGISTRARÁ SU HUELLA.", ShowMsgImage.Info)
                txtUsuario.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            ' The ids are written into the log entry so a failure can be tied to a user.
            cnx.Log(ex.Message, Me.Name, "mandarDatos(" & idUsuario & "," & idUsuarioSuc & ")")
        End Try
    End Sub
    Private Sub FormRegistrosHuella_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' F1 to F5 cover the left hand from little finger to thumb and F6 to F10 the right hand in
        ' the same order; KeyEventArgs is passed where the click handlers expect EventArgs, which
        ' it derives from.
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
            Case Keys.F1
                lbMeniqueIzq_Click(sender, e)
            Case Keys.F2
                lbAnularizq_Click(sender, e)
            Case Keys.F3
                lbMedioizq_Click(sender, e)
            Case Keys.F4
                lbIndiceizq_Click(sender, e)
            Case Keys.F5
                lbPulgarizq_Click(sender, e)
            Case Keys.F6
                lbMeniqueder_Click(sender, e)
            Case Keys.F7
                lbAnularder_Click(sender, e)
            Case Keys.F8
                lbMedioder_Click(sender, e)
            Case Keys.F9
                lbIndiceder_Click(sender, e)
            Case Keys.F10
                lbPulgader_Click(sender, e)
        End Select
    End Sub

    Private Sub FormRegistrosHuella_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Leaves the fields empty when the form closes.
        limpiar()
    End Sub

    Private Sub lbAnularizq_Click(sender As Object, e As EventArgs) Handles lbAnularizq.Click
        Try
            ' Only records with status=1 count, so an inactive record for the same finger does not
            ' block a new enrollment; limit 1 is enough because only the existence of a row is
            ' used. With no user chosen the query runs with empty ids, and when nothing is found
            ' mandarDatos shows the prompt to pick a user.
            If cnx.devolverRegistro(Me.Name, "select id_usuario_huella from usuario_huella where id_usuario='" & MySqlHelper.EscapeString(Trim(txtId.Text)) & "' and id_usuariosucursal='" & MySqlHelper.EscapeString(Trim(lbIDUsuarioSucursal.Text)) & "' and status=1 and dedo='anular_izq' limit 1;") Then
                ShowMessage.ShowMsg("YA SE HA REGISTRADO LA HUELLA " & vbCrLf & "DEL DEDO ANULAR " & vbCrLf & "DE LA MANO IZQUIERDA", ShowMsgImage.Alert)
                Exit Sub
            End If
            mandarDatos(Trim(txtId.Text), Trim(lbIDUsuarioSucursal.Text), "anular_izq")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "lbAnularizq_Click")
        End Try
    End Sub

    Private Sub lbMedioizq_Click(sender As Object, e As EventArgs) Handles lbMedioizq.Click
        Try
            ' Same duplicate check and hand-off as the ring-finger handler, for finger code
            ' medio_izq.
            If cnx.devolverRegistro(Me.Name, "select id_usuario_huella from usuario_huella where id_usuario='" & MySqlHelper.EscapeString(Trim(txtId.Text)) & "' and id_usuariosucursal='" & MySqlHelper.EscapeString(Trim(lbIDUsuarioSucursal.Text)) & "' and status=1 and dedo='medio_izq' limit 1;") Then
                ShowMessage.ShowMsg("YA SE HA REGISTRADO LA HUELLA " & vbCrLf & "DEL DEDO MEDIO " & vbCrLf & "DE LA MANO IZQUIERDA", ShowMsgImage.Alert)
                Exit Sub
            End If
            mandarDatos(Trim(txtId.Text), Trim(lbIDUsuarioSucursal.Text), "medio_izq")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "lbMedioizq_Click")
        End Try
    End Sub

    Private Sub lbIndiceizq_Click(sender As Object, e As EventArgs) Handles lbIndiceizq.Click
        Try
            ' Same duplicate check and hand-off, for finger code indice_izq.
            If cnx.devolverRegistro(Me.Name, "select id_usuario_huella from usuario_huella where id_usuario='" & MySqlHelper.EscapeString(Trim(txtId.Text)) & "' and id_usuariosucursal='" & MySqlHelper.EscapeString(Trim(lbIDUsuarioSucursal.Text)) & "' and status=1 and dedo='indice_izq' limit 1;") Then
                ShowMessage.ShowMsg("YA SE HA REGISTRADO LA HUELLA " & vbCrLf & "DEL DEDO INDICE " & vbCrLf & "DE LA MANO IZQUIERDA", ShowMsgImage.Alert)
                Exit Sub
            End If
            mandarDatos(Trim(txtId.Text), Trim(lbIDUsuarioSucursal.Text), "indice_izq")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "lbIndiceizq_Click")
        End Try
    End Sub

    Private Sub lbPulgarizq_Click(sender As Object, e As EventArgs) Handles lbPulgarizq.Click
        Try
            ' Same duplicate check and hand-off, for finger code pulgar_izq.
            If cnx.devolverRegistro(Me.Name, "select id_usuario_huella from usuario_huella where id_usuario='" & MySqlHelper.EscapeString(Trim(txtId.Text)) & "' and id_usuariosucursal='" & MySqlHelper.EscapeString(Trim(lbIDUsuarioSucursal.Text)) & "' and status=1 and dedo='pulgar_izq' limit 1;") Then
                ShowMessage.ShowMsg("YA SE HA REGISTRADO LA HUELLA " & vbCrLf & "DEL DEDO PULGAR " & vbCrLf & "DE LA MANO IZQUIERDA", ShowMsgImage.Alert)
                Exit Sub
            End If
            mandarDatos(Trim(txtId.Text), Trim(lbIDUsuarioSucursal.Text), "pulgar_izq")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "lbPulgarizq_Click")
        End Try
    End Sub

    Private Sub lbPulgader_Click(sender As Object, e As EventArgs) Handles lbPulgader.Click
        Try
            ' Same duplicate check and hand-off, for the right thumb, code pulgar_der.
            If cnx.devolverRegistro(Me.Name, "select id_usuario_huella from usuario_huella where id_usuario='" & MySqlHelper.EscapeString(Trim(txtId.Text)) & "' and id_usuariosucursal='" & MySqlHelper.EscapeString(Trim(lbIDUsuarioSucursal.Text)) & "' and status=1 and dedo='pulgar_der' limit 1;") Then
                ShowMessage.ShowMsg("YA SE HA REGISTRADO LA HUELLA " & vbCrLf & "DEL DEDO PULGAR " & vbCrLf & "DE LA MANO DERECHA", ShowMsgImage.Alert)
                Exit Sub
            End If
            mandarDatos(Trim(txtId.Text), Trim(lbIDUsuarioSucursal.Text), "pulgar_der")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "lbPulgader_Click")
        End Try
    End Sub

    Private Sub lbIndiceder_Click(sender As Object, e As EventArgs) Handles lbIndiceder.Click
        Try
            ' Same duplicate check and hand-off, for finger code indice_der.
            If cnx.devolverRegistro(Me.Name, "select id_usuario_huella from usuario_huella where id_usuario='" & MySqlHelper.EscapeString(Trim(txtId.Text)) & "' and id_usuariosucursal='" & MySqlHelper.EscapeString(Trim(lbIDUsuarioSucursal.Text)) & "' and status=1 and dedo='indice_der' limit 1;") Then
                ShowMessage.ShowMsg("YA SE HA REGISTRADO LA HUELLA " & vbCrLf & "DEL DEDO INDICE " & vbCrLf & "DE LA MANO DERECHA", ShowMsgImage.Alert)
                Exit Sub
            End If
            mandarDatos(Trim(txtId.Text), Trim(lbIDUsuarioSucursal.Text), "indice_der")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "lbIndiceder_Click")
        End Try
    End Sub

    Private Sub lbMedioder_Click(sender As Object, e As EventArgs) Handles lbMedioder.Click
        Try
            ' Same duplicate check and hand-off, for finger code medio_der.
            If cnx.devolverRegistro(Me.Name, "select id_usuario_huella from usuario_huella where id_usuario='" & MySqlHelper.EscapeString(Trim(txtId.Text)) & "' and id_usuariosucursal='" & MySqlHelper.EscapeString(Trim(lbIDUsuarioSucursal.Text)) & "' and status=1 and dedo='medio_der' limit 1;") Then
                ShowMessage.ShowMsg("YA SE HA REGISTRADO LA HUELLA " & vbCrLf & "DEL DEDO MEDIO " & vbCrLf & "DE LA MANO DERECHA", ShowMsgImage.Alert)
                Exit Sub
            End If
            mandarDatos(Trim(txtId.Text), Trim(lbIDUsuarioSucursal.Text), "medio_der")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "lbMedioder_Click")
        End Try
    End Sub

    Private Sub lbAnularder_Click(sender As Object, e As EventArgs) Handles lbAnularder.Click
        Try
            ' Same duplicate check and hand-off, for finger code anular_der.
            If cnx.devolverRegistro(Me.Name, "select id_usuario_huella from usuario_huella where id_usuario='" & MySqlHelper.EscapeString(Trim(txtId.Text)) & "' and id_usuariosucursal='" & MySqlHelper.EscapeString(Trim(lbIDUsuarioSucursal.Text)) & "' and status=1 and dedo='anular_der' limit 1;") Then
                ShowMessage.ShowMsg("YA SE HA REGISTRADO LA HUELLA " & vbCrLf & "DEL DEDO ANULAR " & vbCrLf & "DE LA MANO DERECHA", ShowMsgImage.Alert)
                Exit Sub
            End If
            mandarDatos(Trim(txtId.Text), Trim(lbIDUsuarioSucursal.Text), "anular_der")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "lbAnularder_Click")
        End Try
    End Sub

    Private Sub lbMeniqueder_Click(sender As Object, e As EventArgs) Handles lbMeniqueder.Click
        Try
            ' Same duplicate check and hand-off, for finger code menique_der.
            If cnx.devolverRegistro(Me.Name, "select id_usuario_huella from usuario_huella where id_usuario='" & MySqlHelper.EscapeString(Trim(txtId.Text)) & "' and id_usuariosucursal='" & MySqlHelper.EscapeString(Trim(lbIDUsuarioSucursal.Text)) & "' and status=1 and dedo='menique_der' limit 1;") Then
                ShowMessage.ShowMsg("YA SE HA REGISTRADO LA HUELLA " & vbCrLf & "DEL DEDO MEÑIQUE " & vbCrLf & "DE LA MANO DERECHA", ShowMsgImage.Alert)
                Exit Sub
            End If
            mandarDatos(Trim(txtId.Text), Trim(lbIDUsuarioSucursal.Text), "menique_der")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "lbMeniqueder_Click")
        End Try
    End Sub

    Private Sub txtUsuario_TextChanged(sender As Object, e As EventArgs) Handles txtUsuario.TextChanged
        ' Skipped when BuscarUsuario wrote the text, so loading a user does not pop the list open
        ' over the form.
        If Busqueda = False Then
            With mClassUsuario
                If txtUsuario.Text.Length > 0 Then
                    ' Matches active users whose login contains the trimmed text anywhere, for
                    ' example "an" finds both "juan" and "ana".
                    .LlenarGrid(cnx.DataTable("select * from usuario where usuario like '%" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "%' and status=1"))
                    .showList()
                Else
                    ' Deleting all text drops the selected user, so no finger can be enrolled
                    ' until a user is chosen again.
                    txtId.Text = ""
                    lbIDUsuarioSucursal.Text = ""
                    lbNombre.Text = ""
                End If
            End With
        End If
        ' The flag is reset on every change, so suppression lasts exactly one event.
        Busqueda = False
    End Sub


    Private Sub btnBuscarUsuario_Click(sender As Object, e As EventArgs) Handles btnBuscarUsuario.Click
        ' Clearing first means an empty selection leaves no ids from an earlier user behind.
        limpiar()
        ' Lists only users registered at this branch (IDSucursal) whose type is cashier, STIMER,
        ' delivery or substitute coordinator, and who are active in both usuario and
        ' usuariosucursal. The indices 0, 2 and 1 match the positions of ID_USUARIO, USUARIO and
        ' ID_SUCURSAL in the select list.
        ClassBusquedas.MuestraUsuario(cnx.DataTable(" select U.ID_USUARIO,u.ID_SUCURSAL, " & _
                                                    " U.USUARIO AS USUARIO, U.NOMBRE as NOMBRE, U.APELLIDO AS APELLIDO, U.CAJA , TU.TIPO, " & _
                                                    " if(US.STATUS=0,'INACTIVO','ACTIVO') AS STATUS   " & _
                                                    "from usuario U  " & _
                                                    " inner join tipousuario tu on (tu.ID_TIPOUSUARIO = u.ID_TIPOUSUARIO) " & _
                                                    " INNER JOIN USUARIOSUCURSAL US ON (US.ID_USUARIO = U.ID_USUARIO AND US.ID_USUARIOSUCURSALALTA = U.ID_SUCURSAL) " & _
                                                    " INNER JOIN SUCURSAL S ON (S.ID_SUCURSAL = US.ID_SUCURSAL) " & _
                                                    "WHERE US.ID_SUCURSAL= " & IDSucursal & " " & _
                                                    " AND (TU.cajero=1 or STIMER=1 OR REPARTIDOR=1 /*OR COORDINADORSUCURSAL=1*/ OR COORDINADORSUCURSALSUPLENTE=1) " & _
                                                    "and US.STATUS=1 and u.status=1;"), txtId, txtUsuario, lbIDUsuarioSucursal, 0, 2, 1, Me, 5, True)
        ' Both ids must have been filled by the list before the full record is reloaded.
        If txtId.Text.Length > 0 And lbIDUsuarioSucursal.Text.Length > 0 Then
            BuscarUsuario()
        End If
    End Sub
    Public Sub BuscarUsuario()
        Try
            Dim rs As MySqlDataReader
            ' Raised before any field is written so the txtUsuario change below does not start a
            ' new search.
            Busqueda = True
            If Trim(txtId.Text).Length > 0 And Trim(lbIDUsuarioSucursal.Text) > 0 Then
                ' The name is joined as nombre, a space and apellido, with a null apellido turned
                ' into empty text, for example "ANA" and null give "ANA ".
                rs = cnx.consulta("select id_usuario,id_sucursal,usuario,concat(nombre,' ',ifnull(apellido,'')) as nombre from usuario where id_usuario='" & MySqlHelper.EscapeString(Trim(txtId.Text)) & "' and id_sucursal='" & MySqlHelper.EscapeString(Trim(lbIDUsuarioSucursal.Text)) & "' and status=1; ")
                If rs.HasRows Then
                    While rs.Read()
                        ' Each column is checked for DBNull and a null becomes empty text; if
                        ' several rows matched, the last one read stays in the fields.
                        If rs.GetValue(0) IsNot DBNull.Value Then
                            txtId.Text = rs.GetValue(0)
                        Else
                            txtId.Text = ""
                        End If
                        If rs.GetValue(1) IsNot DBNull.Value Then
                            lbIDUsuarioSucursal.Text = rs.GetValue(1)
                        Else
                            lbIDUsuarioSucursal.Text = ""
                        End If
                        If rs.GetValue(2) IsNot DBNull.Value Then
                            txtUsuario.Text = rs.GetValue(2)
                        Else
                            txtUsuario.Text = ""
                        End If
                        If rs.GetValue(3) IsNot DBNull.Value Then
                            lbNombre.Text = "NOMBRE: " & rs.GetValue(3)
                        Else
                            lbNombre.Text = ""
                        End If
                    End While
                End If
                ' The reader is closed before Desconecta so the connection can be released once
                ' reading is done.
                rs.Close()
                cnx.Desconecta()
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "BuscarUsuario()")
        End Try
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        ' Starts a new selection from empty fields.
        limpiar()
    End Sub
    Private Sub DataGridBusquedaUsuario_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridBusquedaUsuario.KeyPress
        Try
            ' Lets the user keep typing while the grid has focus: letters and digits are appended,
            ' code 8 (backspace) drops the last character, for example "ana" becomes "an", and
            ' code 32 appends a space. Each change raises txtUsuario_TextChanged, which refreshes
            ' the list.
            If Char.IsLetter(e.KeyChar) Or Char.IsNumber(e.KeyChar) Then
                txtUsuario.Text = txtUsuario.Text & e.KeyChar
            ElseIf e.KeyChar = Convert.ToChar(8) Then
                If txtUsuario.Text.Length > 0 Then
                    txtUsuario.Text = Mid(txtUsuario.Text, 1, Len(txtUsuario.Text) - 1)
                End If
            ElseIf e.KeyChar = Convert.ToChar(32) Then
                txtUsuario.Text = txtUsuario.Text & " "
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "DataGridBusquedaUsuario_KeyPress")
        End Try
    End Sub
    Private Sub DataGridBusquedaUsuario_Leave(sender As Object, e As EventArgs) Handles DataGridBusquedaUsuario.Leave
        ' Returns focus to the text box so typing goes on in the search field.
        txtUsuario.Focus()
    End Sub
    Private Sub FormRegistrosHuella_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Built here, before any typing can reach txtUsuario_TextChanged, which uses it; Iniciar
        ' links the text box with the grid that shows the matches.
        mClassUsuario = New BusquedaGrid
        With mClassUsuario
            .Iniciar(txtUsuario, DataGridBusquedaUsuario)
            .AltoLista = 400
            .ColumnaDefault = 1
            .ShowToolTip = False
            .ShowDialog = True
            .Forma = 33
        End With
    End Sub
    Private Sub lbMeniqueIzq_Click(sender As Object, e As EventArgs) Handles lbMeniqueIzq.Click
        Try
            ' Same duplicate check and hand-off, for finger code menique_izq, which F1 triggers.
            If cnx.devolverRegistro(Me.Name, "select id_usuario_huella from usuario_huella where id_usuario='" & MySqlHelper.EscapeString(Trim(txtId.Text)) & "' and id_usuariosucursal='" & MySqlHelper.EscapeString(Trim(lbIDUsuarioSucursal.Text)) & "' and status=1 and dedo='menique_izq' limit 1;") Then
                ShowMessage.ShowMsg("YA SE HA REGISTRADO LA HUELLA " & vbCrLf & "DEL DEDO MEÑIQUE " & vbCrLf & "DE LA MANO IZQUIERDA", ShowMsgImage.Alert)
                Exit Sub
            End If
            mandarDatos(Trim(txtId.Text), Trim(lbIDUsuarioSucursal.Text), "menique_izq")
        Catch ex As Exception
            cnx.Log(ex.Message, Me.Name, "LinkLabel5_Click")
        End Try
    End Sub
End Class
