Imports Microsoft.VisualBasic.PowerPacks
Imports MySql.Data.MySqlClient

''' <summary>
''' The result is carried two ways: the Boolean permiso field, and DialogResult.OK on success. The
''' matched user and branch ids go into outside variables, and which ones get written depends on
''' opcion.
''' </summary>
Public Class FormAutorizacionesSimples
    ''' <summary>
    ''' Connection helper used for every query, for the single-value configuration lookups and for
    ''' error logging; Desconecta is called after each reader this form opens is closed.
    ''' </summary>
    Private cnx As New ClassConexion
    ''' <summary>
    ''' Chooses the role check in validar and the label text in limpiarVariables. The matched values
    ''' are STEAMER, COORDINADOR, CAJERO-COORDINADOR, REPARTIDOR, GENERAL, SUPERVISOR, MERMA,
    ''' MERMARETIRADA, AUTORIZAPEDIDOAUTOMATICO, SOLO-COORDINADOR, COORDINADOR-SUPLENTE and VALORES.
    ''' Any other value, including an unset one, is denied. It must be set before the form is shown,
    ''' because Shown already uses it to build the label.
    ''' </summary>
    Public opcion As String
    ''' <summary>
    ''' Fingerprint checker; validar calls it only in fingerprint mode, after a user row matched,
    ''' passing that row's id_usuario and id_sucursal.
    ''' </summary>
    Dim huella As ClassHuella = New ClassHuella()
    ''' <summary>
    ''' Outcome of the latest validar call and also its return value. It is forced False at the
    ''' start of every validar call and by limpiarVariables. It becomes True only after a user row
    ''' matched and, in fingerprint mode, the fingerprint passed.
    ''' </summary>
    Public permiso As Boolean = False


    ''' <summary>
    ''' Enter in the user box behaves like pressing Aceptar. Asc of the typed character is compared
    ''' with Keys.Enter (13), and a blank or whitespace-only name is refused here before any query
    ''' runs.
    ''' </summary>
    Private Sub txtUsuario_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtUsuario.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then
            If Trim(txtUsuario.Text) = "" Then
                txtUsuario.Focus()
                ShowMsg("FAVOR DE INGRESAR SU USUARIO", ShowMsgImage.Alert)
            Else
                ' The KeyPressEventArgs is passed on as the EventArgs; btnAceptar_Click never
                ' reads sender or e, so this only reuses its logic.
                btnAceptar_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs one authorization attempt. It rejects an empty trimmed name, otherwise calls validar.
    ''' On success it swaps the P1/P2 visibility and sets DialogResult to OK, which closes the form
    ''' when it was opened as a modal dialog. On refusal it resets the form through
    ''' limpiarVariables, so the next attempt starts with an empty box, permiso False and zeroed
    ''' ids, then shows the denial message.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAceptar.Click
        Try
            If Trim(txtUsuario.Text) = "" Then
                ShowMsg("FAVOR DE INGRESAR SU USUARIO", ShowMsgImage.Alert)
                txtUsuario.Focus()
            Else
                ' validar both returns the answer and leaves it in permiso, and it fills the id
                ' variables belonging to the chosen role before returning.
                If validar() Then
                    P1.Visible = False
                    P2.Visible = True
                    Me.DialogResult = DialogResult.OK
                Else
                    txtUsuario.Focus()
                    ' Resetting before the message also restores the P1/P2 visibility, so a retry
                    ' starts from the same state as a freshly shown form.
                    limpiarVariables()
                    ShowMsg("EL USUARIO QUE INGRESO NO TIENE PERMISOS " & vbCrLf &
                            "PARA LA ACCIÓN QUE QUIERE REALIZAR", ShowMsgImage.Alert)
                End If
            End If

        Catch ex As Exception
            ' validar logs and swallows its own exceptions, so what reaches this handler comes
            ' from the checks and UI steps written here; only the message text is logged.
            cnx.Log(ex.Message, Me.Name, "btnAceptar_Click")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the form to its starting state. It sets the label text from opcion, clears permiso,
    ''' zeroes eight id variables, empties the box and restores the P1/P2 visibility. It does not
    ''' touch IDUsuarioMerma, IDUsuarioPedidoAutomatico or nombre_usuario; validar zeroes the first
    ''' two at the start of their cases and overwrites nombre_usuario in both outcomes of its cases.
    ''' </summary>
    Sub limpiarVariables()
        ' Trim turns an unset opcion into an empty string, so that case gets the plain label.
        ' Example: COORDINADOR gives "USUARIO COORDINADOR:", while GENERAL and VIDEOS keep
        ' "USUARIO:".
        If Trim(opcion).Length > 0 Then
            If opcion = "GENERAL" Or opcion = "VIDEOS" Then
                lbUsuario.Text = "USUARIO:"
            Else
                lbUsuario.Text = "USUARIO " & opcion & ":"
            End If
        Else
            lbUsuario.Text = "USUARIO:"
        End If

        ' Cleared together so a cancelled or refused attempt cannot leave an earlier user's ids
        ' behind for the code that reads them afterwards.
        permiso = False
        IDUsuariopaquete = 0
        IDUsuariopaqueteSuc = 0
        IDUsuarioSupervisor = 0
        IDUsuarioSupervisorSuc = 0
        IDSteamer = 0
        IDSteamerSuc = 0
        IDRepartidor = 0
        IDRepartidorSuc = 0
        ' The box is emptied along with the ids, so the same form instance can be reused without
        ' showing the previous user name.
        txtUsuario.Text = ""
        P1.Visible = True
        P2.Visible = False
    End Sub

    ''' <summary>
    ''' Resetting on every Shown event means a form instance shown again starts with no leftover
    ''' user, permiso or ids, with the caret in the user box.
    ''' </summary>
    Private Sub FormAutorizaciones_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles MyBase.Shown
        limpiarVariables()
        txtUsuario.Focus()

    End Sub

    ''' <summary>
    ''' Looks up the typed user for the role in opcion, stores the answer in permiso and returns it.
    ''' Each case builds its query, reads at most one row (every query ends in LIMIT 0,1), checks
    ''' the fingerprint in fingerprint mode, then closes the reader and disconnects. Some cases run
    ''' a second query only when the first matched nobody. The username is trimmed and passed
    ''' through MySqlHelper.EscapeString before it is placed in the SQL text, so leading and
    ''' trailing spaces never affect the match.
    ''' </summary>
    Public Function validar() As Boolean
        ' Declared outside the Try so the Catch can still close a reader left open by a failed
        ' step.
        Dim rs As MySqlDataReader = Nothing
        Dim bandera As Boolean = False

        Try
            ' Forced False first, so every path that finds nobody, or leaves through Exit Function
            ' after a rejected fingerprint, ends denied. Exit Function returns the function's own
            ' default False rather than permiso, and both are False at that point.
            permiso = False

            ' bandera holds cnx.devolverRegistro's answer for the LECTOR_HUELLA query and acts as
            ' the fingerprint switch for every case below. It decides between the query without
            ' usuariosucursal and the one restricted to IDSucursal, and whether validarHuella must
            ' pass.
            bandera = cnx.devolverRegistro(Name, "select valor from configuracionesauditoria where configuracion='LECTOR_HUELLA' and valor=1;")

            ' Cases are chosen by exact string match on opcion; an unrecognized value reaches Case
            ' Else without any query.
            Select Case opcion
                ' Accepts a type with stimer, cajero, coordinadorsucursal or
                ' coordinadorsucursalsuplente set, and records the match in IDUsuariopaquete and
                ' IDUsuariopaqueteSuc.
                Case "STEAMER"
                    If bandera Then
                        ' Each correlated subquery returns the user's own id_tipousuario only when
                        ' that type has the flag set and status=1, so each equality is a flag test
                        ' on the user's own type. Example: type 7 with stimer=1 and status=1 makes
                        ' the first subquery return 7 and the row matches. If all four flags are
                        ' 0, every subquery returns no row, each comparison is NULL and the user
                        ' is excluded.
                        rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal FROM usuario u " &
                                     " INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario) " &
                                     " WHERE u.status=1 " &
                                     " AND u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' " &
                                     " and (tu.id_tipousuario = (select id_tipousuario from tipousuario where  stimer=1 and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1) or " &
                                     " tu.id_tipousuario = (select id_tipousuario from tipousuario where cajero=1  and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1) or " &
                                     " tu.id_tipousuario = (select id_tipousuario from tipousuario where  coordinadorsucursal=1 and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1) or " &
                                     " tu.id_tipousuario = (select id_tipousuario from tipousuario where coordinadorsucursalsuplente=1  and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1)) limit 0,1; ")
                    Else
                        ' Without the reader, the usuariosucursal join limits the match to users
                        ' assigned to IDSucursal. Both u.status and us.status must be 1.
                        rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal FROM usuario u" &
                                       " INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario) " &
                                       " inner join usuariosucursal us on (u.id_usuario = us.id_usuario) " &
                                       " WHERE us.id_sucursal='" & IDSucursal & "' and u.status=1 and us.status=1 " &
                                       " AND u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' " &
                                       " and (tu.id_tipousuario = (select id_tipousuario from tipousuario where stimer=1 and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1) or " &
                                       " tu.id_tipousuario = (select id_tipousuario from tipousuario where cajero=1 and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1) or " &
                                       " tu.id_tipousuario = (select id_tipousuario from tipousuario where coordinadorsucursal=1 and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1) or " &
                                       " tu.id_tipousuario = (select id_tipousuario from tipousuario where coordinadorsucursalsuplente=1 and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1)) limit 0,1; ")
                    End If

                    ' Column 0 is id_usuario and column 1 is the user's own id_sucursal; these are
                    ' what validarHuella receives and what gets stored below.
                    If rs.HasRows Then
                        rs.Read()

                        If bandera Then
                            ' A rejected fingerprint closes the reader and disconnects before
                            ' leaving, so nothing stays open. The function returns False, and the
                            ' id variables keep whatever values they held before this call.
                            If Not huella.validarHuella(rs.GetValue(0), rs.GetValue(1)) Then

                                rs.Close()
                                cnx.Desconecta()
                                Exit Function
                            End If
                        End If

                        ' The ids are written only after the fingerprint step has passed, so a
                        ' rejected fingerprint never leaves a user's ids recorded.
                        IDUsuariopaquete = rs.GetValue(0)
                        IDUsuariopaqueteSuc = rs.GetValue(1)
                        permiso = True
                    Else
                        ' Explicit zeros on a miss, so the package ids reflect this call even if
                        ' something set them after the last reset.
                        IDUsuariopaquete = 0
                        IDUsuariopaqueteSuc = 0
                        permiso = False
                    End If

                    ' Closed and disconnected before the fallback query below opens a new reader.
                    rs.Close()
                    cnx.Desconecta()

                    ' Runs only when the first lookup found nobody. It searches for cashier types
                    ' alone, in the same two modes, and writes the same two variables. A
                    ' fingerprint rejection in the first query has already exited, so it is not
                    ' retried here.
                    If Not permiso Then
                        If bandera Then
                            rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal FROM usuario u " &
                                        " INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario) " &
                                        " WHERE u.status=1 " &
                                        " AND u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' " &
                                        " and tu.id_tipousuario = (select id_tipousuario from tipousuario where  cajero=1 and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1) limit 0,1;")
                        Else
                            rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal FROM usuario u" &
                                      " INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario) " &
                                      " inner join usuariosucursal us on (u.id_usuario = us.id_usuario) " &
                                      " WHERE us.id_sucursal='" & IDSucursal & "' and u.status=1 and us.status=1 " &
                                      " AND u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' " &
                                      " and tu.id_tipousuario = (select id_tipousuario from tipousuario where cajero=1 and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1) limit 0,1;")
                        End If

                        If rs.HasRows Then
                            rs.Read()

                            If bandera Then
                                If Not huella.validarHuella(rs.GetValue(0), rs.GetValue(1)) Then

                                    rs.Close()
                                    cnx.Desconecta()
                                    Exit Function
                                End If
                            End If

                            IDUsuariopaquete = rs.GetValue(0)
                            IDUsuariopaqueteSuc = rs.GetValue(1)
                            permiso = True
                        Else
                            IDUsuariopaquete = 0
                            IDUsuariopaqueteSuc = 0
                            permiso = False
                        End If
                        rs.Close()
                        cnx.Desconecta()
                    End If

                ' Tries branch coordinators first and, only when none matches, substitute
                ' coordinators. Either success fills IDUsuarioSupervisor and
                ' IDUsuarioSupervisorSuc; a miss in both leaves them 0. Example: a user whose type
                ' has only coordinadorsucursalsuplente=1 fails the first query and is accepted by
                ' the second.
                Case "COORDINADOR"

                    If bandera Then
                        rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal FROM usuario u" &
                            " INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario) " &
                            " WHERE  u.status=1  " &
                            " AND u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' " &
                            " and tu.id_tipousuario = (select id_tipousuario from tipousuario where coordinadorsucursal=1 and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1) limit 0,1; ")
                    Else
                        rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal FROM usuario u" &
                            " INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario) " &
                            " inner join usuariosucursal us on (u.id_usuario = us.id_usuario) " &
                            " WHERE us.id_sucursal='" & IDSucursal & "' and u.status=1 and us.status=1 " &
                            " AND u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' " &
                            " and tu.id_tipousuario = (select id_tipousuario from tipousuario where coordinadorsucursal=1 and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1) limit 0,1; ")
                    End If

                    If rs.HasRows Then
                        rs.Read()

                        If bandera Then
                            If Not huella.validarHuella(rs.GetValue(0), rs.GetValue(1)) Then

                                rs.Close()
                                cnx.Desconecta()
                                Exit Function
                            End If
                        End If

                        IDUsuarioSupervisor = rs.GetValue(0)
                        IDUsuarioSupervisorSuc = rs.GetValue(1)
                        permiso = True
                    Else
                        IDUsuarioSupervisor = 0
                        IDUsuarioSupervisorSuc = 0
                        permiso = False
                    End If
                    rs.Close()
                    cnx.Desconecta()

                    ' Second lookup, reached only when the first one returned no row, for types
                    ' with coordinadorsucursalsuplente set.
                    If Not permiso Then
                        If bandera Then
                            rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal FROM usuario u" &
                               " INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario) " &
                               " WHERE u.status=1 " &
                               " AND u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' " &
                               " and tu.id_tipousuario = (select id_tipousuario from tipousuario where coordinadorsucursalsuplente=1 and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1) limit 0,1;")
                        Else
                            rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal FROM usuario u" &
                               " INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario) " &
                               " inner join usuariosucursal us on (u.id_usuario = us.id_usuario) " &
                               " WHERE us.id_sucursal='" & IDSucursal & "' and u.status=1 and us.status=1 " &
                               " AND u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' " &
                               " and tu.id_tipousuario = (select id_tipousuario from tipousuario where coordinadorsucursalsuplente=1 and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1) limit 0,1;")
                        End If

                        If rs.HasRows Then
                            rs.Read()

                            If bandera Then
                                If Not huella.validarHuella(rs.GetValue(0), rs.GetValue(1)) Then

                                    rs.Close()
                                    cnx.Desconecta()
                                    Exit Function
                                End If
                            End If

                            IDUsuarioSupervisor = rs.GetValue(0)
                            IDUsuarioSupervisorSuc = rs.GetValue(1)
                            permiso = True
                        Else
                            IDUsuarioSupervisor = 0
                            IDUsuarioSupervisorSuc = 0
                            permiso = False
                        End If
                        rs.Close()
                        cnx.Desconecta()
                    End If
                ' One query accepts a type with cajero, coordinadorsucursal or
                ' coordinadorsucursalsuplente set. The match always goes into the supervisor id
                ' pair, even when the user qualified only as a cashier.
                Case "CAJERO-COORDINADOR"
                    If bandera Then
                        rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal FROM usuario u" &
                            " INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario) " &
                            " WHERE  u.status=1  " &
                            " AND u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' " &
                            " and tu.id_tipousuario = (select id_tipousuario from tipousuario where (cajero = 1 OR (coordinadorsucursal = 1 OR COORDINADORSUCURSALSUPLENTE = 1))  and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1) limit 0,1; ")
                    Else
                        rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal FROM usuario u" &
                            " INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario) " &
                            " inner join usuariosucursal us on (u.id_usuario = us.id_usuario) " &
                            " WHERE us.id_sucursal='" & IDSucursal & "' and u.status=1 and us.status=1 " &
                            " AND u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' " &
                            " and tu.id_tipousuario = (select id_tipousuario from tipousuario where (cajero = 1 OR (coordinadorsucursal = 1 OR COORDINADORSUCURSALSUPLENTE = 1)) and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1) limit 0,1; ")
                    End If

                    If rs.HasRows Then
                        rs.Read()

                        If bandera Then
                            If Not huella.validarHuella(rs.GetValue(0), rs.GetValue(1)) Then

                                rs.Close()
                                cnx.Desconecta()
                                Exit Function
                            End If
                        End If

                        IDUsuarioSupervisor = rs.GetValue(0)
                        IDUsuarioSupervisorSuc = rs.GetValue(1)
                        permiso = True
                    Else
                        IDUsuarioSupervisor = 0
                        IDUsuarioSupervisorSuc = 0
                        permiso = False
                    End If
                    rs.Close()
                    cnx.Desconecta()

                    ' Runs only when the first query found nobody, using the same role condition
                    ' and the same two modes, and writes the same supervisor id pair.
                    If Not permiso Then
                        If bandera Then
                            rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal FROM usuario u" &
                               " INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario) " &
                               " WHERE u.status=1 " &
                               " AND u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' " &
                               " and tu.id_tipousuario = (select id_tipousuario from tipousuario where (cajero = 1 OR (coordinadorsucursal = 1 OR COORDINADORSUCURSALSUPLENTE = 1))  and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1) limit 0,1;")
                        Else
                            rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal FROM usuario u" &
                               " INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario) " &
                               " inner join usuariosucursal us on (u.id_usuario = us.id_usuario) " &
                               " WHERE us.id_sucursal='" & IDSucursal & "' and u.status=1 and us.status=1 " &
                               " AND u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' " &
                               " and tu.id_tipousuario = (select id_tipousuario from tipousuario where (cajero = 1 OR (coordinadorsucursal = 1 OR COORDINADORSUCURSALSUPLENTE = 1)) and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1) limit 0,1;")
                        End If

                        If rs.HasRows Then
                            rs.Read()

                            If bandera Then
                                If Not huella.validarHuella(rs.GetValue(0), rs.GetValue(1)) Then

                                    rs.Close()
                                    cnx.Desconecta()
                                    Exit Function
                                End If
                            End If

                            IDUsuarioSupervisor = rs.GetValue(0)
                            IDUsuarioSupervisorSuc = rs.GetValue(1)
                            permiso = True
                        Else
                            IDUsuarioSupervisor = 0
                            IDUsuarioSupervisorSuc = 0
                            permiso = False
                        End If
                        rs.Close()
                        cnx.Desconecta()
                    End If

                ' Reads the OPERATIVO COMO REPARTIDOR setting as text. Only the exact string "0"
                ' selects the repartidor=1 check; any other returned value selects the opposite
                ' check in the Else branch.
                Case "REPARTIDOR"
                    Dim operativoRepartidor As String = cnx.DevolverCAMPO(Name, "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';")

                    If operativoRepartidor = "0" Then
                        If bandera Then
                            rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal FROM usuario u " &
                                " INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario) " &
                                " WHERE  u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' and u.status=1 " &
                                " and tu.id_tipousuario = (select id_tipousuario from tipousuario " &
                                " where repartidor=1 and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1) limit 0,1; ")
                        Else
                            rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal FROM usuario u " &
                                " INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario) " &
                                " inner join usuariosucursal us on (u.id_usuario = us.id_usuario) " &
                                " WHERE us.id_sucursal='" & IDSucursal & "' and u.status=1 and us.status=1 " &
                                " AND u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' " &
                                " and tu.id_tipousuario = (select id_tipousuario from tipousuario " &
                                " where repartidor=1 and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1) limit 0,1; ")
                        End If

                    Else
                        ' Here the type must have repartidor<>1. Under SQL comparison a NULL
                        ' repartidor is excluded too, because NULL<>1 is not true.
                        If bandera Then
                            rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal FROM usuario u " &
                                " INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario) " &
                                " WHERE  u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' and u.status=1 " &
                                " and tu.id_tipousuario = (select id_tipousuario from tipousuario " &
                                " where repartidor<>1 and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1) limit 0,1; ")
                        Else
                            rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal FROM usuario u " &
                                " INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario) " &
                                " inner join usuariosucursal us on (u.id_usuario = us.id_usuario) " &
                                " WHERE u.status=1 and us.status=1 " &
                                " AND u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "'" &
                                " and us.id_sucursal = '" & IDSucursal & "' " &
                                " and tu.id_tipousuario = (select id_tipousuario from tipousuario " &
                                " where repartidor<>1 and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1) limit 0,1; ")
                        End If

                    End If
                    If rs.HasRows Then
                        rs.Read()

                        ' The fingerprint step sits after the query choice, so it applies to both
                        ' settings alike.
                        If bandera Then
                            If Not huella.validarHuella(rs.GetValue(0), rs.GetValue(1)) Then

                                rs.Close()
                                cnx.Desconecta()
                                Exit Function
                            End If
                        End If

                        ' The stored branch depends on the setting: with "0" it is the user's own
                        ' id_sucursal, otherwise it is the current IDSucursal. Example: user 40
                        ' with home branch 3, validated where IDSucursal is 5, gets
                        ' IDRepartidorSuc 3 with "0" and 5 otherwise.
                        If operativoRepartidor = "0" Then
                            IDRepartidor = rs.GetValue(0)
                            IDRepartidorSuc = rs.GetValue(1)
                        Else
                            IDRepartidor = rs.GetValue(0)
                            IDRepartidorSuc = IDSucursal
                        End If
                        permiso = True
                    Else
                        permiso = False
                        IDRepartidor = 0
                        IDRepartidorSuc = 0
                    End If
                    rs.Close()
                    cnx.Desconecta()

                ' No role condition: any active user matches, restricted to the current branch
                ' unless fingerprint mode is on. The third column joins nombre, apellido, user id
                ' and branch id with spaces; nombre N, apellido A, id 12 and branch 3 give "N A 12
                ' 3".
                Case "GENERAL"
                    If bandera Then
                        rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal,concat(nombre,' ',apellido,' ',u.id_usuario,' ',u.id_sucursal) as nombre FROM usuario u" &
                                    " INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario) " &
                                    " WHERE  u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' and u.status=1 " &
                                    " limit 0,1; ")
                    Else
                        rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal,concat(nombre,' ',apellido,' ',u.id_usuario,' ',u.id_sucursal) as nombre FROM usuario u" &
                                    " INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario) " &
                                    " inner join usuariosucursal us on (u.id_usuario = us.id_usuario) " &
                                    " WHERE us.id_sucursal='" & IDSucursal & "' and u.status=1 and us.status=1 " &
                                    " AND u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' " &
                                    " limit 0,1; ")
                    End If

                    If rs.HasRows Then
                        rs.Read()

                        If bandera Then
                            If Not huella.validarHuella(rs.GetValue(0), rs.GetValue(1)) Then

                                rs.Close()
                                cnx.Desconecta()
                                Exit Function
                            End If
                        End If

                        ' Writes straight into FormVentaNew.txtNombreConsumo through that form's
                        ' default instance, before this dialog closes, and before the ids and
                        ' permiso below are set.
                        FormVentaNew.txtNombreConsumo.Text = rs.GetValue(2)
                        IDUsuariopaquete = rs.GetValue(0)
                        IDUsuariopaqueteSuc = rs.GetValue(1)
                        permiso = True
                    Else
                        permiso = False
                        IDUsuariopaquete = 0
                        IDUsuariopaqueteSuc = 0
                    End If
                    rs.Close()
                    cnx.Desconecta()
                ' Only permiso is set. No id variable is written in either mode, so this case
                ' yields a plain yes or no, and a miss leaves the False set at the top of validar.
                Case "SUPERVISOR"

                    If bandera Then
                        rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal FROM usuario u" &
                            " INNER JOIN tipousuario tu ON (u.id_tipousuario = tu.id_tipousuario) " &
                            " WHERE  u.status=1  " &
                            " AND u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' " &
                            " AND tu.id_tipousuario = (SELECT id_tipousuario FROM tipousuario" &
                            " WHERE supervisor = 1 AND id_tipousuario = tu.id_tipousuario AND status = 1 LIMIT 0,1) LIMIT 0,1; ")

                        If rs.HasRows Then
                            rs.Read()

                            If bandera Then
                                If Not huella.validarHuella(rs.GetValue(0), rs.GetValue(1)) Then

                                    rs.Close()
                                    cnx.Desconecta()
                                    Exit Function
                                End If
                            End If

                            permiso = True
                        End If
                    Else
                        ' Without the reader there is no fingerprint step: a matching row for a
                        ' supervisor type linked to IDSucursal is enough to grant permission.
                        rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal FROM usuario u" &
                           " INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario) " &
                           " inner join usuariosucursal us on (u.id_usuario = us.id_usuario) " &
                           " WHERE us.id_sucursal='" & IDSucursal & "' and u.status=1 and us.status=1 " &
                           " AND u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' " &
                           " and tu.id_tipousuario = (select id_tipousuario from tipousuario where supervisor=1 and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1) limit 0,1; ")

                        If rs.HasRows Then
                            rs.Read()
                            permiso = True
                        End If
                    End If

                    ' One close and disconnect serves both branches, since each leaves its reader
                    ' in rs.
                    rs.Close()
                    cnx.Desconecta()
                ' IDUsuarioMerma is zeroed before the lookup because limpiarVariables does not
                ' reset it, so a miss leaves 0. Supervisor, branch-coordinator and
                ' substitute-coordinator types qualify, and only the user id is recorded, not the
                ' branch.
                Case "MERMA"
                    IDUsuarioMerma = 0

                    If bandera Then
                        ' Multi-line VB string literal; its line breaks and tabs reach MySQL as
                        ' ordinary whitespace inside the statement.
                        rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal
FROM usuario u
INNER JOIN tipousuario tu ON (u.id_tipousuario = tu.id_tipousuario)
WHERE u.status = 1
AND u.usuario = '" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' 
AND (tu.id_tipousuario = (SELECT id_tipousuario
							FROM tipousuario WHERE (supervisor = 1 OR COORDINADORSUCURSAL = 1 or coordinadorsucursalsuplente = 1)
                           AND id_tipousuario = tu.id_tipousuario AND status = 1 LIMIT 0,1)) LIMIT 0,1; ")

                        If rs.HasRows Then
                            rs.Read()

                            If bandera Then
                                If Not huella.validarHuella(rs.GetValue(0), rs.GetValue(1)) Then

                                    rs.Close()
                                    cnx.Desconecta()
                                    Exit Function
                                End If
                            End If

                            IDUsuarioMerma = rs.GetValue(0)
                            permiso = True
                        End If
                    Else
                        rs = cnx.consulta("SELECT u.id_usuario, u.id_sucursal
FROM usuario u
INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario)
INNER JOIN usuariosucursal us on (u.id_usuario = us.id_usuario)
WHERE us.id_sucursal='" & IDSucursal & "' and u.status=1 and us.status=1
AND u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "'
AND (tu.id_tipousuario = (SELECT id_tipousuario 
                           FROM tipousuario
                           WHERE(supervisor = 1 Or COORDINADORSUCURSAL = 1 Or coordinadorsucursalsuplente = 1)
							AND id_tipousuario=tu.id_tipousuario AND status=1 limit 0,1)) limit 0,1;")

                        If rs.HasRows Then
                            rs.Read()
                            IDUsuarioMerma = rs.GetValue(0)
                            permiso = True
                        End If
                    End If
                    rs.Close()
                    cnx.Desconecta()

                ' Filters on usuario.ID_PERFIL against a fixed list instead of tipousuario flags,
                ' and never joins usuariosucursal, so the branch is checked in neither mode. The
                ' two branches send the same SQL and differ only by the fingerprint step.
                ' IDUsuarioMerma is zeroed first so a miss leaves 0.
                Case "MERMARETIRADA"
                    IDUsuarioMerma = 0

                    If bandera Then
                        rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal
FROM usuario u
WHERE u.usuario = '" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' 
AND u.status = 1 AND u.ID_PERFIL IN (5,6,20,25,30) LIMIT 0,1; ")

                        If rs.HasRows Then
                            rs.Read()

                            If bandera Then
                                If Not huella.validarHuella(rs.GetValue(0), rs.GetValue(1)) Then

                                    rs.Close()
                                    cnx.Desconecta()
                                    Exit Function
                                End If
                            End If

                            IDUsuarioMerma = rs.GetValue(0)
                            permiso = True
                        End If
                    Else
                        rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal
FROM usuario u
WHERE u.usuario = '" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' 
AND u.status = 1 AND u.ID_PERFIL IN (5,6,20,25,30) LIMIT 0,1; ")

                        If rs.HasRows Then
                            rs.Read()
                            IDUsuarioMerma = rs.GetValue(0)
                            permiso = True
                        End If
                    End If
                    rs.Close()
                    cnx.Desconecta()
                ' Same pattern as MERMARETIRADA with its own ID_PERFIL list and no branch check;
                ' the user id goes to IDUsuarioPedidoAutomatico, which is zeroed first so a miss
                ' leaves 0.
                Case "AUTORIZAPEDIDOAUTOMATICO"
                    IDUsuarioPedidoAutomatico = 0
                    If bandera Then
                        rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal
FROM usuario u
WHERE u.usuario = '" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' 
AND u.status = 1 AND u.ID_PERFIL IN (2,4) LIMIT 0,1; ")

                        If rs.HasRows Then
                            rs.Read()


                            If bandera Then
                                If Not huella.validarHuella(rs.GetValue(0), rs.GetValue(1)) Then

                                    rs.Close()
                                    cnx.Desconecta()
                                    Exit Function
                                End If
                            End If
                            IDUsuarioPedidoAutomatico = rs.GetValue(0)
                            permiso = True
                        End If
                    Else
                        rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal
FROM usuario u
WHERE u.usuario = '" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' 
AND u.status = 1 AND u.ID_PERFIL IN (2,4) LIMIT 0,1; ")

                        If rs.HasRows Then
                            rs.Read()
                            IDUsuarioPedidoAutomatico = rs.GetValue(0)
                            permiso = True
                        End If
                    End If
                    rs.Close()
                    cnx.Desconecta()
                ' Unlike most cases, both modes keep the usuariosucursal join, so the user must
                ' belong to IDSucursal even when the reader is on. Only coordinadorsucursal types
                ' match. The third column (nombre and apellido joined by a space) goes to
                ' nombre_usuario, and a miss clears it to an empty string along with the
                ' supervisor ids.
                Case "SOLO-COORDINADOR"

                    If bandera Then
                        rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal, concat(u.nombre,' ',u.apellido) as nombre " &
                            " FROM usuario u" &
                            " INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario) " &
                            " inner join usuariosucursal us on (u.id_usuario = us.id_usuario) " &
                            " WHERE u.status=1 and us.id_sucursal='" & IDSucursal & "' and us.status=1 " &
                            " AND u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' " &
                            " and tu.id_tipousuario = (select id_tipousuario from tipousuario where (coordinadorsucursal = 1) and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1) limit 0,1; ")

                        If rs.HasRows Then
                            rs.Read()
                            If bandera Then
                                If Not huella.validarHuella(rs.GetValue(0), rs.GetValue(1)) Then

                                    rs.Close()
                                    cnx.Desconecta()
                                    Exit Function
                                End If
                            End If
                            IDUsuarioSupervisor = rs.GetValue(0)
                            IDUsuarioSupervisorSuc = rs.GetValue(1)
                            nombre_usuario = rs.GetValue(2)
                            permiso = True
                        Else
                            IDUsuarioSupervisor = 0
                            IDUsuarioSupervisorSuc = 0
                            nombre_usuario = ""
                            permiso = False
                        End If
                    Else
                        rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal, concat(u.nombre,' ',u.apellido) as nombre " &
                            " FROM usuario u" &
                            " INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario) " &
                            " inner join usuariosucursal us on (u.id_usuario = us.id_usuario) " &
                            " WHERE u.status=1 and us.id_sucursal='" & IDSucursal & "' and us.status=1 " &
                            " AND u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' " &
                            " and tu.id_tipousuario = (select id_tipousuario from tipousuario where (coordinadorsucursal = 1) and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1) limit 0,1; ")

                        If rs.HasRows Then
                            rs.Read()
                            IDUsuarioSupervisor = rs.GetValue(0)
                            IDUsuarioSupervisorSuc = rs.GetValue(1)
                            nombre_usuario = rs.GetValue(2)
                            permiso = True
                        Else
                            IDUsuarioSupervisor = 0
                            IDUsuarioSupervisorSuc = 0
                            nombre_usuario = ""
                            permiso = False
                        End If

                    End If

                    rs.Close()
                    cnx.Desconecta()

                ' Same shape as SOLO-COORDINADOR, including the branch join in both modes, except
                ' that one query accepts a type with either coordinadorsucursal or
                ' coordinadorsucursalsuplente set.
                Case "COORDINADOR-SUPLENTE"

                    If bandera Then
                        rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal, concat(u.nombre,' ',u.apellido) as nombre " &
                            " FROM usuario u" &
                            " INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario) " &
                            " inner join usuariosucursal us on (u.id_usuario = us.id_usuario) " &
                            " WHERE u.status=1 and us.id_sucursal='" & IDSucursal & "' and us.status=1 " &
                            " AND u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' " &
                            " and tu.id_tipousuario = (select id_tipousuario from tipousuario where (coordinadorsucursal = 1 OR COORDINADORSUCURSALSUPLENTE = 1) and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1) limit 0,1; ")

                        If rs.HasRows Then
                            rs.Read()
                            If bandera Then
                                If Not huella.validarHuella(rs.GetValue(0), rs.GetValue(1)) Then

                                    rs.Close()
                                    cnx.Desconecta()
                                    Exit Function
                                End If
                            End If
                            IDUsuarioSupervisor = rs.GetValue(0)
                            IDUsuarioSupervisorSuc = rs.GetValue(1)
                            nombre_usuario = rs.GetValue(2)
                            permiso = True
                        Else
                            IDUsuarioSupervisor = 0
                            IDUsuarioSupervisorSuc = 0
                            nombre_usuario = ""
                            permiso = False
                        End If
                    Else
                        rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal, concat(u.nombre,' ',u.apellido) as nombre " &
                            " FROM usuario u" &
                            " INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario) " &
                            " inner join usuariosucursal us on (u.id_usuario = us.id_usuario) " &
                            " WHERE u.status=1 and us.id_sucursal='" & IDSucursal & "' and us.status=1 " &
                            " AND u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' " &
                            " and tu.id_tipousuario = (select id_tipousuario from tipousuario where (coordinadorsucursal = 1 OR COORDINADORSUCURSALSUPLENTE = 1) and id_tipousuario=tu.id_tipousuario and status=1 limit 0,1) limit 0,1; ")

                        If rs.HasRows Then
                            rs.Read()
                            IDUsuarioSupervisor = rs.GetValue(0)
                            IDUsuarioSupervisorSuc = rs.GetValue(1)
                            nombre_usuario = rs.GetValue(2)
                            permiso = True
                        Else
                            IDUsuarioSupervisor = 0
                            IDUsuarioSupervisorSuc = 0
                            nombre_usuario = ""
                            permiso = False
                        End If
                    End If

                    rs.Close()
                    cnx.Desconecta()
                ' Works like GENERAL with one extra condition, usuario.ID_PERFIL = 25. It writes
                ' the same joined name, surname and id text into FormVentaNew.txtNombreConsumo and
                ' the package id pair.
                Case "VALORES"
                    If bandera Then
                        rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal,concat(nombre,' ',apellido,' ',u.id_usuario,' ',u.id_sucursal) as nombre FROM usuario u" &
                                    " INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario) " &
                                    " WHERE  u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' and u.status=1 AND U.ID_PERFIL = 25 " &
                                    " limit 0,1; ")
                    Else
                        rs = cnx.consulta(" SELECT u.id_usuario, u.id_sucursal,concat(nombre,' ',apellido,' ',u.id_usuario,' ',u.id_sucursal) as nombre FROM usuario u" &
                                    " INNER JOIN tipousuario tu on (u.id_tipousuario = tu.id_tipousuario) " &
                                    " inner join usuariosucursal us on (u.id_usuario = us.id_usuario) " &
                                    " WHERE us.id_sucursal='" & IDSucursal & "' and u.status=1 and us.status=1 " &
                                    " AND u.usuario ='" & MySqlHelper.EscapeString(Trim(txtUsuario.Text)) & "' AND U.ID_PERFIL = 25 " &
                                    " limit 0,1; ")
                    End If

                    If rs.HasRows Then
                        rs.Read()

                        If bandera Then
                            If Not huella.validarHuella(rs.GetValue(0), rs.GetValue(1)) Then

                                rs.Close()
                                cnx.Desconecta()
                                Exit Function
                            End If
                        End If

                        FormVentaNew.txtNombreConsumo.Text = rs.GetValue(2)
                        IDUsuariopaquete = rs.GetValue(0)
                        IDUsuariopaqueteSuc = rs.GetValue(1)
                        permiso = True
                    Else
                        permiso = False
                        IDUsuariopaquete = 0
                        IDUsuariopaqueteSuc = 0
                    End If
                    rs.Close()
                    cnx.Desconecta()
                ' Unknown opcion: no query runs, no id variable changes, and the function returns
                ' False.
                Case Else
                    permiso = False
            End Select

        Catch ex As Exception
            ' Logs the message plus the full exception text. The reader is closed only if one
            ' exists and is still open, because the failure may come before any query was issued.
            ' The function then returns whatever value permiso had reached.
            cnx.Log(ex.Message & " " & ex.ToString, Me.Name, "validar()")
            If rs IsNot Nothing AndAlso Not rs.IsClosed Then rs.Close()
            cnx.Desconecta()
        End Try

        Return permiso


    End Function

    ''' <summary>
    ''' Clears permiso and the id variables before closing, so code reading them after a cancel sees
    ''' no authorization.
    ''' </summary>
    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
        limpiarVariables()

        Me.Close()
    End Sub

    ''' <summary>
    ''' Escape takes the same path as the Cancel button, including the reset of permiso and the ids.
    ''' </summary>
    Private Sub FormAutorizaciones_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            btnCancelar_Click(sender, e)
        End If
    End Sub
End Class
