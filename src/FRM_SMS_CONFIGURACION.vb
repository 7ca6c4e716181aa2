''' <summary>
''' Form that edits the current login's messaging settings for three sending options and lists the
''' matching send history. On load it checks a permission, reads the login's TBL_AUX_SMS row into
''' the text boxes through CARGAR, then fills GRID_HISTORIAL with a history query chosen from the
''' shared INT_TIPO_SMS. Saving runs VALIDAR_CONTROLES first, which copies the checked option's
''' values into shared variables and sets INT_TIPO_SMS, and only then GUARDAR, which writes that
''' type. LID_LOCAL carries the loaded row id from load to GUARDAR's UPDATE. INT_TIPO_SMS also
''' decides grid colouring, the double-click status lookup and which history the clear button
''' removes.
''' </summary>
Public Class FRM_SMS_CONFIGURACION

    ''' <summary>
    ''' Id of the TBL_AUX_SMS row loaded for this login; it stays 0 when no row was found, and
    ''' GUARDAR's UPDATE filters on it.
    ''' </summary>
    Private LID_LOCAL As Integer = 0

    Private Sub CMD_SALIR_Click(sender As Object, e As EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub FRM_SMS_CONFIGURACION_Load(sender As Object, e As EventArgs) Handles Me.Load
        ASIGNAR_COLOR_FORM(Me)

        ' The permission check runs before anything is loaded; Dispose closes the form and Exit
        ' Sub stops the rest of the handler.
        If BLN_SEG(INT_BLNSEG.CONFIGSMS) = False Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If

        ' Default choice; CARGAR below can replace it with the stored type.
        RB_PREMIUM.Checked = True

        ' When LID_ACTIVIDAD is 3, the template box and its counter are shown and the grid shrinks
        ' to 218 to make room for them; otherwise they are hidden and the grid grows to 322.
        Select Case LID_ACTIVIDAD
            Case 3
                LBL_MATERIAL_RECIBIDO.Visible = True
                TXT_MATERIAL_RECIBIDO.Visible = True
                LBL_CARACTERES.Visible = True
                GRID_HISTORIAL.Height = 218
            Case Else
                LBL_MATERIAL_RECIBIDO.Visible = False
                TXT_MATERIAL_RECIBIDO.Visible = False
                LBL_CARACTERES.Visible = False
                GRID_HISTORIAL.Height = 322
        End Select

        ' ORDER BY ID ASC with TOP 1 picks the lowest id when the login has several rows; CARGAR
        ' runs only for a positive id, so without a row the fields stay empty and premium stays
        ' checked.
        LID_LOCAL = CInt(LNG_SCALAR("SELECT TOP 1 ID FROM TBL_AUX_SMS WHERE ID_USUARIO = " & LID_LOGIN & " ORDER BY ID ASC", "", ""))

        If LID_LOCAL > 0 Then CARGAR(LID_LOCAL)

        Dim STR_HISTORICO As String = ""

        ' Read after CARGAR, which may have changed INT_TIPO_SMS from the stored TIPO_ENVIO. SMS
        ' kinds cap the template at 160 characters and show the counter; email allows 2000 and
        ' hides it. This overrides the counter visibility set from LID_ACTIVIDAD above.
        Select Case INT_TIPO_SMS
            Case TIPO_SMS.PREMIUM, TIPO_SMS.GRATUITO, TIPO_SMS.PUSHBULLET
                TXT_MATERIAL_RECIBIDO.MaxLength = 160
                LBL_CARACTERES.Visible = True
            Case TIPO_SMS.EMAIL
                TXT_MATERIAL_RECIBIDO.MaxLength = 2000
                LBL_CARACTERES.Visible = False
        End Select

        Select Case INT_TIPO_SMS
            Case TIPO_SMS.PUSHBULLET, TIPO_SMS.GRATUITO, TIPO_SMS.PREMIUM
                ' Phone numbers are listed when DATOSCLIENTES is false and replaced by a literal
                ' mask when it is true. Both column lists keep the same eight columns, so the
                ' index 6 used in CellFormatting still points at ID_RESPUESTA.
                If BLN_SEG(INT_BLNSEG.DATOSCLIENTES) = False Then
                    STR_HISTORICO = "SELECT ID, FECHA, TELEFONO, MENSAJE, RESPUESTA, CONSUMO, ID_RESPUESTA, ID_BATCH "
                ElseIf BLN_SEG(INT_BLNSEG.DATOSCLIENTES) = True Then
                    STR_HISTORICO = "SELECT ID, FECHA, '******' AS TELEFONO , MENSAJE, RESPUESTA, CONSUMO, ID_RESPUESTA, ID_BATCH "
                End If

                ' Limited to this login and to rows not soft-deleted, newest first.
                STR_HISTORICO = STR_HISTORICO & " FROM TBL_SMS_HISTORIAL WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA DESC "
            Case TIPO_SMS.EMAIL
                ' Email history is not filtered by user; ISNULL turns a missing ENVIADO into 0, so
                ' CellFormatting can compare column 5 as a number.
                STR_HISTORICO = "SELECT ID, FECHA, PARA, ASUNTO, TEXTO, ISNULL(ENVIADO,0) AS ID_ENVIADO "
                STR_HISTORICO = STR_HISTORICO & " FROM TBL_EMAIL_HISTORICO WHERE ELIMINADO = 0 ORDER BY FECHA DESC "
        End Select

        ' If INT_TIPO_SMS matched no case above, STR_HISTORICO is still empty when it is passed
        ' here.
        LLENAR_GRID(GRID_HISTORIAL, STR_HISTORICO, True, "", "")

    End Sub

    ''' <summary>
    ''' Fetches the row through the web service and copies each column into its text box; the
    ''' ID_USUARIO filter stops another login's row from loading even if the id matches. The _PB
    ''' columns go into TXT_TOKEN, TXT_USER and TXT_DEVICE in the same order GUARDAR writes them
    ''' back. Any failure, such as a missing column, shows a message and disables CMD_GUARDAR, so a
    ''' partly filled form cannot be saved.
    ''' </summary>
    Private Sub CARGAR(ByVal LID As Long)
        Dim STR_SQL As String = "SELECT * FROM TBL_AUX_SMS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN

        Try
            Dim WS As New SoldaVioWs.Services
            ' The endpoint is built from the shared server address; STR_TOKEN and STR_BD travel
            ' with the query.
            WS.Url = STR_SERVIDOR & "/Services.asmx"

            Dim ODT As DataTable = WS.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)

            Dim DR As DataTableReader = ODT.CreateDataReader

            While DR.Read()
                TXT_USUARIO.Text = DR("USUARIO").ToString()
                TXT_PASSWORD.Text = DR("CONTRASEÑA").ToString()
                TXT_REMITENTE.Text = DR("REMITENTE").ToString()
                TXT_TOKEN.Text = DR("USUARIO_PB").ToString()
                TXT_USER.Text = DR("CONTRASEÑA_PB").ToString()
                TXT_DEVICE.Text = DR("REMITENTE_PB").ToString()
                TXT_EMAIL_U.Text = DR("USUARIO_EMAIL").ToString()
                TXT_EMAIL_P.Text = DR("CONTRASEÑA_EMAIL").ToString()
                TXT_MATERIAL_RECIBIDO.Text = STR_FORMATO(DR("MENSAJE_ENCARGO").ToString.Trim, 6, 2)

                ' An empty stored template falls back to this default; the @CLIENTE and
                ' @DESCRIPCION placeholders stay as literal text here.
                If TXT_MATERIAL_RECIBIDO.Text.Trim = "" Then TXT_MATERIAL_RECIBIDO.Text = "APRECIADO SR/A @CLIENTE, LE INFORMAMOS QUE SU PEDIDO: @DESCRIPCION ESTA PREPARADO EN LA OPTICA."

                ' Overwrites the shared INT_TIPO_SMS, which the load handler reads next.
                ' PUSHBULLET and PREMIUM both check RB_PREMIUM, so a stored PUSHBULLET becomes
                ' PREMIUM the next time validation runs and is saved.
                INT_TIPO_SMS = CInt(LNG_FILTRO(DR("TIPO_ENVIO").ToString.Trim))

                Select Case INT_TIPO_SMS
                    Case TIPO_SMS.PUSHBULLET, TIPO_SMS.PREMIUM
                        RB_PREMIUM.Checked = True
                    Case TIPO_SMS.GRATUITO
                        RB_GRATUITO.Checked = True
                    Case TIPO_SMS.EMAIL
                        RB_EMAIL.Checked = True
                End Select

            End While

            ' The reader is closed before the service object is disposed.
            DR.Close()

            WS.Dispose()
            WS = Nothing
        Catch ex As Exception
            MsgBox("NO SE HA PODIDO CARGAR LA CONFIGURACION", MsgBoxStyle.Exclamation)
            CMD_GUARDAR.Enabled = False
        End Try
    End Sub

    Private Sub CMD_GUARDAR_Click(sender As Object, e As EventArgs) Handles CMD_GUARDAR.Click

        ' Credit is refreshed on the main form and the form closes only when validation and the
        ' save both succeed; otherwise the form stays open.
        If VALIDAR_CONTROLES() = True Then

            If GUARDAR() = True Then

                LNG_CREDITO = CONSULTAR_CREDITO()

                FRM_MAIN.TXT_CREDITO_SMS.Text = LNG_CREDITO.ToString

                Me.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Counts this login's rows: a count of 0 builds an INSERT, and any other count builds an
    ''' UPDATE of the row in LID_LOCAL. When there are several rows, only that one changes.
    ''' TIPO_ENVIO comes from INT_TIPO_SMS as set by VALIDAR_CONTROLES. A failed statement shows a
    ''' message and returns False.
    ''' </summary>
    Private Function GUARDAR() As Boolean
        Dim STR_SQL As String = ""

        Dim INT_CUENTA As Integer = CInt(LNG_SCALAR("Select COUNT(ID) As CUENTA FROM TBL_AUX_SMS WHERE ID_USUARIO = " & LID_LOGIN, "", ""))

        Select Case INT_CUENTA
            Case 0
                STR_SQL = "INSERT INTO TBL_AUX_SMS (ID_USUARIO, USUARIO, CONTRASEÑA, REMITENTE, USUARIO_PB, CONTRASEÑA_PB, "
                STR_SQL = STR_SQL & " REMITENTE_PB, USUARIO_EMAIL, CONTRASEÑA_EMAIL, TIPO_ENVIO, MENSAJE_ENCARGO)"
                STR_SQL = STR_SQL & " VALUES (" & LID_LOGIN & ","
                STR_SQL = STR_SQL & SQL_FORMATO(TXT_USUARIO.Text, 6, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(TXT_PASSWORD.Text, 6, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(TXT_REMITENTE.Text, 6, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(TXT_TOKEN.Text, 6, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(TXT_USER.Text, 6, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(TXT_DEVICE.Text, 6, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(TXT_EMAIL_U.Text, 6, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(TXT_EMAIL_P.Text, 6, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(CStr(INT_TIPO_SMS), 7, 2) & ","
                STR_SQL = STR_SQL & SQL_FORMATO(TXT_MATERIAL_RECIBIDO.Text, 6, 2) & ")"
            Case Else
                STR_SQL = "UPDATE TBL_AUX_SMS Set "
                STR_SQL = STR_SQL & " USUARIO = " & SQL_FORMATO(TXT_USUARIO.Text, 6, 2) & ","
                STR_SQL = STR_SQL & " CONTRASEÑA = " & SQL_FORMATO(TXT_PASSWORD.Text, 6, 2) & ","
                STR_SQL = STR_SQL & " REMITENTE = " & SQL_FORMATO(TXT_REMITENTE.Text, 6, 2) & ","
                STR_SQL = STR_SQL & " USUARIO_PB = " & SQL_FORMATO(TXT_TOKEN.Text, 6, 2) & ","
                STR_SQL = STR_SQL & " CONTRASEÑA_PB = " & SQL_FORMATO(TXT_USER.Text, 6, 2) & ","
                STR_SQL = STR_SQL & " REMITENTE_PB = " & SQL_FORMATO(TXT_DEVICE.Text, 6, 2) & ","
                STR_SQL = STR_SQL & " USUARIO_EMAIL = " & SQL_FORMATO(TXT_EMAIL_U.Text, 6, 2) & ","
                STR_SQL = STR_SQL & " CONTRASEÑA_EMAIL = " & SQL_FORMATO(TXT_EMAIL_P.Text, 6, 2) & ","
                STR_SQL = STR_SQL & " TIPO_ENVIO = " & SQL_FORMATO(CStr(INT_TIPO_SMS), 7, 2) & ","
                STR_SQL = STR_SQL & " MENSAJE_ENCARGO = " & SQL_FORMATO(TXT_MATERIAL_RECIBIDO.Text, 6, 2)
                STR_SQL = STR_SQL & " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
        End Select

        If SQL_QUERY(STR_SQL, "", "") = False Then
            MsgBox("Error ACTUALIZANDO", MsgBoxStyle.Exclamation)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Checks only the fields of each checked option, stops at the first empty one with a message
    ''' and focus on it, and on success copies that option's values into the shared variables and
    ''' sets INT_TIPO_SMS. If no option is checked, it returns True and leaves INT_TIPO_SMS as it
    ''' was.
    ''' </summary>
    Private Function VALIDAR_CONTROLES() As Boolean
        If RB_PREMIUM.Checked = True Then
            If TXT_USUARIO.Text = "" Then
                MsgBox("EL CAMPO USUARIO NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
                TXT_USUARIO.Focus()
                Return False
            End If

            If TXT_PASSWORD.Text = "" Then
                MsgBox("EL CAMPO PASSWORD NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
                TXT_PASSWORD.Focus()
                Return False
            End If

            If TXT_REMITENTE.Text = "" Then
                MsgBox("EL CAMPO REMTENTE NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
                TXT_REMITENTE.Focus()
                Return False
            End If

            ' Only the lower bound is tested here: a 3-character sender such as "ABC" fails, and
            ' "ABCD" or anything longer passes.
            If TXT_REMITENTE.Text.Length < 4 Then
                MsgBox("EL CAMPO REMTENTE DEBE TENER UNA LONGITUD DE ENTRE 4 Y 11 CARACTERES", MsgBoxStyle.Exclamation)
                TXT_REMITENTE.Focus()
                Return False
            End If

            STR_USUARIO_SMS = TXT_USUARIO.Text
            STR_PASSWORD_SMS = TXT_PASSWORD.Text
            STR_REMITENTE_SMS = TXT_REMITENTE.Text

            INT_TIPO_SMS = TIPO_SMS.PREMIUM
        End If

        If RB_GRATUITO.Checked = True Then
            If TXT_TOKEN.Text = "" Then
                MsgBox("EL CAMPO TOKEN NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
                TXT_TOKEN.Focus()
                Return False
            End If

            If TXT_USER.Text = "" Then
                MsgBox("EL CAMPO USER NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
                TXT_USER.Focus()
                Return False
            End If

            If TXT_DEVICE.Text = "" Then
                MsgBox("EL CAMPO DEVICE NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
                TXT_DEVICE.Focus()
                Return False
            End If

            STR_TOKEN_SMS_PB = TXT_TOKEN.Text
            STR_USER_SMS_PB = TXT_USER.Text
            STR_DEVICE_SMS_PB = TXT_DEVICE.Text

            INT_TIPO_SMS = TIPO_SMS.GRATUITO
        End If

        If RB_EMAIL.Checked = True Then
            If TXT_EMAIL_U.Text = "" Then
                MsgBox("EL CAMPO USUARIO EMAIL NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
                TXT_EMAIL_U.Focus()
                Return False
            End If

            If TXT_EMAIL_P.Text = "" Then
                MsgBox("EL CAMPO PASSWORD EMAIL NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
                TXT_EMAIL_P.Focus()
                Return False
            End If

            STR_USUARIO_EMAIL = TXT_EMAIL_U.Text
            STR_PASSWORD_EMAIL = TXT_EMAIL_P.Text

            INT_TIPO_SMS = TIPO_SMS.EMAIL
        End If

        Return True
    End Function


    ''' <summary>
    ''' Runs for every cell: each one starts green and turns salmon when its row is flagged. For SMS
    ''' the flag is ID_RESPUESTA (column 6) above 1, so 2 is salmon and 1 stays green; for email it
    ''' is ID_ENVIADO (column 5) equal to 0. The indexes rely on the column order of the load
    ''' queries.
    ''' </summary>
    Private Sub GRID_HISTORIAL_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles GRID_HISTORIAL.CellFormatting
        e.CellStyle.BackColor = Color.LightGreen

        Select Case INT_TIPO_SMS
            Case TIPO_SMS.PUSHBULLET, TIPO_SMS.GRATUITO, TIPO_SMS.PREMIUM
                If GRID_HISTORIAL.Item(6, e.RowIndex).Value > 1 Then e.CellStyle.BackColor = Color.Salmon
            Case TIPO_SMS.EMAIL
                If GRID_HISTORIAL.Item(5, e.RowIndex).Value = 0 Then e.CellStyle.BackColor = Color.Salmon
        End Select
    End Sub

    ''' <summary>
    ''' Only PREMIUM and PUSHBULLET look up a status, and only while the shared premium credentials
    ''' are all non-empty. The current row's ID and ID_BATCH go to MENSAJE_STATUS, and its text is
    ''' shown. Errors, such as having no current row, are swallowed.
    ''' </summary>
    Private Sub GRID_HISTORIAL_DoubleClick(sender As Object, e As EventArgs) Handles GRID_HISTORIAL.DoubleClick
        Select Case INT_TIPO_SMS
            Case TIPO_SMS.PUSHBULLET, TIPO_SMS.PREMIUM
                If (STR_USUARIO_SMS = "") Or (STR_PASSWORD_SMS = "") Or (STR_REMITENTE_SMS = "") Then Exit Sub

                Try
                    Dim LID As Long = LNG_FILTRO(CStr(Me.GRID_HISTORIAL.CurrentRow.Cells("ID").Value))
                    Dim LID_BATCH As Long = LNG_FILTRO(CStr(Me.GRID_HISTORIAL.CurrentRow.Cells("ID_BATCH").Value))

                    MsgBox(MENSAJE_STATUS(LID, LID_BATCH))
                Catch ex As Exception

                End Try
        End Select
    End Sub

    ''' <summary>
    ''' After confirmation, soft-deletes by setting ELIMINADO = 1, then reloads the grid with the
    ''' ELIMINADO = 0 filter so the cleared rows disappear. The SMS update is limited to this login;
    ''' the email update marks every row in TBL_EMAIL_HISTORICO.
    ''' </summary>
    Private Sub CMD_HISTORIAL_Click(sender As Object, e As EventArgs) Handles CMD_HISTORIAL.Click
        Dim STR_SQL As String = ""

        Select Case INT_TIPO_SMS
            Case TIPO_SMS.PUSHBULLET, TIPO_SMS.GRATUITO, TIPO_SMS.PREMIUM
                If MsgBox("¿ESTA SEGURO QUE DESEA ELIMINAR EL HISTORICO DE MENSAJES SMS?", MsgBoxStyle.YesNo, "PREGUNTA") = MsgBoxResult.Yes Then
                    STR_SQL = "UPDATE TBL_SMS_HISTORIAL Set ELIMINADO = 1 WHERE ID_USUARIO = " & LID_LOGIN

                    If SQL_QUERY(STR_SQL, "", "") = True Then
                        STR_SQL = "Select ID, FECHA, TELEFONO, MENSAJE, RESPUESTA, CONSUMO, ID_RESPUESTA, ID_BATCH FROM TBL_SMS_HISTORIAL WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " ORDER BY FECHA DESC "
                        LLENAR_GRID(GRID_HISTORIAL, STR_SQL, True, "", "")
                    Else
                        MsgBox("NO SE HA PODIDO ELIMINAR EL HISTORIAL DE MENSAJES SMS")
                    End If
                End If
            Case TIPO_SMS.EMAIL
                If MsgBox("¿ESTA SEGURO QUE DESEA ELIMINAR EL HISTORICO DE EMAILS?", MsgBoxStyle.YesNo, "PREGUNTA") = MsgBoxResult.Yes Then
                    STR_SQL = "UPDATE TBL_EMAIL_HISTORICO SET ELIMINADO = 1"

                    If SQL_QUERY(STR_SQL, "", "") = True Then

                        STR_SQL = "SELECT ID, FECHA, PARA, ASUNTO, TEXTO, ISNULL(ENVIADO,0) AS ID_ENVIADO "
                        STR_SQL = STR_SQL & " FROM TBL_EMAIL_HISTORICO WHERE ELIMINADO = 0 ORDER BY FECHA DESC "

                        LLENAR_GRID(GRID_HISTORIAL, STR_SQL, True, "", "")
                    Else
                        MsgBox("NO SE HA PODIDO ELIMINAR EL HISTORIAL DE MENSAJES EMAIL")
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Opens the account settings page in a new process; any exception is swallowed, so a failed
    ''' launch does nothing visible.
    ''' </summary>
    Private Sub LBL_TOKEN_Click(sender As Object, e As EventArgs) Handles LBL_TOKEN.Click
        Try
            Dim MIPROCESO As New System.Diagnostics.Process

            MIPROCESO.StartInfo.FileName = "https://www.pushbullet.com/#settings/account"

            MIPROCESO.StartInfo.WindowStyle = ProcessWindowStyle.Normal

            MIPROCESO.Start()
        Catch

        End Try
    End Sub

    Private Sub LBL_DEVICE_Click(sender As Object, e As EventArgs) Handles LBL_DEVICE.Click
        Try
            Dim MIPROCESO As New System.Diagnostics.Process

            ' Base address comes from application settings with "devices" appended; failures are
            ' ignored as in LBL_TOKEN_Click.
            MIPROCESO.StartInfo.FileName = My.Settings.URL_PUSHBULLET & "devices"

            MIPROCESO.StartInfo.WindowStyle = ProcessWindowStyle.Normal

            MIPROCESO.Start()
        Catch

        End Try
    End Sub

    Private Sub LBL_USER_Click(sender As Object, e As EventArgs) Handles LBL_USER.Click
        Try
            Dim MIPROCESO As New System.Diagnostics.Process

            ' Same launch pattern, with "users/me" appended to the configured base address.
            MIPROCESO.StartInfo.FileName = My.Settings.URL_PUSHBULLET & "users/me"

            MIPROCESO.StartInfo.WindowStyle = ProcessWindowStyle.Normal

            MIPROCESO.Start()
        Catch

        End Try
    End Sub

    Private Sub TXT_MATERIAL_RECIBIDO_TextChanged(sender As Object, e As EventArgs) Handles TXT_MATERIAL_RECIBIDO.TextChanged
        ' Always counts down from 160, even when email raises MaxLength to 2000 and the label is
        ' hidden. Typing 150 characters shows "Quedan 10 caracteres", and 170 characters would
        ' show -10.
        LBL_CARACTERES.Text = "Quedan " & 160 - TXT_MATERIAL_RECIBIDO.Text.Length() & " caracteres"
    End Sub
End Class
