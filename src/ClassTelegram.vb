' Sends text messages through the Telegram Bot API sendMessage method, using bot tokens and chat
' ids stored in the grupostelegram and gruposbottelegram tables. The constructor loads the names
' of eight active groups into the pr fields so callers can pass one of them to configuraMensaje.
' configuraMensaje looks up the token and chat id and stores them, with the text, in the shared
' token, destino and mensaje fields. It then calls enviarMensaje, which builds the request from
' those fields, so they must be set before each send.
Imports MySql.Data.MySqlClient

Public Class ClassTelegram

    Dim cnx As New ClassConexion
    ''' <summary>
    ''' Request state shared by configuraMensaje and enviarMensaje. token, destino and mensaje hold
    ''' the values for the next send and are overwritten for each recipient.
    ''' </summary>
    Dim peticion As System.Net.HttpWebRequest
    Dim respuesta As System.Net.HttpWebResponse
    Dim token, destino, mensaje As String

    ''' <summary>
    ''' Each field starts as an empty string and keeps it if the constructor throws before reaching
    ''' that lookup.
    ''' </summary>
    Public prOperativo As String = ""
    Public prMantenimiento As String = ""
    Public prDireccion As String = ""
    Public prGerencia As String = ""
    Public prSistemas As String = ""
    Public prCallCenter As String = ""
    Public prRecursosHumanos As String = ""
    Public prMercadotecnia As String = ""

    ''' <summary>
    ''' Each field is filled from the active grupostelegram row with a fixed id from 3 to 10. One
    ''' Try covers all eight lookups, so an exception stops the remaining ones, which keep their
    ''' empty strings, and the object is still created.
    ''' </summary>
    Public Sub New()
        Try
            prOperativo = cnx.DevolverCAMPO("ClassTelegram", _
                                            "SELECT nombre " &
                                            "FROM grupostelegram " &
                                            "WHERE id_grupotelegram = 3 " &
                                            "AND status = 1;")

            prMantenimiento = cnx.DevolverCAMPO("ClassTelegram", _
                                            "SELECT nombre " &
                                            "FROM grupostelegram " &
                                            "WHERE id_grupotelegram = 4 " &
                                            "AND status = 1;")

            prDireccion = cnx.DevolverCAMPO("ClassTelegram", _
                                            "SELECT nombre " &
                                            "FROM grupostelegram " &
                                            "WHERE id_grupotelegram = 5 " &
                                            "AND status = 1;")

            prGerencia = cnx.DevolverCAMPO("ClassTelegram", _
                                            "SELECT nombre " &
                                            "FROM grupostelegram " &
                                            "WHERE id_grupotelegram = 6 " &
                                            "AND status = 1;")

            prSistemas = cnx.DevolverCAMPO("ClassTelegram", _
                                            "SELECT nombre " &
                                            "FROM grupostelegram " &
                                            "WHERE id_grupotelegram = 7 " &
                                            "AND status = 1;")

            prCallCenter = cnx.DevolverCAMPO("ClassTelegram", _
                                            "SELECT nombre " &
                                            "FROM grupostelegram " &
                                            "WHERE id_grupotelegram = 8 " &
                                            "AND status = 1;")

            prRecursosHumanos = cnx.DevolverCAMPO("ClassTelegram", _
                                            "SELECT nombre " &
                                            "FROM grupostelegram " &
                                            "WHERE id_grupotelegram = 9 " &
                                            "AND status = 1;")

            prMercadotecnia = cnx.DevolverCAMPO("ClassTelegram", _
                                            "SELECT nombre " &
                                            "FROM grupostelegram " &
                                            "WHERE id_grupotelegram = 10 " &
                                            "AND status = 1;")

        Catch ex As Exception
            cnx.Log(ex.ToString, "ClassTelegram", "New()")
        End Try
    End Sub

    ''' <summary>
    ''' Expect100Continue and TLS 1.2 are set on ServicePointManager, which affects every later web
    ''' request in the process, not only this one. The request URL carries the token, chat id and
    ''' text taken from the fields.
    ''' </summary>
    Public Sub enviarMensaje()
        Try
            System.Net.ServicePointManager.Expect100Continue = True
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
            peticion = CType(System.Net.WebRequest.Create(My.Settings.TelegramApi & "bot" & token & "/sendMessage?chat_id=" & destino & "&text=" & mensaje), System.Net.HttpWebRequest)
            ' GetResponse throws a WebException for an error status, such as an invalid token or
            ' chat id. It is caught and logged here, so the error does not reach the caller.
            ' Closing the response releases the connection.
            respuesta = CType(peticion.GetResponse, System.Net.HttpWebResponse)
            respuesta.Close()
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassTelegram", "enviarMensaje")
        End Try
    End Sub

    ''' <summary>
    ''' A non-empty grupo takes precedence over bot. With grupo set, one message goes to that group;
    ''' otherwise, with bot set, one message goes to each group joined to that bot; with both empty
    ''' nothing is sent. For example, a bot linked to three groups causes three sendMessage calls.
    ''' </summary>
    Public Sub configuraMensaje(grupo As String, bot As String, mensaje As String)
        Try

            Dim tabla As New DataTable

            If grupo <> "" Then


                token = cnx.DevolverCAMPO("ClassTelegram", _
                                          "SELECT gb.token " & _
                                         "FROM grupostelegram g " & _
                                         "INNER JOIN gruposbottelegram gb ON gb.ID_GRUPOSBOTTELEGRAM = g.ID_GRUPOSBOTTELEGRAM " & _
                                         "WHERE g.nombre = '" & MySqlHelper.EscapeString(grupo) & _
                                         "' AND g.status = 1 and gb.status = 1;")

                destino = cnx.DevolverCAMPO("ClassTelegram", _
                                           "SELECT id_grupo " & _
                                            "FROM grupostelegram " & _
                                            "WHERE nombre = '" & MySqlHelper.EscapeString(grupo) & "' AND status = 1;")
                ' Me. is needed because the parameter mensaje hides the field of the same name.
                ' The field receives the text prefixed with nSucursalCompleto and " - ".
                Me.mensaje = nSucursalCompleto & " - " & mensaje

                enviarMensaje()

            ElseIf bot <> "" Then

                ' Unlike the grupo branch, this query has no status condition, so groups and bots
                ' with any status are included.
                tabla = cnx.DataTable("SELECT g.id_grupotelegram, g.id_grupo, gb.TOKEN " & _
                                    "FROM grupostelegram g " & _
                                    "INNER JOIN gruposbottelegram gb ON gb.ID_GRUPOSBOTTELEGRAM = g.ID_GRUPOSBOTTELEGRAM " & _
                                    "WHERE gb.nombre = '" & MySqlHelper.EscapeString(bot) & "';")

                ' An empty table skips the loop. Each row overwrites token and destino before its
                ' own send.
                For i As Integer = 0 To tabla.Rows.Count - 1
                    token = tabla.Rows(i).Item("token")
                    destino = tabla.Rows(i).Item("id_grupo")
                    Me.mensaje = nSucursalCompleto & " - " & mensaje
                    enviarMensaje()
                Next

            End If

        Catch ex As Exception
            cnx.Log(ex.Message, "ClassTelegram", "configuraMensaje")
        End Try
    End Sub

End Class
