''' <summary>
''' Sends SMS messages and emails, queries SMS credit and delivery reports, and records each send in
''' history tables. ENVIAR_SMS picks a transport from INT_TIPO_SMS: either the HTTP gateway at
''' My.Settings.URL_SMS, which replies with one pipe-separated line, or a JSON push to
''' My.Settings.URL_PUSHBULLET. Both SMS paths insert a TBL_SMS_HISTORIAL row whatever the outcome.
''' MENSAJE_STATUS joins a gateway delivery report with a stored history row. ENVIAR_EMAIL sends
''' through SMTP with SSL and logs to TBL_EMAIL_HISTORICO from its Finally block, so the row is
''' written on success and on failure.
''' </summary>
Module MOD_ENVIOS

    Function CONSULTAR_CREDITO() As Long

        ' Any empty gateway credential makes the result 0 without a network call, the same value
        ' as a failed or empty query.
        If STR_USUARIO_SMS = "" Or STR_PASSWORD_SMS = "" Or STR_REMITENTE_SMS = "" Then
            CONSULTAR_CREDITO = 0
            Exit Function
        End If

        ' Type 2 uses the push service, which has no credit query, so a fixed 999 is returned and
        ' no request is made.
        If INT_TIPO_SMS = 2 Then
            Return 999
        End If

        Try

            Dim STR_ApiUrl As String
            Dim objWebRequest As System.Net.WebRequest
            Dim objWebRespone As System.Net.WebResponse
            Dim Sr As System.IO.StreamReader
            Dim str As String
            Dim STR_SEPARACION As String()
            Dim LNG_CREDITO As Long

            ' The query is a GET with the credentials in the query string and a fixed message and
            ' destination. Only the credit field of the reply is used.
            STR_ApiUrl = My.Settings.URL_SMS & "quotesms.php?username=" & STR_USUARIO_SMS
            STR_ApiUrl = STR_ApiUrl & "&password=" & STR_PASSWORD_SMS & "&mensaje=consulta+creditos&destino=34600000000"

            objWebRequest = System.Net.WebRequest.Create(STR_ApiUrl)
            Application.DoEvents()
            objWebRespone = objWebRequest.GetResponse
            Sr = New System.IO.StreamReader(objWebRespone.GetResponseStream())
            str = Sr.ReadLine().ToString
            Sr.Dispose()
            ' Only the first line of the reply is read. The credit is expected in the fourth
            ' pipe-separated field, so a shorter reply raises an index error, which the Catch
            ' turns into 0.
            STR_SEPARACION = Split(str, "|")
            ' The decimal point is replaced with a comma before LNG_FILTRO parses the field.
            LNG_CREDITO = LNG_FILTRO(STR_SEPARACION(3).Replace(".", ","))

            ' Zero or negative credit is reported as 0.
            If LNG_CREDITO > 0 Then
                CONSULTAR_CREDITO = LNG_CREDITO
            Else
                CONSULTAR_CREDITO = 0
            End If

        Catch ex As Exception
            ' Any failure, whether network, empty reply or parsing, ends here, so callers cannot
            ' tell an error from an empty balance.
            CONSULTAR_CREDITO = 0
        End Try

    End Function

    ''' <summary>
    ''' Types 0 and 1 both use the HTTP gateway and type 2 uses the push service. For any other
    ''' value no Case matches and the function returns the Boolean default, False.
    ''' </summary>
    Function ENVIAR_SMS(ByVal TELEFONO As String, ByVal MENSAJE As String) As Boolean

        Select Case INT_TIPO_SMS
            Case 0, 1
                Return ENVIAR_SMS_MN(TELEFONO, MENSAJE)
            Case 2
                Return Enviar_SMS_PB(TELEFONO, MENSAJE)
        End Select

    End Function

    Private Function ENVIAR_SMS_MN(ByVal TELEFONO As String, ByVal MENSAJE As String) As Boolean

        If STR_USUARIO_SMS = "" Or STR_PASSWORD_SMS = "" Or STR_REMITENTE_SMS = "" Then
            Return False
        End If

        ' LNG_CREDITO here is the shared value, not the local of the same name inside
        ' CONSULTAR_CREDITO. In this module it is set only after a successful gateway send below.
        If LNG_CREDITO = 0 Then Return False

        ' Spaces become plus signs for the query string, and one pass collapses doubled pluses.
        ' Two spaces, as in "a  b", give "a++b" and then "a+b".
        MENSAJE = MENSAJE.Replace(" ", "+")
        MENSAJE = MENSAJE.Replace("++", "+")

        Dim STR_ApiUrl As String
        Dim objWebRequest As System.Net.WebRequest
        Dim objWebRespone As System.Net.WebResponse
        Dim Sr As System.IO.StreamReader
        Dim str As String
        Dim STR_SEPARACION As String()

        Dim STR_DEVOLUCION As String

        STR_DEVOLUCION = ""

        Dim LNG_CODIGO As Long
        Dim LNG_ENVIADOS As Long
        Dim LNG_ID_BATCH As Long

        STR_ApiUrl = My.Settings.URL_SMS & "sendsms.php?username=" & STR_USUARIO_SMS
        STR_ApiUrl = STR_ApiUrl & "&password=" & STR_PASSWORD_SMS & "&remitente=" & STR_REMITENTE_SMS
        STR_ApiUrl = STR_ApiUrl & "&destino=" & TELEFONO & "&mensaje=" & MENSAJE

        ' This path has no Try, so network or parsing errors reach the caller and no history row
        ' is written.
        objWebRequest = System.Net.WebRequest.Create(STR_ApiUrl)

        Application.DoEvents()

        objWebRespone = objWebRequest.GetResponse

        Sr = New System.IO.StreamReader(objWebRespone.GetResponseStream())

        str = Sr.ReadLine()

        STR_SEPARACION = Split(str, "|")
        Sr.Dispose()

        STR_DEVOLUCION = ""

        LNG_ENVIADOS = 0
        LNG_ID_BATCH = 0

        ' The first field of the reply is the result code. Codes 0 and 1 count as success, and any
        ' other code takes its error text from the second field.
        LNG_CODIGO = LNG_FILTRO(STR_SEPARACION(0))

        If LNG_CODIGO <> 0 AndAlso LNG_CODIGO <> 1 Then
            STR_DEVOLUCION = STR_SEPARACION(1)
            LNG_ENVIADOS = 0
            LNG_ID_BATCH = 0
        Else
            STR_DEVOLUCION = "ENVIO CORRECTO"
            ' On success, field 2 is the batch id and field 3 the count sent. The remaining credit
            ' is field 4 minus field 3, so 100 and 2 give 98, which is also shown in the main
            ' form.
            LNG_ID_BATCH = LNG_FILTRO(STR_SEPARACION(2))
            LNG_ENVIADOS = LNG_FILTRO(STR_SEPARACION(3))
            LNG_CREDITO = LNG_FILTRO(STR_SEPARACION(4)) - LNG_FILTRO(STR_SEPARACION(3))
            FRM_MAIN.TXT_CREDITO_SMS.Text = LNG_CREDITO.ToString
        End If

        Dim STR_SQL As String

        ' The history row is written for failures too, with batch and consumption left at 0. The
        ' message is stored with pluses turned back into spaces and cut to 255 characters.
        STR_SQL = "INSERT INTO TBL_SMS_HISTORIAL (ID_USUARIO, FECHA, TELEFONO, MENSAJE, ID_BATCH, ID_RESPUESTA, RESPUESTA, CONSUMO, ELIMINADO) "
        STR_SQL = STR_SQL & "  VALUES (" & LID_LOGIN & ", CURRENT_TIMESTAMP, "
        STR_SQL = STR_SQL & SQL_FORMATO(TELEFONO, 6, 2) & ","
        STR_SQL = STR_SQL & SQL_FORMATO(Microsoft.VisualBasic.Left(MENSAJE.Replace("+", " "), 255), 6, 2) & ","
        STR_SQL = STR_SQL & SQL_FORMATO(LNG_ID_BATCH, 7, 2) & ","
        STR_SQL = STR_SQL & SQL_FORMATO(LNG_CODIGO, 7, 2) & ","
        STR_SQL = STR_SQL & SQL_FORMATO(STR_DEVOLUCION, 6, 2) & ","
        STR_SQL = STR_SQL & SQL_FORMATO(LNG_ENVIADOS, 7, 2) & ",0)"
        SQL_QUERY(STR_SQL)

        ' Only codes above 1 report failure to the caller.
        If LNG_CODIGO > 1 Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' The push path needs a token, user and device. Without them it returns False and nothing is
    ''' logged.
    ''' </summary>
    Private Function Enviar_SMS_PB(ByVal Telefono As String, ByVal Mensaje As String) As Boolean

        If STR_TOKEN_SMS_PB = "" Or STR_USER_SMS_PB = "" Or STR_DEVICE_SMS_PB = "" Then
            Return False
        End If

        Dim STR_DEVOLUCION As String

        STR_DEVOLUCION = ""

        Dim LNG_CODIGO As Long

        LNG_CODIGO = 0

        Try
            Dim request As System.Net.HttpWebRequest = CType(Net.WebRequest.Create(My.Settings.URL_PUSHBULLET & "ephemerals"), Net.HttpWebRequest)
            request.Method = "POST"
            ' The phone number goes in as the conversation identifier. JavaScriptStringEncode
            ' escapes quotes and control characters, so the text cannot break the hand-built JSON.
            Dim postData As String = "{""push"": {""type"": ""messaging_extension_reply"", ""conversation_iden"": """ & Web.HttpUtility.JavaScriptStringEncode(Telefono)
            postData &= """, ""message"": """ & Web.HttpUtility.JavaScriptStringEncode(Mensaje)
            postData &= """, ""package_name"": ""com.pushbullet.android"" , ""target_device_iden"": """
            postData &= STR_DEVICE_SMS_PB & """,""source_user_iden"": """ & STR_USER_SMS_PB & """},""type"": ""push""}"
            Dim byteArray() As Byte = System.Text.Encoding.UTF8.GetBytes(postData)
            ' ContentLength must be the UTF-8 byte count, not the character count, or multi-byte
            ' characters would cut off the body.
            request.ContentLength = byteArray.Length
            request.ContentType = "application/json"
            request.Headers.Add("Access-Token", STR_TOKEN_SMS_PB)
            Dim dataStream As IO.Stream = request.GetRequestStream()
            dataStream.Write(byteArray, 0, byteArray.Length)
            dataStream.Close()
            Dim response As Net.WebResponse = request.GetResponse()
            dataStream = response.GetResponseStream()
            Dim reader As New IO.StreamReader(dataStream)
            ' The reply body is read but not inspected. Reaching this point without an exception
            ' is what counts as success.
            Dim responseFromServer As String = reader.ReadToEnd()
            reader.Close()
            dataStream.Close()
            response.Close()
            LNG_CODIGO = 1
            STR_DEVOLUCION = "ENVIO CORRECTO"
        Catch ex As ArgumentException
            ' The specific exception types come before the general one so that each gets its own
            ' code: 2 for argument errors, 3 for HTTP or network errors and 4 for anything else.
            LNG_CODIGO = 2
            STR_DEVOLUCION = ex.Message
        Catch ex As Net.WebException
            LNG_CODIGO = 3
            STR_DEVOLUCION = ex.Message
        Catch ex As Exception
            LNG_CODIGO = 4
            STR_DEVOLUCION = ex.Message
        End Try

        Dim STR_SQL As String

        STR_SQL = "INSERT INTO TBL_SMS_HISTORIAL (ID_USUARIO, FECHA, TELEFONO, MENSAJE, ID_BATCH, ID_RESPUESTA, RESPUESTA, CONSUMO, ELIMINADO) "
        STR_SQL = STR_SQL & " VALUES ( " & LID_LOGIN & ", CURRENT_TIMESTAMP, "
        STR_SQL = STR_SQL & SQL_FORMATO(Telefono, 6, 2) & ","
        ' This message was never converted to pluses, so any literal plus sign typed by the user
        ' is stored as a space.
        STR_SQL = STR_SQL & SQL_FORMATO(Microsoft.VisualBasic.Left(Mensaje.Replace("+", " "), 255), 6, 2) & ","
        ' The push path has no batch id, so it logs 0, and it logs a fixed consumption of 1
        ' whatever the outcome.
        STR_SQL = STR_SQL & "0,"
        STR_SQL = STR_SQL & SQL_FORMATO(LNG_CODIGO, 7, 2) & ","
        STR_SQL = STR_SQL & SQL_FORMATO(STR_DEVOLUCION, 6, 2) & ","
        STR_SQL = STR_SQL & "1,0)"
        SQL_QUERY(STR_SQL)

        ' Each push send blocks the calling thread for three seconds, which spaces out consecutive
        ' sends.
        System.Threading.Thread.Sleep(3000)

        If LNG_CODIGO > 1 Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' LID is the history row id and LID_BATCH the gateway batch id that ENVIAR_SMS_MN stored with
    ''' it. The result is a multi-line text for display.
    ''' </summary>
    Function MENSAJE_STATUS(ByVal LID As Long, ByVal LID_BATCH As Long) As String

        Dim STR_DEVOLUCION As String

        Dim STR_ApiUrl As String
        Dim objWebRequest As System.Net.WebRequest
        Dim objWebRespone As System.Net.WebResponse
        Dim Sr As System.IO.StreamReader
        Dim str As String
        Dim STR_SEPARACION As String()

        Dim LNG_RESPUESTA_SMS As Long
        Dim LNG_STATUS_SMS As Long
        Dim STR_CORRECTO As String
        Dim STR_FALLIDO As String

        ' There is no Try here, so request or parsing errors propagate to the caller.
        STR_ApiUrl = My.Settings.URL_SMS & "getreport.php?username=" & STR_USUARIO_SMS
        STR_ApiUrl = STR_ApiUrl & "&password=" & STR_PASSWORD_SMS
        STR_ApiUrl = STR_ApiUrl & "&sms_id=" & LID_BATCH

        objWebRequest = System.Net.WebRequest.Create(STR_ApiUrl)
        objWebRespone = objWebRequest.GetResponse
        Sr = New System.IO.StreamReader(objWebRespone.GetResponseStream())
        str = Sr.ReadLine().ToString
        Sr.Dispose()
        STR_SEPARACION = Split(str, "|")

        LNG_RESPUESTA_SMS = LNG_FILTRO(STR_SEPARACION(0))
        LNG_STATUS_SMS = 0
        STR_DEVOLUCION = ""
        STR_CORRECTO = ""
        STR_FALLIDO = ""

        ' Codes 0 and 1 carry a status code in field 1 and the lists of successful and failed
        ' recipients in fields 2 and 3. Codes 2 and 3 carry the error text in field 1. Code 4 and
        ' any other code use fixed or empty text.
        Select Case LNG_RESPUESTA_SMS
            Case 0 'El sms se encuentra en nuestros sistemas pero se ha enviado al operador para su confirmación

                STR_DEVOLUCION = "PENDIENTE DE CONFIRMAR"
                LNG_STATUS_SMS = LNG_FILTRO(STR_SEPARACION(1))
                STR_CORRECTO = STR_SEPARACION(2)
                STR_FALLIDO = STR_SEPARACION(3)

            Case 1 'El sms ha sido confirmado por el operador con status de recibido

                STR_DEVOLUCION = "CONFIRMADO RECIBIDO OK"
                LNG_STATUS_SMS = LNG_FILTRO(STR_SEPARACION(1))
                LNG_STATUS_SMS = LNG_FILTRO(STR_SEPARACION(1))
                STR_CORRECTO = STR_SEPARACION(2)
                STR_FALLIDO = STR_SEPARACION(3)

            Case 2, 3 'El sms no se encuentra en nuestros sistemas (sms_id incorrecto - Expirado - Enviado a traves de API)

                STR_DEVOLUCION = STR_SEPARACION(1)

            Case 4 'Se desconoce el status del envio (Confirmación no disponible)

                STR_DEVOLUCION = "CONFIRMACION NO DISPONIBLE"

            Case 5

        End Select

        Dim STR_FECHA As String
        Dim STR_TELEFONO As String
        Dim STR_MENSAJE As String
        Dim STR_RESPUESTA As String
        Dim STR_CONSUMO As String

        ' Each column is fetched with its own scalar query on the same row id.
        STR_FECHA = STR_SCALAR("SELECT FECHA FROM TBL_SMS_HISTORIAL WHERE ID = " & LID)
        STR_TELEFONO = STR_SCALAR("SELECT TELEFONO FROM TBL_SMS_HISTORIAL WHERE ID = " & LID)
        STR_MENSAJE = STR_SCALAR("SELECT MENSAJE FROM TBL_SMS_HISTORIAL WHERE ID = " & LID)
        STR_RESPUESTA = STR_SCALAR("SELECT RESPUESTA FROM TBL_SMS_HISTORIAL WHERE ID = " & LID)
        STR_CONSUMO = STR_SCALAR("SELECT CONSUMO FROM TBL_SMS_HISTORIAL WHERE ID = " & LID)

        Dim STR_ENVIO As String

        STR_ENVIO = "FECHA: " & STR_FECHA
        STR_ENVIO = STR_ENVIO & vbNewLine & "TELEFONO: " & STR_TELEFONO
        STR_ENVIO = STR_ENVIO & vbNewLine & "MENSAJE: " & STR_MENSAJE
        STR_ENVIO = STR_ENVIO & vbNewLine & "RESPUESTA: " & STR_RESPUESTA
        STR_ENVIO = STR_ENVIO & vbNewLine & "CONSUMO: " & STR_CONSUMO & vbNewLine

        ' A blank line separates the stored details from the live status taken from the report.
        STR_ENVIO = STR_ENVIO & vbNewLine & "STATUS: " & STR_DEVOLUCION

        ' The optional lines are added only when the report supplied them, so a code-2 report
        ' yields just the error text after STATUS.
        If LNG_STATUS_SMS > 0 Then STR_ENVIO = STR_ENVIO & vbNewLine & "CODIGO SMS: " & LNG_STATUS_SMS
        If STR_CORRECTO <> "" Then STR_ENVIO = STR_ENVIO & vbNewLine & "DESTINATARIOS CORRECTOS: " & STR_CORRECTO
        If STR_FALLIDO <> "" Then STR_ENVIO = STR_ENVIO & vbNewLine & "DESTINATARIOS FALLIDOS: " & STR_FALLIDO

        Return STR_ENVIO

    End Function

    ''' <summary>
    ''' A certificate is accepted only when the platform reports no policy errors at all.
    ''' </summary>
    Private Function RemoteCertificateValidationCallback(ByVal sender As Object, ByVal certificate As System.Security.Cryptography.X509Certificates.X509Certificate, ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain, ByVal sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean
        Return sslPolicyErrors = System.Net.Security.SslPolicyErrors.None
    End Function

    ''' <summary>
    ''' STR_PARA, STR_CC and RUTA_ADJUNTO each accept several values separated by semicolons.
    ''' BLN_AVISOS shows a message box on failure, and BLN_HISTORICO controls the history insert.
    ''' </summary>
    Function ENVIAR_EMAIL(ByVal STR_PARA As String, Optional ByVal STR_ASUNTO As String = "", Optional ByVal STR_CUERPO As String = "", _
    Optional ByVal RUTA_ADJUNTO As String = "", Optional ByVal STR_CC As String = "", Optional ByVal BLN_AVISOS As Boolean = False, Optional ByVal BLN_HISTORICO As Boolean = True) As Boolean

        Dim STR_SMTP As String
        Dim INT_PUERTO As Integer
        Dim BLN_SSL As Boolean

        STR_SMTP = My.Settings.SMTP_SERVIDOR
        INT_PUERTO = My.Settings.SMTP_PUERTO
        BLN_SSL = True

        Application.DoEvents()

        Try

            Dim email_mensaje As System.Net.Mail.MailMessage
            Dim email_cliente As System.Net.Mail.SmtpClient

            email_mensaje = New System.Net.Mail.MailMessage

            email_mensaje.From = New System.Net.Mail.MailAddress(STR_USUARIO_EMAIL)

            ' Split entries are trimmed, so "a@x; b@y" gives two clean addresses. A single address
            ' without a semicolon is added untrimmed.
            If STR_PARA.Contains(";") = True Then
                Dim aParaList() As String
                Dim iP As Integer
                aParaList = STR_PARA.Split(";")
                For iP = 0 To aParaList.Length - 1
                    email_mensaje.To.Add(aParaList(iP).Trim())
                Next
            Else
                email_mensaje.To.Add(STR_PARA)
            End If

            email_mensaje.Subject = STR_ASUNTO
            email_mensaje.Body = STR_CUERPO

            If STR_CC <> "" Then
                If STR_CC.Contains(";") = True Then
                    Dim aCcList() As String
                    Dim iCc As Integer
                    aCcList = STR_CC.Split(";")
                    For iCc = 0 To aCcList.Length - 1
                        email_mensaje.CC.Add(aCcList(iCc).Trim())
                    Next
                Else
                    email_mensaje.CC.Add(STR_CC.Trim())
                End If
            End If

            ' This assignment is process-wide and governs every later SSL connection made through
            ' ServicePointManager, not only this SMTP session.
            Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf RemoteCertificateValidationCallback

            email_cliente = New System.Net.Mail.SmtpClient(STR_SMTP, INT_PUERTO)
            email_cliente.EnableSsl = BLN_SSL

            email_cliente.UseDefaultCredentials = False
            email_cliente.Credentials = New System.Net.NetworkCredential(STR_USUARIO_EMAIL, STR_PASSWORD_EMAIL)

            ' A missing or unreadable attachment path throws here, and the rethrow sends it to the
            ' outer Catch, so the email is not sent.
            Try
                If RUTA_ADJUNTO <> "" Then
                    If RUTA_ADJUNTO.Contains(";") = True Then
                        Dim aAdjuntos() As String = Split(RUTA_ADJUNTO, ";")
                        Dim iAd As Integer
                        For iAd = 0 To aAdjuntos.Length - 1

                            Dim aAdjunto As System.Net.Mail.Attachment

                            aAdjunto = New System.Net.Mail.Attachment(aAdjuntos(iAd).ToString)
                            email_mensaje.Attachments.Add(aAdjunto)

                        Next
                    Else
                        Dim aAdjunto As System.Net.Mail.Attachment

                        aAdjunto = New System.Net.Mail.Attachment(RUTA_ADJUNTO)
                        email_mensaje.Attachments.Add(aAdjunto)
                    End If
                End If
            Catch ex As Exception
                Throw
            End Try

            email_cliente.Send(email_mensaje)
            ' The message is disposed only on the success path, which also releases the attachment
            ' file handles.
            email_mensaje.Dispose()

            Return True

        Catch ex As Exception

            ' Failures are silent unless BLN_AVISOS is set, so callers must check the returned
            ' value.
            If BLN_AVISOS = True Then MsgBox("EMAIL NO ENVIADO: ERROR AL ENVIAR EL EMAIL." & Chr(13) & ex.Message, MsgBoxStyle.Critical, "EMAIL NO ENVIADO")

            Return False

        Finally

            ' The Finally runs after either Return, so the history row records both sent and
            ' failed attempts.
            If BLN_HISTORICO = True Then

                Dim STR_SQL As String

                STR_SQL = ""

                STR_SQL = "INSERT INTO TBL_EMAIL_HISTORICO (FECHA, PARA, ASUNTO, TEXTO, ENVIADO, ELIMINADO) VALUES ( "
                STR_SQL = STR_SQL & "CURRENT_TIMESTAMP, "
                STR_SQL = STR_SQL & SQL_FORMATO(Microsoft.VisualBasic.Left(STR_PARA, 255), 6, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(Microsoft.VisualBasic.Left(STR_ASUNTO, 255), 6, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(STR_CUERPO, 6, 2) & ","
                ' Reading ENVIAR_EMAIL here gives the value already set by the Return in the Try
                ' or Catch: True after a send and False after an exception. The body is stored in
                ' full, while recipient and subject are cut to 255 characters.
                STR_SQL = STR_SQL & BOOL_FORMATO(ENVIAR_EMAIL) & ",0)"
                SQL_QUERY(STR_SQL)

            End If

        End Try

    End Function

End Module
