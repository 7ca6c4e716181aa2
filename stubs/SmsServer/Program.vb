' Stand-in for the two SMS services of src/MOD_ENVIOS.vb, on http://127.0.0.1:<port>/:
' - the paid provider's APIv2 (sendsms.php, quotesms.php, getreport.php), answering in its "|"-separated lines; the
'   accounts and their credit are in <data>/cuentas_sms.txt (one "user|password|credit" a line), and each message
'   sent takes one credit off per destination;
' - Pushbullet's v2 API (ephemerals, users/me, devices), answering JSON; the accounts are in <data>/cuentas_pushbullet.txt
'   (one "access token|user iden|device iden|device nickname" a line), the token given as the Access-Token header or
'   as the user name of HTTP basic authentication.
' Each message accepted is written to <data>/sms/<id>.txt; the id is the batch id that getreport.php looks up.
' Usage: mono SmsServer.exe <port> <data folder>
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Web.Script.Serialization

Module Program

    Private DATOS As String

    Sub Main(ByVal args() As String)
        DATOS = args(1)
        Directory.CreateDirectory(Path.Combine(DATOS, "sms"))
        Dim servidor As New HttpListener
        servidor.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        servidor.Start()
        Console.WriteLine("SMS en http://127.0.0.1:" & args(0) & "/")
        Do
            Dim contexto As HttpListenerContext = servidor.GetContext()
            Dim estado As Integer = 200
            Dim respuesta As String
            Try
                Dim pagina As String = contexto.Request.Url.AbsolutePath
                Dim pagina_final As String = pagina.Substring(pagina.LastIndexOf("/") + 1)
                If pagina.Contains("/APIv2/") Then
                    Dim q = Web.HttpUtility.ParseQueryString(contexto.Request.Url.Query, Encoding.UTF8)
                    respuesta = PROVEEDOR(pagina_final, q)
                ElseIf pagina.Contains("/v2/") Then
                    respuesta = PUSHBULLET(pagina.Substring(pagina.IndexOf("/v2/") + 4), contexto.Request, estado)
                    contexto.Response.ContentType = "application/json"
                    If estado = 401 Then contexto.Response.AddHeader("WWW-Authenticate", "Basic realm=""Pushbullet""")
                Else
                    estado = 404
                    respuesta = "Not found"
                End If
            Catch ex As Exception
                estado = 500
                respuesta = ex.Message
            End Try
            Console.WriteLine(contexto.Request.HttpMethod & " " & contexto.Request.Url.AbsolutePath & " -> " & estado & " " & respuesta)
            Dim bytes() As Byte = Encoding.UTF8.GetBytes(respuesta)
            contexto.Response.StatusCode = estado
            contexto.Response.ContentLength64 = bytes.Length
            contexto.Response.OutputStream.Write(bytes, 0, bytes.Length)
            contexto.Response.Close()
        Loop
    End Sub

    ' The paid provider: the first field is the result code (0 or 1 correct, more than 1 an error whose text follows).
    ' sendsms.php: code|text|batch id|messages sent|credit before sending. quotesms.php: code|text|messages|credit.
    ' getreport.php: 1|status code|correct destinations|failed destinations, or 2|text for an unknown id.
    Private Function PROVEEDOR(ByVal pagina As String, ByVal q As Specialized.NameValueCollection) As String
        Dim fichero As String = Path.Combine(DATOS, "cuentas_sms.txt")
        Dim cuentas As List(Of String) = If(File.Exists(fichero), File.ReadAllLines(fichero).ToList(), New List(Of String))
        Dim i As Integer = cuentas.FindIndex(Function(l) l.StartsWith(q("username") & "|" & q("password") & "|"))
        If q("username") = "" OrElse i < 0 Then Return "2|USUARIO O CONTRASEÑA INCORRECTOS"
        Dim credito As Long = CLng(cuentas(i).Split("|"c)(2))
        Dim destinos() As String = (q("destino") & "").Split(New Char() {","c, ";"c}, StringSplitOptions.RemoveEmptyEntries)

        Select Case pagina
            Case "quotesms.php"
                Return "0|CONSULTA CORRECTA|" & destinos.Length & "|" & credito
            Case "sendsms.php"
                If destinos.Length = 0 Then Return "3|DESTINO INCORRECTO"
                If q("mensaje") = "" Then Return "4|MENSAJE VACIO"
                If q("remitente") = "" Then Return "5|REMITENTE INCORRECTO"
                If credito < destinos.Length Then Return "6|CREDITO INSUFICIENTE"
                Dim id As Integer = GUARDAR("proveedor: APIv2" & vbLf & "usuario: " & q("username") & vbLf & "remitente: " & q("remitente") & vbLf & _
                    "destino: " & String.Join(",", destinos) & vbLf & "mensaje: " & q("mensaje") & vbLf)
                cuentas(i) = q("username") & "|" & q("password") & "|" & (credito - destinos.Length)
                File.WriteAllLines(fichero, cuentas)
                Return "0|ENVIO CORRECTO|" & id & "|" & destinos.Length & "|" & credito
            Case "getreport.php"
                Dim envio As String = Path.Combine(DATOS, "sms", Val(q("sms_id")) & ".txt")
                If Not File.Exists(envio) Then Return "2|SMS_ID INCORRECTO"
                Dim lineas() As String = File.ReadAllLines(envio)
                If lineas(0) <> "proveedor: APIv2" OrElse lineas(1) <> "usuario: " & q("username") Then Return "2|SMS_ID INCORRECTO"
                Return "1|" & Val(q("sms_id")) & "|" & lineas(3).Substring("destino: ".Length) & "|"
        End Select
        Return "3|PETICION INCORRECTA"
    End Function

    ' Pushbullet: users/me and devices answer the account of the token; ephemerals takes an SMS reply push for a
    ' device of that account and writes it down.
    Private Function PUSHBULLET(ByVal pagina As String, ByVal peticion As HttpListenerRequest, ByRef estado As Integer) As String
        Dim json As New JavaScriptSerializer
        Dim token As String = peticion.Headers("Access-Token")
        Dim basica As String = peticion.Headers("Authorization")
        If token = "" AndAlso basica IsNot Nothing AndAlso basica.StartsWith("Basic ") Then
            token = Encoding.UTF8.GetString(Convert.FromBase64String(basica.Substring(6))).Split(":"c)(0)
        End If
        Dim fichero As String = Path.Combine(DATOS, "cuentas_pushbullet.txt")
        Dim cuenta() As String = Nothing
        If token <> "" AndAlso File.Exists(fichero) Then
            cuenta = File.ReadAllLines(fichero).Select(Function(l) l.Split("|"c)).FirstOrDefault(Function(c) c(0) = token)
        End If
        If cuenta Is Nothing Then
            estado = 401
            Return json.Serialize(New With {.error = New With {.code = "invalid_access_token", .type = "invalid_request", _
                .message = "Access token is missing or invalid."}})
        End If

        Select Case pagina
            Case "users/me"
                Return json.Serialize(New With {.active = True, .iden = cuenta(1), .name = cuenta(1)})
            Case "devices"
                Return json.Serialize(New With {.devices = {New With {.active = True, .iden = cuenta(2), .nickname = cuenta(3), .has_sms = True}}})
            Case "ephemerals"
                If peticion.HttpMethod <> "POST" Then Exit Select
                Dim cuerpo As String = New StreamReader(peticion.InputStream, Encoding.UTF8).ReadToEnd()
                Dim push As Dictionary(Of String, Object) = Nothing
                Try
                    push = json.Deserialize(Of Dictionary(Of String, Object))(cuerpo)("push")
                Catch ex As Exception
                End Try
                If push Is Nothing OrElse push("type") <> "messaging_extension_reply" OrElse push("target_device_iden") <> cuenta(2) _
                   OrElse push("source_user_iden") <> cuenta(1) OrElse push("conversation_iden") = "" Then
                    estado = 400
                    Return json.Serialize(New With {.error = New With {.code = "invalid_request", .type = "invalid_request", _
                        .message = "Invalid push: " & cuerpo}})
                End If
                GUARDAR("proveedor: pushbullet" & vbLf & "usuario: " & cuenta(1) & vbLf & "dispositivo: " & cuenta(2) & vbLf & _
                    "destino: " & push("conversation_iden") & vbLf & "mensaje: " & push("message") & vbLf)
                Return "{}"
        End Select
        estado = 404
        Return json.Serialize(New With {.error = New With {.code = "not_found", .type = "invalid_request", .message = "Not found"}})
    End Function

    Private Function GUARDAR(ByVal texto As String) As Integer
        Dim id As Integer = Directory.GetFiles(Path.Combine(DATOS, "sms"), "*.txt").Length + 1
        File.WriteAllText(Path.Combine(DATOS, "sms", id & ".txt"), texto)
        Return id
    End Function

End Module
