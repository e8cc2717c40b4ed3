' Sustituto del servicio Haddock (gestión del restaurante), al que modHaddock manda las ventas y los
' productos; el servicio no se puede alcanzar aquí. Sirve en 127.0.0.1, puerto MILALIA_PUERTO_HADDOCK
' (8082 si no está), lo que llama modHaddock:
'   POST /oauth/token  con "Authorization: Basic <valor>": da un token solo para los valores con que
'                      se arranca (los argumentos tras el fichero); con otro, 401.
'   POST /ventas y POST /productos  con "Authorization: Bearer <token>": guarda el cuerpo como una
'                      línea JSON {"ruta":..., "datos":...} en el fichero del primer argumento; sin
'                      un token dado por él, 401.
' Uso: mono Haddock.exe <fichero> <valorBasic>...
Imports System.IO
Imports System.Net
Imports System.Text

Module Haddock
    Private ReadOnly tokens As New HashSet(Of String)

    Sub Main(args() As String)
        Dim fichero As String = args(0)
        Dim basicos As New HashSet(Of String)(args.Skip(1))
        Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(fichero)))
        Dim puerto As String = If(Environment.GetEnvironmentVariable("MILALIA_PUERTO_HADDOCK"), "8082")
        Dim servidor As New HttpListener()
        servidor.Prefixes.Add("http://127.0.0.1:" & puerto & "/")
        servidor.Start()
        Console.WriteLine("Haddock en 127.0.0.1:" & puerto)
        Do
            Dim ctx As HttpListenerContext = servidor.GetContext()
            Try
                atender(ctx, basicos, fichero)
            Catch ex As Exception
                ' Una petición rota (p. ej. un POST sin cuerpo, que Mono ya contesta con 411) no
                ' para el servidor.
                Console.WriteLine(ex.Message)
            End Try
        Loop
    End Sub

    Private Sub atender(ctx As HttpListenerContext, basicos As HashSet(Of String), fichero As String)
        Dim autorizacion As String = If(ctx.Request.Headers("Authorization"), "")
        Dim cuerpo As String
        Using lector As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
            cuerpo = lector.ReadToEnd()
        End Using
        Dim estado As Integer = 200
        Dim respuesta As String
        If ctx.Request.HttpMethod <> "POST" Then
            estado = 405
            respuesta = "{""error"":""method_not_allowed""}"
        ElseIf ctx.Request.Url.AbsolutePath = "/oauth/token" Then
            If autorizacion.StartsWith("Basic ") AndAlso basicos.Contains(autorizacion.Substring(6)) Then
                Dim token As String = Guid.NewGuid().ToString("N")
                tokens.Add(token)
                respuesta = "{""access_token"":""" & token & """,""token_type"":""Bearer"",""expires_in"":3600}"
            Else
                estado = 401
                respuesta = "{""error"":""invalid_client""}"
            End If
        ElseIf ctx.Request.Url.AbsolutePath = "/ventas" OrElse ctx.Request.Url.AbsolutePath = "/productos" Then
            If autorizacion.StartsWith("Bearer ") AndAlso tokens.Contains(autorizacion.Substring(7)) Then
                File.AppendAllText(fichero, "{""ruta"":""" & ctx.Request.Url.AbsolutePath & """,""datos"":" & cuerpo.Replace(vbCr, "").Replace(vbLf, "") & "}" & vbLf)
                respuesta = "{""ok"":true}"
            Else
                estado = 401
                respuesta = "{""error"":""invalid_token""}"
            End If
        Else
            estado = 404
            respuesta = "{""error"":""not_found""}"
        End If
        Console.WriteLine(ctx.Request.HttpMethod & " " & ctx.Request.Url.AbsolutePath & " " & estado)
        Dim bytes As Byte() = Encoding.UTF8.GetBytes(respuesta)
        ctx.Response.StatusCode = estado
        ctx.Response.ContentType = "application/json"
        ctx.Response.ContentLength64 = bytes.Length
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
        ctx.Response.Close()
    End Sub
End Module
