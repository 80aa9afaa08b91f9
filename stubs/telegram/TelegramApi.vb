' Local stand-in for the Telegram Bot API (an outside service that can't be reached here). It takes
' GET /bot<token>/sendMessage?chat_id=..&text=.. as ClassTelegram.enviarMensaje sends it, appends one
' line "chat_id<TAB>text" per message to the record file and answers {"ok":true,...}.
' Usage: mono TelegramApi.exe [prefix] [record file]   (defaults http://127.0.0.1:8081/ and telegram.txt)
Imports System.IO
Imports System.Net
Imports System.Text

Module TelegramApi

    Sub Main(args() As String)
        Dim prefijo As String = If(args.Length > 0, args(0), "http://127.0.0.1:8081/")
        Dim archivo As String = If(args.Length > 1, args(1), "telegram.txt")
        Dim servidor As New HttpListener()
        servidor.Prefixes.Add(prefijo)
        servidor.Start()
        Dim id As Integer = 0
        Do
            Dim ctx As HttpListenerContext = servidor.GetContext()
            Dim respuesta As String
            If ctx.Request.Url.AbsolutePath.StartsWith("/bot") AndAlso ctx.Request.Url.AbsolutePath.EndsWith("/sendMessage") Then
                id += 1
                File.AppendAllText(archivo, ctx.Request.QueryString("chat_id") & vbTab & ctx.Request.QueryString("text") & vbLf)
                respuesta = "{""ok"":true,""result"":{""message_id"":" & id & "}}"
            Else
                ctx.Response.StatusCode = 404
                respuesta = "{""ok"":false,""error_code"":404,""description"":""Not Found""}"
            End If
            Dim datos() As Byte = Encoding.UTF8.GetBytes(respuesta)
            ctx.Response.ContentType = "application/json"
            ctx.Response.OutputStream.Write(datos, 0, datos.Length)
            ctx.Response.Close()
        Loop
    End Sub

End Module
