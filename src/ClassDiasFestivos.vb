Imports MySql.Data.MySqlClient

Public Class ClassDiasFestivos

    Public cnx As ClassConexion = New ClassConexion

    ''' <summary>
    ''' Returns an open MySqlDataReader over the detail rows of the active holiday on Fecha, or
    ''' Nothing; when a reader is returned the connection stays open, so the caller must close it
    ''' and call cnx.Desconecta.
    ''' </summary>
    Function DiaFestivo(ByVal Fecha As String)
        Dim resultado As MySqlDataReader = Nothing
        Dim idFestivo As String
        Dim consulta As String
        Dim selectCommand As MySqlCommand

        idFestivo = cnx.DevolverCAMPO("", "SELECT id_festivo FROM diasfestivos WHERE fecha_festivo = '" & MySqlHelper.EscapeString(If(Fecha, "")) & "' AND status = 1")
        ' In VB a string compared with Nothing treats Nothing as empty, so both a missing id and
        ' an empty id skip the lookup.
        If idFestivo <> Nothing Then
            consulta = "SELECT dfd.id_festivo,id_articulo,tipoaumento,aumento,esgeneral FROM diasfestivos_detalle dfd INNER JOIN diasfestivos df ON df.id_festivo = dfd.id_festivo WHERE dfd.id_festivo = @idFestivo"
            selectCommand = New MySqlCommand(consulta, cnx.conexion)
            selectCommand.Parameters.AddWithValue("@idFestivo", idFestivo)

            cnx.Conecta()
            Try
                resultado = selectCommand.ExecuteReader
            Catch
                cnx.Desconecta()
                Throw
            End Try
            If resultado.HasRows Then
                Return resultado
            End If
            resultado.Close()
            cnx.Desconecta()
        End If

        Return Nothing
    End Function

End Class
