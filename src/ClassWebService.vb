' Builds an order record as a JSON text and sends it to a remote service, either as a GET or as a
' POST. WebServicesGetOrPost assembles the text, escaping the phone and address through
' EscaparJson, and puts it in the URL path after KeyService. It then passes the URL to GetData or
' the Uri and the same text to PostData. Both senders catch request failures and write them to the
' log through the ClassConexion created in the constructor.
Imports System.Text
Imports System.Net
Imports System.IO
Public Class ClassWebService
    Private cnx As ClassConexion
    Public Sub New()
        cnx = New ClassConexion
    End Sub
    Public Sub WebServicesGetOrPost(TypeGet As Boolean, id_Venta As Integer, Telefono As String, Direccion As String, id_Sucursal As Integer, HoraVenta As String)

        Dim Encoding As New UTF8Encoding
        Dim Datos As String

        ' Numbers are quoted as strings and lat/lng are fixed, so id_Venta 12 and id_Sucursal 3
        ' give "orden":"12" and "sucursal":"3".
        Datos = "{""orden"":""" & id_Venta & """, ""telefono"":""" & EscaparJson(Telefono) & """," & _
                """lat"":""0.0"",  ""lng"":""0.0"",  ""direccion"":""" & EscaparJson(Direccion) & """,  ""sucursal"":""" & id_Sucursal & """,  ""hora_venta"": """ & HoraVenta & """}"
        ' Construir la URL incluyendo el token y los datos
        Dim URL As String = "http://tracking.example/actualizar_pedidos/" & KeyService & "/" & Datos

        ' A malformed URL throws here, outside any Try, so the error reaches the caller.
        Dim NewUrl As New Uri(URL)


        If TypeGet Then
            GetData(URL)
        Else
            PostData(NewUrl, Datos)
        End If
    End Sub
    Private Sub GetData(URL As String)
        ' Ejemplo simple de solicitud GET

        Dim St As StreamReader
        ' Starting at Nothing lets Finally close the response only if one was received.
        Dim WebResp As HttpWebResponse = Nothing

        Try
            ' Crear la solicitud
            Dim WebReq As HttpWebRequest = CType(WebRequest.Create(URL), HttpWebRequest)
            ' Obtener la respuesta
            WebResp = CType(WebReq.GetResponse(), HttpWebResponse)
            ' Leer los datos de la respuesta
            St = New StreamReader(WebResp.GetResponseStream())

            MsgBox(St.ReadToEnd)
        Catch ex As Exception

            cnx.Log(ex.Message, "ClassWebService", "GetData")

        Finally

            If WebResp IsNot Nothing Then
                WebResp.Close()
            End If
        End Try
    End Sub

    Private Sub PostData(ByRef address As Uri, Data As String)
        Const Method As String = "Post"

        Dim Encoding As New UTF8Encoding()

        Dim Request As WebRequest = WebRequest.Create(address)
        Dim PostBytes As Byte() = Encoding.GetBytes(Data)

        Try

            Request.ContentType = "text/plain;charset=utf-8"
            Request.Method = Method
            ' This is the byte count, not the character count: "ñ" counts as two UTF-8 bytes.
            Request.ContentLength = PostBytes.Length

            Dim Stream As Stream = Request.GetRequestStream()
            Stream.Write(PostBytes, 0, PostBytes.Length)
            ' The request stream is closed before GetResponse so the body is complete when the
            ' response is requested.
            Stream.Close()

            ' Get response
            Dim HttpWResp As Stream = Request.GetResponse().GetResponseStream()
            ' Get the response stream into a reader
            Dim reader As New StreamReader(HttpWResp)
            ' Read the whole contents as a string
            Dim _response As String = reader.ReadToEnd()
            reader.Close()
            HttpWResp.Close()

            ' VB's = treats vbNullString as equal to "", so an empty response body shows the
            ' warning.
            If _response = vbNullString Then
                MsgBox("No hay conexión WebService. Comunicarse al departamento de sistemas", MsgBoxStyle.OkOnly)
            End If
        Catch ex As Exception
            cnx.Log(ex.Message, "ClassWebService", "PostData")
        End Try
    End Sub

    Private Function EscaparJson(Valor As String) As String
        If Valor Is Nothing Then Return Valor
        ' Backslashes are doubled before quotes are escaped, so the added backslashes stay single:
        ' a"b\ becomes a\"b\\.
        Return Valor.Replace("\", "\\").Replace("""", "\""")
    End Function
End Class
