''' <summary>
''' Reminders of the appointments whose reminder falls on the chosen day (CS_DIETARIO_ENVIO),
''' sent by SMS or e-mail as the birthday greetings are; each one sent is marked in
''' TBL_DIETARIO.AVISO_ENVIADO so it leaves the list.
''' </summary>
Public Class FRM_DIETARIO_AVISOS

    ''' <summary>
    ''' ID of the user's TBL_AUX_SMS row, which holds the message template and the reminder flag; 0
    ''' means no row exists yet, so saving inserts one.
    ''' </summary>
    Private LID_LOCAL As Long = 0

#Region "BOTONES DE BOTONERA"

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        Me.Dispose()
    End Sub

    Private Sub FRM_DIETARIO_AVISOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)

        ' Sending reminders requires the ENVIARCITAS permission; without it the form closes before
        ' it is shown.
        If BLN_SEG(INT_BLNSEG.ENVIARCITAS) = False Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.")
            Me.Dispose()
            Exit Sub
        End If

        ' INT_TIPO_SMS 3 selects e-mail with up to 2000 characters, and 0 to 2 select SMS with
        ' 160; any other value keeps the designer's settings.
        Select Case INT_TIPO_SMS
            Case 0, 1, 2
                Me.CMD_ENVIAR.Text = "Enviar SMS"
                Me.TXT_MENSAJE.MaxLength = 160
                Me.LBL_CARACTERES.Visible = True
            Case 3
                Me.CMD_ENVIAR.Text = "Enviar EMAIL"
                Me.TXT_MENSAJE.MaxLength = 2000
                Me.LBL_CARACTERES.Visible = False
        End Select

        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then
            Me.CMD_GUARDAR.Enabled = False
        End If

        ' The user's lowest-ID row in TBL_AUX_SMS is the one loaded and updated.
        LID_LOCAL = LNG_SCALAR("SELECT TOP 1 ID FROM TBL_AUX_SMS WHERE ID_USUARIO = " & LID_LOGIN & " ORDER BY ID ASC", "", "")
        CARGAR(LID_LOCAL)

        Me.LBL_CITAS.Text = "Total citas: " & CARGAR_GRID_CITAS(Me.MC_CALENDARIO.SelectionRange.Start)
    End Sub

    Private Sub MC_CALENDARIO_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC_CALENDARIO.DateChanged
        Me.LBL_CITAS.Text = "Total citas: " & CARGAR_GRID_CITAS(Me.MC_CALENDARIO.SelectionRange.Start)
    End Sub

    ''' <summary>Lists the appointments whose reminder is due on FECHA (the day before each one).</summary>
    Private Function CARGAR_GRID_CITAS(ByVal FECHA As Date) As Integer
        ' The contact column depends on the channel; it is read twice, unmasked as ID_CONTACTO for
        ' sending, and under its own name for display.
        Dim STR_CONTACTO As String = If(INT_TIPO_SMS = 3, "EMAIL", "MOVIL")
        Dim STR_SQL As String = " SELECT ID, FECHA, HORA, NOM, DESCRIPCION, " & STR_CONTACTO & " AS ID_CONTACTO, NOMBRE AS ID_NOMBRE, "
        ' With DATOSCLIENTES set, only the displayed column is masked with asterisks; the send
        ' loop still reads ID_CONTACTO.
        If BLN_SEG(INT_BLNSEG.DATOSCLIENTES) = True Then
            STR_SQL &= " '******' AS " & STR_CONTACTO
        Else
            STR_SQL &= STR_CONTACTO
        End If
        STR_SQL &= " FROM CS_DIETARIO_ENVIO "
        STR_SQL &= " WHERE ID_USUARIO = " & LID_LOGIN
        ' Only the start of the calendar selection is used as the reminder date.
        STR_SQL &= " AND FECHA_ENVIO = " & SQL_FORMATO(FECHA.ToShortDateString, 1, 2)
        STR_SQL &= " ORDER BY FECHA, HORA"

        LLENAR_GRID(Me.GRID_CITAS, STR_SQL, True, "", "")
        ' The column is checked first because LLENAR_GRID builds the columns from the query
        ' result.
        If Me.GRID_CITAS.Columns.Contains("HORA") Then Me.GRID_CITAS.Columns("HORA").DefaultCellStyle.Format = "HH:mm"

        Return Me.GRID_CITAS.Rows.Count
    End Function

#End Region

    Private Sub CARGAR(ByVal LID As Long)
        Me.CHK_AVISOS.Checked = False
        Me.TXT_MENSAJE.Text = ""

        Try
            Dim DATA_SERVIDOR As SoldaVioWs.Services = New SoldaVioWs.Services
            DATA_SERVIDOR.Url = STR_SERVIDOR & "/Services.asmx"

            Dim DT As DataTable = DATA_SERVIDOR.DB_DATATABLE("SELECT * FROM TBL_AUX_SMS WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, STR_TOKEN, STR_BD)
            Dim DR As DataTableReader = DT.CreateDataReader

            While DR.Read
                ' Any nonzero AVISO_CITAS checks the box.
                Me.CHK_AVISOS.Checked = LNG_FILTRO(DR("AVISO_CITAS").ToString.Trim()) <> 0
                Me.TXT_MENSAJE.Text = STR_FORMATO(DR("MENSAJE_CITAS").ToString.Trim(), 6, 2)
            End While

            DR.Close()
            DATA_SERVIDOR.Dispose()
            DATA_SERVIDOR = Nothing

        Catch ex As Exception
        End Try

        ' An empty template is replaced by a default one whose @ placeholders CMD_ENVIAR_Click
        ' fills for each appointment.
        If Me.TXT_MENSAJE.Text.Trim() = "" Then
            Me.TXT_MENSAJE.Text = "HOLA @CLIENTE, LE RECORDAMOS SU CITA DEL @DIA @FECHA A LAS @HORA. SI NO PUEDE ASISTIR, AVISENOS. GRACIAS."
        End If
    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        If VALIDAR_CONTROLES() = False Then Exit Sub

        Dim STR_SQL As String = ""
        If LID_LOCAL = 0 Then
            STR_SQL = "INSERT INTO TBL_AUX_SMS (ID_USUARIO, MENSAJE_CITAS, AVISO_CITAS)"
            STR_SQL &= " VALUES (" & LID_LOGIN & ","
            STR_SQL &= SQL_FORMATO(Me.TXT_MENSAJE.Text, 6, 2) & ","
            STR_SQL &= BOOL_FORMATO(Me.CHK_AVISOS.Checked) & ")"
        Else
            STR_SQL = "UPDATE TBL_AUX_SMS SET "
            STR_SQL &= " MENSAJE_CITAS = " & SQL_FORMATO(Me.TXT_MENSAJE.Text, 6, 2) & ","
            STR_SQL &= " AVISO_CITAS = " & BOOL_FORMATO(Me.CHK_AVISOS.Checked)
            STR_SQL &= " WHERE ID = " & LID_LOCAL & " AND ID_USUARIO = " & LID_LOGIN
        End If

        If SQL_QUERY(STR_SQL, "", "") = True Then
            Me.Dispose()
        Else
            MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Function VALIDAR_CONTROLES() As Boolean
        If Me.TXT_MENSAJE.Text.Trim() = "" Then
            MsgBox("EL CAMPO MENSAJE NO PUEDE ESTAR VACÍO ... ", MsgBoxStyle.Exclamation)
            Me.TXT_MENSAJE.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub TXT_MENSAJE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXT_MENSAJE.TextChanged
        Me.LBL_CARACTERES.Text = "Quedan " & 160 - Me.TXT_MENSAJE.Text.Length & " caracteres"
    End Sub

    Private Sub CMD_SOLICITAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SOLICITAR.Click
        FRM_ACERCADE.ShowDialog()
    End Sub

    Private Sub CMD_ENVIAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ENVIAR.Click

        ' Credit is checked only for INT_TIPO_SMS 1; the other SMS types and e-mail skip this
        ' check.
        If LNG_CREDITO = 0 And INT_TIPO_SMS = 1 Then
            If MsgBox("DEBE DISPONER DE CREDITOS SMS PARA REALIZAR UN ENVIO. ¿DESEA SOLICITAR CREDITO SMS AHORA?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                FRM_ACERCADE.ShowDialog()
            End If
            Exit Sub
        End If

        If Me.GRID_CITAS.Rows.Count = 0 Then
            MsgBox("NO HAY CITAS PENDIENTES DE AVISO PARA ESTE DIA")
            Exit Sub
        End If

        If VALIDAR_CONTROLES() = False Then Exit Sub

        Try
            Me.CMD_ENVIAR.Enabled = False
            Me.PB_ENVIOS.Visible = True
            Me.PB_ENVIOS.Value = 0
            Me.PB_ENVIOS.Maximum = Me.GRID_CITAS.Rows.Count

            For Each ROW As DataGridViewRow In Me.GRID_CITAS.Rows

                ' Actualizamos le progress bar
                Me.PB_ENVIOS.Value += 1
                ' DoEvents lets the progress bar repaint between the sends, which run one after
                ' another on the UI thread.
                Application.DoEvents()

                Dim LID As Long = LNG_FILTRO(CStr(ROW.Cells("ID").Value))
                Dim STR_CONTACTO As String = STR_FILTRO(CStr(ROW.Cells("ID_CONTACTO").Value))
                ' Rows without a contact are skipped but still count toward the progress bar.
                If STR_CONTACTO = "" Then Continue For

                Dim DTM_FECHA As Date = CDate(ROW.Cells("FECHA").Value)
                Dim STR_MENSAJE As String = TXT_MENSAJE.Text.Trim()
                STR_MENSAJE = STR_MENSAJE.Replace("@CLIENTE", STR_FILTRO(CStr(ROW.Cells("ID_NOMBRE").Value)))
                ' Weekday with Monday as the first day gives 1 for Monday; the number is cast to
                ' DIA_SEMANA and its member name goes into the message.
                STR_MENSAJE = STR_MENSAJE.Replace("@DIA", CType(Weekday(DTM_FECHA, FirstDayOfWeek.Monday), DIA_SEMANA).ToString)
                STR_MENSAJE = STR_MENSAJE.Replace("@FECHA", DTM_FECHA.ToShortDateString)
                STR_MENSAJE = STR_MENSAJE.Replace("@HORA", STR_FORMATO(CStr(ROW.Cells("HORA").Value), 5, 2))

                Dim BLN_ENVIADO As Boolean
                If INT_TIPO_SMS = 3 Then
                    BLN_ENVIADO = ENVIAR_EMAIL(STR_CONTACTO, "RECORDATORIO DE CITA", STR_MENSAJE, "", "", False, True)
                Else
                    BLN_ENVIADO = ENVIAR_SMS(STR_CONTACTO, STR_MENSAJE)
                End If

                ' Only successful sends set AVISO_ENVIADO, so appointments that failed remain in
                ' the list after the refresh and can be sent again.
                If BLN_ENVIADO = True Then
                    SQL_QUERY("UPDATE TBL_DIETARIO SET AVISO_ENVIADO = 1 WHERE ID = " & LID & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                End If

            Next
            ' This message appears once the loop ends, even when some sends failed or were
            ' skipped.
            MsgBox("ENVIO DE AVISOS FINALIZADO CON EXITO")

        Catch ex As Exception
            MsgBox("ERROR: " & ex.Message, MsgBoxStyle.Critical, "ERROR REALIZANDO EL ENVÍO")

        Finally
            Me.PB_ENVIOS.Visible = False
            Me.CMD_ENVIAR.Enabled = True
            ' Reloading in Finally removes the appointments just marked as sent and updates the
            ' count, even after an error.
            Me.LBL_CITAS.Text = "Total citas: " & CARGAR_GRID_CITAS(Me.MC_CALENDARIO.SelectionRange.Start)

        End Try

    End Sub
End Class
