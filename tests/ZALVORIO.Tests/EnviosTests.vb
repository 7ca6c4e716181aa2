' SMS and e-mail through MOD_ENVIOS against the stand-ins of stubs/ (SmsServer, SmtpServer), started by stubs/start.sh
' with their accounts and their record of each message under $ZALVORIO_STUBS_DATA (/tmp/zalvorio-stubs).
Imports System.IO

Public Class EnviosTests

    ''' <summary>
    ''' When the variable is unset, If() falls back to the fixed folder.
    ''' </summary>
    Private Shared ReadOnly DATOS As String = If(Environment.GetEnvironmentVariable("ZALVORIO_STUBS_DATA"), "/tmp/zalvorio-stubs")

    ''' <summary>
    ''' Returns the fields of the first line of the given account file, split on '|'. Which field
    ''' means what depends on the file: user and password for SMS and e-mail, and token, user and
    ''' device for the Pushbullet file.
    ''' </summary>
    Private Shared Function CUENTA(fichero As String) As String()
        Return File.ReadAllLines(Path.Combine(DATOS, fichero))(0).Split("|"c)
    End Function

    ''' <summary>
    ''' Reads one column of this user's newest SMS history row, taken as the highest ID.
    ''' </summary>
    Private Shared Function HISTORIAL(campo As String) As String
        Return STR_SCALAR("SELECT TOP 1 " & campo & " FROM TBL_SMS_HISTORIAL WHERE ID_USUARIO = " & LID_LOGIN & " ORDER BY ID DESC", "", "")
    End Function

    ''' <summary>
    ''' Credit is read while the file's real password is still set, and only then is the given
    ''' password swapped in. A wrong-password run therefore still starts with a known LNG_CREDITO.
    ''' </summary>
    Private Shared Sub PREMIUM(password As String)
        Dim c = CUENTA("cuentas_sms.txt")
        INT_TIPO_SMS = TIPO_SMS.PREMIUM
        STR_USUARIO_SMS = c(0) : STR_PASSWORD_SMS = c(1) : STR_REMITENTE_SMS = "TIENDA"
        LNG_CREDITO = CONSULTAR_CREDITO()
        STR_PASSWORD_SMS = password
    End Sub

    ''' <summary>
    ''' Selects the free SMS type. The token comes from the argument, the user and device from
    ''' fields 1 and 2 of the account file.
    ''' </summary>
    Private Shared Sub PUSHBULLET(token As String)
        Dim c = CUENTA("cuentas_pushbullet.txt")
        INT_TIPO_SMS = TIPO_SMS.GRATUITO
        STR_TOKEN_SMS_PB = token : STR_USER_SMS_PB = c(1) : STR_DEVICE_SMS_PB = c(2)
    End Sub

    <Fact>
    Public Sub SmsPremiumLlegaAlProveedorDescuentaCreditoYQuedaEnElHistorial()
        TestSession.Login()
        Ui.Run(Sub()
                   PREMIUM(CUENTA("cuentas_sms.txt")(1))
                   Dim credito As Long = LNG_CREDITO
                   Assert.True(credito > 0)

                   Assert.True(ENVIAR_SMS("600111222", "Feliz cumpleaños, Ana"))

                   ' Both the in-memory credit and the credit the provider reports must drop by
                   ' exactly one.
                   Assert.Equal(credito - 1, LNG_CREDITO)
                   Assert.Equal(credito - 1, CONSULTAR_CREDITO())
                   Assert.Equal("ENVIO CORRECTO", HISTORIAL("RESPUESTA"))
                   Assert.Equal("Feliz cumpleaños, Ana", HISTORIAL("MENSAJE"))
                   ' The history's ID_BATCH names the file in which the provider recorded this
                   ' message.
                   Dim lote As Long = CLng(HISTORIAL("ID_BATCH"))
                   Dim enviado = File.ReadAllText(Path.Combine(DATOS, "sms", lote & ".txt"))
                   Assert.Contains("destino: 600111222", enviado)
                   Assert.Contains("mensaje: Feliz cumpleaños, Ana", enviado)
                   Assert.Contains("STATUS: CONFIRMADO RECIBIDO OK", MENSAJE_STATUS(CLng(HISTORIAL("ID")), lote))
               End Sub)
    End Sub

    <Fact>
    Public Sub SmsPushbulletLlegaAlDispositivoYQuedaEnElHistorial()
        TestSession.Login()
        Ui.Run(Sub()
                   PUSHBULLET(CUENTA("cuentas_pushbullet.txt")(0))
                   ' The message carries the database name and double quotes. The Single lookup
                   ' below needs exactly one recorded file with this text.
                   Dim mensaje = "Su pedido """ & STR_BD & """ ya ha llegado"

                   Assert.True(ENVIAR_SMS("600333444", mensaje))

                   Assert.Equal("ENVIO CORRECTO", HISTORIAL("RESPUESTA"))
                   ' ID_RESPUESTA is "1" for a good send. A wrong premium password gives "2" and a
                   ' rejected Pushbullet token gives "3".
                   Assert.Equal("1", HISTORIAL("ID_RESPUESTA"))
                   Dim enviado = Directory.GetFiles(Path.Combine(DATOS, "sms")).Select(Function(f) File.ReadAllText(f)) _
                       .Single(Function(t) t.Contains("mensaje: " & mensaje))
                   Assert.Contains("proveedor: pushbullet", enviado)
                   Assert.Contains("destino: 600333444", enviado)
               End Sub)
    End Sub

    <Fact>
    Public Sub SmsConContraseñaErroneaSeRechazaYQuedaAnotado()
        TestSession.Login()
        Ui.Run(Sub()
                   PREMIUM("mal")
                   Dim credito As Long = LNG_CREDITO
                   Assert.False(ENVIAR_SMS("600111222", "Hola"))
                   Assert.Equal("2", HISTORIAL("ID_RESPUESTA"))
                   Assert.Equal("USUARIO O CONTRASEÑA INCORRECTOS", HISTORIAL("RESPUESTA"))
                   ' A refused send leaves the credit unchanged.
                   Assert.Equal(credito, LNG_CREDITO)

                   PUSHBULLET("token-erroneo")
                   Assert.False(ENVIAR_SMS("600333444", "Hola"))
                   Assert.Equal("3", HISTORIAL("ID_RESPUESTA"))
                   Assert.Contains("401", HISTORIAL("RESPUESTA"))
               End Sub)
    End Sub

    <Fact>
    Public Sub EmailLlegaAlServidorConAsuntoCuerpoYAdjunto()
        TestSession.Login()
        Dim c = CUENTA("cuentas_email.txt")
        ' The attachment's name and the recipient are built from STR_BD so the Single lookup finds
        ' only this mail.
        Dim adjunto = Path.Combine(Path.GetTempPath(), "presupuesto_" & STR_BD & ".txt")
        File.WriteAllText(adjunto, "Presupuesto de gafas")
        Dim para = STR_BD.ToLower() & "@example.com"
        Ui.Run(Sub()
                   STR_USUARIO_EMAIL = c(0) : STR_PASSWORD_EMAIL = c(1)
                   Assert.True(ENVIAR_EMAIL(para, "Presupuesto", "Adjuntamos su presupuesto", adjunto))
                   ' an attachment that is not there: nothing is sent and the send says so
                   Assert.False(ENVIAR_EMAIL(para, "Presupuesto", "Adjuntamos su presupuesto", adjunto & ".no"))
               End Sub)

        Dim correo = Directory.GetFiles(Path.Combine(DATOS, "mail")).Select(Function(f) File.ReadAllText(f)) _
            .Single(Function(t) t.Contains("X-Envelope-To: " & para))
        Assert.Contains("Subject: Presupuesto", correo)
        Assert.Contains("Adjuntamos su presupuesto", correo)
        Assert.Contains("filename=" & Path.GetFileName(adjunto), correo)
        ' The attachment body is expected as Base64 of its UTF-8 bytes.
        Assert.Contains(Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("Presupuesto de gafas")), correo)
    End Sub

    <Fact>
    Public Sub EmailConContraseñaErroneaDevuelveFalse()
        TestSession.Login()
        Ui.Run(Sub()
                   STR_USUARIO_EMAIL = CUENTA("cuentas_email.txt")(0) : STR_PASSWORD_EMAIL = "mal"
                   ' Called without an attachment argument. A bad password must come back as
                   ' False, not as an exception.
                   Assert.False(ENVIAR_EMAIL("cliente@example.com", "Presupuesto", "Texto"))
               End Sub)
    End Sub

End Class
