''' <summary>
''' Turns DataTable rows into HTML table rows, wraps them in a fixed page template and emails the
''' result over SMTP on port 587 with SSL. ArmarCorreo and ArmarCorreoInventario are the public
''' entry points: each sends nothing for an empty table, and otherwise passes the concatenated rows
''' to a private sender. That sender builds the page, reads the SMTP host and a comma-separated
''' recipient list through the shared ClassConexion, and sends one message. Blank recipient entries
''' are skipped, nothing is sent when none remain, and SMTP failures show up as a message box rather
''' than a return value.
''' </summary>
Public Class ClassCorreoSucesos
    ''' <summary>
    ''' Inside the senders, locals of the same names shadow both the class-level message and smtp,
    ''' and those locals are the objects that are actually sent and disposed.
    ''' </summary>
    Dim message As New System.Net.Mail.MailMessage
    Dim smtp As New System.Net.Mail.SmtpClient
    ''' <summary>
    ''' One connection helper shared by every configuration and recipient query in the class.
    ''' </summary>
    Dim cnx As ClassConexion = New ClassConexion

    ''' <summary>
    ''' Builds the six-column event table; opcionCorreos is passed through to Envia_Notificacion,
    ''' where it selects the recipient list, and an empty Datos produces no email.
    ''' </summary>
    Public Sub ArmarCorreo(ByVal Titulo As String, ByVal Datos As DataTable, Optional ByVal opcionCorreos As Short = 0)
        Dim mensajeCorreo As String = ""

        If Datos.Rows.Count > 0 Then
            For Each Fila In Datos.Rows

                ' Columns are read by position in the order 3, 2, 4, 5, 6, 7, matching the
                ' templateCorreo headers Sucursal, Sistema, Suceso, Detalles, Usuario, Fecha y
                ' Hora; columns 0 and 1 are not read, so a table with fewer than eight columns
                ' fails here.
                mensajeCorreo &= "<tr>" &
                     "<td align='center' style='padding: 5px;'>" & Fila(3) & "</td> " &
                     "<td align='center' style='padding: 5px;'>" & Fila(2) & "</td> " &
                     "<td align='center' style='padding: 5px;'>" & Fila(4) & "</td> " &
                     "<td align='center' style='padding: 5px;'>" & Fila(5) & "</td> " &
                     "<td align='center' style='padding: 5px;'>" & Fila(6) & "</td> " &
                     "<td align='center' style='padding: 5px;'>" & Fila(7) & "</td></tr> "


            Next
            ' All rows go into a single message, so ten rows yield one email with ten table rows.
            Envia_Notificacion(Titulo, mensajeCorreo, opcionCorreos)
        End If
    End Sub

    ''' <summary>
    ''' Builds the three-column inventory table, sent to the CORREO_PEDIDOAUTOMATICO recipients; an
    ''' empty Datos produces no email.
    ''' </summary>
    Public Sub ArmarCorreoInventario(ByVal Titulo As String, ByVal Datos As DataTable)
        Dim mensajeCorreo As String = ""

        If Datos.Rows.Count > 0 Then
            For Each Fila In Datos.Rows

                ' Columns 0, 1 and 2 feed the IDENTIFICADOR, ARTICULO and DIFERENCIA headers of
                ' templateCorreoInventario in that order.
                mensajeCorreo &= "<tr>" &
                     "<td align='center' style='padding: 5px;'>" & Fila(0) & "</td> " &
                     "<td align='center' style='padding: 5px;'>" & Fila(1) & "</td> " &
                     "<td align='center' style='padding: 5px;'>" & Fila(2) & "</td></tr> "


            Next
            Envia_NotificacionInventario(Titulo, mensajeCorreo)
        End If

    End Sub

    ''' <summary>
    ''' Builds the full page with templateCorreo, looks up the SMTP host and a recipient list chosen
    ''' by opcionCorreos, then sends one message to every non-blank address in that list.
    ''' </summary>
    Private Sub Envia_Notificacion(ByVal Titulo As String, ByVal CorreoMensaje As String, Optional ByVal opcionCorreos As Short = 0)
        Dim plantillaCorreo = templateCorreo(Titulo, CorreoMensaje)
        Dim direcciones() As String
        Dim COR As String
        Dim HOST As String
        Dim smtp As New System.Net.Mail.SmtpClient
        Dim message As New System.Net.Mail.MailMessage

        COR = ""
        ' The host comes from the same configuration row that ClassCorreo.Envia_Correo reads.
        HOST = cnx.DevolverCAMPO("ClassCorreoSucesos", "Select valor from configuracionesauditoria where configuracion = 'IP o HOST CORREO ELECTRONICO'")
        ' Options 1 to 5 pick active correosync subscribers flagged ALERTARMEDICIONES,
        ' VENTASINEXISTENCIASUC, CORTEDIARIOFINAL, DIFERENCIADINERO or DIFERENCIAINVENTARIO
        ' respectively; any other value, including the default 0, uses the configured CORREO
        ' INCIDENCIAS list.
        If opcionCorreos = 1 Then
            ' The script resets @PivotCorreos, groups the matching addresses so each appears once,
            ' collapses them into one comma-separated string with GROUP_CONCAT and returns it from
            ' the final SELECT; for example three matching rows holding two distinct addresses
            ' give a two-entry list. MySQL cuts GROUP_CONCAT output at group_concat_max_len.
            COR = cnx.DevolverCAMPO("ClassCorreoSucesos", "SET @PivotCorreos = '';
SELECT
  GROUP_CONCAT(
       CONCAT(
            t.correo
            )
  ) INTO @PivotCorreos
FROM
  (SELECT correo
	FROM correosync
	WHERE status = 1 AND ALERTARMEDICIONES = 1
	GROUP BY correo) t;
SELECT @PivotCorreos;")
        ElseIf opcionCorreos = 2 Then
            ' Same script as option 1, filtered on VENTASINEXISTENCIASUC.
            COR = cnx.DevolverCAMPO("ClassCorreoSucesos", "SET @PivotCorreos = '';
SELECT
  GROUP_CONCAT(
       CONCAT(
            t.correo
            )
  ) INTO @PivotCorreos
FROM
  (SELECT correo
	FROM correosync
	WHERE status = 1 AND VENTASINEXISTENCIASUC = 1
	GROUP BY correo) t;
SELECT @PivotCorreos;")
        ElseIf opcionCorreos = 3 Then
            ' Same script, filtered on CORTEDIARIOFINAL.
            COR = cnx.DevolverCAMPO("ClassCorreoSucesos", "SET @PivotCorreos = '';
SELECT
  GROUP_CONCAT(
       CONCAT(
            t.correo
            )
  ) INTO @PivotCorreos
FROM
  (SELECT correo
	FROM correosync
	WHERE status = 1 AND CORTEDIARIOFINAL = 1
	GROUP BY correo) t;
SELECT @PivotCorreos;")
        ElseIf opcionCorreos = 4 Then
            ' Same script, filtered on DIFERENCIADINERO.
            COR = cnx.DevolverCAMPO("ClassCorreoSucesos", "SET @PivotCorreos = '';
SELECT
  GROUP_CONCAT(
       CONCAT(
            t.correo
            )
  ) INTO @PivotCorreos
FROM
  (SELECT correo
	FROM correosync
	WHERE status = 1 AND DIFERENCIADINERO = 1
	GROUP BY correo) t;
SELECT @PivotCorreos;")
        ElseIf opcionCorreos = 5 Then
            ' Same script, filtered on DIFERENCIAINVENTARIO.
            COR = cnx.DevolverCAMPO("ClassCorreoSucesos", "SET @PivotCorreos = '';
SELECT
  GROUP_CONCAT(
       CONCAT(
            t.correo
            )
  ) INTO @PivotCorreos
FROM
  (SELECT correo
	FROM correosync
	WHERE status = 1 AND DIFERENCIAINVENTARIO = 1
	GROUP BY correo) t;
SELECT @PivotCorreos;")
        Else
            ' Uses LIKE, so any configuracion whose name contains CORREO INCIDENCIAS matches; the
            ' stored valor is expected in the same comma-separated form that the pivot queries
            ' produce.
            COR = cnx.DevolverCAMPO("ClassCorreoSucesos", "Select valor from configuracionesauditoria where configuracion like '%CORREO INCIDENCIAS%'")
        End If

        ' Splitting on commas turns a list of one address, an empty slot and another address into
        ' three entries; the check below drops the empty one.
        direcciones = COR.Split(",")

        ' With EnableSsl on port 587 the client upgrades the connection with STARTTLS before
        ' sending credentials.
        With smtp
            .Credentials = New System.Net.NetworkCredential("notificaciones@empresa.example", "<CONTRASENA_CORREO>")
            .Host = HOST
            .Port = 587
            .EnableSsl = True
        End With

        With message
            For i As Integer = 0 To direcciones.Length - 1
                ' Trim is used only for the blank test, so the entry is added untrimmed;
                ' MailAddressCollection.Add throws on a malformed address here, outside the Try,
                ' so that error reaches the caller.
                If direcciones(i).Trim() <> "" Then .To.Add(direcciones(i))

            Next

            .From = New System.Net.Mail.MailAddress("notificaciones@empresa.example", "Notificaciones Empresa", System.Text.Encoding.UTF8)
            .Subject = Titulo
            .SubjectEncoding = System.Text.Encoding.UTF8
            .Body = plantillaCorreo
            .IsBodyHtml = True
            .BodyEncoding = System.Text.Encoding.UTF8
            .Priority = System.Net.Mail.MailPriority.Normal

            Try
                ' Sets the process-wide certificate check on ServicePointManager, accepting a
                ' server certificate only when it has no policy errors.
                System.Net.ServicePointManager.ServerCertificateValidationCallback = Function(s As Object, certificate As System.Security.Cryptography.X509Certificates.X509Certificate, chain As System.Security.Cryptography.X509Certificates.X509Chain, sslPolicyErrors As System.Net.Security.SslPolicyErrors) sslPolicyErrors = System.Net.Security.SslPolicyErrors.None
                ' With no usable recipient the message is dropped without any notice.
                If .To.Count > 0 Then smtp.Send(message)

            Catch ex As System.Net.Mail.SmtpException
                ' Only SmtpException is caught; its full text is shown to the user and the sub
                ' still returns normally, so callers cannot tell the send failed.
                MessageBox.Show(ex.ToString(), "Error!", MessageBoxButtons.OK)

            End Try
        End With
        ' Disposal follows the With block, so it runs after a successful send or a caught
        ' SmtpException but is skipped if any other exception leaves the method.
        message.Dispose()
        smtp.Dispose()
    End Sub

    ''' <summary>
    ''' Same sending steps as Envia_Notificacion, but with the inventory template and a single fixed
    ''' recipient list taken from the CORREO_PEDIDOAUTOMATICO configuration row.
    ''' </summary>
    Private Sub Envia_NotificacionInventario(ByVal Titulo As String, ByVal CorreoMensaje As String)
        Dim plantillaCorreo = templateCorreoInventario(Titulo, CorreoMensaje)
        Dim direcciones() As String
        Dim COR As String
        Dim HOST As String
        Dim smtp As New System.Net.Mail.SmtpClient
        Dim message As New System.Net.Mail.MailMessage

        COR = cnx.DevolverCAMPO("ClassCorreoSucesos", "Select valor from configuracionesauditoria where configuracion = 'CORREO_PEDIDOAUTOMATICO'")
        HOST = cnx.DevolverCAMPO("ClassCorreoSucesos", "Select valor from configuracionesauditoria where configuracion = 'IP o HOST CORREO ELECTRONICO'")

        direcciones = COR.Split(",")

        With smtp
            .Credentials = New System.Net.NetworkCredential("notificaciones@empresa.example", "<CONTRASENA_CORREO>")
            .Host = HOST
            .Port = 587
            .EnableSsl = True
        End With

        With message
            For i As Integer = 0 To direcciones.Length - 1
                If direcciones(i).Trim() <> "" Then .To.Add(direcciones(i))

            Next

            .From = New System.Net.Mail.MailAddress("notificaciones@empresa.example", "Notificaciones Empresa", System.Text.Encoding.UTF8)
            .Subject = Titulo
            .SubjectEncoding = System.Text.Encoding.UTF8
            .Body = plantillaCorreo
            .IsBodyHtml = True
            .BodyEncoding = System.Text.Encoding.UTF8
            .Priority = System.Net.Mail.MailPriority.Normal

            Try
                System.Net.ServicePointManager.ServerCertificateValidationCallback = Function(s As Object, certificate As System.Security.Cryptography.X509Certificates.X509Certificate, chain As System.Security.Cryptography.X509Certificates.X509Chain, sslPolicyErrors As System.Net.Security.SslPolicyErrors) sslPolicyErrors = System.Net.Security.SslPolicyErrors.None
                If .To.Count > 0 Then smtp.Send(message)

            Catch ex As System.Net.Mail.SmtpException
                ' As in Envia_Notificacion, only SmtpException is caught and shown; other
                ' exceptions propagate and bypass the Dispose calls below.
                MessageBox.Show(ex.ToString(), "Error!", MessageBoxButtons.OK)

            End Try
        End With
        message.Dispose()
        smtp.Dispose()
    End Sub

    ''' <summary>
    ''' Returns the inventory page: a full-width outer table holding an 800-pixel bordered table
    ''' with a dark header band showing the logo and titulo, a body table whose header row has three
    ''' columns, and a dark footer band.
    ''' </summary>
    Private Function templateCorreoInventario(ByVal titulo As String, ByVal contenido As String) As String
        Dim template As String = ""

        ' contenido is inserted directly after the header row, so it must consist of complete tr
        ' elements with three td cells each, as ArmarCorreoInventario produces; the
        ' tr:nth-child(even) rule shades every other row.
        template = "<!DOCTYPE html> " &
                   "<html language='es'> " &
                   "<head> " &
                    "<style> " &
                    "table { " &
                        "font-family: arial, sans-serif; " &
                        "border-collapse: collapse; " &
                        "width: 100%; " &
                    "} " &
                    "td, th { " &
                        "text-align: left; " &
                        "padding: 8px; " &
                    "} " &
                    "tr:nth-child(even) { " &
                        "background-color: #dddddd; " &
                    "} " &
                    "</style> " &
                     "<meta http-equiv='Content-Type' content='text/html; charset=UTF-8'/> " &
                     "<title>Correo electronico</title> " &
                     "<meta name='viewport' content='width=device-width, initial-scale=1.0'/> " &
                   "</head> " &
                   "<body style='margin: 0; padding: 0; color: #153643; font-family: Arial, sans-serif; font-size: 14px;'> " &
                     "<table border='0' cellpadding='0' cellspacing='0' width='100%'> " &
                        "<tr> " &
                            "<td> " &
                                    "<table align='center' border='1' cellpadding='0' cellspacing='0' width='800' style='border-collapse: collapse;'> " &
                                        "<tr> " &
                                            "<td align='center' style='padding: 5px;' bgcolor='#2A3F54'> " &
                                                "<table border='0' cellpadding='0' cellspacing='0' width='100%'> " &
                                                    "<tr> " &
                                                        "<td width='25%' align='center'> " &
                                                            "<img src='http://www.empresa.example/img/logo.png' width='150' height='50' alt='Empresa' style='display: block; margin:auto;'/> " &
                                                        "</td> " &
                                                        "<td width='75%' align='center'> " &
                                                                "<h2 style='color:#fff;  margin-bottom:15px;'>" & titulo & "</h2> " &
                                                        "</td> " &
                                                    "</tr> " &
                                                "</table> " &
                                            "</td> " &
                                        "</tr> " &
                                        "<tr> " &
                                            "<td bgcolor='#ffffff' style='padding: 10px 5px 10px 5px;'> " &
                                                "<table border='0' cellpadding='0' cellspacing='0' width='100%'> " &
                                                    "<tr style='background-color: lightgray'> " &
                                                        "<th>IDENTIFICADOR</th> " &
                                                        "<th>ARTICULO</th> " &
                                                        "<th>DIFERENCIA</th> " &
                                                        "</tr> " & contenido &
                                                "</table> " &
                                            "</td> " &
                                        "</tr> " &
                                        "<tr> " &
                                            "<td bgcolor='#2A3F54' style='padding: 10px; color:#fff;'> " &
                                            "<table border='0' cellpadding='0' cellspacing='0' width='100%'> " &
                                                "<tr> " &
                                                    "<td width='75%' align='right' style='color:#fff;'> " &
                                                        "&reg; <a style='color:#fff; text-decoration:none;' href='http://www.empresa.example'>Empresa</a><br/> " &
                                                        "Dise&ntilde;ado por el Departamento de Sistemas " &
                                                    "</td> " &
                                                "</tr> " &
                                            "</table> " &
                                            "</td> " &
                                        "</tr> " &
                                    "</table> " &
                            "</td> " &
                        "</tr> " &
                    "</table> " &
                   "</body> " &
                   "</html>"

        Return template
    End Function

    ''' <summary>
    ''' Same layout as templateCorreoInventario except for the body table header, which has six
    ''' columns for the event rows built by ArmarCorreo.
    ''' </summary>
    Private Function templateCorreo(ByVal titulo As String, ByVal contenido As String) As String
        Dim template As String = ""

        ' contenido must be tr elements with six td cells in header order; titulo is placed as-is
        ' inside the h2 of the header band.
        template = "<!DOCTYPE html> " &
                   "<html language='es'> " &
                   "<head> " &
                    "<style> " &
                    "table { " &
                        "font-family: arial, sans-serif; " &
                        "border-collapse: collapse; " &
                        "width: 100%; " &
                    "} " &
                    "td, th { " &
                        "text-align: left; " &
                        "padding: 8px; " &
                    "} " &
                    "tr:nth-child(even) { " &
                        "background-color: #dddddd; " &
                    "} " &
                    "</style> " &
                     "<meta http-equiv='Content-Type' content='text/html; charset=UTF-8'/> " &
                     "<title>Correo electronico</title> " &
                     "<meta name='viewport' content='width=device-width, initial-scale=1.0'/> " &
                   "</head> " &
                   "<body style='margin: 0; padding: 0; color: #153643; font-family: Arial, sans-serif; font-size: 14px;'> " &
                     "<table border='0' cellpadding='0' cellspacing='0' width='100%'> " &
                        "<tr> " &
                            "<td> " &
                                    "<table align='center' border='1' cellpadding='0' cellspacing='0' width='800' style='border-collapse: collapse;'> " &
                                        "<tr> " &
                                            "<td align='center' style='padding: 5px;' bgcolor='#2A3F54'> " &
                                                "<table border='0' cellpadding='0' cellspacing='0' width='100%'> " &
                                                    "<tr> " &
                                                        "<td width='25%' align='center'> " &
                                                            "<img src='http://www.empresa.example/img/logo.png' width='150' height='50' alt='Empresa' style='display: block; margin:auto;'/> " &
                                                        "</td> " &
                                                        "<td width='75%' align='center'> " &
                                                                "<h2 style='color:#fff;  margin-bottom:15px;'>" & titulo & "</h2> " &
                                                        "</td> " &
                                                    "</tr> " &
                                                "</table> " &
                                            "</td> " &
                                        "</tr> " &
                                        "<tr> " &
                                            "<td bgcolor='#ffffff' style='padding: 10px 5px 10px 5px;'> " &
                                                "<table border='0' cellpadding='0' cellspacing='0' width='100%'> " &
                                                    "<tr style='background-color: lightgray'> " &
                                                        "<th>Sucursal</th> " &
                                                        "<th>Sistema</th> " &
                                                        "<th>Suceso</th> " &
                                                        "<th>Detalles</th> " &
                                                        "<th>Usuario</th> " &
                                                        "<th>Fecha y Hora</th> " &
                                                        "</tr> " & contenido &
                                                "</table> " &
                                            "</td> " &
                                        "</tr> " &
                                        "<tr> " &
                                            "<td bgcolor='#2A3F54' style='padding: 10px; color:#fff;'> " &
                                            "<table border='0' cellpadding='0' cellspacing='0' width='100%'> " &
                                                "<tr> " &
                                                    "<td width='75%' align='right' style='color:#fff;'> " &
                                                        "&reg; <a style='color:#fff; text-decoration:none;' href='http://www.empresa.example'>Empresa</a><br/> " &
                                                        "Dise&ntilde;ado por el Departamento de Sistemas " &
                                                    "</td> " &
                                                "</tr> " &
                                            "</table> " &
                                            "</td> " &
                                        "</tr> " &
                                    "</table> " &
                            "</td> " &
                        "</tr> " &
                    "</table> " &
                   "</body> " &
                   "</html>"

        Return template
    End Function

End Class
