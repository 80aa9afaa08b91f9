Imports System.Net.Mime.MediaTypeNames
Imports System.Text

Public Class ClassCorreo
    Dim message As New System.Net.Mail.MailMessage
    Dim smtp As New System.Net.Mail.SmtpClient
    Dim bandera As Boolean
    Public Sucursal As String = ""
    Public Mensaje As String = ""
    Private FechaHoy As String = ""
    Private cnx As ClassConexion = New ClassConexion

    ''' <summary>
    ''' Sends one HTML email to the given recipients through the host stored in
    ''' configuracionesauditoria and reports success as a Boolean; the local smtp and message shadow
    ''' the class fields of the same names.
    ''' </summary>
    Public Function Envia_Correo(ByVal CorreoMensaje As String, ByVal direcciones As String, ByVal asunto As String) As Boolean
        Dim smtp As New System.Net.Mail.SmtpClient
        Dim message As New System.Net.Mail.MailMessage
        Dim COR As String
        ' An empty or unreachable host makes Send throw, and the catches below turn that into
        ' False.
        COR = cnx.DevolverCAMPO("ClassCorreoSucesos", "Select valor from configuracionesauditoria where configuracion = 'IP o HOST CORREO ELECTRONICO'")
        With smtp
            .Credentials = New System.Net.NetworkCredential("notificaciones@empresa.example", "<CONTRASENA_CORREO>")
            .Host = COR
            .Port = 587
            .EnableSsl = True
        End With

        With message
            ' MailAddressCollection.Add parses a comma-separated list, so direcciones may hold
            ' several addresses; a malformed one throws here, outside the Try, and reaches the
            ' caller.
            .To.Add("" + direcciones + "")
            .From = New System.Net.Mail.MailAddress("notificaciones@empresa.example", "Notificaciones Empresa", System.Text.Encoding.UTF8)
            .Subject = asunto
            .SubjectEncoding = System.Text.Encoding.UTF8
            .Body = " <html> <head>  </head>  <body>  <div align='right'> <img src='http://empresa.example/images/logo.png' alt='EMPRESA'></div> " + CorreoMensaje + " </body>  </html>"
            .IsBodyHtml = True
            .BodyEncoding = System.Text.Encoding.UTF8
            .Priority = System.Net.Mail.MailPriority.Normal

            Try
                ' This callback is process-wide on ServicePointManager and accepts a server
                ' certificate only when sslPolicyErrors is None.
                System.Net.ServicePointManager.ServerCertificateValidationCallback = Function(s As Object, certificate As System.Security.Cryptography.X509Certificates.X509Certificate, chain As System.Security.Cryptography.X509Certificates.X509Chain, sslPolicyErrors As System.Net.Security.SslPolicyErrors) sslPolicyErrors = System.Net.Security.SslPolicyErrors.None
                smtp.Send(message)

            Catch ex As System.Net.Mail.SmtpException
                Return False

            Catch ex As Exception
                Return False

            Finally
                ' Runs on both Return False paths as well as on success, so each call releases its
                ' client and message.
                message.Dispose()
                smtp.Dispose()
            End Try
        End With
        ' Reached only when Send returned without throwing.
        Return True
    End Function

End Class
