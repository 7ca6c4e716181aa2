Public Class FRM_CLIENTES_CUMPLEAÑOS

    ''' <summary>
    ''' ID of the user's lowest-numbered TBL_AUX_SMS row, or 0 when the user has none; it is set on
    ''' load and read again by GUARDAR.
    ''' </summary>
    Private LID_LOCAL As Integer = 0

#Region "BOTONES DE BOTONERA"

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub FRM_CLIENTES_CUMPLEAÑOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)

        ' Without the send permission the form is disposed before anything is configured or
        ' queried.
        If BLN_SEG(INT_BLNSEG.ENVIARCUMPLE) = False Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If

        ' Any value other than 0 to 3 keeps the designer defaults for the button, the limit and
        ' the label.
        Select Case INT_TIPO_SMS
            Case 0, 1, 2
                Me.CMD_ENVIAR.Text = "Enviar SMS"
                ' 160 is also the base of the countdown in TXT_MENSAJE_TextChanged, and that label
                ' is shown only in this mode.
                Me.TXT_MENSAJE.MaxLength = 160

                Me.LBL_CARACTERES.Visible = True

            Case 3
                Me.CMD_ENVIAR.Text = "Enviar EMAIL"
                Me.TXT_MENSAJE.MaxLength = 2000

                Me.LBL_CARACTERES.Visible = False

        End Select

        ' Read-only users cannot save the message, but sending is still enabled.
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then
            Me.CMD_GUARDAR.Enabled = False
        End If

        ' The same flag also masks the visible contact column in CARGAR_GRID_CLIENTES.
        If BLN_SEG(INT_BLNSEG.DATOSCLIENTES) = True Then
            Me.ToolStripButton1.Enabled = False
        End If

        ' The ascending order makes the oldest row win if the user has several. A result of 0
        ' skips CARGAR, so the message box keeps its designer text.
        LID_LOCAL = CInt(LNG_SCALAR("SELECT TOP 1 ID FROM TBL_AUX_SMS WHERE ID_USUARIO = " & LID_LOGIN & " ORDER BY ID ASC", "", ""))

        If LID_LOCAL > 0 Then
            CARGAR(LID_LOCAL)
        End If

        Me.LBL_CLIENTES.Text = "Total clientes: " & CARGAR_GRID_CLIENTES(Me.MC_CALENDARIO.SelectionRange.Start)

    End Sub

    Private Sub MC_CALENDARIO_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC_CALENDARIO.DateChanged
        ' Only the first day of the selection is used, and unlike on load the label gets the bare
        ' count.
        Me.LBL_CLIENTES.Text = CARGAR_GRID_CLIENTES(Me.MC_CALENDARIO.SelectionRange.Start).ToString
    End Sub

    ''' <summary>
    ''' Builds the birthday query for the given date, binds it to the grid and returns the row
    ''' count. The senders rely on column positions: 0 is ID, 4 is ID_MOVIL or ID_EMAIL and 5 is
    ''' ID_NOMBRE. Because the masked column sits at index 6, sending still reads the real contact
    ''' when it is hidden.
    ''' </summary>
    Private Function CARGAR_GRID_CLIENTES(ByVal FECHA As Date) As Integer
        Dim STR_TABLA As String = ""
        Dim STR_SELECT As String = ""

        Select Case INT_TIPO_SMS
            Case 0, 1, 2
                Select Case BLN_SEG(INT_BLNSEG.DATOSCLIENTES)
                    Case False
                        STR_SELECT = " SELECT ID, CODIGO, NOM, FECHA_NACIMIENTO, MOVIL AS ID_MOVIL, NOMBRE AS ID_NOMBRE, MOVIL "
                    Case True
                        ' Masked variant: the visible MOVIL column shows asterisks while ID_MOVIL
                        ' still carries the number.
                        STR_SELECT = " SELECT ID, CODIGO, NOM, FECHA_NACIMIENTO, MOVIL AS ID_MOVIL, NOMBRE AS ID_NOMBRE, '******' AS MOVIL "
                End Select
            Case 3
                Select Case BLN_SEG(INT_BLNSEG.DATOSCLIENTES)
                    Case False
                        STR_SELECT = " SELECT ID, CODIGO, NOM, FECHA_NACIMIENTO, EMAIL AS ID_EMAIL, NOMBRE AS ID_NOMBRE, EMAIL "
                    Case True
                        STR_SELECT = " SELECT ID, CODIGO, NOM, FECHA_NACIMIENTO, EMAIL AS ID_EMAIL, NOMBRE AS ID_NOMBRE, '******' AS EMAIL "
                End Select
        End Select

        STR_TABLA = STR_SELECT & " FROM CS_CLIENTES "

        STR_TABLA &= " WHERE ENVIAR = 1 AND ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
        ' Only month and day are compared, so any birth year matches. For example, picking 29
        ' March adds MONTH = 3 AND DAY = 29.
        STR_TABLA &= " AND MONTH(FECHA_NACIMIENTO) = " & FECHA.Month
        ' Clients whose stored birth date is 01/01/1900 are left out of the list.
        STR_TABLA &= " AND DAY(FECHA_NACIMIENTO) = " & FECHA.Day & " AND FECHA_NACIMIENTO <> CAST('01/01/1900' AS SMALLDATETIME) "

        LLENAR_GRID(Me.GRID_CLIENTES, STR_TABLA, True, "", "")

        Return Me.GRID_CLIENTES.Rows.Count

    End Function

#End Region

    ''' <summary>
    ''' Loads the saved notice flag and message for row LID through the SOAP service at
    ''' STR_SERVIDOR/Services.asmx, passing the session token and database name. If the query
    ''' returns several rows, the last one read sets the controls.
    ''' </summary>
    Private Sub CARGAR(ByVal LID As Long)

        Dim STR_SQL As String = "SELECT * FROM TBL_AUX_SMS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN

        Try

            Dim DATA_SERVIDOR As SoldaVioWs.Services = New SoldaVioWs.Services
            DATA_SERVIDOR.Url = STR_SERVIDOR & "/Services.asmx"

            Dim DT As DataTable = DATA_SERVIDOR.DB_DATATABLE(STR_SQL, STR_TOKEN, STR_BD)
            Dim DR As DataTableReader = DT.CreateDataReader

            While DR.Read

                ' The flag goes through LNG_FILTRO, and any non-zero value ticks the box.
                Me.CHK_AVISOS.Checked = LNG_FILTRO(DR("AVISO_CUMPLE").ToString.Trim()) <> 0

                Me.TXT_MENSAJE.Text = STR_FORMATO(DR("MENSAJE_CUMPLE").ToString.Trim(), 6, 2)
                ' An empty stored message is replaced by the default greeting, so the box is never
                ' empty after a load.
                If Me.TXT_MENSAJE.Text.Trim() = "" Then
                    Me.TXT_MENSAJE.Text = "DESDE NUESTRO CENTRO LE DESEAMOS FELIZ CUMPLEAÑOS. ESPERAMOS QUE LOS PASE A NUESTRO LADO, DISFRUTANDO DE NUESTROS SERVICIOS."
                End If

            End While

            DR.Close()

            DATA_SERVIDOR.Dispose()
            DATA_SERVIDOR = Nothing

        Catch ex As Exception
            ' Any failure leaves the controls as they were and shows no message.
            Exit Sub

        End Try

    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        If VALIDAR_CONTROLES() = True Then
            GUARDAR()
        Else
            Exit Sub
        End If

    End Sub

    Private Sub GUARDAR()
        Dim STR_SQL As String = ""
        ' The ID is read again instead of trusting the value from load, so a row that now exists
        ' is updated rather than inserted a second time.
        LID_LOCAL = CInt(LNG_SCALAR("SELECT TOP 1 ID FROM TBL_AUX_SMS WHERE ID_USUARIO = " & LID_LOGIN & " ORDER BY ID ASC", "", ""))

        Select Case LID_LOCAL
            Case 0
                STR_SQL = "INSERT INTO TBL_AUX_SMS (ID_USUARIO, MENSAJE_CUMPLE, AVISO_CUMPLE)"
                STR_SQL &= " VALUES (" & LID_LOGIN & ","
                STR_SQL &= SQL_FORMATO(Me.TXT_MENSAJE.Text, 6, 2) & ","
                STR_SQL &= BOOL_FORMATO(Me.CHK_AVISOS.Checked) & ")"

            Case Else
                STR_SQL = "UPDATE TBL_AUX_SMS SET "
                STR_SQL &= " MENSAJE_CUMPLE = " & SQL_FORMATO(Me.TXT_MENSAJE.Text, 6, 2) & ","
                STR_SQL &= " AVISO_CUMPLE = " & BOOL_FORMATO(Me.CHK_AVISOS.Checked)
                STR_SQL &= " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN

        End Select

        ' On success the form closes. On failure it stays open with the user's edits intact.
        If SQL_QUERY(STR_SQL, "", "") = True Then
            Me.Dispose()
        Else
            MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)

        End If
    End Sub

    Private Function VALIDAR_CONTROLES() As Boolean
        ' An empty message is rejected only when notices are ticked, and only if it is exactly
        ' empty; spaces alone pass.
        If Me.CHK_AVISOS.Checked = True Then

            If Me.TXT_MENSAJE.Text = "" Then
                MsgBox("EL CAMPO MENSAJE NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
                Me.TXT_MENSAJE.Focus()
                Return False
            End If
        End If

        Return True

    End Function

    Private Sub TXT_MENSAJE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXT_MENSAJE.TextChanged
        ' Always counts against 160. For example, 150 characters shows "Quedan 10 caracteres".
        Me.LBL_CARACTERES.Text = "Quedan " & 160 - Me.TXT_MENSAJE.Text.Length & " caracteres"
    End Sub

    Private Sub CMD_SOLICITAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SOLICITAR.Click
        FRM_ACERCADE.ShowDialog()
    End Sub

    Private Sub CMD_ENVIAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ENVIAR.Click

        Select Case INT_TIPO_SMS
            Case 0, 1, 2
                ENVIAR_CUMPLEAÑOS_SMS()
            Case 3
                ENVIAR_CUMPLEAÑOS_EMAIL()
        End Select

    End Sub

    ''' <summary>
    ''' Emails the message to every listed client that has an address, once the grid and message
    ''' checks pass.
    ''' </summary>
    Private Sub ENVIAR_CUMPLEAÑOS_EMAIL()

        If Me.GRID_CLIENTES.Rows.Count = 0 Then
            MsgBox("NO HAY CLIENTES SELECCIONADOS PARA HACER UN ENVIO SMS")
            Exit Sub
        End If

        If Me.TXT_MENSAJE.Text.Trim() = "" Then
            MsgBox("DEBE RELLENAR EL MENSAJE DE RECORDATORIO QUE DESEE ENVIAR A SUS CLIENTES POR SMS")
            Me.TXT_MENSAJE.Focus()
            Exit Sub
        End If

        Try
            ' The button is disabled because DoEvents below lets further clicks through during the
            ' loop.
            Me.CMD_ENVIAR.Enabled = False
            Me.PB_ENVIOS.Visible = True
            Me.PB_ENVIOS.Value = 0
            Me.PB_ENVIOS.Maximum = Me.GRID_CLIENTES.Rows.Count

            For INT_CONTADOR As Integer = 0 To Me.GRID_CLIENTES.Rows.Count - 1

                ' Actualizamos le progress bar
                Me.PB_ENVIOS.Value += 1
                Application.DoEvents()

                ' Column 0 is the client ID used to mark the client as sent.
                Dim LID As Long = LNG_FILTRO(CStr(Me.GRID_CLIENTES.Rows(INT_CONTADOR).Cells(0).Value))

                Dim STR_MENSAJE As String = TXT_MENSAJE.Text.Trim()
                Dim STR_EMAIL As String = STR_FILTRO(CStr(Me.GRID_CLIENTES.Rows(INT_CONTADOR).Cells(4).Value))
                Dim STR_NOMBRE As String = STR_FILTRO(CStr(Me.GRID_CLIENTES.Rows(INT_CONTADOR).Cells(5).Value))

                ' The message is re-read from the box on each pass, so every client gets its own
                ' name substituted.
                If STR_MENSAJE.Contains("@CLIENTE") = True Then
                    STR_MENSAJE = STR_MENSAJE.Replace("@CLIENTE", STR_NOMBRE)
                End If

                ' Clients without an address are skipped, but the progress bar has already moved
                ' for them.
                If STR_EMAIL = "" Then
                    Continue For

                End If

                ' Only clients whose email succeeded get ENVIAR = 0, so failed ones can be sent
                ' again later.
                If ENVIAR_EMAIL(STR_EMAIL, "FELICITACION DE CUMPLEAÑOS", STR_MENSAJE, "", "", False, True) = True Then
                    SQL_QUERY("UPDATE TBL_CLIENTES SET ENVIAR = 0 WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                End If

                ' Waits two seconds after each attempted email, so 50 recipients take at least 100
                ' seconds.
                Threading.Thread.Sleep(2000)

            Next
            ' This message appears even if some rows were skipped or failed.
            MsgBox("ENVIO DE EMAIL FINALIZADO CON EXITO")

        Catch ex As Exception
            MsgBox("ERROR: " & ex.Message, MsgBoxStyle.Critical, "ERROR REALIZANDO EL ENVÍO")

        Finally
            ' The UI is restored and the grid reloaded whether or not the loop threw. The returned
            ' count is discarded, so the label keeps its old text.
            Me.PB_ENVIOS.Visible = False
            Me.CMD_ENVIAR.Enabled = True
            CARGAR_GRID_CLIENTES(Me.MC_CALENDARIO.SelectionRange.Start)

        End Try

    End Sub

    Private Sub ENVIAR_CUMPLEAÑOS_SMS()

        ' Zero credit blocks sending only when INT_TIPO_SMS is 1. The user may then open
        ' FRM_ACERCADE to request credit.
        If LNG_CREDITO = 0 And INT_TIPO_SMS = 1 Then
            If MsgBox("DEBE DISPONER DE CREDITOS SMS PARA REALIZAR UN ENVIO. ¿DESEA SOLICITAR CREDITO SMS AHORA?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                FRM_ACERCADE.ShowDialog()
            End If
            Exit Sub
        End If

        If Me.GRID_CLIENTES.Rows.Count = 0 Then
            MsgBox("NO HAY CLIENTES SELECCIONADOS PARA HACER UN ENVIO SMS")
            Exit Sub
        End If

        If Me.TXT_MENSAJE.Text.Trim() = "" Then
            MsgBox("DEBE RELLENAR EL MENSAJE DE RECORDATORIO QUE DESEE ENVIAR A SUS CLIENTES POR SMS")
            Me.TXT_MENSAJE.Focus()
            Exit Sub
        End If

        Try
            Me.CMD_ENVIAR.Enabled = False
            Me.PB_ENVIOS.Visible = True
            Me.PB_ENVIOS.Value = 0
            Me.PB_ENVIOS.Maximum = Me.GRID_CLIENTES.Rows.Count

            For INT_CONTADOR As Integer = 0 To Me.GRID_CLIENTES.Rows.Count - 1

                ' Actualizamos le progress bar
                Me.PB_ENVIOS.Value += 1
                Application.DoEvents()

                Dim LID As Long = LNG_FILTRO(CStr(Me.GRID_CLIENTES.Rows(INT_CONTADOR).Cells(0).Value))

                Dim STR_MENSAJE As String = TXT_MENSAJE.Text.Trim()
                Dim STR_MOVIL As String = STR_FILTRO(CStr(Me.GRID_CLIENTES.Rows(INT_CONTADOR).Cells(4).Value))
                Dim STR_NOMBRE As String = STR_FILTRO(CStr(Me.GRID_CLIENTES.Rows(INT_CONTADOR).Cells(5).Value))

                If STR_MENSAJE.Contains("@CLIENTE") = True Then
                    STR_MENSAJE = STR_MENSAJE.Replace("@CLIENTE", STR_NOMBRE)
                End If

                If STR_MOVIL = "" Then
                    Continue For

                End If

                ' Same marking rule as email, but SMS sends have no pause between them.
                If ENVIAR_SMS(STR_MOVIL, STR_MENSAJE) = True Then
                    SQL_QUERY("UPDATE TBL_CLIENTES SET ENVIAR = 0 WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                End If

            Next
            MsgBox("ENVIO DE SMS FINALIZADO CON EXITO")

        Catch ex As Exception
            MsgBox("ERROR: " & ex.Message, MsgBoxStyle.Critical, "ERROR REALIZANDO EL ENVÍO")

        Finally
            Me.PB_ENVIOS.Visible = False
            Me.CMD_ENVIAR.Enabled = True
            ' The reload reflects the clients marked as sent, but the count label is not
            ' refreshed.
            CARGAR_GRID_CLIENTES(Me.MC_CALENDARIO.SelectionRange.Start)

        End Try

    End Sub

    Private Sub GRID_CLIENTES_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GRID_CLIENTES.DoubleClick
        Try
            If Me.GRID_CLIENTES.Rows.Count < 1 Then Exit Sub
            ' The ID is read by column name from the current row rather than by position.
            Dim LID As Long = LNG_FILTRO(CStr(GRID_CLIENTES.CurrentRow.Cells("ID").Value))

            ' After the detail form is shown, the grid is reloaded so it reflects any edits, and
            ' any error in this handler is ignored.
            FRM_CLIENTES_DETALLE.Ficha(1, LID)
            CARGAR_GRID_CLIENTES(Me.MC_CALENDARIO.SelectionRange.Start).ToString()

        Catch ex As Exception

        End Try

    End Sub
End Class
