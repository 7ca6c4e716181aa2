''' <summary>
''' Creates a series of repeated diary appointments with one hour, duration, description, employee,
''' client and location, placed on the checked weekdays from a start date. Loading checks access,
''' fills the combos and sets defaults. Save runs VALIDAR_CONTROLES, which checks the required
''' fields and looks for clashes on each generated date, and then GUARDAR, which inserts one
''' TBL_DIETARIO row per generated date. Both methods walk the dates with the same window, weekday
''' test and counter, so they must be changed together or the clash check will cover different dates
''' from the inserts. F2 in the description or client box opens a search list, and a double click on
''' the client combo opens that client's record.
''' </summary>
Public Class FRM_DIETARIO_MULTICITA

    Private Sub CMD_SALIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_SALIR.Click
        ' Closing is done by disposing the form, so nothing on it is used after this.
        Me.Dispose()
    End Sub

    Private Sub FRM_DIETARIO_MULTICITA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ASIGNAR_COLOR_FORM(Me)

        ' Without diary access the form is disposed before any combo is filled, and Exit Sub stops
        ' the rest of Load from running on it.
        If BLN_SEG(INT_BLNSEG.DIETARIO) = False Then
            MsgBox("No tiene acceso para acceder a este apartado. Pongase en contacto con su administrador. Disculpe las molestias.", MsgBoxStyle.OkOnly)
            Me.Dispose()
            Exit Sub
        End If

        'Revisar permisos '--------------------------------------------------------------------------------------------------------------------------------------------
        If BLN_SEG(INT_BLNSEG.SOLOLECTURA) = True Then
            'Permisos de solo consulta
            CMD_GUARDAR.Enabled = False
            ' Read-only users can still open and browse the form but cannot save appointments or
            ' create clients.
            CMD_CLIENTE.Enabled = False
        End If
        '--------------------------------------------------------------------------------------------------------------------------------------------------------------

        CARGAR_COMBOS()

        ' The default duration of 15 matters, because VALIDAR_CONTROLES checks an exact time at 15
        ' minutes or less and a time range above that.
        DTP_FECHA.Value = Today.Date
        CMB_TIEMPO.Text = "15"

    End Sub

    Private Sub CMB_CLIENTE_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CMB_CLIENTE.MouseClick
        ' Static keeps the time of the last click between calls, and 01/01/1900 marks that there
        ' has been no click yet.
        Static DTM_ULTIMO_METODO As Date = "01/01/1900"

        ' On the first click there is no earlier click to compare with, so only the time is
        ' recorded.
        If DTM_ULTIMO_METODO.Date = "01/01/1900" Then
            'Es el primer uso
            DTM_ULTIMO_METODO = Date.Now
            Exit Sub
        End If

        ' A click within 500 ms of the previous one counts as a double click, for example a
        ' previous click at 10:00:00.300 and this one at 10:00:00.700, since 0.700 minus 0.500 is
        ' 0.200, which is earlier than 0.300.
        If Date.Now.AddMilliseconds(-500) < DTM_ULTIMO_METODO Then
            'Está muy cerca de la última vez que hizo click en el combo
            'Es doble click
            Dim lng_intValue As Long = COMBO_FORMATO(CMB_CLIENTE)
            ' The detail form opens only when the selected value is greater than 1.
            If lng_intValue > 1 Then
                Dim frm_Cliente As New FRM_CLIENTES_DETALLE
                frm_Cliente.Ficha(1, lng_intValue)
                ' After the detail form closes, the client list is reloaded and the same client is
                ' selected again. If that client is no longer listed the text is empty, and the
                ' selection falls back to LID_PRIMER_CLIENTE.
                LLENAR_COMBO_CLIENTES(CMB_CLIENTE, INT_ACCIONES.AÑADIR, True)
                CMB_CLIENTE.SelectedValue = lng_intValue
                If CMB_CLIENTE.Text = "" Then CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE
            End If
        End If

        ' The time is updated after every click, so a third quick click also counts as a double
        ' click.
        DTM_ULTIMO_METODO = Date.Now
    End Sub

    Private Sub CARGAR_COMBOS()
        'Cargar los combos de la pantalla
        Dim str_SQL As String = ""
        Dim int_Valor As Integer
        CMB_EMPLEADO.Items.Clear()
        ' The employee combo holds plain numbers from 1 to LID_NUMERO_EMPLEADOS, and it stays
        ' empty if that value is below 1.
        For int_Valor = 1 To LID_NUMERO_EMPLEADOS
            CMB_EMPLEADO.Items.Add(int_Valor)
        Next

        'Cargar el combo de horas
        LLENAR_COMBO(CMB_HORA, "SELECT HORA FROM TBL_DIETARIO_HORAS WHERE ID_USUARIO = " & LID_LOGIN & " ORDER BY HORA", "HORA", "HORA")

        'Cargar el combo de clientes
        LLENAR_COMBO_CLIENTES(CMB_CLIENTE, INT_ACCIONES.AÑADIR, False)
        ' A default client is selected so that the client check in VALIDAR_CONTROLES does not fail
        ' right away.
        CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE

        'Cargar el combo de ubicaciones
        str_SQL = "SELECT ID, UBICACION FROM TBL_DIETARIO_UBICACIONES WHERE ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN
        ' Only locations that are not deleted are listed for the current login, showing UBICACION
        ' with ID as the value.
        LLENAR_COMBO(CMB_UBICACION, str_SQL, "UBICACION", "ID")
    End Sub

    Private Sub CMD_GUARDAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_GUARDAR.Click
        '(A) Control de datos
        If VALIDAR_CONTROLES() = False Then
            'Hay datos vacíos que no pueden quedarse así
            Exit Sub
        End If

        ' The form closes only when every insert succeeded, and a failed save leaves the form open
        ' with its data.
        If GUARDAR() = True Then Me.Dispose()

    End Sub

    Private Function GUARDAR() As Boolean
        Dim Str_SQL As String = ""
        Dim lng_Repeticiones As Long = LNG_FILTRO(TXT_REPETICIONES.Text)
        Dim lng_contador As Long = 0
        Dim DTM_Inicio As Date = DTP_FECHA.Value
        ' The window runs lng_Repeticiones weeks from the start date. With 3 repetitions that is
        ' 21 days, so the loop tests 22 dates, from day 0 to day 21 inclusive.
        Dim DTM_Fin As Date = DateAdd(DateInterval.WeekOfYear, lng_Repeticiones, DTM_Inicio)
        Dim lng_Dias_entre_fechas As Long = DateDiff(DateInterval.Day, DTM_Inicio, DTM_Fin, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        Dim DTM_Temporal As Date = "01/01/1900"
        Dim int_Valor As Integer

        For int_Valor = 0 To lng_Dias_entre_fechas

            'Bucle nuevo
            DTM_Temporal = DateAdd(DateInterval.Day, int_Valor, DTM_Inicio)
            ' A date is used when its weekday (Monday=1 to Sunday=7) is checked and fewer than
            ' lng_Repeticiones rows have been made, so the repetitions are a total count and not a
            ' count of weeks. Starting on a Monday with 3 repetitions and Monday and Wednesday
            ' checked, the rows fall on days 0, 2 and 7. And binds tighter than Or, so each
            ' checkbox is paired only with its own weekday.
            If lng_contador < lng_Repeticiones And (CHK_LUNES.Checked And Weekday(DTM_Temporal, FirstDayOfWeek.Monday) = 1 Or CHK_MARTES.Checked And Weekday(DTM_Temporal, FirstDayOfWeek.Monday) = 2 Or CHK_MIERCOLES.Checked And Weekday(DTM_Temporal, FirstDayOfWeek.Monday) = 3 Or CHK_JUEVES.Checked And Weekday(DTM_Temporal, FirstDayOfWeek.Monday) = 4 Or CHK_VIERNES.Checked And Weekday(DTM_Temporal, FirstDayOfWeek.Monday) = 5 Or CHK_SABADO.Checked And Weekday(DTM_Temporal, FirstDayOfWeek.Monday) = 6 Or CHK_DOMINGO.Checked And Weekday(DTM_Temporal, FirstDayOfWeek.Monday) = 7) Then

                lng_contador += 1
                ' Each row stores the login, the generated date and the shared form values, with
                ' ELIMINADO set to 0. Client and location take their values from COMBO_FORMATO.
                Str_SQL = "INSERT INTO TBL_DIETARIO (ID_USUARIO, FECHA, HORA, TIEMPO, DESCRIPCION, EMPLEADO, CLIENTE, UBICACION, AVISO, ELIMINADO)"
                Str_SQL = Str_SQL & " VALUES (" & LID_LOGIN & ","
                Str_SQL = Str_SQL & SQL_FORMATO(DTM_Temporal, INT_FORMATOS.FECHA_CORTA, 2) & ","
                Str_SQL = Str_SQL & SQL_FORMATO(CMB_HORA.Text, INT_FORMATOS.TEXTO, 2) & ","
                Str_SQL = Str_SQL & SQL_FORMATO(CMB_TIEMPO.Text, INT_FORMATOS.ENTERO, 2) & ","
                Str_SQL = Str_SQL & SQL_FORMATO(TXT_DESCRIPCION.Text, INT_FORMATOS.TEXTO, 2) & ","
                Str_SQL = Str_SQL & SQL_FORMATO(CMB_EMPLEADO.Text, INT_FORMATOS.ENTERO, 2) & ","
                Str_SQL = Str_SQL & COMBO_FORMATO(CMB_CLIENTE) & ","
                Str_SQL = Str_SQL & COMBO_FORMATO(CMB_UBICACION) & ","
                Str_SQL = Str_SQL & BOOL_FORMATO(CHK_AVISO.Checked) & ",0)"

                ' The first failed insert ends the loop and returns False, and rows inserted for
                ' earlier dates are not removed here.
                If SQL_QUERY(Str_SQL, "", "") = False Then
                    MsgBox("ERROR ACTUALIZANDO", MsgBoxStyle.Exclamation)
                    Return False
                End If
            End If

        Next

        MsgBox("LAS CITAS SE HAN CREADO CON ÉXITO A LAS " & CMB_HORA.Text & " HORAS", MsgBoxStyle.Exclamation)

        Return True
    End Function

    Private Function VALIDAR_CONTROLES() As Boolean
        'Esta función comprueba que los datos imprescindibles
        'tengan valor y no se queden en blanco

        Dim Str_SQL As String = ""

        ' The checks run in this order, and the first one that fails shows its message, moves
        ' focus to that control and returns False.
        If CMB_HORA.Text = "" Then
            MsgBox("DEBE SELECCIONAR UNA HORA DE LA LISTA", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            CMB_HORA.Focus()
            Return False
        End If

        ' A client value of 0 counts as no client selected.
        If COMBO_FORMATO(CMB_CLIENTE) = 0 Then
            MsgBox("DEBE SELECCIONAR UN CLIENTE DE LA LISTA", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            CMB_CLIENTE.Focus()
            Return False
        End If

        If TXT_DESCRIPCION.Text = "" Then
            MsgBox("EL CAMPO DESCRIPCION NO PUEDE ESTAR VACÍO", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_DESCRIPCION.Focus()
            Return False
        End If

        If CMB_TIEMPO.Text = "" Then
            MsgBox("EL CAMPO TIEMPO NO PUEDE ESTAR VACÍO", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            CMB_TIEMPO.Focus()
            Return False
        End If

        If CMB_EMPLEADO.Text = "" Then
            MsgBox("EL CAMPO EMPLEADO NO PUEDE ESTAR VACÍO", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            CMB_EMPLEADO.Focus()
            Return False
        End If

        If TXT_REPETICIONES.Text = "" Then
            MsgBox("EL CAMPO REPETICIONES NO PUEDE ESTAR VACÍO", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            TXT_REPETICIONES.Focus()
            Return False
        End If

        ' With no weekday checked, the date loop could never create a row.
        If CHK_LUNES.Checked = False And CHK_MARTES.Checked = False And CHK_MIERCOLES.Checked = False And CHK_JUEVES.Checked = False And CHK_VIERNES.Checked = False And CHK_SABADO.Checked = False And CHK_DOMINGO.Checked = False Then
            MsgBox("DEBE MARCAR AL MENOS UN DIA DE LA SEMANA PARA CONTINUAR", MsgBoxStyle.Exclamation, "ERROR: FALTAN DATOS")
            CHK_LUNES.Focus()
            Return False
        End If

        'Comprobar que no exista ya una reserva a la misma hora
        'el mismo día

        '----Capturar las variables desde el formulario------------------
        Dim lng_Repeticiones As Long = LNG_FILTRO(TXT_REPETICIONES.Text)
        ' This block and the loop must match GUARDAR exactly so that every date checked here is a
        ' date that will be inserted.
        Dim lng_contador As Long = 0
        Dim DTM_Inicio As Date = DTP_FECHA.Value
        Dim DTM_Fin As Date = DateAdd(DateInterval.WeekOfYear, lng_Repeticiones, DTM_Inicio)
        Dim lng_Dias_entre_fechas As Long = DateDiff(DateInterval.Day, DTM_Inicio, DTM_Fin, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        '-----------------------------------------------------------------

        For intValor As Integer = 0 To lng_Dias_entre_fechas

            Dim DTM_Temporal As Date = DateAdd(DateInterval.Day, intValor, DTM_Inicio)

            If lng_contador < lng_Repeticiones And (CHK_LUNES.Checked And Weekday(DTM_Temporal, FirstDayOfWeek.Monday) = 1 Or CHK_MARTES.Checked And Weekday(DTM_Temporal, FirstDayOfWeek.Monday) = 2 Or CHK_MIERCOLES.Checked And Weekday(DTM_Temporal, FirstDayOfWeek.Monday) = 3 Or CHK_JUEVES.Checked And Weekday(DTM_Temporal, FirstDayOfWeek.Monday) = 4 Or CHK_VIERNES.Checked And Weekday(DTM_Temporal, FirstDayOfWeek.Monday) = 5 Or CHK_SABADO.Checked And Weekday(DTM_Temporal, FirstDayOfWeek.Monday) = 6 Or CHK_DOMINGO.Checked And Weekday(DTM_Temporal, FirstDayOfWeek.Monday) = 7) Then
                lng_contador += 1
                ' For durations over 15 minutes, a clash is any reservation whose start lies
                ' between the chosen hour and the hour plus the duration minus 15 minutes. For
                ' example, 10:00 with 45 minutes checks from 10:00 to 10:30.
                If CLng(CMB_TIEMPO.Text) > 15 Then
                    Dim str_Hora2 As String = DateAdd(DateInterval.Minute, CLng(CMB_TIEMPO.Text) - 15, CDate(STR_FORMATO(CMB_HORA.Text, INT_FORMATOS.HORA, 2))).ToString
                    Str_SQL = " SELECT ID FROM CS_DIETARIO_RESERVAS WHERE FECHA = " & SQL_FORMATO(DTM_Temporal, INT_FORMATOS.FECHA_CORTA, 2)
                    Str_SQL = Str_SQL & " AND HORA BETWEEN " & SQL_FORMATO(CMB_HORA.Text, INT_FORMATOS.HORA, 2)
                    Str_SQL = Str_SQL & " AND " & SQL_FORMATO(STR_FORMATO(str_Hora2, INT_FORMATOS.HORA, 2), INT_FORMATOS.HORA, 2)
                    Str_SQL = Str_SQL & " AND EMPLEADO = " & CMB_EMPLEADO.Text
                    Str_SQL = Str_SQL & " AND ID_USUARIO = " & LID_LOGIN
                Else
                    ' For 15 minutes or less, the hour text is split on ":" and only a reservation
                    ' starting at exactly that hour and minute counts. This needs the text to have
                    ' at least two parts.
                    Dim vec_string() As String = Split(CMB_HORA.Text, ":", , vbBinaryCompare)
                    Str_SQL = " SELECT ID FROM CS_DIETARIO_RESERVAS WHERE FECHA = " & SQL_FORMATO(DTM_Temporal, INT_FORMATOS.FECHA_CORTA, 2)
                    Str_SQL = Str_SQL & " AND DATEPART(HOUR,HORA) = " & SQL_FORMATO(vec_string(0), INT_FORMATOS.ENTERO, 2)
                    Str_SQL = Str_SQL & " AND DATEPART(MINUTE,HORA) = " & SQL_FORMATO(vec_string(1), INT_FORMATOS.ENTERO, 2)
                    Str_SQL = Str_SQL & " AND EMPLEADO = " & CMB_EMPLEADO.Text
                    Str_SQL = Str_SQL & " AND ID_USUARIO = " & LID_LOGIN
                End If

                ' Any matching reservation for the same employee and login rejects the whole
                ' series, and the message names the first clashing date.
                If LNG_SCALAR(Str_SQL, "", "") > 0 Then
                    MsgBox("HORA RESERVADA EL DIA: " & DTM_Temporal.ToShortDateString & " A LAS: " & CMB_HORA.Text, MsgBoxStyle.Exclamation, "ERROR: FECHA/HORA OCUPADA")
                    Return False
                End If
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' The ID is read before the new-client form opens, and after the form closes that same ID is
    ''' selected in the reloaded combo. If it is not listed, the selection falls back to
    ''' LID_PRIMER_CLIENTE.
    ''' </summary>
    Private Sub CMD_CLIENTE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_CLIENTE.Click
        'Nueva terminación-----------------------------------------------------------------------------------------------------------------------
        Dim lng_clientereciente As Long = OBTENER_ID("TBL_CLIENTES", "ID")
        ' Unlike the double-click path, this uses the default FRM_CLIENTES_DETALLE instance,
        ' called with arguments 2 and 0.
        FRM_CLIENTES_DETALLE.Ficha(2, 0)
        LLENAR_COMBO_CLIENTES(CMB_CLIENTE, INT_ACCIONES.AÑADIR, True)
        CMB_CLIENTE.SelectedValue = lng_clientereciente
        If CMB_CLIENTE.Text = "" Then CMB_CLIENTE.SelectedValue = LID_PRIMER_CLIENTE
        '------------------------------------------------------------------------------------------------------------------------------------------
    End Sub

    Private Sub TXT_DESCRIPCION_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TXT_DESCRIPCION.KeyDown
        Dim STR_Sql As String

        Select Case e.KeyCode

            ' F2 lists earlier diary texts that contain the typed text. Grouping by description
            ' and duration shows each pair once, with its smallest ID, and single quotes are
            ' doubled so the text stays inside the SQL literal.
            Case Keys.F2
                'Antes de borrar, buscar
                STR_Sql = "SELECT MIN(ID) AS ID, DESCRIPCION, TIEMPO FROM TBL_DIETARIO WHERE " & _
                    "ELIMINADO = 0 AND ID_USUARIO = " & LID_LOGIN & " AND DESCRIPCION LIKE '%" & Replace(TXT_DESCRIPCION.Text, "'", "''") & "%' GROUP BY DESCRIPCION, TIEMPO "

                FRM_SELECCION.FICHA(STR_Sql, "BUSCAR TEXTO")

                ' FRM_SELECCION.ID_BUSCADO is read after the list closes, and a value of 0 or less
                ' means nothing was chosen, so the fields are left as they were.
                Dim lng_clienteBuscado As Long = FRM_SELECCION.ID_BUSCADO
                If lng_clienteBuscado > 0 Then
                    ' The chosen entry's description and duration are copied into the form, which
                    ' replaces any duration already typed.
                    TXT_DESCRIPCION.Text = STR_SCALAR("SELECT DESCRIPCION FROM TBL_DIETARIO WHERE ID = " & _
                                                      lng_clienteBuscado & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                    CMB_TIEMPO.Text = STR_SCALAR("SELECT TIEMPO FROM TBL_DIETARIO WHERE ID = " & _
                                                      lng_clienteBuscado & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                End If


        End Select

    End Sub

    Private Sub CMB_CLIENTE_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CMB_CLIENTE.KeyDown
        Dim bln_ocultar_datos As Boolean = True
        Dim str_sql As String = ""

        Select Case e.KeyCode

            Case Keys.F2
                'Antes de borrar, buscar

                Select Case BLN_SEG(INT_BLNSEG.DATOSCLIENTES)

                    ' When BLN_SEG for DATOSCLIENTES is False the real phone, mobile and email are
                    ' listed. When it is True, matched through bln_ocultar_datos, which is always
                    ' True, those columns are masked with asterisks.
                    Case False
                        str_sql = " SELECT ID, NOM AS NOMBRE, TELEFONO, MOVIL, EMAIL "

                    Case bln_ocultar_datos
                        str_sql = " Select ID, NOM As NOMBRE, '*******' AS TELEFONO, '*******' AS MOVIL, '*******' AS EMAIL "

                End Select

                ' Both column lists share this FROM clause, which keeps clients that are not
                ' deleted, belong to the login and have names containing the typed text, with
                ' quotes doubled.
                str_sql = str_sql & " FROM CS_CLIENTES WHERE ELIMINADO = 0 AND NOM LIKE '%" & Replace(CMB_CLIENTE.Text, "'", "''") & "%' " & _
                    "AND ID_USUARIO = " & LID_LOGIN

                FRM_SELECCION.FICHA(str_sql, "BUSCAR CLIENTE")

                Dim lng_clienteBuscado As Long = FRM_SELECCION.ID_BUSCADO
                If lng_clienteBuscado > 0 Then
                    ' Only the chosen client's name is written into the combo text, and
                    ' SelectedValue is not set here.
                    Dim strNOM As String = STR_SCALAR("SELECT NOM FROM CS_CLIENTES WHERE ID = " & _
                                                       lng_clienteBuscado & " AND ID_USUARIO = " & LID_LOGIN, "", "")
                    CMB_CLIENTE.Text = strNOM
                End If


        End Select

    End Sub
End Class
