Public Class Classlogin
    Public ulogin As String
    Public upassword As String
    Public Bandera_Server As Boolean

    ''' <summary>
    ''' Reads only the first line of a fixed file; path is not used. Spaces are removed, then the
    ''' line splits on "-": "server-TYPE" gives the server and TYPE. A missing or blank type becomes
    ''' NORMAL.
    ''' </summary>
    Public Sub Consulta_TXT(ByVal path As String)

        Dim lector_txt As System.IO.StreamReader = Nothing

        Try


            lector_txt = New System.IO.StreamReader("C:\ipserver\Server_IP.txt")
            Dim lectura_txt As String
            lectura_txt = lector_txt.ReadLine()
            Dim strsplit() As String = Replace(lectura_txt, " ", "").Split("-")

            FormLogin.ServerTextBox.Text = strsplit(0)

            If strsplit.Length > 1 Then
                If Trim(strsplit(1)).Length > 0 Then
                    tipoImpresora = strsplit(1)
                Else
                    tipoImpresora = "NORMAL"
                End If
            Else
                tipoImpresora = "NORMAL"
            End If

            Bandera_Server = True
            lector_txt.Close()
            lector_txt.Dispose()


        Catch ex As Exception
            ' Any exception while opening, reading or splitting leaves Bandera_Server false.
            Bandera_Server = False
        Finally
            If lector_txt IsNot Nothing Then lector_txt.Dispose()
        End Try


    End Sub

    Function dame_pi(ByVal ip As String) As Boolean
        Try
            If My.Computer.Network.Ping(ip) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Overwrites the whole file with the text box value, so a printer type survives only if the
    ''' box holds it after a "-".
    ''' </summary>
    Sub Genera_TXT(ByVal path As String)
        Dim txt As String

        txt = FormLogin.ServerTextBox.Text
        Dim fich As New IO.StreamWriter("C:\ipserver\Server_IP.txt")

        fich.WriteLine(txt)

        fich.Close()
    End Sub

End Class
