' Stores fingerprint templates in the usuario_huella table and checks a user against them.
' GuardarHuella inserts a row when no active row exists for the user, branch and finger, and
' otherwise overwrites that row's image. validarHuella calls VerificarHuella, which loads the
' user's stored templates into the Templates array and passes them to a VerificationForm.
' validarHuella then reads the shared validoHuella value to decide the result. OnChange is raised
' once for each template loaded.
Imports MySql.Data.Common
Imports MySql.Data.MySqlClient
Imports DPFP
Imports DPFP.Capture
Imports Gma.QrCodeNet.Encoding.DataEncodation
Public Class ClassHuella
    Dim cnx As New ClassConexion
    Private Template As Template
    ''' <summary>
    ''' Starts with ten slots, but VerificarHuella resizes it to exactly the number of templates it
    ''' loads.
    ''' </summary>
    Dim Templates(9) As Template

    Event OnChange()

    ''Lanza el evento
    Public Sub Update()
        RaiseEvent OnChange()
    End Sub

    ''Proceso para guardar la huella digital.
    Public Sub GuardarHuella(Template As Template, idUser As String, idUserSuc As String, dedo As String)
        Dim registro As Boolean = False
        Try
            If Not Template Is Nothing Then
                ' Checks for an active row (status=1) for this user, branch and finger; the result
                ' decides between insert and update.
                If cnx.devolverRegistro("ClassHuella", "select id_usuario_huella from usuario_huella where id_usuario='" + MySqlHelper.EscapeString(If(idUser, "")) + "' and id_usuariosucursal='" + MySqlHelper.EscapeString(If(idUserSuc, "")) + "' and dedo='" + MySqlHelper.EscapeString(If(dedo, "")) + "' and status=1 limit 1;") = False Then
                    cnx.Conecta()
                    ' The connection opens just before the command runs and closes in Finally,
                    ' even when ExecuteNonQuery throws.
                    Dim CMD As New MySqlCommand("insert into usuario_huella SET id_sucursal=?SUC, id_usuario=?USR, id_usuariosucursal=?USRSUC, fechaalta=now(), status=1, dedo=?DEDO,  imagen=?FP ; ",
                               cnx.conexion)
                    CMD.Parameters.Add(New MySqlParameter("?SUC", CStr(IDSucursal)))
                    CMD.Parameters.Add(New MySqlParameter("?USR", If(idUser, "")))
                    CMD.Parameters.Add(New MySqlParameter("?USRSUC", If(idUserSuc, "")))
                    CMD.Parameters.Add(New MySqlParameter("?DEDO", If(dedo, "")))
                    ' Template.Bytes is stored in the imagen column, which VerificarHuella later
                    ' reads back and deserializes.
                    CMD.Parameters.Add(New MySqlParameter("?FP", Template.Bytes))
                    Try
                        CMD.ExecuteNonQuery()
                    Finally
                        cnx.Desconecta()
                    End Try
                    registro = True
                Else
                    cnx.Conecta()
                    ' Overwrites the image on every active row that matches user, branch and
                    ' finger, and records the current branch as the one that made the update.
                    Dim CMD As New MySqlCommand("update usuario_huella SET id_sucursalactualiza=?SUC, actualizacion=now(), imagen=?FP where id_usuario=?USR and id_usuariosucursal=?USRSUC and status=1 and dedo=?DEDO; ",
                           cnx.conexion)
                    CMD.Parameters.Add(New MySqlParameter("?SUC", CStr(IDSucursal)))
                    CMD.Parameters.Add(New MySqlParameter("?USR", If(idUser, "")))
                    CMD.Parameters.Add(New MySqlParameter("?USRSUC", If(idUserSuc, "")))
                    CMD.Parameters.Add(New MySqlParameter("?DEDO", If(dedo, "")))
                    CMD.Parameters.Add(New MySqlParameter("?FP", Template.Bytes))
                    Try
                        CMD.ExecuteNonQuery()
                    Finally
                        cnx.Desconecta()
                    End Try
                    ' registro only chooses which success message is shown.
                    registro = False
                End If
                If registro Then
                    ShowMsg("SE HA GUARDADO CON ÉXITO LA HUELLA", ShowMsgImage.Info)
                Else
                    ShowMsg("SE HA ACTUALIZÓ CON ÉXITO LA HUELLA", ShowMsgImage.Info)
                End If
            Else
                ShowMsg("OCURRIÓ UN ERROR, VUELVA INTENTARLO POR FAVOR", ShowMsgImage.Alert)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassHuella", "GuardarHuella()")
            ShowMsg("OCURRIÓ UN ERROR, VUELVA INTENTARLO POR FAVOR", ShowMsgImage.Alert)
        End Try
    End Sub

#Region " Validar la huella digital "
    ''' <summary>
    ''' Fills Templates with every non-null stored image for the user and either hands them to the
    ''' verification form or sets validoHuella to -1.
    ''' </summary>
    Public Sub VerificarHuella(user As String, userSuc As String)      ''Usar el formulario de verificacion
        Dim cont As Integer = 0
        Dim res As Boolean = False
        Dim leer As MySqlDataReader = Nothing
        Dim operadorReparte As String
        Dim T As Template


        Try
            operadorReparte = cnx.DevolverCAMPO("ClassHuella", "SELECT VALOR FROM configuracionesauditoria WHERE CONFIGURACION = 'OPERATIVO COMO REPARTIDOR';")
            Dim Verificator As New VerificationForm()

            Templates(0) = Nothing
            ' When the setting is "0" the lookup is limited to this branch; any other value
            ' matches the user's templates from every branch.
            If operadorReparte = "0" Then
                leer = cnx.consulta("SELECT imagen FROM usuario_huella where id_usuario='" + MySqlHelper.EscapeString(If(user, "")) + "' and id_usuariosucursal='" + MySqlHelper.EscapeString(If(userSuc, "")) + "' and status=1; ")
            Else
                leer = cnx.consulta("SELECT imagen FROM usuario_huella where id_usuario='" + MySqlHelper.EscapeString(If(user, "")) + "' and status=1; ")
            End If
            If leer.HasRows = True Then
                While leer.Read = True
                    If leer.GetValue(0) IsNot DBNull.Value Then
                        ' ReDim Preserve to index cont grows the array by one for each valid
                        ' image: two images leave it with a length of 2.
                        ReDim Preserve Templates(cont)
                        T = New Template
                        T.DeSerialize(leer.GetValue(0))
                        Templates(cont) = T
                        Update()
                        ' res becomes True only when at least one non-null image was read, so rows
                        ' whose images are all NULL still lead to -1.
                        res = True
                        cont += 1
                    End If
                End While
            Else
                ''AVISO que el usuario no tiene huella guardada
                res = False
            End If
            leer.Close()
            cnx.Desconecta()

            ''Validar huella
            If res = True Then
                Verificator.Verify(Templates)
            Else
                ' -1 means no stored fingerprint and is turned into a message by validarHuella.
                validoHuella = -1
                T = Nothing
            End If
        Catch ex As Exception
            ' Exceptions are logged and not rethrown, so validoHuella keeps whatever value it held
            ' before the call.
            If leer IsNot Nothing Then leer.Close()
            cnx.Log(ex.Message, "ClassHuella", "VerificarHuella()")
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Returns True for any validoHuella value other than -1, 0 or 2, such as 1, and shows a
    ''' message for each of those three failure values.
    ''' </summary>
    Public Function validarHuella(idUser As String, idUserSuc As String) As Boolean
        Try
            ''Primera validación del usuario
            VerificarHuella(idUser, idUserSuc)

            Select Case validoHuella
                Case -1
                    ShowMsg("NO SE HA REGISTRADO LA HUELLA DEL USUARIO.", ShowMsgImage.Info)
                    Return False
                Case 0
                    ShowMsg("ES NECESARIO INGRESAR SU HUELLA, POR FAVOR.", ShowMsgImage.Security)
                    Return False
                Case 2
                    ShowMsg("LA HUELLA NO CORRESPONDE AL USUARIO." & vbCrLf & "INTENTE DE NUEVO POR FAVOR.", ShowMsgImage.Alert)
                    Return False
                Case Else
                    Return True
            End Select
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassHuella", "validarHuella()")
            Return False
        End Try
    End Function

End Class
