' STAND-IN (stubs/DataServer) for the program's data web service (src/SoldaVioWs/Reference.vb): answers
' SOAP 1.1 (document/literal, namespace http://tempuri.org/) on http://127.0.0.1:<port>/<any path>/Services.asmx
' for the web methods the program calls: SQL_QUERY, STR_SCALAR, LNG_SCALAR, DBL_SCALAR, DB_DATATABLE and
' DB_DATASET, running their SQL Server text on SQLite (BASE_DATOS.vb, REESCRITURA.vb, FUNCIONES.vb).
' Use: mono DataServer.exe <data folder> [port]
Imports System.IO.Compression
Imports System.Net
Imports System.Xml
Imports System.Xml.Serialization

Module PROGRAMA

    Private Const NS_SOAP As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Const NS_SERVICIO As String = "http://tempuri.org/"

    Sub Main(ByVal ARGS As String())
        CARPETA = If(ARGS.Length > 0, ARGS(0), "datos")
        Directory.CreateDirectory(CARPETA)
        Dim PUERTO As Integer = If(ARGS.Length > 1, CInt(ARGS(1)), 52971)
        REGISTRAR_FUNCIONES()
        Dim L As New HttpListener
        L.Prefixes.Add("http://127.0.0.1:" & PUERTO & "/")
        L.Start()
        Console.WriteLine("DataServer: http://127.0.0.1:{0}/.../Services.asmx, datos en {1}", PUERTO, Path.GetFullPath(CARPETA))
        Do
            Dim CTX As HttpListenerContext = L.GetContext()
            Threading.ThreadPool.QueueUserWorkItem(Sub() ATENDER(CTX))
        Loop
    End Sub

    Private Sub ATENDER(ByVal CTX As HttpListenerContext)
        SIN_ESPERA(CTX)
        Dim ESTADO As Integer = 200
        Dim RESPUESTA As Byte()
        Try
            If Not CTX.Request.Url.AbsolutePath.EndsWith("/Services.asmx", StringComparison.OrdinalIgnoreCase) OrElse CTX.Request.HttpMethod <> "POST" Then
                ESTADO = 404
                RESPUESTA = Encoding.UTF8.GetBytes("Services.asmx: SOAP 1.1 POST")
            Else
                Dim DOC As New XmlDocument
                DOC.Load(CTX.Request.InputStream)
                ' The web method is taken only from the first element inside the SOAP Body, and
                ' the SOAPAction header is never read, whereas an ASP.NET .asmx service routes by
                ' SOAPAction by default.
                Dim METODO As XmlElement = DOC.GetElementsByTagName("Body", NS_SOAP)(0).ChildNodes.OfType(Of XmlElement).First
                Try
                    RESPUESTA = SOBRE(METODO.LocalName, Sub(W) RESULTADO(METODO, W))
                Catch ex As Exception
                    Console.Error.WriteLine("{0}: {1}{2}{3}", METODO.LocalName, ex.Message, vbLf, METODO.InnerText)
                    ESTADO = 500
                    RESPUESTA = FALLO(ex.Message)
                End Try
            End If
        Catch ex As Exception
            ESTADO = 500
            RESPUESTA = FALLO(ex.Message)
        End Try
        Try
            CTX.Response.StatusCode = ESTADO
            CTX.Response.ContentType = "text/xml; charset=utf-8"
            CTX.Response.ContentLength64 = RESPUESTA.Length
            CTX.Response.OutputStream.Write(RESPUESTA, 0, RESPUESTA.Length)
            CTX.Response.Close()
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
        End Try
    End Sub

    'EL CLIENTE SOAP PIDE "100-continue" Y ESPERA SU ACK: SIN NAGLE EN EL SOCKET DE HttpListener (MONO) CADA
    'RESPUESTA SALE AL MOMENTO EN VEZ DE ESPERAR ~40 MS
    Private Sub SIN_ESPERA(ByVal CTX As HttpListenerContext)
        Try
            Dim CONEXION As Object = CTX.GetType.GetProperty("Connection", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(CTX)
            CType(CONEXION.GetType.GetField("sock", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(CONEXION), Sockets.Socket).NoDelay = True
        Catch ex As Exception
        End Try
    End Sub

    Private Function PARAMETRO(ByVal METODO As XmlElement, ByVal NOMBRE As String) As String
        Dim E As XmlElement = METODO.ChildNodes.OfType(Of XmlElement).FirstOrDefault(Function(X) X.LocalName = NOMBRE)
        Return If(E Is Nothing, "", E.InnerText)
    End Function

    'ESCRIBE EL ELEMENTO <METODO>Result
    Private Sub RESULTADO(ByVal METODO As XmlElement, ByVal W As XmlWriter)
        Dim BD As String = PARAMETRO(METODO, "STR_BD")
        Dim SQL As String = PARAMETRO(METODO, "STR")
        Dim NOMBRE As String = METODO.LocalName & "Result"
        Select Case METODO.LocalName
            Case "SQL_QUERY"
                Dim OK As Boolean = True
                Try
                    BASE_DATOS.SQL_QUERY(BD, PARAMETRO(METODO, "STR_QUERY"))
                Catch ex As Exception
                    Console.Error.WriteLine("SQL_QUERY: {0}{1}{2}", ex.Message, vbLf, PARAMETRO(METODO, "STR_QUERY"))
                    OK = False
                End Try
                W.WriteElementString(NOMBRE, NS_SERVICIO, XmlConvert.ToString(OK))
            Case "STR_SCALAR"
                Dim V As Object = ESCALAR(BD, SQL)
                W.WriteElementString(NOMBRE, NS_SERVICIO, If(V Is Nothing, "", Convert.ToString(V, CULTURA)))
            Case "LNG_SCALAR"
                Dim V As Object = ESCALAR(BD, SQL)
                W.WriteElementString(NOMBRE, NS_SERVICIO, XmlConvert.ToString(If(V Is Nothing, 0L, CLng(V))))
            Case "DBL_SCALAR"
                Dim V As Object = ESCALAR(BD, SQL)
                W.WriteElementString(NOMBRE, NS_SERVICIO, XmlConvert.ToString(If(V Is Nothing, 0.0, CDbl(V))))
            Case "DB_DATATABLE"
                Dim DT As DataTable = CONSULTAR(BD, SQL)
                Dim XS As New XmlSerializer(GetType(DataTable), New XmlRootAttribute(NOMBRE) With {.Namespace = NS_SERVICIO})
                XS.Serialize(W, DT)
            Case "DB_DATASET"
                Dim DS As New DataSet
                DS.Tables.Add(CONSULTAR(BD, SQL))
                Dim MS As New MemoryStream
                Using GZ As New GZipStream(MS, CompressionMode.Compress)
                    DS.WriteXml(GZ, XmlWriteMode.WriteSchema)
                End Using
                W.WriteStartElement(NOMBRE, NS_SERVICIO)
                Dim B As Byte() = MS.ToArray
                W.WriteBase64(B, 0, B.Length)
                W.WriteEndElement()
            Case Else
                Throw New NotSupportedException("Metodo no admitido: " & METODO.LocalName)
        End Select
    End Sub

    Private Function SOBRE(ByVal METODO As String, ByVal CUERPO As Action(Of XmlWriter)) As Byte()
        Dim MS As New MemoryStream
        Using W As XmlWriter = XmlWriter.Create(MS, New XmlWriterSettings With {.Encoding = New UTF8Encoding(False)})
            W.WriteStartElement("soap", "Envelope", NS_SOAP)
            W.WriteAttributeString("xmlns", "xsi", Nothing, "http://www.w3.org/2001/XMLSchema-instance")
            W.WriteAttributeString("xmlns", "xsd", Nothing, "http://www.w3.org/2001/XMLSchema")
            W.WriteStartElement("Body", NS_SOAP)
            If METODO Is Nothing Then
                CUERPO(W)
            Else
                W.WriteStartElement(METODO & "Response", NS_SERVICIO)
                CUERPO(W)
                W.WriteEndElement()
            End If
            W.WriteEndElement()
            W.WriteEndElement()
        End Using
        Return MS.ToArray
    End Function

    Private Function FALLO(ByVal MENSAJE As String) As Byte()
        Return SOBRE(Nothing, Sub(W)
                                  W.WriteStartElement("Fault", NS_SOAP)
                                  W.WriteElementString("faultcode", "soap:Server")
                                  W.WriteElementString("faultstring", MENSAJE)
                                  W.WriteEndElement()
                              End Sub)
    End Function

End Module
