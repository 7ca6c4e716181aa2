' Stand-in for the mail provider's SMTP server (smtp.gmail.com:587) that ENVIAR_EMAIL (src/MOD_ENVIOS.vb) sends through.
' A small SMTP server on 127.0.0.1: STARTTLS with the certificate of stubs/certificado.sh, AUTH PLAIN or LOGIN
' checked against the accounts file (one "user|password" a line), and each accepted message written as
' <data>/mail/<n>.eml, the envelope first (X-Envelope-From, X-Envelope-To), then the message as received.
' Usage: mono SmtpServer.exe <port> <data folder>   (reads <data>/cuentas_email.txt and <data>/smtp.pfx)
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Security.Cryptography.X509Certificates
Imports System.Text

''' <summary>
''' Accepts SMTP sessions on the loopback address only, each on its own background thread, and
''' stores every message taken by DATA as a numbered .eml file in the data folder. A session must go
''' through STARTTLS, then AUTH against the accounts file, then MAIL, RCPT and DATA in that order.
''' STARTTLS clears the login, and RSET or a finished DATA clears the envelope. Unlike a real
''' provider's server, it relays nothing to the recipients.
''' </summary>
Module Program

    Private DATOS As String
    Private CERTIFICADO As X509Certificate2
    Private ReadOnly BLOQUEO As New Object

    Sub Main(ByVal args() As String)
        DATOS = args(1)
        Directory.CreateDirectory(Path.Combine(DATOS, "mail"))
        CERTIFICADO = New X509Certificate2(Path.Combine(DATOS, "smtp.pfx"), "")
        Dim servidor As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        servidor.Start()
        Console.WriteLine("SMTP en 127.0.0.1:" & args(0))
        Do
            Dim cliente As TcpClient = servidor.AcceptTcpClient()
            Dim hilo As New Threading.Thread(Sub() ATENDER(cliente)) With {.IsBackground = True}
            hilo.Start()
        Loop
    End Sub

    Private Function CUENTA_VALIDA(ByVal usuario As String, ByVal password As String) As Boolean
        Dim fichero As String = Path.Combine(DATOS, "cuentas_email.txt")
        If Not File.Exists(fichero) Then Return False
        Return File.ReadAllLines(fichero).Any(Function(l) l = usuario & "|" & password)
    End Function

    Private Sub ATENDER(ByVal cliente As TcpClient)
        Dim flujo As Stream = cliente.GetStream()
        Dim lector As New StreamReader(flujo, New UTF8Encoding(False))
        Dim escritor As New StreamWriter(flujo, New UTF8Encoding(False)) With {.NewLine = vbCrLf, .AutoFlush = True}
        Dim tls As Boolean = False
        Dim usuario As String = ""
        Dim remitente As String = ""
        Dim destinos As New List(Of String)
        Try
            escritor.WriteLine("220 127.0.0.1 ESMTP")
            Do
                Dim linea As String = lector.ReadLine()
                If linea Is Nothing Then Exit Do
                Dim orden As String = linea.Split(" "c)(0).ToUpperInvariant()
                Dim resto As String = If(linea.Length > orden.Length, linea.Substring(orden.Length + 1).Trim(), "")
                Select Case orden
                    Case "EHLO"
                        escritor.WriteLine("250-127.0.0.1")
                        escritor.WriteLine(If(tls, "250-AUTH PLAIN LOGIN", "250-STARTTLS"))
                        escritor.WriteLine("250 8BITMIME")
                    Case "HELO"
                        escritor.WriteLine("250 127.0.0.1")
                    Case "STARTTLS"
                        escritor.WriteLine("220 2.0.0 Ready to start TLS")
                        Dim ssl As New Net.Security.SslStream(flujo, False)
                        ssl.AuthenticateAsServer(CERTIFICADO, False, System.Security.Authentication.SslProtocols.Tls Or System.Security.Authentication.SslProtocols.Tls11 Or System.Security.Authentication.SslProtocols.Tls12, False)
                        flujo = ssl
                        lector = New StreamReader(flujo, New UTF8Encoding(False))
                        escritor = New StreamWriter(flujo, New UTF8Encoding(False)) With {.NewLine = vbCrLf, .AutoFlush = True}
                        tls = True
                        usuario = ""
                    Case "AUTH"
                        Dim partes() As String = resto.Split(" "c)
                        Dim nombre As String = "", clave As String = ""
                        If Not tls Then
                            escritor.WriteLine("530 5.7.0 Must issue a STARTTLS command first")
                            Continue Do
                        ElseIf partes(0).ToUpperInvariant() = "PLAIN" Then
                            Dim datos As String = If(partes.Length > 1, partes(1), PEDIR(lector, escritor, ""))
                            Dim campos() As String = DECODIFICAR(datos).Split(ChrW(0))
                            If campos.Length = 3 Then nombre = campos(1) : clave = campos(2)
                        ElseIf partes(0).ToUpperInvariant() = "LOGIN" Then
                            nombre = DECODIFICAR(If(partes.Length > 1, partes(1), PEDIR(lector, escritor, "VXNlcm5hbWU6")))
                            clave = DECODIFICAR(PEDIR(lector, escritor, "UGFzc3dvcmQ6"))
                        Else
                            escritor.WriteLine("504 5.5.4 Unrecognized authentication type")
                            Continue Do
                        End If
                        If nombre <> "" AndAlso CUENTA_VALIDA(nombre, clave) Then
                            usuario = nombre
                            escritor.WriteLine("235 2.7.0 Accepted")
                        Else
                            escritor.WriteLine("535 5.7.8 Username and Password not accepted")
                        End If
                    Case "MAIL"
                        If usuario = "" Then
                            escritor.WriteLine("530 5.7.0 Authentication Required")
                        Else
                            remitente = DIRECCION(resto)
                            destinos.Clear()
                            escritor.WriteLine("250 2.1.0 OK")
                        End If
                    Case "RCPT"
                        If remitente = "" Then
                            escritor.WriteLine("503 5.5.1 MAIL first")
                        Else
                            destinos.Add(DIRECCION(resto))
                            escritor.WriteLine("250 2.1.5 OK")
                        End If
                    Case "DATA"
                        If destinos.Count = 0 Then
                            escritor.WriteLine("503 5.5.1 RCPT first")
                            Continue Do
                        End If
                        escritor.WriteLine("354 Go ahead")
                        Dim mensaje As New StringBuilder
                        mensaje.Append("X-Envelope-From: " & remitente & vbCrLf)
                        mensaje.Append("X-Envelope-To: " & String.Join(", ", destinos) & vbCrLf)
                        Do
                            Dim l As String = lector.ReadLine()
                            If l Is Nothing OrElse l = "." Then Exit Do
                            If l.StartsWith(".") Then l = l.Substring(1)
                            mensaje.Append(l & vbCrLf)
                        Loop
                        Dim numero As Integer
                        SyncLock BLOQUEO
                            numero = Directory.GetFiles(Path.Combine(DATOS, "mail"), "*.eml").Length + 1
                            ' The number is the count of .eml files already there plus one, taken
                            ' under the lock so two sessions don't get the same name. The message
                            ' stays in this folder and is never delivered.
                            File.WriteAllText(Path.Combine(DATOS, "mail", numero.ToString("00000") & ".eml"), mensaje.ToString())
                        End SyncLock
                        Console.WriteLine("Correo " & numero & " de " & usuario & " para " & String.Join(", ", destinos))
                        remitente = ""
                        destinos.Clear()
                        escritor.WriteLine("250 2.0.0 OK " & numero)
                    Case "RSET"
                        remitente = ""
                        destinos.Clear()
                        escritor.WriteLine("250 2.0.0 OK")
                    Case "NOOP"
                        escritor.WriteLine("250 2.0.0 OK")
                    Case "QUIT"
                        escritor.WriteLine("221 2.0.0 Bye")
                        Exit Do
                    Case Else
                        escritor.WriteLine("502 5.5.1 Unrecognized command")
                End Select
            Loop
        Catch ex As Exception
            Console.WriteLine("Conexion cerrada: " & ex.Message)
        Finally
            cliente.Close()
        End Try
    End Sub

    Private Function PEDIR(ByVal lector As StreamReader, ByVal escritor As StreamWriter, ByVal pregunta As String) As String
        escritor.WriteLine("334 " & pregunta)
        Return lector.ReadLine()
    End Function

    Private Function DECODIFICAR(ByVal texto As String) As String
        Try
            Return Encoding.UTF8.GetString(Convert.FromBase64String(texto))
        Catch ex As FormatException
            Return ""
        End Try
    End Function

    Private Function DIRECCION(ByVal texto As String) As String
        Dim i As Integer = texto.IndexOf("<"), j As Integer = texto.IndexOf(">")
        Return If(i >= 0 AndAlso j > i, texto.Substring(i + 1, j - i - 1), texto.Substring(texto.IndexOf(":") + 1).Trim())
    End Function

End Module
